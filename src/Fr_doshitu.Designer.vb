Namespace DailyReport
Partial Class Fr_doshitu
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle68 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle69 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle70 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle71 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle72 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle73 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle74 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle75 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle76 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle77 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle78 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle79 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle80 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle81 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle82 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle83 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle84 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle85 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle86 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle87 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle88 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle89 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle90 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle91 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle92 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle93 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle94 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle95 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle96 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle97 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle98 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle99 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle100 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle101 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle102 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle103 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle104 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle105 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle106 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle107 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle108 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle109 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle110 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle111 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle112 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle113 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle114 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle115 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle116 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle117 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle118 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle119 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle120 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle121 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle122 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle123 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle124 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle125 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle126 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle127 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle128 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle129 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle130 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle131 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dcode1_dgv = New System.Windows.Forms.DataGridView()
        Me.No1_1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.No1_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.No1_3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.No1_4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.input_btn = New System.Windows.Forms.Button()
        Me.dcode2_dgv = New System.Windows.Forms.DataGridView()
        Me.No2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dcode3_dgv = New System.Windows.Forms.DataGridView()
        Me.No3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dcode_gb = New System.Windows.Forms.GroupBox()
        Me.pop_cms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.addrow = New System.Windows.Forms.ToolStripMenuItem()
        Me.delrow = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.doshitu_tp = New System.Windows.Forms.TabPage()
        Me.gcode_gb = New System.Windows.Forms.GroupBox()
        Me.ganshuclose_btn = New System.Windows.Forms.Button()
        Me.gcode_tc = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.taiseki_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mikoketu_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.kasei_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.vein_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hensei_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lava_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.markcode_btn = New System.Windows.Forms.Button()
        Me.ganshushow_btn = New System.Windows.Forms.Button()
        Me.doshitu_dgv = New DailyReport.DataGridViewEx()
        Me.dep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sec1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mark1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.code1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sec2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mark2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.code2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ganseki_tp = New System.Windows.Forms.TabPage()
        Me.V3_Code_TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.v3_subcode2_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn52 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Select_Code_TextBox = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Select_Symbol_TextBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.InputCode_Button = New System.Windows.Forms.Button()
        Me.Select_Name_TextBox = New System.Windows.Forms.TextBox()
        Me.v3_subcode_dgv = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.v3_soilcode_dgv = New System.Windows.Forms.DataGridView()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.taiseki_tp = New System.Windows.Forms.TabPage()
        Me.v3_taiseki_rockface_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.v3_taiseki_rock_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.igneous_rockface_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.igneous_rock_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.metamorphic_rockface_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.metamorphic_rock_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.another_rock_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.another_rockface_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.UseRockCodeDelete_Btn = New System.Windows.Forms.Button()
        Me.UseRockFaceCodeDelete_Btn = New System.Windows.Forms.Button()
        Me.UseRockCodeAdd_Btn = New System.Windows.Forms.Button()
        Me.UseRockFaceCodeAdd_Btn = New System.Windows.Forms.Button()
        Me.UserCode_Rock_DGV = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn49 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn51 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserCode_RockFace_DGV = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ver3_TabControl = New System.Windows.Forms.TabControl()
        Me.Normal_TP = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DisplayMetaRock_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Codedelete_btn = New System.Windows.Forms.Button()
        Me.Name_TextBox = New System.Windows.Forms.TextBox()
        Me.ganseki_dgv = New DailyReport.DataGridViewEx()
        Me.V3_Depth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.V3_Group = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.V3_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.V3_mark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.V3_rockface = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.V3_rock = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.V3_metarockface = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.V3_metarock = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Codeadd_btn = New System.Windows.Forms.Button()
        Me.Classic_TP = New System.Windows.Forms.TabPage()
        Me.ganseki_classic_dgv = New DailyReport.DataGridViewEx()
        Me.Classic_depth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Classic_dname1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Classic_dmark1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Classic_dcode1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Classic_dname2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Classic_dmark2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Classic_dcode2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.color_tp = New System.Windows.Forms.TabPage()
        Me.msg_tb = New System.Windows.Forms.TextBox()
        Me.del_btn = New System.Windows.Forms.Button()
        Me.change_btn = New System.Windows.Forms.Button()
        Me.usercol_dgv = New DailyReport.DataGridViewEx()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.samplecol_dgv = New DailyReport.DataGridViewEx()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.color_dgv = New DailyReport.DataGridViewEx()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_dname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.memo_tp = New System.Windows.Forms.TabPage()
        Me.BtnGanbanMemo = New System.Windows.Forms.Button()
        Me.BtnDoshituMemo = New System.Windows.Forms.Button()
        Me.BtnDigProgressMemo = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.outline_dgv = New DailyReport.DataGridViewEx()
        Me.outline = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Entermark_btn = New System.Windows.Forms.Button()
        Me.memo_lbl = New System.Windows.Forms.Label()
        Me.memo_dgv = New DailyReport.DataGridViewEx()
        Me.relative_tp = New System.Windows.Forms.TabPage()
        Me.consistency_lbl = New System.Windows.Forms.Label()
        Me.density_lbl = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.consistency_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.density_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.relative_dgv = New System.Windows.Forms.DataGridView()
        Me.densitydep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.r_dname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.densitycode = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.densitystate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.consistencycode = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.consistencystate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.return_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.clear_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.close_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.dopop_cms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.addrowall_cm = New System.Windows.Forms.ToolStripMenuItem()
        Me.delrowall_cm = New System.Windows.Forms.ToolStripMenuItem()
        Me.topdep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.downdep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.m_dname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.digProgress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.memo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dcode1_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dcode2_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dcode3_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dcode_gb.SuspendLayout()
        Me.pop_cms.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.doshitu_tp.SuspendLayout()
        Me.gcode_gb.SuspendLayout()
        Me.gcode_tc.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.taiseki_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mikoketu_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.kasei_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.vein_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hensei_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lava_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.doshitu_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ganseki_tp.SuspendLayout()
        Me.V3_Code_TabControl.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        CType(Me.v3_subcode2_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.v3_subcode_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.v3_soilcode_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.taiseki_tp.SuspendLayout()
        CType(Me.v3_taiseki_rockface_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.v3_taiseki_rock_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.igneous_rockface_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage12.SuspendLayout()
        CType(Me.igneous_rock_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage10.SuspendLayout()
        CType(Me.metamorphic_rockface_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        CType(Me.metamorphic_rock_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage13.SuspendLayout()
        CType(Me.another_rock_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.another_rockface_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.UserCode_Rock_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserCode_RockFace_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Ver3_TabControl.SuspendLayout()
        Me.Normal_TP.SuspendLayout()
        CType(Me.ganseki_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Classic_TP.SuspendLayout()
        CType(Me.ganseki_classic_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.color_tp.SuspendLayout()
        CType(Me.usercol_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.samplecol_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.color_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.memo_tp.SuspendLayout()
        CType(Me.outline_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.memo_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.relative_tp.SuspendLayout()
        CType(Me.consistency_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.density_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.relative_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.dopop_cms.SuspendLayout()
        Me.SuspendLayout()
        '
        'dcode1_dgv
        '
        Me.dcode1_dgv.AllowUserToAddRows = False
        Me.dcode1_dgv.AllowUserToDeleteRows = False
        Me.dcode1_dgv.AllowUserToResizeColumns = False
        Me.dcode1_dgv.AllowUserToResizeRows = False
        Me.dcode1_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dcode1_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dcode1_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.No1_1, Me.No1_2, Me.No1_3, Me.No1_4})
        Me.dcode1_dgv.Location = New System.Drawing.Point(270, 17)
        Me.dcode1_dgv.MultiSelect = False
        Me.dcode1_dgv.Name = "dcode1_dgv"
        Me.dcode1_dgv.ReadOnly = True
        Me.dcode1_dgv.RowHeadersVisible = False
        Me.dcode1_dgv.RowTemplate.Height = 21
        Me.dcode1_dgv.Size = New System.Drawing.Size(506, 253)
        Me.dcode1_dgv.TabIndex = 2
        '
        'No1_1
        '
        Me.No1_1.HeaderText = "第1分類"
        Me.No1_1.Name = "No1_1"
        Me.No1_1.ReadOnly = True
        Me.No1_1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'No1_2
        '
        Me.No1_2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.No1_2.HeaderText = ""
        Me.No1_2.Name = "No1_2"
        Me.No1_2.ReadOnly = True
        Me.No1_2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.No1_2.Width = 150
        '
        'No1_3
        '
        Me.No1_3.HeaderText = ""
        Me.No1_3.Name = "No1_3"
        Me.No1_3.ReadOnly = True
        Me.No1_3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'No1_4
        '
        Me.No1_4.HeaderText = ""
        Me.No1_4.Name = "No1_4"
        Me.No1_4.ReadOnly = True
        Me.No1_4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'input_btn
        '
        Me.input_btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.input_btn.Enabled = False
        Me.input_btn.Location = New System.Drawing.Point(492, 130)
        Me.input_btn.Name = "input_btn"
        Me.input_btn.Size = New System.Drawing.Size(242, 25)
        Me.input_btn.TabIndex = 4
        Me.input_btn.Text = "土質区分入力"
        Me.input_btn.UseVisualStyleBackColor = True
        '
        'dcode2_dgv
        '
        Me.dcode2_dgv.AllowUserToAddRows = False
        Me.dcode2_dgv.AllowUserToDeleteRows = False
        Me.dcode2_dgv.AllowUserToResizeColumns = False
        Me.dcode2_dgv.AllowUserToResizeRows = False
        Me.dcode2_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dcode2_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dcode2_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.No2})
        Me.dcode2_dgv.Location = New System.Drawing.Point(142, 17)
        Me.dcode2_dgv.MultiSelect = False
        Me.dcode2_dgv.Name = "dcode2_dgv"
        Me.dcode2_dgv.ReadOnly = True
        Me.dcode2_dgv.RowHeadersVisible = False
        Me.dcode2_dgv.RowTemplate.Height = 21
        Me.dcode2_dgv.Size = New System.Drawing.Size(122, 253)
        Me.dcode2_dgv.TabIndex = 5
        '
        'No2
        '
        Me.No2.HeaderText = "第2分類"
        Me.No2.Name = "No2"
        Me.No2.ReadOnly = True
        Me.No2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dcode3_dgv
        '
        Me.dcode3_dgv.AllowUserToAddRows = False
        Me.dcode3_dgv.AllowUserToDeleteRows = False
        Me.dcode3_dgv.AllowUserToResizeColumns = False
        Me.dcode3_dgv.AllowUserToResizeRows = False
        Me.dcode3_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dcode3_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dcode3_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.No3})
        Me.dcode3_dgv.Location = New System.Drawing.Point(6, 17)
        Me.dcode3_dgv.MultiSelect = False
        Me.dcode3_dgv.Name = "dcode3_dgv"
        Me.dcode3_dgv.ReadOnly = True
        Me.dcode3_dgv.RowHeadersVisible = False
        Me.dcode3_dgv.RowTemplate.Height = 21
        Me.dcode3_dgv.Size = New System.Drawing.Size(130, 253)
        Me.dcode3_dgv.TabIndex = 6
        '
        'No3
        '
        Me.No3.HeaderText = "第3分類"
        Me.No3.Name = "No3"
        Me.No3.ReadOnly = True
        Me.No3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dcode_gb
        '
        Me.dcode_gb.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dcode_gb.Controls.Add(Me.dcode3_dgv)
        Me.dcode_gb.Controls.Add(Me.dcode2_dgv)
        Me.dcode_gb.Controls.Add(Me.dcode1_dgv)
        Me.dcode_gb.Location = New System.Drawing.Point(6, 154)
        Me.dcode_gb.Name = "dcode_gb"
        Me.dcode_gb.Size = New System.Drawing.Size(782, 276)
        Me.dcode_gb.TabIndex = 7
        Me.dcode_gb.TabStop = False
        Me.dcode_gb.Text = "土質区分コード表"
        '
        'pop_cms
        '
        Me.pop_cms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.addrow, Me.delrow})
        Me.pop_cms.Name = "ContextMenuStrip1"
        Me.pop_cms.Size = New System.Drawing.Size(111, 48)
        '
        'addrow
        '
        Me.addrow.AutoToolTip = True
        Me.addrow.Name = "addrow"
        Me.addrow.Size = New System.Drawing.Size(110, 22)
        Me.addrow.Text = "行挿入"
        Me.addrow.ToolTipText = "この表のみ行挿入"
        '
        'delrow
        '
        Me.delrow.AutoToolTip = True
        Me.delrow.Name = "delrow"
        Me.delrow.Size = New System.Drawing.Size(110, 22)
        Me.delrow.Text = "行削除"
        Me.delrow.ToolTipText = "この表のみ行削除"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.doshitu_tp)
        Me.TabControl1.Controls.Add(Me.ganseki_tp)
        Me.TabControl1.Controls.Add(Me.color_tp)
        Me.TabControl1.Controls.Add(Me.memo_tp)
        Me.TabControl1.Controls.Add(Me.relative_tp)
        Me.TabControl1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.TabControl1.Location = New System.Drawing.Point(12, 29)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1051, 473)
        Me.TabControl1.TabIndex = 8
        '
        'doshitu_tp
        '
        Me.doshitu_tp.Controls.Add(Me.gcode_gb)
        Me.doshitu_tp.Controls.Add(Me.markcode_btn)
        Me.doshitu_tp.Controls.Add(Me.ganshushow_btn)
        Me.doshitu_tp.Controls.Add(Me.input_btn)
        Me.doshitu_tp.Controls.Add(Me.doshitu_dgv)
        Me.doshitu_tp.Controls.Add(Me.dcode_gb)
        Me.doshitu_tp.Location = New System.Drawing.Point(4, 26)
        Me.doshitu_tp.Name = "doshitu_tp"
        Me.doshitu_tp.Padding = New System.Windows.Forms.Padding(3)
        Me.doshitu_tp.Size = New System.Drawing.Size(1043, 443)
        Me.doshitu_tp.TabIndex = 0
        Me.doshitu_tp.Text = "土質・岩種区分"
        Me.doshitu_tp.UseVisualStyleBackColor = True
        '
        'gcode_gb
        '
        Me.gcode_gb.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gcode_gb.Controls.Add(Me.ganshuclose_btn)
        Me.gcode_gb.Controls.Add(Me.gcode_tc)
        Me.gcode_gb.Location = New System.Drawing.Point(6, 154)
        Me.gcode_gb.Name = "gcode_gb"
        Me.gcode_gb.Size = New System.Drawing.Size(782, 276)
        Me.gcode_gb.TabIndex = 8
        Me.gcode_gb.TabStop = False
        Me.gcode_gb.Text = "岩種区分コード表"
        Me.gcode_gb.Visible = False
        '
        'ganshuclose_btn
        '
        Me.ganshuclose_btn.Location = New System.Drawing.Point(698, 10)
        Me.ganshuclose_btn.Name = "ganshuclose_btn"
        Me.ganshuclose_btn.Size = New System.Drawing.Size(83, 25)
        Me.ganshuclose_btn.TabIndex = 4
        Me.ganshuclose_btn.Text = "閉じる"
        Me.ganshuclose_btn.UseVisualStyleBackColor = True
        '
        'gcode_tc
        '
        Me.gcode_tc.Controls.Add(Me.TabPage1)
        Me.gcode_tc.Controls.Add(Me.TabPage2)
        Me.gcode_tc.Controls.Add(Me.TabPage3)
        Me.gcode_tc.Location = New System.Drawing.Point(6, 16)
        Me.gcode_tc.Name = "gcode_tc"
        Me.gcode_tc.SelectedIndex = 0
        Me.gcode_tc.Size = New System.Drawing.Size(770, 254)
        Me.gcode_tc.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.taiseki_dgv)
        Me.TabPage1.Controls.Add(Me.mikoketu_dgv)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(762, 224)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "未固結堆積物・堆積岩"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'taiseki_dgv
        '
        Me.taiseki_dgv.AllowUserToAddRows = False
        Me.taiseki_dgv.AllowUserToDeleteRows = False
        Me.taiseki_dgv.AllowUserToResizeColumns = False
        Me.taiseki_dgv.AllowUserToResizeRows = False
        Me.taiseki_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.taiseki_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.taiseki_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13})
        Me.taiseki_dgv.Location = New System.Drawing.Point(513, 6)
        Me.taiseki_dgv.MultiSelect = False
        Me.taiseki_dgv.Name = "taiseki_dgv"
        Me.taiseki_dgv.ReadOnly = True
        Me.taiseki_dgv.RowHeadersVisible = False
        Me.taiseki_dgv.RowTemplate.Height = 21
        Me.taiseki_dgv.Size = New System.Drawing.Size(243, 217)
        Me.taiseki_dgv.TabIndex = 4
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn12.HeaderText = "堆積岩"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.Width = 113
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = ""
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'mikoketu_dgv
        '
        Me.mikoketu_dgv.AllowUserToAddRows = False
        Me.mikoketu_dgv.AllowUserToDeleteRows = False
        Me.mikoketu_dgv.AllowUserToResizeColumns = False
        Me.mikoketu_dgv.AllowUserToResizeRows = False
        Me.mikoketu_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.mikoketu_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.mikoketu_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16})
        Me.mikoketu_dgv.Location = New System.Drawing.Point(3, 6)
        Me.mikoketu_dgv.MultiSelect = False
        Me.mikoketu_dgv.Name = "mikoketu_dgv"
        Me.mikoketu_dgv.ReadOnly = True
        Me.mikoketu_dgv.RowHeadersVisible = False
        Me.mikoketu_dgv.RowTemplate.Height = 21
        Me.mikoketu_dgv.Size = New System.Drawing.Size(504, 217)
        Me.mikoketu_dgv.TabIndex = 2
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn14.HeaderText = "未固結堆積物"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn14.Width = 130
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn15.HeaderText = ""
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn15.Width = 145
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = ""
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.kasei_dgv)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(762, 224)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "火成岩"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'kasei_dgv
        '
        Me.kasei_dgv.AllowUserToAddRows = False
        Me.kasei_dgv.AllowUserToDeleteRows = False
        Me.kasei_dgv.AllowUserToResizeColumns = False
        Me.kasei_dgv.AllowUserToResizeRows = False
        Me.kasei_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.kasei_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.kasei_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.Column1})
        Me.kasei_dgv.Location = New System.Drawing.Point(3, 6)
        Me.kasei_dgv.MultiSelect = False
        Me.kasei_dgv.Name = "kasei_dgv"
        Me.kasei_dgv.ReadOnly = True
        Me.kasei_dgv.RowHeadersVisible = False
        Me.kasei_dgv.RowTemplate.Height = 21
        Me.kasei_dgv.Size = New System.Drawing.Size(753, 217)
        Me.kasei_dgv.TabIndex = 3
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "火成岩"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = ""
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = ""
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column1
        '
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.vein_dgv)
        Me.TabPage3.Controls.Add(Me.hensei_dgv)
        Me.TabPage3.Controls.Add(Me.lava_dgv)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(762, 224)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "溶岩類・火砕岩・変成岩・鉱物脈"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'vein_dgv
        '
        Me.vein_dgv.AllowUserToAddRows = False
        Me.vein_dgv.AllowUserToDeleteRows = False
        Me.vein_dgv.AllowUserToResizeColumns = False
        Me.vein_dgv.AllowUserToResizeRows = False
        Me.vein_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.vein_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.vein_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn22})
        Me.vein_dgv.Location = New System.Drawing.Point(580, 138)
        Me.vein_dgv.MultiSelect = False
        Me.vein_dgv.Name = "vein_dgv"
        Me.vein_dgv.ReadOnly = True
        Me.vein_dgv.RowHeadersVisible = False
        Me.vein_dgv.RowTemplate.Height = 21
        Me.vein_dgv.Size = New System.Drawing.Size(176, 85)
        Me.vein_dgv.TabIndex = 7
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "鉱物脈"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'hensei_dgv
        '
        Me.hensei_dgv.AllowUserToAddRows = False
        Me.hensei_dgv.AllowUserToDeleteRows = False
        Me.hensei_dgv.AllowUserToResizeColumns = False
        Me.hensei_dgv.AllowUserToResizeRows = False
        Me.hensei_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.hensei_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.hensei_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21, Me.Column5, Me.Column2})
        Me.hensei_dgv.Location = New System.Drawing.Point(3, 138)
        Me.hensei_dgv.MultiSelect = False
        Me.hensei_dgv.Name = "hensei_dgv"
        Me.hensei_dgv.ReadOnly = True
        Me.hensei_dgv.RowHeadersVisible = False
        Me.hensei_dgv.RowTemplate.Height = 21
        Me.hensei_dgv.Size = New System.Drawing.Size(571, 85)
        Me.hensei_dgv.TabIndex = 6
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "変成岩"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = ""
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column5
        '
        Me.Column5.HeaderText = ""
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        Me.Column2.HeaderText = ""
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'lava_dgv
        '
        Me.lava_dgv.AllowUserToAddRows = False
        Me.lava_dgv.AllowUserToDeleteRows = False
        Me.lava_dgv.AllowUserToResizeColumns = False
        Me.lava_dgv.AllowUserToResizeRows = False
        Me.lava_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.lava_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.lava_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30, Me.Column4, Me.Column3})
        Me.lava_dgv.Location = New System.Drawing.Point(3, 6)
        Me.lava_dgv.MultiSelect = False
        Me.lava_dgv.Name = "lava_dgv"
        Me.lava_dgv.ReadOnly = True
        Me.lava_dgv.RowHeadersVisible = False
        Me.lava_dgv.RowTemplate.Height = 21
        Me.lava_dgv.Size = New System.Drawing.Size(753, 127)
        Me.lava_dgv.TabIndex = 5
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.HeaderText = "溶岩類・火砕岩"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        Me.DataGridViewTextBoxColumn28.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn29.HeaderText = ""
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        Me.DataGridViewTextBoxColumn29.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn29.Width = 135
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn30.HeaderText = ""
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        Me.DataGridViewTextBoxColumn30.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn30.Width = 140
        '
        'Column4
        '
        Me.Column4.HeaderText = ""
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column3.HeaderText = ""
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 160
        '
        'markcode_btn
        '
        Me.markcode_btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.markcode_btn.Location = New System.Drawing.Point(240, 130)
        Me.markcode_btn.Name = "markcode_btn"
        Me.markcode_btn.Size = New System.Drawing.Size(120, 25)
        Me.markcode_btn.TabIndex = 10
        Me.markcode_btn.Text = "記号・コード入力"
        Me.markcode_btn.UseVisualStyleBackColor = True
        '
        'ganshushow_btn
        '
        Me.ganshushow_btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ganshushow_btn.Location = New System.Drawing.Point(366, 130)
        Me.ganshushow_btn.Name = "ganshushow_btn"
        Me.ganshushow_btn.Size = New System.Drawing.Size(120, 25)
        Me.ganshushow_btn.TabIndex = 9
        Me.ganshushow_btn.Text = "岩種区分表示"
        Me.ganshushow_btn.UseVisualStyleBackColor = True
        '
        'doshitu_dgv
        '
        Me.doshitu_dgv.AllowUserToResizeColumns = False
        Me.doshitu_dgv.AllowUserToResizeRows = False
        Me.doshitu_dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.doshitu_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle33.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle33.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.doshitu_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.doshitu_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.doshitu_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dep, Me.sec1, Me.mark1, Me.code1, Me.sec2, Me.mark2, Me.code2})
        Me.doshitu_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.doshitu_dgv.Location = New System.Drawing.Point(6, 6)
        Me.doshitu_dgv.Name = "doshitu_dgv"
        Me.doshitu_dgv.RowHeadersWidth = 50
        Me.doshitu_dgv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.doshitu_dgv.RowTemplate.Height = 21
        Me.doshitu_dgv.Size = New System.Drawing.Size(728, 118)
        Me.doshitu_dgv.TabIndex = 0
        '
        'dep
        '
        Me.dep.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle34.Format = "N2"
        DataGridViewCellStyle34.NullValue = Nothing
        Me.dep.DefaultCellStyle = DataGridViewCellStyle34
        Me.dep.HeaderText = "下端深度(m)"
        Me.dep.MaxInputLength = 6
        Me.dep.Name = "dep"
        Me.dep.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dep.Width = 60
        '
        'sec1
        '
        Me.sec1.HeaderText = "土質・岩種区分1"
        Me.sec1.Name = "sec1"
        Me.sec1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'mark1
        '
        Me.mark1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.mark1.DefaultCellStyle = DataGridViewCellStyle35
        Me.mark1.HeaderText = "土質・岩種記号1"
        Me.mark1.MaxInputLength = 10
        Me.mark1.Name = "mark1"
        Me.mark1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.mark1.Width = 70
        '
        'code1
        '
        Me.code1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.code1.DefaultCellStyle = DataGridViewCellStyle36
        Me.code1.HeaderText = "分類コード1"
        Me.code1.MaxInputLength = 5
        Me.code1.Name = "code1"
        Me.code1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.code1.Width = 70
        '
        'sec2
        '
        Me.sec2.HeaderText = "土質・岩種区分2"
        Me.sec2.Name = "sec2"
        Me.sec2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'mark2
        '
        Me.mark2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.mark2.DefaultCellStyle = DataGridViewCellStyle37
        Me.mark2.HeaderText = "土質・岩種記号2"
        Me.mark2.MaxInputLength = 10
        Me.mark2.Name = "mark2"
        Me.mark2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.mark2.Width = 70
        '
        'code2
        '
        Me.code2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.code2.DefaultCellStyle = DataGridViewCellStyle38
        Me.code2.HeaderText = "分類コード2"
        Me.code2.MaxInputLength = 5
        Me.code2.Name = "code2"
        Me.code2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.code2.Width = 70
        '
        'ganseki_tp
        '
        Me.ganseki_tp.Controls.Add(Me.V3_Code_TabControl)
        Me.ganseki_tp.Controls.Add(Me.Ver3_TabControl)
        Me.ganseki_tp.Location = New System.Drawing.Point(4, 26)
        Me.ganseki_tp.Name = "ganseki_tp"
        Me.ganseki_tp.Padding = New System.Windows.Forms.Padding(3)
        Me.ganseki_tp.Size = New System.Drawing.Size(1043, 443)
        Me.ganseki_tp.TabIndex = 4
        Me.ganseki_tp.Text = "岩石・土区分"
        Me.ganseki_tp.UseVisualStyleBackColor = True
        '
        'V3_Code_TabControl
        '
        Me.V3_Code_TabControl.Controls.Add(Me.TabPage7)
        Me.V3_Code_TabControl.Controls.Add(Me.taiseki_tp)
        Me.V3_Code_TabControl.Controls.Add(Me.TabPage4)
        Me.V3_Code_TabControl.Controls.Add(Me.TabPage12)
        Me.V3_Code_TabControl.Controls.Add(Me.TabPage10)
        Me.V3_Code_TabControl.Controls.Add(Me.TabPage9)
        Me.V3_Code_TabControl.Controls.Add(Me.TabPage13)
        Me.V3_Code_TabControl.Controls.Add(Me.TabPage5)
        Me.V3_Code_TabControl.Location = New System.Drawing.Point(6, 231)
        Me.V3_Code_TabControl.Name = "V3_Code_TabControl"
        Me.V3_Code_TabControl.SelectedIndex = 0
        Me.V3_Code_TabControl.Size = New System.Drawing.Size(951, 210)
        Me.V3_Code_TabControl.TabIndex = 3
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.v3_subcode2_dgv)
        Me.TabPage7.Controls.Add(Me.Select_Code_TextBox)
        Me.TabPage7.Controls.Add(Me.Label6)
        Me.TabPage7.Controls.Add(Me.Select_Symbol_TextBox)
        Me.TabPage7.Controls.Add(Me.Label5)
        Me.TabPage7.Controls.Add(Me.Label4)
        Me.TabPage7.Controls.Add(Me.InputCode_Button)
        Me.TabPage7.Controls.Add(Me.Select_Name_TextBox)
        Me.TabPage7.Controls.Add(Me.v3_subcode_dgv)
        Me.TabPage7.Controls.Add(Me.v3_soilcode_dgv)
        Me.TabPage7.Location = New System.Drawing.Point(4, 26)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(943, 180)
        Me.TabPage7.TabIndex = 0
        Me.TabPage7.Text = "土コード"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'v3_subcode2_dgv
        '
        Me.v3_subcode2_dgv.AllowUserToAddRows = False
        Me.v3_subcode2_dgv.AllowUserToDeleteRows = False
        Me.v3_subcode2_dgv.AllowUserToResizeColumns = False
        Me.v3_subcode2_dgv.AllowUserToResizeRows = False
        Me.v3_subcode2_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle39.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.v3_subcode2_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle39
        Me.v3_subcode2_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.v3_subcode2_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn52})
        Me.v3_subcode2_dgv.Location = New System.Drawing.Point(165, 6)
        Me.v3_subcode2_dgv.MultiSelect = False
        Me.v3_subcode2_dgv.Name = "v3_subcode2_dgv"
        Me.v3_subcode2_dgv.ReadOnly = True
        Me.v3_subcode2_dgv.RowHeadersVisible = False
        Me.v3_subcode2_dgv.RowTemplate.Height = 21
        Me.v3_subcode2_dgv.Size = New System.Drawing.Size(124, 175)
        Me.v3_subcode2_dgv.TabIndex = 11
        '
        'DataGridViewTextBoxColumn52
        '
        Me.DataGridViewTextBoxColumn52.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn52.DefaultCellStyle = DataGridViewCellStyle40
        Me.DataGridViewTextBoxColumn52.HeaderText = "補助名称2"
        Me.DataGridViewTextBoxColumn52.Name = "DataGridViewTextBoxColumn52"
        Me.DataGridViewTextBoxColumn52.ReadOnly = True
        Me.DataGridViewTextBoxColumn52.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Select_Code_TextBox
        '
        Me.Select_Code_TextBox.Location = New System.Drawing.Point(812, 142)
        Me.Select_Code_TextBox.Name = "Select_Code_TextBox"
        Me.Select_Code_TextBox.ReadOnly = True
        Me.Select_Code_TextBox.Size = New System.Drawing.Size(125, 23)
        Me.Select_Code_TextBox.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(766, 145)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 16)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "コード"
        '
        'Select_Symbol_TextBox
        '
        Me.Select_Symbol_TextBox.Location = New System.Drawing.Point(812, 101)
        Me.Select_Symbol_TextBox.Name = "Select_Symbol_TextBox"
        Me.Select_Symbol_TextBox.ReadOnly = True
        Me.Select_Symbol_TextBox.Size = New System.Drawing.Size(125, 23)
        Me.Select_Symbol_TextBox.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(766, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "記号"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(766, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "名称"
        '
        'InputCode_Button
        '
        Me.InputCode_Button.Location = New System.Drawing.Point(812, 14)
        Me.InputCode_Button.Name = "InputCode_Button"
        Me.InputCode_Button.Size = New System.Drawing.Size(125, 30)
        Me.InputCode_Button.TabIndex = 5
        Me.InputCode_Button.Text = "入力"
        Me.InputCode_Button.UseVisualStyleBackColor = True
        '
        'Select_Name_TextBox
        '
        Me.Select_Name_TextBox.AcceptsReturn = True
        Me.Select_Name_TextBox.Location = New System.Drawing.Point(812, 60)
        Me.Select_Name_TextBox.Name = "Select_Name_TextBox"
        Me.Select_Name_TextBox.ReadOnly = True
        Me.Select_Name_TextBox.Size = New System.Drawing.Size(125, 23)
        Me.Select_Name_TextBox.TabIndex = 4
        '
        'v3_subcode_dgv
        '
        Me.v3_subcode_dgv.AllowUserToAddRows = False
        Me.v3_subcode_dgv.AllowUserToDeleteRows = False
        Me.v3_subcode_dgv.AllowUserToResizeColumns = False
        Me.v3_subcode_dgv.AllowUserToResizeRows = False
        Me.v3_subcode_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle41.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle41.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle41.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.v3_subcode_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle41
        Me.v3_subcode_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.v3_subcode_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.v3_subcode_dgv.Location = New System.Drawing.Point(6, 6)
        Me.v3_subcode_dgv.MultiSelect = False
        Me.v3_subcode_dgv.Name = "v3_subcode_dgv"
        Me.v3_subcode_dgv.ReadOnly = True
        Me.v3_subcode_dgv.RowHeadersVisible = False
        Me.v3_subcode_dgv.RowTemplate.Height = 21
        Me.v3_subcode_dgv.Size = New System.Drawing.Size(153, 175)
        Me.v3_subcode_dgv.TabIndex = 3
        '
        'Column6
        '
        Me.Column6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle42
        Me.Column6.HeaderText = "補助名称1"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'v3_soilcode_dgv
        '
        Me.v3_soilcode_dgv.AllowUserToAddRows = False
        Me.v3_soilcode_dgv.AllowUserToDeleteRows = False
        Me.v3_soilcode_dgv.AllowUserToResizeColumns = False
        Me.v3_soilcode_dgv.AllowUserToResizeRows = False
        Me.v3_soilcode_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle43.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle43.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle43.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.v3_soilcode_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle43
        Me.v3_soilcode_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.v3_soilcode_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column8, Me.Column9, Me.Column10, Me.Column11})
        Me.v3_soilcode_dgv.Location = New System.Drawing.Point(295, 6)
        Me.v3_soilcode_dgv.MultiSelect = False
        Me.v3_soilcode_dgv.Name = "v3_soilcode_dgv"
        Me.v3_soilcode_dgv.ReadOnly = True
        Me.v3_soilcode_dgv.RowHeadersVisible = False
        Me.v3_soilcode_dgv.RowTemplate.Height = 21
        Me.v3_soilcode_dgv.Size = New System.Drawing.Size(465, 175)
        Me.v3_soilcode_dgv.TabIndex = 2
        '
        'Column8
        '
        Me.Column8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle44
        Me.Column8.HeaderText = "土コード"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column9
        '
        Me.Column9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle45
        Me.Column9.FillWeight = 150.0!
        Me.Column9.HeaderText = ""
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column10
        '
        Me.Column10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle46
        Me.Column10.HeaderText = ""
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column11
        '
        Me.Column11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle47
        Me.Column11.HeaderText = ""
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'taiseki_tp
        '
        Me.taiseki_tp.Controls.Add(Me.v3_taiseki_rockface_dgv)
        Me.taiseki_tp.Controls.Add(Me.v3_taiseki_rock_dgv)
        Me.taiseki_tp.Location = New System.Drawing.Point(4, 26)
        Me.taiseki_tp.Name = "taiseki_tp"
        Me.taiseki_tp.Padding = New System.Windows.Forms.Padding(3)
        Me.taiseki_tp.Size = New System.Drawing.Size(943, 180)
        Me.taiseki_tp.TabIndex = 1
        Me.taiseki_tp.Text = "堆積岩コード"
        Me.taiseki_tp.UseVisualStyleBackColor = True
        '
        'v3_taiseki_rockface_dgv
        '
        Me.v3_taiseki_rockface_dgv.AllowUserToAddRows = False
        Me.v3_taiseki_rockface_dgv.AllowUserToDeleteRows = False
        Me.v3_taiseki_rockface_dgv.AllowUserToResizeColumns = False
        Me.v3_taiseki_rockface_dgv.AllowUserToResizeRows = False
        Me.v3_taiseki_rockface_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle48.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle48.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle48.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle48.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.v3_taiseki_rockface_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle48
        Me.v3_taiseki_rockface_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.v3_taiseki_rockface_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn26, Me.DataGridViewTextBoxColumn27})
        Me.v3_taiseki_rockface_dgv.Location = New System.Drawing.Point(458, 6)
        Me.v3_taiseki_rockface_dgv.MultiSelect = False
        Me.v3_taiseki_rockface_dgv.Name = "v3_taiseki_rockface_dgv"
        Me.v3_taiseki_rockface_dgv.ReadOnly = True
        Me.v3_taiseki_rockface_dgv.RowHeadersVisible = False
        Me.v3_taiseki_rockface_dgv.RowTemplate.Height = 21
        Me.v3_taiseki_rockface_dgv.Size = New System.Drawing.Size(378, 175)
        Me.v3_taiseki_rockface_dgv.TabIndex = 4
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn26.DefaultCellStyle = DataGridViewCellStyle49
        Me.DataGridViewTextBoxColumn26.HeaderText = "堆積岩岩相"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        Me.DataGridViewTextBoxColumn26.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn27.DefaultCellStyle = DataGridViewCellStyle50
        Me.DataGridViewTextBoxColumn27.HeaderText = ""
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        Me.DataGridViewTextBoxColumn27.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'v3_taiseki_rock_dgv
        '
        Me.v3_taiseki_rock_dgv.AllowUserToAddRows = False
        Me.v3_taiseki_rock_dgv.AllowUserToDeleteRows = False
        Me.v3_taiseki_rock_dgv.AllowUserToResizeColumns = False
        Me.v3_taiseki_rock_dgv.AllowUserToResizeRows = False
        Me.v3_taiseki_rock_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle51.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle51.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle51.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle51.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle51.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle51.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.v3_taiseki_rock_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle51
        Me.v3_taiseki_rock_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.v3_taiseki_rock_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24})
        Me.v3_taiseki_rock_dgv.Location = New System.Drawing.Point(6, 6)
        Me.v3_taiseki_rock_dgv.MultiSelect = False
        Me.v3_taiseki_rock_dgv.Name = "v3_taiseki_rock_dgv"
        Me.v3_taiseki_rock_dgv.ReadOnly = True
        Me.v3_taiseki_rock_dgv.RowHeadersVisible = False
        Me.v3_taiseki_rock_dgv.RowTemplate.Height = 21
        Me.v3_taiseki_rock_dgv.Size = New System.Drawing.Size(446, 175)
        Me.v3_taiseki_rock_dgv.TabIndex = 3
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle52
        Me.DataGridViewTextBoxColumn4.HeaderText = "堆積岩岩石"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle53
        Me.DataGridViewTextBoxColumn23.HeaderText = ""
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn24.DefaultCellStyle = DataGridViewCellStyle54
        Me.DataGridViewTextBoxColumn24.HeaderText = ""
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        Me.DataGridViewTextBoxColumn24.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.igneous_rockface_dgv)
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(943, 180)
        Me.TabPage4.TabIndex = 7
        Me.TabPage4.Text = "火成岩岩相コード"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'igneous_rockface_dgv
        '
        Me.igneous_rockface_dgv.AllowUserToAddRows = False
        Me.igneous_rockface_dgv.AllowUserToDeleteRows = False
        Me.igneous_rockface_dgv.AllowUserToResizeColumns = False
        Me.igneous_rockface_dgv.AllowUserToResizeRows = False
        Me.igneous_rockface_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle55.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle55.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle55.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle55.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle55.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle55.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.igneous_rockface_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle55
        Me.igneous_rockface_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.igneous_rockface_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn33, Me.Column14, Me.DataGridViewTextBoxColumn34, Me.Column15, Me.Column16})
        Me.igneous_rockface_dgv.Location = New System.Drawing.Point(6, 6)
        Me.igneous_rockface_dgv.MultiSelect = False
        Me.igneous_rockface_dgv.Name = "igneous_rockface_dgv"
        Me.igneous_rockface_dgv.ReadOnly = True
        Me.igneous_rockface_dgv.RowHeadersVisible = False
        Me.igneous_rockface_dgv.RowTemplate.Height = 21
        Me.igneous_rockface_dgv.Size = New System.Drawing.Size(931, 175)
        Me.igneous_rockface_dgv.TabIndex = 6
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn33.DefaultCellStyle = DataGridViewCellStyle56
        Me.DataGridViewTextBoxColumn33.HeaderText = "火成岩岩相"
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.ReadOnly = True
        Me.DataGridViewTextBoxColumn33.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column14
        '
        Me.Column14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column14.DefaultCellStyle = DataGridViewCellStyle57
        Me.Column14.HeaderText = ""
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn34.DefaultCellStyle = DataGridViewCellStyle58
        Me.DataGridViewTextBoxColumn34.HeaderText = ""
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.ReadOnly = True
        Me.DataGridViewTextBoxColumn34.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column15
        '
        Me.Column15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column15.DefaultCellStyle = DataGridViewCellStyle59
        Me.Column15.HeaderText = ""
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column16
        '
        Me.Column16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column16.DefaultCellStyle = DataGridViewCellStyle60
        Me.Column16.HeaderText = ""
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.igneous_rock_dgv)
        Me.TabPage12.Location = New System.Drawing.Point(4, 26)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(943, 180)
        Me.TabPage12.TabIndex = 5
        Me.TabPage12.Text = "火成岩岩石コード"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'igneous_rock_dgv
        '
        Me.igneous_rock_dgv.AllowUserToAddRows = False
        Me.igneous_rock_dgv.AllowUserToDeleteRows = False
        Me.igneous_rock_dgv.AllowUserToResizeColumns = False
        Me.igneous_rock_dgv.AllowUserToResizeRows = False
        Me.igneous_rock_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle61.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle61.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle61.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle61.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle61.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle61.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.igneous_rock_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle61
        Me.igneous_rock_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.igneous_rock_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn31, Me.DataGridViewTextBoxColumn32})
        Me.igneous_rock_dgv.Location = New System.Drawing.Point(6, 6)
        Me.igneous_rock_dgv.MultiSelect = False
        Me.igneous_rock_dgv.Name = "igneous_rock_dgv"
        Me.igneous_rock_dgv.ReadOnly = True
        Me.igneous_rock_dgv.RowHeadersVisible = False
        Me.igneous_rock_dgv.RowTemplate.Height = 21
        Me.igneous_rock_dgv.Size = New System.Drawing.Size(464, 175)
        Me.igneous_rock_dgv.TabIndex = 4
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn25.DefaultCellStyle = DataGridViewCellStyle62
        Me.DataGridViewTextBoxColumn25.HeaderText = "火成岩岩石"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        Me.DataGridViewTextBoxColumn25.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn31.DefaultCellStyle = DataGridViewCellStyle63
        Me.DataGridViewTextBoxColumn31.HeaderText = ""
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        Me.DataGridViewTextBoxColumn31.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn32.DefaultCellStyle = DataGridViewCellStyle64
        Me.DataGridViewTextBoxColumn32.HeaderText = ""
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.ReadOnly = True
        Me.DataGridViewTextBoxColumn32.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.metamorphic_rockface_dgv)
        Me.TabPage10.Location = New System.Drawing.Point(4, 26)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(943, 180)
        Me.TabPage10.TabIndex = 3
        Me.TabPage10.Text = "変成岩岩相コード"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'metamorphic_rockface_dgv
        '
        Me.metamorphic_rockface_dgv.AllowUserToAddRows = False
        Me.metamorphic_rockface_dgv.AllowUserToDeleteRows = False
        Me.metamorphic_rockface_dgv.AllowUserToResizeColumns = False
        Me.metamorphic_rockface_dgv.AllowUserToResizeRows = False
        Me.metamorphic_rockface_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle65.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle65.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle65.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle65.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle65.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle65.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.metamorphic_rockface_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle65
        Me.metamorphic_rockface_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.metamorphic_rockface_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn35, Me.DataGridViewTextBoxColumn36, Me.DataGridViewTextBoxColumn37, Me.DataGridViewTextBoxColumn38})
        Me.metamorphic_rockface_dgv.Location = New System.Drawing.Point(6, 6)
        Me.metamorphic_rockface_dgv.MultiSelect = False
        Me.metamorphic_rockface_dgv.Name = "metamorphic_rockface_dgv"
        Me.metamorphic_rockface_dgv.ReadOnly = True
        Me.metamorphic_rockface_dgv.RowHeadersVisible = False
        Me.metamorphic_rockface_dgv.RowTemplate.Height = 21
        Me.metamorphic_rockface_dgv.Size = New System.Drawing.Size(931, 175)
        Me.metamorphic_rockface_dgv.TabIndex = 7
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle66.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn35.DefaultCellStyle = DataGridViewCellStyle66
        Me.DataGridViewTextBoxColumn35.HeaderText = "変成岩岩相"
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.ReadOnly = True
        Me.DataGridViewTextBoxColumn35.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn36.DefaultCellStyle = DataGridViewCellStyle67
        Me.DataGridViewTextBoxColumn36.HeaderText = ""
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.ReadOnly = True
        Me.DataGridViewTextBoxColumn36.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle68.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn37.DefaultCellStyle = DataGridViewCellStyle68
        Me.DataGridViewTextBoxColumn37.HeaderText = ""
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.ReadOnly = True
        Me.DataGridViewTextBoxColumn37.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle69.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn38.DefaultCellStyle = DataGridViewCellStyle69
        Me.DataGridViewTextBoxColumn38.HeaderText = ""
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.ReadOnly = True
        Me.DataGridViewTextBoxColumn38.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.metamorphic_rock_dgv)
        Me.TabPage9.Location = New System.Drawing.Point(4, 26)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(943, 180)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "変成岩岩石コード"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'metamorphic_rock_dgv
        '
        Me.metamorphic_rock_dgv.AllowUserToAddRows = False
        Me.metamorphic_rock_dgv.AllowUserToDeleteRows = False
        Me.metamorphic_rock_dgv.AllowUserToResizeColumns = False
        Me.metamorphic_rock_dgv.AllowUserToResizeRows = False
        Me.metamorphic_rock_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle70.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle70.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle70.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle70.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle70.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle70.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle70.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.metamorphic_rock_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle70
        Me.metamorphic_rock_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.metamorphic_rock_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn39, Me.DataGridViewTextBoxColumn40, Me.DataGridViewTextBoxColumn41})
        Me.metamorphic_rock_dgv.Location = New System.Drawing.Point(6, 6)
        Me.metamorphic_rock_dgv.MultiSelect = False
        Me.metamorphic_rock_dgv.Name = "metamorphic_rock_dgv"
        Me.metamorphic_rock_dgv.ReadOnly = True
        Me.metamorphic_rock_dgv.RowHeadersVisible = False
        Me.metamorphic_rock_dgv.RowTemplate.Height = 21
        Me.metamorphic_rock_dgv.Size = New System.Drawing.Size(464, 175)
        Me.metamorphic_rock_dgv.TabIndex = 5
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle71.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn39.DefaultCellStyle = DataGridViewCellStyle71
        Me.DataGridViewTextBoxColumn39.HeaderText = "変成岩岩石"
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.ReadOnly = True
        Me.DataGridViewTextBoxColumn39.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn40
        '
        Me.DataGridViewTextBoxColumn40.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle72.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn40.DefaultCellStyle = DataGridViewCellStyle72
        Me.DataGridViewTextBoxColumn40.HeaderText = ""
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.ReadOnly = True
        Me.DataGridViewTextBoxColumn40.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn41
        '
        Me.DataGridViewTextBoxColumn41.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle73.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn41.DefaultCellStyle = DataGridViewCellStyle73
        Me.DataGridViewTextBoxColumn41.HeaderText = ""
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        Me.DataGridViewTextBoxColumn41.ReadOnly = True
        Me.DataGridViewTextBoxColumn41.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.another_rock_dgv)
        Me.TabPage13.Controls.Add(Me.another_rockface_dgv)
        Me.TabPage13.Location = New System.Drawing.Point(4, 26)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(943, 180)
        Me.TabPage13.TabIndex = 6
        Me.TabPage13.Text = "その他コード"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'another_rock_dgv
        '
        Me.another_rock_dgv.AllowUserToAddRows = False
        Me.another_rock_dgv.AllowUserToDeleteRows = False
        Me.another_rock_dgv.AllowUserToResizeColumns = False
        Me.another_rock_dgv.AllowUserToResizeRows = False
        Me.another_rock_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle74.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle74.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle74.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle74.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle74.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle74.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle74.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.another_rock_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle74
        Me.another_rock_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.another_rock_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn43, Me.DataGridViewTextBoxColumn44, Me.DataGridViewTextBoxColumn45, Me.Column7, Me.Column13})
        Me.another_rock_dgv.Location = New System.Drawing.Point(186, 6)
        Me.another_rock_dgv.MultiSelect = False
        Me.another_rock_dgv.Name = "another_rock_dgv"
        Me.another_rock_dgv.ReadOnly = True
        Me.another_rock_dgv.RowHeadersVisible = False
        Me.another_rock_dgv.RowTemplate.Height = 21
        Me.another_rock_dgv.Size = New System.Drawing.Size(751, 175)
        Me.another_rock_dgv.TabIndex = 9
        '
        'DataGridViewTextBoxColumn43
        '
        Me.DataGridViewTextBoxColumn43.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle75.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn43.DefaultCellStyle = DataGridViewCellStyle75
        Me.DataGridViewTextBoxColumn43.HeaderText = "その他(岩石)コード"
        Me.DataGridViewTextBoxColumn43.Name = "DataGridViewTextBoxColumn43"
        Me.DataGridViewTextBoxColumn43.ReadOnly = True
        Me.DataGridViewTextBoxColumn43.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn44
        '
        Me.DataGridViewTextBoxColumn44.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle76.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn44.DefaultCellStyle = DataGridViewCellStyle76
        Me.DataGridViewTextBoxColumn44.HeaderText = ""
        Me.DataGridViewTextBoxColumn44.Name = "DataGridViewTextBoxColumn44"
        Me.DataGridViewTextBoxColumn44.ReadOnly = True
        Me.DataGridViewTextBoxColumn44.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn45
        '
        Me.DataGridViewTextBoxColumn45.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle77.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn45.DefaultCellStyle = DataGridViewCellStyle77
        Me.DataGridViewTextBoxColumn45.HeaderText = ""
        Me.DataGridViewTextBoxColumn45.Name = "DataGridViewTextBoxColumn45"
        Me.DataGridViewTextBoxColumn45.ReadOnly = True
        Me.DataGridViewTextBoxColumn45.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column7
        '
        Me.Column7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle78.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle78
        Me.Column7.HeaderText = ""
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column13
        '
        Me.Column13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle79.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle79
        Me.Column13.HeaderText = ""
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'another_rockface_dgv
        '
        Me.another_rockface_dgv.AllowUserToAddRows = False
        Me.another_rockface_dgv.AllowUserToDeleteRows = False
        Me.another_rockface_dgv.AllowUserToResizeColumns = False
        Me.another_rockface_dgv.AllowUserToResizeRows = False
        Me.another_rockface_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle80.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle80.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle80.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle80.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle80.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle80.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle80.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.another_rockface_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle80
        Me.another_rockface_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.another_rockface_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn42})
        Me.another_rockface_dgv.Location = New System.Drawing.Point(6, 6)
        Me.another_rockface_dgv.MultiSelect = False
        Me.another_rockface_dgv.Name = "another_rockface_dgv"
        Me.another_rockface_dgv.ReadOnly = True
        Me.another_rockface_dgv.RowHeadersVisible = False
        Me.another_rockface_dgv.RowTemplate.Height = 21
        Me.another_rockface_dgv.Size = New System.Drawing.Size(174, 175)
        Me.another_rockface_dgv.TabIndex = 8
        '
        'DataGridViewTextBoxColumn42
        '
        Me.DataGridViewTextBoxColumn42.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle81.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn42.DefaultCellStyle = DataGridViewCellStyle81
        Me.DataGridViewTextBoxColumn42.HeaderText = "その他(岩相)コード"
        Me.DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        Me.DataGridViewTextBoxColumn42.ReadOnly = True
        Me.DataGridViewTextBoxColumn42.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.UseRockCodeDelete_Btn)
        Me.TabPage5.Controls.Add(Me.UseRockFaceCodeDelete_Btn)
        Me.TabPage5.Controls.Add(Me.UseRockCodeAdd_Btn)
        Me.TabPage5.Controls.Add(Me.UseRockFaceCodeAdd_Btn)
        Me.TabPage5.Controls.Add(Me.UserCode_Rock_DGV)
        Me.TabPage5.Controls.Add(Me.UserCode_RockFace_DGV)
        Me.TabPage5.Location = New System.Drawing.Point(4, 26)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(943, 180)
        Me.TabPage5.TabIndex = 9
        Me.TabPage5.Text = "ユーザー定義コード"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'UseRockCodeDelete_Btn
        '
        Me.UseRockCodeDelete_Btn.Location = New System.Drawing.Point(609, 149)
        Me.UseRockCodeDelete_Btn.Name = "UseRockCodeDelete_Btn"
        Me.UseRockCodeDelete_Btn.Size = New System.Drawing.Size(100, 28)
        Me.UseRockCodeDelete_Btn.TabIndex = 13
        Me.UseRockCodeDelete_Btn.Text = "削除"
        Me.UseRockCodeDelete_Btn.UseVisualStyleBackColor = True
        '
        'UseRockFaceCodeDelete_Btn
        '
        Me.UseRockFaceCodeDelete_Btn.Location = New System.Drawing.Point(225, 149)
        Me.UseRockFaceCodeDelete_Btn.Name = "UseRockFaceCodeDelete_Btn"
        Me.UseRockFaceCodeDelete_Btn.Size = New System.Drawing.Size(100, 28)
        Me.UseRockFaceCodeDelete_Btn.TabIndex = 8
        Me.UseRockFaceCodeDelete_Btn.Text = "削除"
        Me.UseRockFaceCodeDelete_Btn.UseVisualStyleBackColor = True
        '
        'UseRockCodeAdd_Btn
        '
        Me.UseRockCodeAdd_Btn.Location = New System.Drawing.Point(449, 149)
        Me.UseRockCodeAdd_Btn.Name = "UseRockCodeAdd_Btn"
        Me.UseRockCodeAdd_Btn.Size = New System.Drawing.Size(100, 28)
        Me.UseRockCodeAdd_Btn.TabIndex = 7
        Me.UseRockCodeAdd_Btn.Text = "追加"
        Me.UseRockCodeAdd_Btn.UseVisualStyleBackColor = True
        '
        'UseRockFaceCodeAdd_Btn
        '
        Me.UseRockFaceCodeAdd_Btn.Location = New System.Drawing.Point(65, 149)
        Me.UseRockFaceCodeAdd_Btn.Name = "UseRockFaceCodeAdd_Btn"
        Me.UseRockFaceCodeAdd_Btn.Size = New System.Drawing.Size(100, 28)
        Me.UseRockFaceCodeAdd_Btn.TabIndex = 6
        Me.UseRockFaceCodeAdd_Btn.Text = "追加"
        Me.UseRockFaceCodeAdd_Btn.UseVisualStyleBackColor = True
        '
        'UserCode_Rock_DGV
        '
        Me.UserCode_Rock_DGV.AllowUserToAddRows = False
        Me.UserCode_Rock_DGV.AllowUserToDeleteRows = False
        Me.UserCode_Rock_DGV.AllowUserToResizeColumns = False
        Me.UserCode_Rock_DGV.AllowUserToResizeRows = False
        Me.UserCode_Rock_DGV.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle82.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle82.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle82.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle82.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle82.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle82.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle82.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.UserCode_Rock_DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle82
        Me.UserCode_Rock_DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.UserCode_Rock_DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn49, Me.DataGridViewTextBoxColumn50, Me.DataGridViewTextBoxColumn51})
        Me.UserCode_Rock_DGV.Location = New System.Drawing.Point(390, 6)
        Me.UserCode_Rock_DGV.MultiSelect = False
        Me.UserCode_Rock_DGV.Name = "UserCode_Rock_DGV"
        Me.UserCode_Rock_DGV.ReadOnly = True
        Me.UserCode_Rock_DGV.RowHeadersVisible = False
        Me.UserCode_Rock_DGV.RowTemplate.Height = 21
        Me.UserCode_Rock_DGV.Size = New System.Drawing.Size(378, 138)
        Me.UserCode_Rock_DGV.TabIndex = 5
        '
        'DataGridViewTextBoxColumn49
        '
        Me.DataGridViewTextBoxColumn49.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle83.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn49.DefaultCellStyle = DataGridViewCellStyle83
        Me.DataGridViewTextBoxColumn49.HeaderText = "岩石"
        Me.DataGridViewTextBoxColumn49.Name = "DataGridViewTextBoxColumn49"
        Me.DataGridViewTextBoxColumn49.ReadOnly = True
        Me.DataGridViewTextBoxColumn49.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn50
        '
        Me.DataGridViewTextBoxColumn50.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle84.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn50.DefaultCellStyle = DataGridViewCellStyle84
        Me.DataGridViewTextBoxColumn50.HeaderText = ""
        Me.DataGridViewTextBoxColumn50.Name = "DataGridViewTextBoxColumn50"
        Me.DataGridViewTextBoxColumn50.ReadOnly = True
        Me.DataGridViewTextBoxColumn50.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn51
        '
        Me.DataGridViewTextBoxColumn51.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn51.DefaultCellStyle = DataGridViewCellStyle30
        Me.DataGridViewTextBoxColumn51.HeaderText = ""
        Me.DataGridViewTextBoxColumn51.Name = "DataGridViewTextBoxColumn51"
        Me.DataGridViewTextBoxColumn51.ReadOnly = True
        Me.DataGridViewTextBoxColumn51.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'UserCode_RockFace_DGV
        '
        Me.UserCode_RockFace_DGV.AllowUserToAddRows = False
        Me.UserCode_RockFace_DGV.AllowUserToDeleteRows = False
        Me.UserCode_RockFace_DGV.AllowUserToResizeColumns = False
        Me.UserCode_RockFace_DGV.AllowUserToResizeRows = False
        Me.UserCode_RockFace_DGV.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle31.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.UserCode_RockFace_DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.UserCode_RockFace_DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.UserCode_RockFace_DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn46, Me.DataGridViewTextBoxColumn47, Me.DataGridViewTextBoxColumn48})
        Me.UserCode_RockFace_DGV.Location = New System.Drawing.Point(6, 6)
        Me.UserCode_RockFace_DGV.MultiSelect = False
        Me.UserCode_RockFace_DGV.Name = "UserCode_RockFace_DGV"
        Me.UserCode_RockFace_DGV.ReadOnly = True
        Me.UserCode_RockFace_DGV.RowHeadersVisible = False
        Me.UserCode_RockFace_DGV.RowTemplate.Height = 21
        Me.UserCode_RockFace_DGV.Size = New System.Drawing.Size(378, 138)
        Me.UserCode_RockFace_DGV.TabIndex = 4
        '
        'DataGridViewTextBoxColumn46
        '
        Me.DataGridViewTextBoxColumn46.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn46.DefaultCellStyle = DataGridViewCellStyle32
        Me.DataGridViewTextBoxColumn46.HeaderText = "岩相"
        Me.DataGridViewTextBoxColumn46.Name = "DataGridViewTextBoxColumn46"
        Me.DataGridViewTextBoxColumn46.ReadOnly = True
        Me.DataGridViewTextBoxColumn46.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn47
        '
        Me.DataGridViewTextBoxColumn47.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn47.DefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridViewTextBoxColumn47.HeaderText = ""
        Me.DataGridViewTextBoxColumn47.Name = "DataGridViewTextBoxColumn47"
        Me.DataGridViewTextBoxColumn47.ReadOnly = True
        Me.DataGridViewTextBoxColumn47.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn48
        '
        Me.DataGridViewTextBoxColumn48.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn48.DefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridViewTextBoxColumn48.HeaderText = ""
        Me.DataGridViewTextBoxColumn48.Name = "DataGridViewTextBoxColumn48"
        Me.DataGridViewTextBoxColumn48.ReadOnly = True
        Me.DataGridViewTextBoxColumn48.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Ver3_TabControl
        '
        Me.Ver3_TabControl.Controls.Add(Me.Normal_TP)
        Me.Ver3_TabControl.Controls.Add(Me.Classic_TP)
        Me.Ver3_TabControl.Location = New System.Drawing.Point(6, 6)
        Me.Ver3_TabControl.Multiline = True
        Me.Ver3_TabControl.Name = "Ver3_TabControl"
        Me.Ver3_TabControl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Ver3_TabControl.SelectedIndex = 0
        Me.Ver3_TabControl.Size = New System.Drawing.Size(947, 219)
        Me.Ver3_TabControl.TabIndex = 0
        '
        'Normal_TP
        '
        Me.Normal_TP.Controls.Add(Me.Label7)
        Me.Normal_TP.Controls.Add(Me.DisplayMetaRock_CheckBox)
        Me.Normal_TP.Controls.Add(Me.Codedelete_btn)
        Me.Normal_TP.Controls.Add(Me.Name_TextBox)
        Me.Normal_TP.Controls.Add(Me.ganseki_dgv)
        Me.Normal_TP.Controls.Add(Me.Codeadd_btn)
        Me.Normal_TP.Location = New System.Drawing.Point(4, 26)
        Me.Normal_TP.Name = "Normal_TP"
        Me.Normal_TP.Padding = New System.Windows.Forms.Padding(3)
        Me.Normal_TP.Size = New System.Drawing.Size(939, 189)
        Me.Normal_TP.TabIndex = 0
        Me.Normal_TP.Text = "通常モード"
        Me.Normal_TP.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(451, 168)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 16)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "名称"
        '
        'DisplayMetaRock_CheckBox
        '
        Me.DisplayMetaRock_CheckBox.AutoSize = True
        Me.DisplayMetaRock_CheckBox.Location = New System.Drawing.Point(24, 167)
        Me.DisplayMetaRock_CheckBox.Name = "DisplayMetaRock_CheckBox"
        Me.DisplayMetaRock_CheckBox.Size = New System.Drawing.Size(164, 20)
        Me.DisplayMetaRock_CheckBox.TabIndex = 5
        Me.DisplayMetaRock_CheckBox.Text = "変成岩の項目を表示"
        Me.DisplayMetaRock_CheckBox.UseVisualStyleBackColor = True
        '
        'Codedelete_btn
        '
        Me.Codedelete_btn.Location = New System.Drawing.Point(825, 163)
        Me.Codedelete_btn.Name = "Codedelete_btn"
        Me.Codedelete_btn.Size = New System.Drawing.Size(100, 26)
        Me.Codedelete_btn.TabIndex = 3
        Me.Codedelete_btn.Text = "岩石土削除"
        Me.Codedelete_btn.UseVisualStyleBackColor = True
        '
        'Name_TextBox
        '
        Me.Name_TextBox.Location = New System.Drawing.Point(493, 165)
        Me.Name_TextBox.Name = "Name_TextBox"
        Me.Name_TextBox.ReadOnly = True
        Me.Name_TextBox.Size = New System.Drawing.Size(192, 23)
        Me.Name_TextBox.TabIndex = 6
        '
        'ganseki_dgv
        '
        Me.ganseki_dgv.AllowUserToResizeRows = False
        Me.ganseki_dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle85.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle85.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle85.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle85.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle85.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle85.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle85.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ganseki_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle85
        Me.ganseki_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ganseki_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.V3_Depth, Me.V3_Group, Me.V3_name, Me.V3_mark, Me.V3_rockface, Me.V3_rock, Me.V3_metarockface, Me.V3_metarock})
        Me.ganseki_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.ganseki_dgv.Location = New System.Drawing.Point(6, 6)
        Me.ganseki_dgv.Name = "ganseki_dgv"
        DataGridViewCellStyle86.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle86.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle86.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle86.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle86.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle86.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle86.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ganseki_dgv.RowHeadersDefaultCellStyle = DataGridViewCellStyle86
        Me.ganseki_dgv.RowHeadersWidth = 50
        Me.ganseki_dgv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ganseki_dgv.RowTemplate.Height = 21
        Me.ganseki_dgv.Size = New System.Drawing.Size(927, 154)
        Me.ganseki_dgv.TabIndex = 1
        '
        'V3_Depth
        '
        Me.V3_Depth.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle87.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.V3_Depth.DefaultCellStyle = DataGridViewCellStyle87
        Me.V3_Depth.HeaderText = "下端深度(m)"
        Me.V3_Depth.Name = "V3_Depth"
        Me.V3_Depth.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'V3_Group
        '
        Me.V3_Group.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle88.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.V3_Group.DefaultCellStyle = DataGridViewCellStyle88
        Me.V3_Group.DisplayStyleForCurrentCellOnly = True
        Me.V3_Group.HeaderText = "岩石群"
        Me.V3_Group.Items.AddRange(New Object() {"1", "2", "3"})
        Me.V3_Group.Name = "V3_Group"
        Me.V3_Group.Width = 80
        '
        'V3_name
        '
        Me.V3_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle89.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.V3_name.DefaultCellStyle = DataGridViewCellStyle89
        Me.V3_name.HeaderText = "岩石・土名"
        Me.V3_name.Name = "V3_name"
        Me.V3_name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.V3_name.Width = 120
        '
        'V3_mark
        '
        Me.V3_mark.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle90.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.V3_mark.DefaultCellStyle = DataGridViewCellStyle90
        Me.V3_mark.HeaderText = "岩石・土記号"
        Me.V3_mark.Name = "V3_mark"
        Me.V3_mark.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.V3_mark.Width = 120
        '
        'V3_rockface
        '
        Me.V3_rockface.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle91.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.V3_rockface.DefaultCellStyle = DataGridViewCellStyle91
        Me.V3_rockface.HeaderText = "岩相1"
        Me.V3_rockface.Name = "V3_rockface"
        Me.V3_rockface.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'V3_rock
        '
        Me.V3_rock.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle92.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.V3_rock.DefaultCellStyle = DataGridViewCellStyle92
        Me.V3_rock.HeaderText = "岩石1"
        Me.V3_rock.Name = "V3_rock"
        Me.V3_rock.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'V3_metarockface
        '
        Me.V3_metarockface.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle93.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.V3_metarockface.DefaultCellStyle = DataGridViewCellStyle93
        Me.V3_metarockface.HeaderText = "変成岩岩相1"
        Me.V3_metarockface.Name = "V3_metarockface"
        Me.V3_metarockface.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'V3_metarock
        '
        Me.V3_metarock.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle94.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.V3_metarock.DefaultCellStyle = DataGridViewCellStyle94
        Me.V3_metarock.HeaderText = "変成岩岩石1"
        Me.V3_metarock.Name = "V3_metarock"
        Me.V3_metarock.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Codeadd_btn
        '
        Me.Codeadd_btn.Location = New System.Drawing.Point(691, 163)
        Me.Codeadd_btn.Name = "Codeadd_btn"
        Me.Codeadd_btn.Size = New System.Drawing.Size(100, 26)
        Me.Codeadd_btn.TabIndex = 4
        Me.Codeadd_btn.Text = "岩石土追加"
        Me.Codeadd_btn.UseVisualStyleBackColor = True
        '
        'Classic_TP
        '
        Me.Classic_TP.Controls.Add(Me.ganseki_classic_dgv)
        Me.Classic_TP.Location = New System.Drawing.Point(4, 26)
        Me.Classic_TP.Name = "Classic_TP"
        Me.Classic_TP.Padding = New System.Windows.Forms.Padding(3)
        Me.Classic_TP.Size = New System.Drawing.Size(939, 189)
        Me.Classic_TP.TabIndex = 1
        Me.Classic_TP.Text = "クラシックモード"
        Me.Classic_TP.UseVisualStyleBackColor = True
        '
        'ganseki_classic_dgv
        '
        Me.ganseki_classic_dgv.AllowUserToResizeRows = False
        Me.ganseki_classic_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle95.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle95.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle95.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle95.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle95.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle95.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle95.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ganseki_classic_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle95
        Me.ganseki_classic_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ganseki_classic_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Classic_depth, Me.Classic_dname1, Me.Classic_dmark1, Me.Classic_dcode1, Me.Classic_dname2, Me.Classic_dmark2, Me.Classic_dcode2})
        Me.ganseki_classic_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.ganseki_classic_dgv.Location = New System.Drawing.Point(6, 6)
        Me.ganseki_classic_dgv.Name = "ganseki_classic_dgv"
        Me.ganseki_classic_dgv.RowHeadersWidth = 50
        Me.ganseki_classic_dgv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ganseki_classic_dgv.RowTemplate.Height = 21
        Me.ganseki_classic_dgv.Size = New System.Drawing.Size(927, 184)
        Me.ganseki_classic_dgv.TabIndex = 0
        '
        'Classic_depth
        '
        Me.Classic_depth.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle96.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Classic_depth.DefaultCellStyle = DataGridViewCellStyle96
        Me.Classic_depth.FillWeight = 284.264!
        Me.Classic_depth.HeaderText = "下端深度(m)"
        Me.Classic_depth.Name = "Classic_depth"
        Me.Classic_depth.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Classic_dname1
        '
        Me.Classic_dname1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle97.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Classic_dname1.DefaultCellStyle = DataGridViewCellStyle97
        Me.Classic_dname1.FillWeight = 326.9036!
        Me.Classic_dname1.HeaderText = "岩石・土名1"
        Me.Classic_dname1.Name = "Classic_dname1"
        Me.Classic_dname1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Classic_dname1.Width = 120
        '
        'Classic_dmark1
        '
        Me.Classic_dmark1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle98.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Classic_dmark1.DefaultCellStyle = DataGridViewCellStyle98
        Me.Classic_dmark1.FillWeight = 17.76649!
        Me.Classic_dmark1.HeaderText = "岩石・土記号1"
        Me.Classic_dmark1.Name = "Classic_dmark1"
        Me.Classic_dmark1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Classic_dmark1.Width = 110
        '
        'Classic_dcode1
        '
        Me.Classic_dcode1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle99.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Classic_dcode1.DefaultCellStyle = DataGridViewCellStyle99
        Me.Classic_dcode1.FillWeight = 17.76649!
        Me.Classic_dcode1.HeaderText = "岩石・土コード1"
        Me.Classic_dcode1.Name = "Classic_dcode1"
        Me.Classic_dcode1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Classic_dcode1.Width = 110
        '
        'Classic_dname2
        '
        Me.Classic_dname2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle100.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Classic_dname2.DefaultCellStyle = DataGridViewCellStyle100
        Me.Classic_dname2.FillWeight = 17.76649!
        Me.Classic_dname2.HeaderText = "岩石・土名2"
        Me.Classic_dname2.Name = "Classic_dname2"
        Me.Classic_dname2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Classic_dname2.Width = 120
        '
        'Classic_dmark2
        '
        Me.Classic_dmark2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle101.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Classic_dmark2.DefaultCellStyle = DataGridViewCellStyle101
        Me.Classic_dmark2.FillWeight = 17.76649!
        Me.Classic_dmark2.HeaderText = "岩石・土記号2"
        Me.Classic_dmark2.Name = "Classic_dmark2"
        Me.Classic_dmark2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Classic_dmark2.Width = 110
        '
        'Classic_dcode2
        '
        Me.Classic_dcode2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle102.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Classic_dcode2.DefaultCellStyle = DataGridViewCellStyle102
        Me.Classic_dcode2.FillWeight = 17.76649!
        Me.Classic_dcode2.HeaderText = "岩石・土コード2"
        Me.Classic_dcode2.Name = "Classic_dcode2"
        Me.Classic_dcode2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Classic_dcode2.Width = 110
        '
        'color_tp
        '
        Me.color_tp.Controls.Add(Me.msg_tb)
        Me.color_tp.Controls.Add(Me.del_btn)
        Me.color_tp.Controls.Add(Me.change_btn)
        Me.color_tp.Controls.Add(Me.usercol_dgv)
        Me.color_tp.Controls.Add(Me.samplecol_dgv)
        Me.color_tp.Controls.Add(Me.color_dgv)
        Me.color_tp.Location = New System.Drawing.Point(4, 26)
        Me.color_tp.Name = "color_tp"
        Me.color_tp.Padding = New System.Windows.Forms.Padding(3)
        Me.color_tp.Size = New System.Drawing.Size(1043, 443)
        Me.color_tp.TabIndex = 1
        Me.color_tp.Text = "色調区分"
        Me.color_tp.UseVisualStyleBackColor = True
        '
        'msg_tb
        '
        Me.msg_tb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.msg_tb.BackColor = System.Drawing.Color.Yellow
        Me.msg_tb.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msg_tb.ForeColor = System.Drawing.Color.Red
        Me.msg_tb.Location = New System.Drawing.Point(658, 514)
        Me.msg_tb.Name = "msg_tb"
        Me.msg_tb.ReadOnly = True
        Me.msg_tb.Size = New System.Drawing.Size(130, 20)
        Me.msg_tb.TabIndex = 10
        Me.msg_tb.Text = "編集中"
        Me.msg_tb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.msg_tb.Visible = False
        '
        'del_btn
        '
        Me.del_btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.del_btn.Location = New System.Drawing.Point(948, 410)
        Me.del_btn.Name = "del_btn"
        Me.del_btn.Size = New System.Drawing.Size(80, 30)
        Me.del_btn.TabIndex = 9
        Me.del_btn.Text = "削除"
        Me.del_btn.UseVisualStyleBackColor = True
        '
        'change_btn
        '
        Me.change_btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.change_btn.Location = New System.Drawing.Point(854, 410)
        Me.change_btn.Name = "change_btn"
        Me.change_btn.Size = New System.Drawing.Size(80, 30)
        Me.change_btn.TabIndex = 8
        Me.change_btn.Text = "編集"
        Me.change_btn.UseVisualStyleBackColor = True
        '
        'usercol_dgv
        '
        Me.usercol_dgv.AllowUserToAddRows = False
        Me.usercol_dgv.AllowUserToDeleteRows = False
        Me.usercol_dgv.AllowUserToResizeColumns = False
        Me.usercol_dgv.AllowUserToResizeRows = False
        Me.usercol_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.usercol_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle103.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle103.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle103.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle103.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle103.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle103.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle103.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.usercol_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle103
        Me.usercol_dgv.ColumnHeadersHeight = 30
        Me.usercol_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.usercol_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn11})
        Me.usercol_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.usercol_dgv.Location = New System.Drawing.Point(845, 6)
        Me.usercol_dgv.MultiSelect = False
        Me.usercol_dgv.Name = "usercol_dgv"
        Me.usercol_dgv.ReadOnly = True
        Me.usercol_dgv.RowHeadersVisible = False
        Me.usercol_dgv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.usercol_dgv.RowTemplate.Height = 21
        Me.usercol_dgv.Size = New System.Drawing.Size(192, 399)
        Me.usercol_dgv.TabIndex = 7
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "ユーザー登録色調名"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'samplecol_dgv
        '
        Me.samplecol_dgv.AllowUserToAddRows = False
        Me.samplecol_dgv.AllowUserToDeleteRows = False
        Me.samplecol_dgv.AllowUserToResizeColumns = False
        Me.samplecol_dgv.AllowUserToResizeRows = False
        Me.samplecol_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.samplecol_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle104.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle104.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle104.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle104.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle104.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle104.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle104.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.samplecol_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle104
        Me.samplecol_dgv.ColumnHeadersHeight = 30
        Me.samplecol_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.samplecol_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3})
        Me.samplecol_dgv.Location = New System.Drawing.Point(730, 6)
        Me.samplecol_dgv.MultiSelect = False
        Me.samplecol_dgv.Name = "samplecol_dgv"
        Me.samplecol_dgv.ReadOnly = True
        Me.samplecol_dgv.RowHeadersVisible = False
        Me.samplecol_dgv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.samplecol_dgv.RowTemplate.Height = 21
        Me.samplecol_dgv.Size = New System.Drawing.Size(109, 432)
        Me.samplecol_dgv.TabIndex = 6
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "参照色調名"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'color_dgv
        '
        Me.color_dgv.AllowUserToResizeColumns = False
        Me.color_dgv.AllowUserToResizeRows = False
        Me.color_dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.color_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle105.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle105.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle105.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle105.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle105.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle105.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.color_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle105
        Me.color_dgv.ColumnHeadersHeight = 30
        Me.color_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.color_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.c_dname, Me.DataGridViewTextBoxColumn2})
        Me.color_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.color_dgv.Location = New System.Drawing.Point(6, 6)
        Me.color_dgv.Name = "color_dgv"
        Me.color_dgv.RowHeadersWidth = 50
        Me.color_dgv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.color_dgv.RowTemplate.Height = 21
        Me.color_dgv.Size = New System.Drawing.Size(718, 432)
        Me.color_dgv.TabIndex = 1
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle106.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle106.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle106.Format = "N2"
        DataGridViewCellStyle106.NullValue = Nothing
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle106
        Me.DataGridViewTextBoxColumn1.FillWeight = 200.0!
        Me.DataGridViewTextBoxColumn1.HeaderText = "下端深度(m)"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 6
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 120
        '
        'c_dname
        '
        Me.c_dname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle107.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_dname.DefaultCellStyle = DataGridViewCellStyle107
        Me.c_dname.HeaderText = "土質・岩種区分名"
        Me.c_dname.Name = "c_dname"
        Me.c_dname.ReadOnly = True
        Me.c_dname.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c_dname.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c_dname.Width = 200
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.FillWeight = 300.0!
        Me.DataGridViewTextBoxColumn2.HeaderText = "色調名"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'memo_tp
        '
        Me.memo_tp.Controls.Add(Me.BtnGanbanMemo)
        Me.memo_tp.Controls.Add(Me.BtnDoshituMemo)
        Me.memo_tp.Controls.Add(Me.BtnDigProgressMemo)
        Me.memo_tp.Controls.Add(Me.Label1)
        Me.memo_tp.Controls.Add(Me.outline_dgv)
        Me.memo_tp.Controls.Add(Me.Entermark_btn)
        Me.memo_tp.Controls.Add(Me.memo_lbl)
        Me.memo_tp.Controls.Add(Me.memo_dgv)
        Me.memo_tp.Location = New System.Drawing.Point(4, 26)
        Me.memo_tp.Name = "memo_tp"
        Me.memo_tp.Padding = New System.Windows.Forms.Padding(3)
        Me.memo_tp.Size = New System.Drawing.Size(1043, 443)
        Me.memo_tp.TabIndex = 2
        Me.memo_tp.Text = "観察記事"
        Me.memo_tp.UseVisualStyleBackColor = True
        '
        'BtnGanbanMemo
        '
        Me.BtnGanbanMemo.Location = New System.Drawing.Point(571, 9)
        Me.BtnGanbanMemo.Name = "BtnGanbanMemo"
        Me.BtnGanbanMemo.Size = New System.Drawing.Size(130, 26)
        Me.BtnGanbanMemo.TabIndex = 10
        Me.BtnGanbanMemo.Text = "観察記事(岩盤)"
        Me.BtnGanbanMemo.UseVisualStyleBackColor = True
        '
        'BtnDoshituMemo
        '
        Me.BtnDoshituMemo.Location = New System.Drawing.Point(423, 9)
        Me.BtnDoshituMemo.Name = "BtnDoshituMemo"
        Me.BtnDoshituMemo.Size = New System.Drawing.Size(130, 26)
        Me.BtnDoshituMemo.TabIndex = 9
        Me.BtnDoshituMemo.Text = "観察記事(土質)"
        Me.BtnDoshituMemo.UseVisualStyleBackColor = True
        '
        'BtnDigProgressMemo
        '
        Me.BtnDigProgressMemo.Location = New System.Drawing.Point(274, 9)
        Me.BtnDigProgressMemo.Name = "BtnDigProgressMemo"
        Me.BtnDigProgressMemo.Size = New System.Drawing.Size(130, 26)
        Me.BtnDigProgressMemo.TabIndex = 8
        Me.BtnDigProgressMemo.Text = "掘進状況"
        Me.BtnDigProgressMemo.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.Label1.Location = New System.Drawing.Point(881, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(156, 30)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "観察記事枠線"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'outline_dgv
        '
        Me.outline_dgv.AllowUserToResizeColumns = False
        Me.outline_dgv.AllowUserToResizeRows = False
        Me.outline_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.outline_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.outline_dgv.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle108.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle108.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle108.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle108.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle108.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle108.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle108.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.outline_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle108
        Me.outline_dgv.ColumnHeadersHeight = 30
        Me.outline_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.outline_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.outline})
        Me.outline_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.outline_dgv.Location = New System.Drawing.Point(880, 40)
        Me.outline_dgv.Name = "outline_dgv"
        DataGridViewCellStyle109.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle109.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle109.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle109.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle109.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle109.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle109.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.outline_dgv.RowHeadersDefaultCellStyle = DataGridViewCellStyle109
        Me.outline_dgv.RowHeadersWidth = 50
        Me.outline_dgv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.outline_dgv.RowTemplate.Height = 21
        Me.outline_dgv.Size = New System.Drawing.Size(157, 398)
        Me.outline_dgv.TabIndex = 6
        '
        'outline
        '
        Me.outline.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle110.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle110.Format = "N2"
        DataGridViewCellStyle110.NullValue = Nothing
        Me.outline.DefaultCellStyle = DataGridViewCellStyle110
        Me.outline.HeaderText = "下端深度(m)"
        Me.outline.MaxInputLength = 6
        Me.outline.Name = "outline"
        Me.outline.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Entermark_btn
        '
        Me.Entermark_btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Entermark_btn.Location = New System.Drawing.Point(719, 9)
        Me.Entermark_btn.Name = "Entermark_btn"
        Me.Entermark_btn.Size = New System.Drawing.Size(145, 26)
        Me.Entermark_btn.TabIndex = 2
        Me.Entermark_btn.Text = "\n ： 改行マーク"
        Me.Entermark_btn.UseVisualStyleBackColor = True
        '
        'memo_lbl
        '
        Me.memo_lbl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.memo_lbl.BackColor = System.Drawing.SystemColors.Control
        Me.memo_lbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.memo_lbl.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Underline)
        Me.memo_lbl.ForeColor = System.Drawing.Color.Blue
        Me.memo_lbl.Location = New System.Drawing.Point(6, 7)
        Me.memo_lbl.Name = "memo_lbl"
        Me.memo_lbl.Size = New System.Drawing.Size(868, 30)
        Me.memo_lbl.TabIndex = 5
        Me.memo_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'memo_dgv
        '
        Me.memo_dgv.AllowUserToResizeColumns = False
        Me.memo_dgv.AllowUserToResizeRows = False
        Me.memo_dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.memo_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.memo_dgv.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle111.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle111.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle111.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle111.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle111.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle111.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle111.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.memo_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle111
        Me.memo_dgv.ColumnHeadersHeight = 30
        Me.memo_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.memo_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.topdep, Me.downdep, Me.m_dname, Me.digProgress, Me.memo})
        Me.memo_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.memo_dgv.Location = New System.Drawing.Point(6, 40)
        Me.memo_dgv.Name = "memo_dgv"
        Me.memo_dgv.RowHeadersWidth = 50
        Me.memo_dgv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.memo_dgv.RowTemplate.Height = 21
        Me.memo_dgv.Size = New System.Drawing.Size(868, 398)
        Me.memo_dgv.TabIndex = 1
        '
        'relative_tp
        '
        Me.relative_tp.Controls.Add(Me.consistency_lbl)
        Me.relative_tp.Controls.Add(Me.density_lbl)
        Me.relative_tp.Controls.Add(Me.Label3)
        Me.relative_tp.Controls.Add(Me.Label2)
        Me.relative_tp.Controls.Add(Me.consistency_dgv)
        Me.relative_tp.Controls.Add(Me.density_dgv)
        Me.relative_tp.Controls.Add(Me.relative_dgv)
        Me.relative_tp.Location = New System.Drawing.Point(4, 26)
        Me.relative_tp.Name = "relative_tp"
        Me.relative_tp.Padding = New System.Windows.Forms.Padding(3)
        Me.relative_tp.Size = New System.Drawing.Size(1043, 443)
        Me.relative_tp.TabIndex = 3
        Me.relative_tp.Text = "相対密度・相対稠度"
        Me.relative_tp.UseVisualStyleBackColor = True
        '
        'consistency_lbl
        '
        Me.consistency_lbl.BackColor = System.Drawing.SystemColors.Control
        Me.consistency_lbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.consistency_lbl.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.consistency_lbl.ForeColor = System.Drawing.Color.Blue
        Me.consistency_lbl.Location = New System.Drawing.Point(552, 7)
        Me.consistency_lbl.Name = "consistency_lbl"
        Me.consistency_lbl.Size = New System.Drawing.Size(236, 25)
        Me.consistency_lbl.TabIndex = 8
        Me.consistency_lbl.Text = "相対稠度"
        Me.consistency_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'density_lbl
        '
        Me.density_lbl.BackColor = System.Drawing.SystemColors.Control
        Me.density_lbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.density_lbl.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.density_lbl.ForeColor = System.Drawing.Color.Blue
        Me.density_lbl.Location = New System.Drawing.Point(315, 7)
        Me.density_lbl.Name = "density_lbl"
        Me.density_lbl.Size = New System.Drawing.Size(234, 25)
        Me.density_lbl.TabIndex = 7
        Me.density_lbl.Text = "相対密度"
        Me.density_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(265, 343)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(523, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "細粒土の相対稠度区分と状態表現（ASTM D 2488 参考）"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(6, 343)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(253, 20)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "砂地盤の相対密度の表現法"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'consistency_dgv
        '
        Me.consistency_dgv.AllowUserToAddRows = False
        Me.consistency_dgv.AllowUserToDeleteRows = False
        Me.consistency_dgv.AllowUserToResizeColumns = False
        Me.consistency_dgv.AllowUserToResizeRows = False
        Me.consistency_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.consistency_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle112.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle112.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle112.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle112.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle112.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle112.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle112.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.consistency_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle112
        Me.consistency_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.consistency_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10})
        DataGridViewCellStyle113.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle113.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle113.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle113.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle113.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle113.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle113.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.consistency_dgv.DefaultCellStyle = DataGridViewCellStyle113
        Me.consistency_dgv.Enabled = False
        Me.consistency_dgv.Location = New System.Drawing.Point(265, 366)
        Me.consistency_dgv.MultiSelect = False
        Me.consistency_dgv.Name = "consistency_dgv"
        Me.consistency_dgv.ReadOnly = True
        Me.consistency_dgv.RowHeadersVisible = False
        Me.consistency_dgv.RowTemplate.Height = 21
        Me.consistency_dgv.Size = New System.Drawing.Size(523, 190)
        Me.consistency_dgv.TabIndex = 4
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle114.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle114
        Me.DataGridViewTextBoxColumn8.HeaderText = "コード"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Width = 50
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle115.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle115
        Me.DataGridViewTextBoxColumn9.HeaderText = "相対稠度"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "現場における判別方法（原位置土に対する親指試験）"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'density_dgv
        '
        Me.density_dgv.AllowUserToAddRows = False
        Me.density_dgv.AllowUserToDeleteRows = False
        Me.density_dgv.AllowUserToResizeColumns = False
        Me.density_dgv.AllowUserToResizeRows = False
        Me.density_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.density_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle116.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle116.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle116.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle116.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle116.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle116.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle116.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.density_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle116
        Me.density_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.density_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7})
        Me.density_dgv.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle117.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle117.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle117.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle117.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle117.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle117.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle117.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.density_dgv.DefaultCellStyle = DataGridViewCellStyle117
        Me.density_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.density_dgv.Enabled = False
        Me.density_dgv.Location = New System.Drawing.Point(6, 366)
        Me.density_dgv.MultiSelect = False
        Me.density_dgv.Name = "density_dgv"
        Me.density_dgv.ReadOnly = True
        Me.density_dgv.RowHeadersVisible = False
        Me.density_dgv.RowTemplate.Height = 21
        Me.density_dgv.Size = New System.Drawing.Size(253, 190)
        Me.density_dgv.TabIndex = 3
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle118.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle118
        Me.DataGridViewTextBoxColumn5.HeaderText = "コード"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 50
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle119.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle119
        Me.DataGridViewTextBoxColumn6.HeaderText = "相対密度"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle120.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle120
        Me.DataGridViewTextBoxColumn7.HeaderText = "N値"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Width = 80
        '
        'relative_dgv
        '
        Me.relative_dgv.AllowUserToResizeColumns = False
        Me.relative_dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.relative_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.relative_dgv.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle121.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle121.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle121.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle121.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle121.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle121.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle121.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.relative_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle121
        Me.relative_dgv.ColumnHeadersHeight = 30
        Me.relative_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.relative_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.densitydep, Me.r_dname, Me.densitycode, Me.densitystate, Me.consistencycode, Me.consistencystate})
        Me.relative_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.relative_dgv.Location = New System.Drawing.Point(6, 35)
        Me.relative_dgv.Name = "relative_dgv"
        Me.relative_dgv.RowHeadersWidth = 50
        Me.relative_dgv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.relative_dgv.RowTemplate.Height = 21
        Me.relative_dgv.Size = New System.Drawing.Size(865, 303)
        Me.relative_dgv.TabIndex = 0
        '
        'densitydep
        '
        Me.densitydep.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle122.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle122.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle122.Format = "N2"
        DataGridViewCellStyle122.NullValue = Nothing
        Me.densitydep.DefaultCellStyle = DataGridViewCellStyle122
        Me.densitydep.HeaderText = "下端深度(m)"
        Me.densitydep.MaxInputLength = 6
        Me.densitydep.Name = "densitydep"
        Me.densitydep.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.densitydep.Width = 80
        '
        'r_dname
        '
        Me.r_dname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle29.BackColor = System.Drawing.Color.WhiteSmoke
        Me.r_dname.DefaultCellStyle = DataGridViewCellStyle29
        Me.r_dname.HeaderText = "土質・岩種区分名"
        Me.r_dname.Name = "r_dname"
        Me.r_dname.ReadOnly = True
        Me.r_dname.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.r_dname.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.r_dname.Width = 180
        '
        'densitycode
        '
        Me.densitycode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle123.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.densitycode.DefaultCellStyle = DataGridViewCellStyle123
        Me.densitycode.DisplayStyleForCurrentCellOnly = True
        Me.densitycode.HeaderText = "コード"
        Me.densitycode.Items.AddRange(New Object() {""})
        Me.densitycode.Name = "densitycode"
        Me.densitycode.Width = 50
        '
        'densitystate
        '
        DataGridViewCellStyle124.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.densitystate.DefaultCellStyle = DataGridViewCellStyle124
        Me.densitystate.HeaderText = "状態"
        Me.densitystate.Name = "densitystate"
        Me.densitystate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'consistencycode
        '
        Me.consistencycode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle125.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.consistencycode.DefaultCellStyle = DataGridViewCellStyle125
        Me.consistencycode.DisplayStyleForCurrentCellOnly = True
        Me.consistencycode.HeaderText = "コード"
        Me.consistencycode.Items.AddRange(New Object() {""})
        Me.consistencycode.Name = "consistencycode"
        Me.consistencycode.Width = 50
        '
        'consistencystate
        '
        DataGridViewCellStyle126.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.consistencystate.DefaultCellStyle = DataGridViewCellStyle126
        Me.consistencystate.HeaderText = "状態"
        Me.consistencystate.Name = "consistencystate"
        Me.consistencystate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1077, 24)
        Me.MenuStrip1.TabIndex = 12
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.return_menu, Me.clear_menu, Me.ToolStripSeparator1, Me.close_menu})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.ファイルToolStripMenuItem.Text = "ファイル(&F)"
        '
        'return_menu
        '
        Me.return_menu.Name = "return_menu"
        Me.return_menu.Size = New System.Drawing.Size(168, 22)
        Me.return_menu.Text = "初期状態に戻す(&R)"
        '
        'clear_menu
        '
        Me.clear_menu.Name = "clear_menu"
        Me.clear_menu.Size = New System.Drawing.Size(168, 22)
        Me.clear_menu.Text = "全項目クリア(&C)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(165, 6)
        '
        'close_menu
        '
        Me.close_menu.Name = "close_menu"
        Me.close_menu.Size = New System.Drawing.Size(168, 22)
        Me.close_menu.Text = "閉じる(&X)"
        '
        'dopop_cms
        '
        Me.dopop_cms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.addrowall_cm, Me.delrowall_cm})
        Me.dopop_cms.Name = "ContextMenuStrip1"
        Me.dopop_cms.Size = New System.Drawing.Size(203, 48)
        '
        'addrowall_cm
        '
        Me.addrowall_cm.AutoToolTip = True
        Me.addrowall_cm.Name = "addrowall_cm"
        Me.addrowall_cm.Size = New System.Drawing.Size(202, 22)
        Me.addrowall_cm.Text = "他の入力表に行同時挿入"
        Me.addrowall_cm.ToolTipText = "土質岩種区分・色調区分・観察記事・相対密度稠度の全ての表に行同時挿入"
        '
        'delrowall_cm
        '
        Me.delrowall_cm.AutoToolTip = True
        Me.delrowall_cm.Name = "delrowall_cm"
        Me.delrowall_cm.Size = New System.Drawing.Size(202, 22)
        Me.delrowall_cm.Text = "他の入力表の行同時削除"
        Me.delrowall_cm.ToolTipText = "土質岩種区分・色調区分・観察記事・相対密度稠度の全ての表の行同時削除"
        '
        'topdep
        '
        Me.topdep.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle127.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle127.Format = "N2"
        DataGridViewCellStyle127.NullValue = Nothing
        Me.topdep.DefaultCellStyle = DataGridViewCellStyle127
        Me.topdep.HeaderText = "上端深度(m)"
        Me.topdep.MaxInputLength = 6
        Me.topdep.Name = "topdep"
        Me.topdep.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.topdep.Width = 80
        '
        'downdep
        '
        Me.downdep.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle128.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle128.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle128.Format = "N2"
        DataGridViewCellStyle128.NullValue = Nothing
        Me.downdep.DefaultCellStyle = DataGridViewCellStyle128
        Me.downdep.HeaderText = "下端深度(m)"
        Me.downdep.MaxInputLength = 6
        Me.downdep.Name = "downdep"
        Me.downdep.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.downdep.Width = 80
        '
        'm_dname
        '
        Me.m_dname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle129.BackColor = System.Drawing.Color.WhiteSmoke
        Me.m_dname.DefaultCellStyle = DataGridViewCellStyle129
        Me.m_dname.HeaderText = "土質・岩種区分名"
        Me.m_dname.Name = "m_dname"
        Me.m_dname.ReadOnly = True
        Me.m_dname.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.m_dname.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.m_dname.Width = 150
        '
        'digProgress
        '
        Me.digProgress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle130.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.digProgress.DefaultCellStyle = DataGridViewCellStyle130
        Me.digProgress.HeaderText = "掘進状況"
        Me.digProgress.Name = "digProgress"
        Me.digProgress.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.digProgress.Width = 200
        '
        'memo
        '
        DataGridViewCellStyle131.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.memo.DefaultCellStyle = DataGridViewCellStyle131
        Me.memo.HeaderText = "観察記事"
        Me.memo.Name = "memo"
        Me.memo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Fr_doshitu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1077, 508)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Fr_doshitu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "土質・岩種区分"
        CType(Me.dcode1_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dcode2_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dcode3_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dcode_gb.ResumeLayout(False)
        Me.pop_cms.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.doshitu_tp.ResumeLayout(False)
        Me.gcode_gb.ResumeLayout(False)
        Me.gcode_tc.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.taiseki_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mikoketu_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.kasei_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.vein_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hensei_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lava_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.doshitu_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ganseki_tp.ResumeLayout(False)
        Me.V3_Code_TabControl.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        CType(Me.v3_subcode2_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.v3_subcode_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.v3_soilcode_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.taiseki_tp.ResumeLayout(False)
        CType(Me.v3_taiseki_rockface_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.v3_taiseki_rock_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.igneous_rockface_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage12.ResumeLayout(False)
        CType(Me.igneous_rock_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage10.ResumeLayout(False)
        CType(Me.metamorphic_rockface_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        CType(Me.metamorphic_rock_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage13.ResumeLayout(False)
        CType(Me.another_rock_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.another_rockface_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.UserCode_Rock_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserCode_RockFace_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Ver3_TabControl.ResumeLayout(False)
        Me.Normal_TP.ResumeLayout(False)
        Me.Normal_TP.PerformLayout()
        CType(Me.ganseki_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Classic_TP.ResumeLayout(False)
        CType(Me.ganseki_classic_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.color_tp.ResumeLayout(False)
        Me.color_tp.PerformLayout()
        CType(Me.usercol_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.samplecol_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.color_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.memo_tp.ResumeLayout(False)
        CType(Me.outline_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.memo_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.relative_tp.ResumeLayout(False)
        CType(Me.consistency_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.density_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.relative_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.dopop_cms.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace

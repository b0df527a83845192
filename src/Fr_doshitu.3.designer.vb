Namespace DailyReport
Partial Class Fr_doshitu
    Inherits System.Windows.Forms.Form

    Friend WithEvents del_btn As System.Windows.Forms.Button
    Friend WithEvents msg_tb As System.Windows.Forms.TextBox
    Friend WithEvents gcode_gb As System.Windows.Forms.GroupBox
    Friend WithEvents gcode_tc As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents taiseki_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents mikoketu_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents kasei_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents hensei_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents lava_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents vein_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ganshushow_btn As System.Windows.Forms.Button
    Friend WithEvents ganshuclose_btn As System.Windows.Forms.Button
    Friend WithEvents dopop_cms As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents addrowall_cm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents delrowall_cm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents memo_lbl As System.Windows.Forms.Label
    Friend WithEvents markcode_btn As System.Windows.Forms.Button
    Friend WithEvents dep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sec1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mark1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents code1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sec2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mark2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents code2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents outline_dgv As DataGridViewEx
    Friend WithEvents ganseki_tp As System.Windows.Forms.TabPage
    Friend WithEvents Ver3_TabControl As System.Windows.Forms.TabControl
    Friend WithEvents Normal_TP As System.Windows.Forms.TabPage
    Friend WithEvents Classic_TP As System.Windows.Forms.TabPage
    Friend WithEvents ganseki_dgv As DataGridViewEx
    Friend WithEvents DisplayMetaRock_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Codeadd_btn As System.Windows.Forms.Button
End Class
End Namespace

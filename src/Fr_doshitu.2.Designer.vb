Namespace DailyReport
Partial Class Fr_doshitu
    Inherits System.Windows.Forms.Form

    Friend WithEvents doshitu_dgv As DailyReport.DataGridViewEx
    Friend WithEvents dcode1_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents input_btn As System.Windows.Forms.Button
    Friend WithEvents dcode2_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents dcode3_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents dcode_gb As System.Windows.Forms.GroupBox
    Friend WithEvents No2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents No3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pop_cms As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents addrow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents delrow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents doshitu_tp As System.Windows.Forms.TabPage
    Friend WithEvents color_tp As System.Windows.Forms.TabPage
    Friend WithEvents memo_tp As System.Windows.Forms.TabPage
    Friend WithEvents samplecol_dgv As DailyReport.DataGridViewEx
    Friend WithEvents color_dgv As DailyReport.DataGridViewEx
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents memo_dgv As DailyReport.DataGridViewEx
    Friend WithEvents Entermark_btn As System.Windows.Forms.Button
    Friend WithEvents relative_tp As System.Windows.Forms.TabPage
    Friend WithEvents relative_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents density_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents consistency_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents consistency_lbl As System.Windows.Forms.Label
    Friend WithEvents density_lbl As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents return_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clear_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents close_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents No1_1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents No1_2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents No1_3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents No1_4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents usercol_dgv As DailyReport.DataGridViewEx
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents change_btn As System.Windows.Forms.Button
End Class
End Namespace

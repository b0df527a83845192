Namespace DailyReport
Partial Class Fr_test
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl

    Friend WithEvents htest_tp As System.Windows.Forms.TabPage
    Friend WithEvents hytest_tp As System.Windows.Forms.TabPage
    Friend WithEvents htest_dgv As DailyReport.DataGridViewEx
    Friend WithEvents htestcode_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hytest_dgv As DailyReport.DataGridViewEx
    Friend WithEvents hytestcode_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PStest_tp As System.Windows.Forms.TabPage
    Friend WithEvents Ptest_dgv As DailyReport.DataGridViewEx
    Friend WithEvents anothertest_tp As System.Windows.Forms.TabPage
    Friend WithEvents Stest_dgv As DailyReport.DataGridViewEx
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents atest_dgv As DailyReport.DataGridViewEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents P1method_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents P2method_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents S2method_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents S1method_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents return_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clear_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents close_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pop_cms As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents addrow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents delrow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents InputUnitType_CB As System.Windows.Forms.ComboBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace

' Declares the disposal logic and field layout of a Windows Forms form in the DailyReport
' namespace, marked as designer-generated. The fields are DataGridView column objects, a mix of
' text box and combo box columns, plus two private references to a grid and its text editing
' control. Disposal releases the component container first and then hands off to the base Form.
Namespace DailyReport
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Fr_test
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose (disposing True). On the
        ' finalizer path (disposing False) the container is left alone, and the null check covers
        ' a form whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs last and on every path, so the form's window handle and child
        ' controls are released even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Being WithEvents, each column can be wired to handlers with Handles clauses. The combo box
    ''' columns (ht1, ht6_2, ht7_2, ht8_2, hytest2, hytest5) give a dropdown choice in each cell,
    ''' while the text box columns take free text.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents htdep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ht1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ht2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ｈｔ3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ht4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ht5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ht6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ht6_2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ht6_3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ht7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ht7_2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ht7_3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ht8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ht8_2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ht8_3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hytest0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hytest1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hytest2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents hytest3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hytest4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hytest5 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents hytest6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Declared with Dim, so both fields are private to the class and hold Nothing until some code
    ''' assigns them.
    ''' </summary>
    Dim _selectdgv As DataGridView
    Dim _tb As DataGridViewTextBoxEditingControl

End Class
End Namespace

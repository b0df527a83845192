' A DataGridView that treats Enter like Tab, both while a cell is being edited and when the grid
' has focus, passing modifiers such as Shift along to ProcessTabKey.
Namespace DailyReport
Public Class DataGridViewEx
    Inherits DataGridView

    'Enterキーの標準動作を無効にする
    Protected Overrides Function ProcessDialogKey( _
        ByVal keyData As Keys) As Boolean

        If (keyData And Keys.KeyCode) = Keys.Enter Then
            Return ProcessTabKey(keyData)
        End If

        Return MyBase.ProcessDialogKey(keyData)
    End Function

    Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
        If e.KeyCode = Keys.Enter Then
            Return ProcessTabKey(e.KeyData)
        End If
        Return MyBase.ProcessDataGridViewKey(e)
    End Function

End Class

End Namespace

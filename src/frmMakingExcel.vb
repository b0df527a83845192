Namespace DailyReport
''' <summary>
''' Borderless notice shown while an external program runs. It closes itself once that program
''' exits.
''' </summary>
Public Class frmMakingExcel
    Private _exePath As String
    Private _exeParameter As String

    ''' <summary>
    ''' Constructor:コンストラクタ
    ''' </summary>
    ''' <param name="pth">実行ファイル名（フルパス）</param>
    ''' <param name="prm">実行ファイルに渡すパラメータ</param>
    ''' <remarks></remarks>
    Sub New(ByVal pth As String, ByVal prm As String)
        Me.InitializeComponent()
        Me._exePath = pth
        Me._exeParameter = prm
    End Sub

    ''' <summary>
    ''' 表示後に処理を開始
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmMakingReport_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        'プロセスを実行
        Dim p = System.Diagnostics.Process.Start(Me._exePath, Me._exeParameter)
        'ラベルを再描画させてから処理して下さい
        Me.Update()
        '処理が完了する前にEXCELを操作してしまわないよう
        'このプロセスの処理を待つようにする。
        p.WaitForExit()
        ' Reached only after the program exits. The UI thread is blocked while waiting, which is
        ' why the label is repainted first.
        p.Dispose()
        'フォームをクローズ
        Me.Close()
    End Sub

End Class
End Namespace

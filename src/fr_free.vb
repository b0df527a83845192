' Lets the user edit text in a rich text box; on OK, when the form title is "観察記事編集" or "掘進状況編集",
' it stores the text in the current cell of Fr_doshitu.memo_dgv, then closes.
Namespace DailyReport
Public Class Fr_free
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub Fr_free_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Puts the caret in the text box so typing can start at once.
        Me.free_rtb.Focus()
    End Sub

    Private Sub Ok_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok_btn.Click
        Dim memoText As String = free_rtb.Text
        If Me.Text = "フリー情報編集" Then
        ElseIf Me.Text = "観察記事編集" Or Me.Text = "掘進状況編集" Then
            ' Each line feed becomes the two characters \n, so "a" + vbLf + "b" is stored as a\nb;
            ' empty text equals Nothing in VB and skips this.
            If memoText <> Nothing Then memoText = memoText.Replace(vbLf, "\n")
            Fr_doshitu.memo_dgv.CurrentCell.Value = memoText
        End If
        Me.Close()
    End Sub

    Private Sub Cancel_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel_btn.Click
        Me.Close()
    End Sub
End Class
End Namespace

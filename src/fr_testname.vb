' Shows a dialog for picking test names from a checked list. The list is loaded from the saved
' list file or, if that file is missing, from the first-run file, and then the names passed in are
' checked. OK copies the checked items into SelectNames and rewrites the saved file with every
' item in the list. Reset reloads the list from the first-run file. Every read and write uses
' Shift_JIS, so saved lines read back unchanged.
Option Explicit On

Imports System.IO
Imports System.Text

Namespace DailyReport
Public Class fr_testname

    Private _settingFilePath As String '試験名リストファイル
    Private _settingFilePathForFirst As String '初回起動時用の試験名リストファイル
    ''' <summary>
    ''' チェックされているものの文字列リスト
    ''' </summary>
    Public Property SelectNames As List(Of String)


    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="filepath">試験名リスト保存ファイルのパス</param>
    ''' <param name="readonlyfilepath">初期化される試験名リスト登録ファイルのパス</param>
    ''' <param name="names">チェックを付けるものの文字列リスト</param>
    Public Sub New(filepath As String, readonlyfilepath As String, names As List(Of String))
        ' この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()
        _settingFilePath = filepath
        _settingFilePathForFirst = readonlyfilepath

        SelectNames = New List(Of String)
        '初期化処理
        TestName_CLB.Items.Clear()
        Dim filepath2 As String = "" '読み込むファイルパス
        ' The saved file takes priority over the first-run file. When neither exists the list
        ' starts empty, and only the passed names end up in it.
        If File.Exists(_settingFilePath) = True Then
            filepath2 = _settingFilePath
        ElseIf File.Exists(_settingFilePathForFirst) = True Then
            filepath2 = _settingFilePathForFirst
        End If

        '試験名リストの読み込み
        If File.Exists(filepath2) = True Then

            ' Reading and writing both use Shift_JIS, so the list file is read back in the
            ' same encoding it was saved in.
            Using sr As New StreamReader(filepath2, Encoding.GetEncoding("Shift_JIS"))
                Do While sr.Peek() >= 0
                    Dim TagName As String = sr.ReadLine
                    '空白行の無視
                    If TagName = "" Then Continue Do

                    'CheckedListBoxに追加
                    TestName_CLB.Items.Add(TagName, False)
                Loop
            End Using

        End If

        ' Each passed name is matched exactly against the loaded items, and the first match is
        ' checked. For example, names {"A","X"} with the list {"A","B"} checks index 0, and "X" is
        ' appended as a third, already checked item.
        For i As Integer = 0 To names.Count - 1
            Dim isTaged As Boolean = True
            For j As Integer = 0 To TestName_CLB.Items.Count - 1
                If names(i) = TestName_CLB.Items(j).ToString Then
                    TestName_CLB.SetItemChecked(j, True)
                    isTaged = False
                    Exit For
                End If
            Next
            ' isTaged stays True only when no item matched. Empty names are skipped instead of
            ' being added.
            If isTaged = True AndAlso names(i) <> "" Then
                TestName_CLB.Items.Add(names(i), True)
            End If
        Next
    End Sub


    Private Sub Del_B_Click(sender As Object, e As EventArgs) Handles Del_B.Click
        '選択されていない状態なら
        If TestName_CLB.SelectedIndex = -1 Then
            MessageBox.Show("削除する試験名を選択してください", "未選択")
            Return
        End If
        ' Removal follows the highlighted selection, not the check state, so both checked and
        ' unchecked items can be deleted.
        TestName_CLB.Items.RemoveAt(TestName_CLB.SelectedIndex)
    End Sub


    Private Sub Ok_B_Click(sender As Object, e As EventArgs) Handles Ok_B.Click

        ' SelectNames is rebuilt only from the current check marks.
        SelectNames.Clear()
        'チェックされたものを取り出し
        For j As Integer = 0 To TestName_CLB.Items.Count - 1
            If TestName_CLB.GetItemChecked(j) = True Then
                SelectNames.Add(TestName_CLB.Items(j))
            End If
        Next
        '試験名リストファイル更新
        Using sw As New StreamWriter(_settingFilePath, False, Encoding.GetEncoding("Shift_JIS"))
            For j As Integer = 0 To TestName_CLB.Items.Count - 1
                sw.WriteLine(TestName_CLB.Items(j))
            Next
        End Using
        ' Setting DialogResult before closing lets a caller of ShowDialog tell OK from Cancel
        ' before reading SelectNames.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_B_Click(sender As Object, e As EventArgs) Handles Cancel_B.Click
        ' Cancel neither rewrites the list file nor fills SelectNames.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub AllSelect_Btn_Click(sender As Object, e As EventArgs) Handles AllSelect_Btn.Click
        For j As Integer = 0 To TestName_CLB.Items.Count - 1
            TestName_CLB.SetItemChecked(j, True)
        Next
    End Sub

    Private Sub AllNotSelect_Btn_Click(sender As Object, e As EventArgs) Handles AllNotSelect_Btn.Click
        For j As Integer = 0 To TestName_CLB.Items.Count - 1
            TestName_CLB.SetItemChecked(j, False)
        Next
    End Sub

    Private Sub Reset_Btn_Click(sender As Object, e As EventArgs) Handles Reset_Btn.Click
        ' Reset needs the first-run file. Reloaded items all start unchecked, and the saved file
        ' keeps its old contents until OK is pressed.
        If File.Exists(_settingFilePathForFirst) = False Then
            MessageBox.Show("リストファイルが見つかりません。", "エラー")
            Return
        End If

        Dim result As DialogResult = MessageBox.Show("試験名リストを初期化しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = Windows.Forms.DialogResult.No Then
            Return
        End If

        ' Clearing first replaces the whole list, including user-added names, rather than merging.
        TestName_CLB.Items.Clear()
        '試験名リストの読み込み
        Using sr As New StreamReader(_settingFilePathForFirst, Encoding.GetEncoding("Shift_JIS"))
            Do While sr.Peek() >= 0
                Dim TagName As String = sr.ReadLine
                '空白行の無視
                If TagName = "" Then Continue Do

                'CheckedListBoxに追加
                TestName_CLB.Items.Add(TagName, False)
            Loop
        End Using
    End Sub

    Private Sub Add_B_Click_1(sender As Object, e As EventArgs) Handles Add_B.Click
        Dim tag As String = AddText_TB.Text
        If tag = "" Then Return
        For k As Integer = 0 To TestName_CLB.Items.Count - 1
            ' A name already in the list is refused, which keeps the saved file free of duplicate
            ' lines. New names are added unchecked.
            If tag = TestName_CLB.Items(k) Then
                MessageBox.Show("[" & tag & "]は既に登録されています。", "重複エラー")
                Return
            End If
        Next
        'CheckedListBoxに追加
        TestName_CLB.Items.Add(tag, False)
    End Sub
End Class
End Namespace

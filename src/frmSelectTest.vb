Imports System.IO

Namespace DailyReport
Public Class frmSelectTest
    '完了した調査
    Dim _listTestFinished As New ArrayList

    Private Sub FrmSelectTest_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Shown again after frmTestFinished, so the list is rebuilt on every show.
        If Me.Visible = False Then Exit Sub
        RefreshList()
        ' SelectedTestIndex is kept from the last choice, and the list can shrink when a survey is
        ' marked finished; assigning an index past the end of a ListBox throws, so it is only
        ' restored while it still fits.
        If frmSelect.SelectedTestIndex < lbxTestName.Items.Count Then
            lbxTestName.SelectedIndex = frmSelect.SelectedTestIndex
        End If
    End Sub

    '調査一覧（完了した調査を除く）を frmSelect.TestPaths に読み直して表示する
    Private Sub RefreshList()
        ' RefreshList runs on every show and after each add, so the finished names are cleared
        ' first or they would pile up; each whole line of TestFinished.txt (Shift_JIS) is matched
        ' exactly against a folder name.
        _listTestFinished.Clear()
        Dim filepath As String = FrmMain.DataPath + "\TestFinished.txt"
        If File.Exists(filepath) Then
            _listTestFinished.AddRange(File.ReadAllLines(filepath, System.Text.Encoding.GetEncoding("Shift_JIS")))
        End If
        ' TestPaths and the list box are filled in the same loop, so list item i is the folder at
        ' TestPaths(i); BtnOK relies on this when it stores only the index.
        frmSelect.TestPaths.Clear()
        lbxTestName.Items.Clear()
        For Each dirPath As String In Directory.GetDirectories(FrmMain.DataPath)
            If Not _listTestFinished.Contains(Path.GetFileName(dirPath)) Then
                frmSelect.TestPaths.Add(dirPath)
                lbxTestName.Items.Add(Path.GetFileName(dirPath))
            End If
        Next
    End Sub

    '決定
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If lbxTestName.SelectedIndex = -1 Then
            MessageBox.Show("調査名を選択してください。", "調査名選択", MessageBoxButtons.OK)
            Exit Sub
        End If
        frmSelect.SelectedTestIndex = lbxTestName.SelectedIndex
        ' frmSelect restores the saved name on its first show with a survey folder, so it is
        ' saved here too.
        My.Settings.SelectedTestName = CStr(lbxTestName.SelectedItem)
        Close()
    End Sub

    '戻る
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    '調査名追加
    Private Sub BtnAddTest_Click(sender As Object, e As EventArgs) Handles btnAddTest.Click
        Dim testName As String = InputBox("追加する調査名を入力してください。", "調査名選択", "")
        ' InputBox gives an empty string on Cancel as well as for an empty entry, so both stop
        ' here before the name is checked.
        If testName = "" Then Exit Sub
        If frmSelect.CheckCharacter(testName) = False Then Exit Sub
        Dim testPath As String = FrmMain.DataPath + "\" + testName
        If frmSelect.FolderExists(testPath) Then Exit Sub
        Directory.CreateDirectory(testPath)
        RefreshList()
        ' The list is rebuilt and then searched by name; if the name is not listed, IndexOf gives
        ' -1 and the selection is cleared.
        lbxTestName.SelectedIndex = lbxTestName.Items.IndexOf(testName)
    End Sub

    '完了した調査の設定
    Private Sub BtnTestFinished_Click(sender As Object, e As EventArgs) Handles btnTestFinished.Click
        frmTestFinished.Show()
        ' Hiding rather than closing skips FormClosing, so frmSelect stays hidden while
        ' frmTestFinished is open.
        Me.Visible = False
    End Sub

    Private Sub FrmSelectTest_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Every close returns to the selection screen, which reloads its boring list.
        frmSelect.Visible = True
    End Sub
End Class
End Namespace

' Lets the user mark which subfolders of FrmMain.DataPath are finished tests, keeping the marked
' folder names one per line in TestFinished.txt in Shift_JIS. On load, the file's lines are read
' into a list, and each folder whose name appears there is checked. The close button rewrites the
' file from the checked items. Every way of closing shows frmSelectTest again.
Imports System.IO

Namespace DailyReport
Public Class frmTestFinished
    '完了した調査
    Dim _listTestFinished As New ArrayList
    'TestFinished.txtのパス
    Dim _textPath As String = FrmMain.DataPath + "\TestFinished.txt"
    '文字コード
    Dim _enc As System.Text.Encoding = _
        System.Text.Encoding.GetEncoding("Shift_JIS")

    Private Sub FrmTestFinished_Load(sender As Object, e As EventArgs) _
        Handles Me.Load

        '完了した調査を読み込む
        ReadTestFinished()
        'CjeckedListBoxに調査一覧を設定する
        For Each dirPath As String _
            In System.IO.Directory.GetDirectories(FrmMain.DataPath)
            clbxDirTestFinished.Items.Add(System.IO.Path.GetFileName(dirPath))
        Next
        For i As Integer = 0 To clbxDirTestFinished.Items.Count - 1
            ' ArrayList.Contains compares with Equals, so a line checks a folder only if the text
            ' is identical, including case and spaces.
            If _listTestFinished.Contains(clbxDirTestFinished.Items(i)) = True Then
                clbxDirTestFinished.SetItemChecked(i, True)
            End If
        Next

    End Sub

    Public Sub ReadTestFinished()

        '完了した調査を読み込む
        If System.IO.File.Exists(_textPath) = True Then
            Dim sr As New System.IO.StreamReader(_textPath, _enc)
            ' The list is cleared only when the file exists, so a missing file leaves any earlier
            ' contents.
            _listTestFinished.Clear()
            While sr.EndOfStream = False
                _listTestFinished.Add(sr.ReadLine)
            End While
            sr.Close()
        End If

    End Sub


    Private Sub frmTestFinished_FormClosing(sender As Object, _
                                            e As FormClosingEventArgs) _
                                            Handles Me.FormClosing

        '閉じられるとき、選択調査フォームを再度表示する
        frmSelectTest.Visible = True

    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) _
        Handles btnClose.Click

        ' False overwrites the file, so names of folders that no longer exist are dropped.
        Dim sw As New System.IO.StreamWriter(_textPath, False, _enc)

        For i As Integer = 0 To clbxDirTestFinished.Items.Count - 1
            If clbxDirTestFinished.GetItemChecked(i) = True Then
                sw.WriteLine(clbxDirTestFinished.Items(i))
            End If
        Next
        
        sw.Close()
        ' Close raises FormClosing, which shows frmSelectTest again.
        Close()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Closes without writing, so check changes are discarded.
        Close()
    End Sub
End Class

End Namespace

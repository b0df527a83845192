Namespace DailyReport
Public Class Fr_refer
    ''' <summary>
    ''' Each of these five names is both the CSV file stem that CreateFilePath builds and the value
    ''' compared against LblDataName.Text to choose the file location, the form height and the
    ''' target grid column.
    ''' </summary>
    Public Const DensityUser As String = "DensityUser"
    Public Const ConsistencyUser As String = "ConsistencyUser"
    Public Const MemoUser As String = "MemoUser"
    Public Const MemoGanbanUser As String = "MemoGanbanUser"
    Public Const DigProgressUser As String = "DigProgressUser"

    ''' <summary>
    ''' Holds the list name that was last loaded, so SaveData writes back to that list's file even
    ''' after LblDataName changes; SaveData does nothing while it is empty.
    ''' </summary>
    Private _oldName As String
    '関数名:Fr_refer_Shown
    '機能:パス名からファイルを検索し、データを表示する
    '引数:なし
    '返り値:なし
    '備考:
    Private Sub Fr_refer_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The data is loaded on Shown, which runs after LblDataName has been set before the form
        ' is displayed.
        ReadData()

        'メモの場合

        If LblDataName.Text = MemoUser OrElse LblDataName.Text = MemoGanbanUser OrElse LblDataName.Text = DigProgressUser Then
            ' The three memo-type lists get a fixed height of 536; the other lists keep the
            ' designer height.
            Me.Height = 536
        End If

    End Sub


    '関数名:ReadData
    '機能:読み取り
    '引数:なし
    '返り値:なし
    '備考:ファイルを開く方法：StreamReader を使ったテキストファイルの読み込み
    Private Sub ReadData()

        ' The binding is cleared first, because Rows.Clear cannot be used on a data-bound grid.
        DgvRefer.DataMember = Nothing
        DgvRefer.Rows.Clear()

        ' The name is recorded before reading, so a later save targets this list's file.
        _oldName = LblDataName.Text

        'パス名から開く
        Dim filePath As String = CreateFilePath(LblDataName.Text)

        If Not IO.File.Exists(filePath) Then
            ' Only MemoUser and MemoGanbanUser get a default file copied from beside the
            ' executable, which is then read; the other lists start empty.
            CopyFile(LblDataName.Text, filePath)
            If Not IO.File.Exists(filePath) Then Return
        End If

        ' The file is read as Shift_JIS, which is the same encoding SaveData writes, with one line
        ' per row in the first column.
        Using sr As New IO.StreamReader(filePath, System.Text.Encoding.GetEncoding("Shift_JIS"))

            Dim row As Integer
            Do Until sr.EndOfStream

                ' A row is added whenever the index reaches the last row. For example, with
                ' RowCount 1 and row 0, Add makes two rows and the line goes into row 0.
                If row >= DgvRefer.RowCount - 1 Then
                    DgvRefer.Rows.Add()
                End If

                DgvRefer(0, row).Value = sr.ReadLine

                row += 1

            Loop
        End Using

        ' Nine blank rows are appended after the data for typing new entries. SaveData skips them
        ' while they stay empty.
        DgvRefer.RowCount += 9
    End Sub


    '関数名:CreateFilePath
    '機能:パス名を作り返す
    '引数:string
    '返り値:string
    '備考:
    Private Function CreateFilePath(name As String) As String
        'パス名から開く
        Dim filePath As String

        ' The five user lists live under code\doshitu, and any other name goes under
        ' code\hyoudai\referdata. For example, "MemoUser" becomes
        ' SettingPath\code\doshitu\MemoUser.csv.
        If name = DensityUser OrElse name = ConsistencyUser OrElse name = MemoUser OrElse name = MemoGanbanUser OrElse name = DigProgressUser Then
            filePath = IO.Path.Combine(FrmMain.SettingPath, "code", "doshitu", $"{name}.csv")

        Else
            filePath = IO.Path.Combine(FrmMain.SettingPath, "code", "hyoudai", "referdata", $"{name}.csv")

        End If

        Return filePath
    End Function


    '関数名:Fr_refer_FormClosing
    '機能:FormClosing
    '引数:object,FormClosingEventArgs
    '返り値:なし
    '備考:
    Private Sub Fr_refer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Every close, whether from BtnClose or the window, saves the current list.
        SaveData()
    End Sub


    '関数名:Close_btn_Click
    '機能:Close_btn_Click
    '引数:object,EventArgs
    '返り値:なし
    '備考:
    Private Sub Close_btn_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Close()
    End Sub

    '関数名:SaveData
    '機能:csv上書き保存data
    '引数:なし
    '返り値:なし
    '備考: テキストファイルへの保存
    Private Sub SaveData()

        If String.IsNullOrEmpty(_oldName) Then
            Exit Sub
        Else
            'パス名を保存する
            Dim filePath As String = CreateFilePath(_oldName)

            ' Commits a cell that is still being edited, so its value is included in the save.
            DgvRefer.CommitEdit(DataGridViewDataErrorContexts.Commit)

            ' Passing False overwrites the whole file rather than appending.
            Using sw As New IO.StreamWriter(filePath, False, System.Text.Encoding.GetEncoding("Shift_JIS"))

                For Each row As DataGridViewRow In DgvRefer.Rows

                    Dim val As Object = row.Cells(0).Value

                    ' CStr(Nothing) is Nothing, so empty cells and whitespace-only cells are
                    ' skipped, and the blank padding rows never reach the file.
                    If String.IsNullOrWhiteSpace(CStr(val)) = False Then
                        sw.WriteLine(val)
                    End If

                Next

            End Using
        End If


    End Sub


    '関数名:BtnDelete_Click
    '機能:削除ボタン
    '引数:object,EventArgs
    '返り値:なし
    '備考: 選択された行を削除、行の最後に空白の行を追加
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click

        ' The uncommitted new row cannot be deleted. Adding a row after each removal keeps the row
        ' count unchanged.
        If DgvRefer.CurrentRow IsNot Nothing AndAlso Not DgvRefer.CurrentRow.IsNewRow Then

            DgvRefer.Rows.RemoveAt(DgvRefer.CurrentRow.Index)
            DgvRefer.Rows.Add()
        End If

    End Sub


    '関数名:BtnInput_Click
    '機能:入力ボタン
    '引数:object,EventArgs
    '返り値:なし
    '備考: 開いた画面で選択した場所に入力する
    Private Sub BtnInput_Click(sender As Object, e As EventArgs) Handles BtnInput.Click

        Dim columnIndex As Integer

        '入力先のDataGridViewは選択されたフォームから参照
        Dim dgvRelative As New DataGridView

        ' This picks the target grid and column on Fr_doshitu. The two user lists write to
        ' relative_dgv, and the three memo lists write to memo_dgv.
        Select Case LblDataName.Text
            Case DensityUser
                dgvRelative = Fr_doshitu.relative_dgv
                columnIndex = 3
            Case ConsistencyUser
                dgvRelative = Fr_doshitu.relative_dgv
                columnIndex = 5
            Case MemoUser, MemoGanbanUser
                dgvRelative = Fr_doshitu.memo_dgv
                columnIndex = 4
            Case DigProgressUser
                dgvRelative = Fr_doshitu.memo_dgv
                columnIndex = 3
        End Select


        Try

            ' If the target grid has no current cell, the exception is caught and the message is
            ' shown. That also happens when the name matches no case, because the new empty grid
            ' has no current cell.
            Dim rowIndex As Integer = dgvRelative.CurrentCell.RowIndex
            dgvRelative.ReadOnly = True

            If LblDataName.Text = DensityUser OrElse LblDataName.Text = ConsistencyUser Then

                dgvRelative(columnIndex, rowIndex).Value = DgvRefer.CurrentCell.Value
                ' The column just left of the target receives the string "9" alongside the copied
                ' value.
                dgvRelative(columnIndex - 1, rowIndex).Value = "9"

            ElseIf LblDataName.Text = MemoUser OrElse LblDataName.Text = MemoGanbanUser OrElse LblDataName.Text = DigProgressUser Then

                ' The memo lists append the selected text to the cell's existing contents instead
                ' of replacing them.
                dgvRelative.Item(columnIndex, rowIndex).Value += CStr(DgvRefer.CurrentCell.Value)
            End If

            dgvRelative.ReadOnly = False

        Catch ex As Exception
            MessageBox.Show("入力先を選択してください。", "ユーザー登録", MessageBoxButtons.OK)
            Me.Close()

        End Try

    End Sub


    '関数名:Fr_refer_TextChanged
    '機能: 参照したフォームが保存選択後に閉じられた時、参照を閉じる
    '引数:sender,EventArgs
    '返り値:なし
    '備考:
    Private Sub Fr_refer_TextChanged(sender As Object, e As EventArgs) Handles MyBase.TextChanged
        ' When the caption changes to anything other than "参照", the old list is saved under
        ' _oldName and the list now named in LblDataName is reloaded.
        If Text <> "参照" Then
            SaveData()
            ReadData()
        End If
    End Sub


    '関数名:CopyFile
    '機能:Copy File
    '引数:string,string
    '返り値:なし
    '備考:存在しないファイルを見つけた場合
    Private Sub CopyFile(name As String, path As String)
        ' Default files are looked up in the directory of the running assembly.
        Dim startupPath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)

        ' Only these two lists have default files. Copying with overwrite True replaces any file
        ' at the target path.
        If name = MemoUser Then
            IO.File.Copy(IO.Path.Combine(startupPath, "MemoUser.csv"), path, True)
        ElseIf name = MemoGanbanUser Then
            IO.File.Copy(IO.Path.Combine(startupPath, "MemoGanbanUser.csv"), path, True)
        End If

    End Sub

End Class
End Namespace

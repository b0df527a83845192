' Event handlers and helpers that act on a DataGridView: renumbering row headers, checking one
' column at a time, reformatting the current cell after entry, filtering keystrokes, clearing
' cells and pasting clipboard text. Most column checks hand each cell's text to the Ctip
' functions, write or clear that cell's ErrorText and return how many cells failed, so callers can
' total problems across columns. The format routines work only on dgv.CurrentCell, and the paste
' routines test the selection against a list of allowed column indexes before changing the grid.
Namespace DailyReport
Module DGVAction

    ''' <summary>
    ''' Rowが追加された時にRowのHeaderTextを変化
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub DataGridView_RowsAdded(ByVal sender As Object, _
        ByVal e As DataGridViewRowsAddedEventArgs)
        ' Every row is renumbered, not just the added ones, since rows below an insertion shift
        ' down.
        DataGridViewHeaderRowIndex(CType(sender, DataGridView))
    End Sub

    ''' <summary>
    ''' Rowが削除された時Rowのヘッダーを変化
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub DataGridView_RowsRemoved(ByVal sender As Object, _
        ByVal e As DataGridViewRowsRemovedEventArgs)
        DataGridViewHeaderRowIndex(CType(sender, DataGridView))
    End Sub

    ''' <summary>
    ''' DataGridView内のDouble入力チェック
    ''' </summary>
    ''' <param name="ci">ColumnIndex</param>
    ''' <returns></returns>
    ''' <remarks>Double入力チェックのvalueが間違っている隙ruなら"数値入力が間違っています。"を返す</remarks>
    Public Function DataGridViewDoubleCheck(dgv As DataGridView, ci As Integer) As Integer

        Dim count As Integer

        ' Committing first pushes the text of a cell still being edited into Value, so the check
        ' sees what the user typed.
        dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)

        ' Empty and Nothing cells pass. The count follows the ErrorText just written, so it equals
        ' the number of cells that failed to parse.
        For index As Integer = 0 To dgv.RowCount - 1

            '変換に失敗する場合
            If Ctip.DoubleCheck(CStr(dgv(ci, index).Value)) = 1 Then
                dgv(ci, index).ErrorText = "数値入力が間違っています。"
            Else
                dgv(ci, index).ErrorText = ""
            End If

            If dgv(ci, index).ErrorText <> vbNullString Then
                count += 1
            End If

        Next

        Return count

    End Function

    ''' <summary>
    ''' DataGridView内のInteger入力チェック
    ''' </summary>
    ''' <param name="ci">DataGridViewのColumnIndex</param>
    ''' <returns></returns>
    ''' <remarks>Integer入力チェックの中のvlueが間違っている隙ruなら"数値入力が間違っています。"を返す</remarks>
    Public Function DataGridViewIntegerCheck(dgv As DataGridView, ci As Integer, len As Integer) As Integer

        Dim count As Integer

        dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)

        For index As Integer = 0 To dgv.RowCount - 1

            ' Same flow as the Double check, but each value must be an integer and, unless len is
            ' -1, exactly len characters long.
            If Ctip.IntegerCheck(CStr(dgv(ci, index).Value), len) = 1 Then
                dgv(ci, index).ErrorText = "数値入力が間違っています。"
            Else
                dgv(ci, index).ErrorText = ""
            End If

            If dgv(ci, index).ErrorText <> vbNullString Then
                count += 1
            End If
        Next

        Return count

    End Function

    ''' <summary>
    ''' DataGridView内の日付表記をチェック
    ''' </summary>
    ''' <param name="ci">ColumnIndex</param>
    ''' <returns></returns>
    ''' <remarks>日付形式が"2016年01月01日"または"2016-01-01"または"2016/01/01"ではない場合に"日付の形式が間違っています。"を返す</remarks>
    Public Function DataGridViewDateCheck(dgv As DataGridView, ci As Integer) As Integer

        Dim Count As Integer = 0

        ' There is no CommitEdit here, so a cell still being edited is judged by its last
        ' committed Value. Only a -1 from Datecheck counts; empty cells (0) and valid dates (1)
        ' both clear the text.
        For index As Integer = 0 To dgv.RowCount - 1

            If Ctip.Datecheck(CStr(dgv(ci, index).Value)) = -1 Then
                dgv(ci, index).ErrorText = "日付の形式が間違っています。"
                Count += 1
            Else
                dgv(ci, index).ErrorText = ""
            End If


        Next

        Return Count
    End Function

    ''' <summary>
    ''' DataGridView内のBaseのDepth入力チェック
    ''' </summary>
    ''' <param name="ci">ColumnIndex</param>
    ''' <returns></returns>
    ''' <remarks>上段のDepthより深い数値が小さいときにcount上昇よってcountを返す</remarks>
    Public Function DataGridViewDepthCheck(dgv As DataGridView, ci As Integer) As Integer

        ' Counts rows whose numeric depth is smaller than the nearest numeric depth above it;
        ' empty or non-numeric cells are skipped both as rows and as comparison points, and
        ' ErrorText is not touched.
        Dim count As Integer
        Dim standardDepth As Double = 0
        Dim depth As Double = 0

        'Depth入力を上段含めてチェック
        For index2 As Integer = 0 To dgv.RowCount - 1
            If dgv(ci, index2).Value <> vbNullString AndAlso Ctip.DoubleCheck(CType(dgv(ci, index2).Value, String)) = 0 Then

                depth = Double.Parse(dgv(ci, index2).Value.ToString()) '現在入力された値

                '直前に入力された値を探す
                For index3 As Integer = index2 - 1 To 0 Step -1

                    If dgv(ci, index3).Value <> vbNullString AndAlso Ctip.DoubleCheck(CType(dgv(ci, index3).Value, String)) = 0 Then
                        standardDepth = Double.Parse(CType(dgv(ci, index3).Value, String))
                        Exit For
                    End If

                Next

                If depth < standardDepth Then
                    count += 1
                End If

            End If
        Next

        Return count

    End Function

    Public Function DataGridViewCodeCheck(dgv As DataGridView, ci As Integer, CList As List(Of String)) As Integer

        Dim count As Integer

        dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)

        For index As Integer = 0 To dgv.RowCount - 1
            Dim codename As String = CStr(dgv(ci, index).Value)
            Dim flag As Boolean = False

            'セル間入力の検査
            If codename <> "" Then
                For index2 As Integer = 0 To CList.Count - 1
                    If codename = CList(index2) Then
                        flag = True
                        Exit For
                    End If
                Next
            Else
                flag = True
            End If

            If flag Then
                dgv(ci, index).ErrorText = ""
            Else
                dgv(ci, index).ErrorText = "存在しないコードが入力されています。"
                count += 1
            End If
        Next

        Return count

    End Function


    ''' <summary>
    ''' gaugeFormのDataGridView内の入力コードチェック
    ''' </summary>
    ''' <param name="ci">ColumnIndex</param>
    ''' <returns></returns>
    ''' <remarks>入力コード隙ruなら"901～999の値を入力する必要があります。"を返す</remarks>
    Public Function DataGridViewInputCodeCheck901To999(dgv As DataGridView, ci As Integer) As Integer

        Dim count As Integer
        dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)

        For index As Integer = 0 To dgv.RowCount - 1
            Dim num As Integer
            ' Empty or non-integer cells are skipped entirely, so any earlier ErrorText on them is
            ' kept; only parsed values outside 901..999 are flagged and counted.
            If Int32.TryParse(CStr(dgv(ci, index).Value), num) Then
                If (num >= 901 And num <= 999) Then
                    dgv(ci, index).ErrorText = ""
                Else
                    dgv(ci, index).ErrorText = "901～999の値を入力する必要があります。"
                    count += 1
                End If
            End If
        Next

        Return count

    End Function

    Public Function DataGridViewInputCodeRangeCheck(dgv As DataGridView, Min As Integer, Max As Integer) As Integer

        Dim count As Integer = 0
        dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)


        ' Only the current cell is checked, and it must exist; the result is 1 or 0. With Min 1
        ' and Max 50, a value of 60 sets the range message and returns 1, while non-integer text
        ' leaves ErrorText unchanged.
        If dgv.CurrentCell.Value <> vbNullString Then
            Dim num As Integer
            If Int32.TryParse(CStr(dgv.CurrentCell.Value), num) Then
                If (num >= Min And num <= Max) Then
                    dgv.CurrentCell.ErrorText = ""
                Else
                    dgv.CurrentCell.ErrorText = Min & "～" & Max & "の値を入力する必要があります。"
                    count = 1
                End If
            End If
        End If

        Return count

    End Function

    ''' <summary>
    ''' DataGridViewのRowのHauderの番号変更
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DataGridViewHeaderRowIndex(dgv As DataGridView)

        'Hauderの位置はココで調整する
        For C As Integer = 0 To dgv.Rows.Count - 1
            ' Header text is the 1-based row number, so row index 0 shows "1" and index 9 shows
            ' "10".
            If C < 9 Then
                dgv.Rows(C).HeaderCell.Value = (C + 1).ToString()
            Else
                dgv.Rows(C).HeaderCell.Value = (C + 1).ToString()
            End If
        Next

    End Sub


    ''' <summary>
    ''' DataGridView内DoubleのFormatを入力後の数値を少数第絵n位まで表示
    ''' </summary>
    ''' <param name="n"></param>
    ''' <remarks></remarks>
    Public Sub FormatDouble(dgv As DataGridView, n As Integer)

        Dim CellValue As String
        Dim val As Double

        ' The format gets one zero per decimal place, so n 2 gives "0.00"; an n below 1 leaves the
        ' cell untouched.
        Dim f As String = "0."

        If n >= 1 Then
            For Count As Integer = 0 To n - 1
                f &= "0"
            Next

            '空白以外の値→値変換
            If dgv.CurrentCell.Value <> vbNullString Then

                CellValue = CStr(dgv.CurrentCell.Value)

                If Double.TryParse(CellValue, val) Then
                    ' The value is rounded away from zero and stored back as text, so "2.345" with
                    ' n 2 becomes "2.35".
                    dgv.CurrentCell.Value = Roundfunc(val, n).ToString(f)
                    dgv.CurrentCell.ErrorText = ""
                    Exit Sub
                End If

                If Not Double.TryParse(CellValue, val) Then
                    dgv.CurrentCell.ErrorText = "数値入力が間違っています。"
                    Exit Sub
                End If

            ElseIf dgv.CurrentCell.Value = vbNullString Then
                dgv.CurrentCell.ErrorText = ""
                Exit Sub
            End If

        End If

    End Sub

    ''' <summary>
    ''' dataGridViewのFormatを入力後の数値を変換する
    ''' </summary>
    ''' <param name="n"></param>
    ''' <remarks></remarks>
    Public Sub FormatInteger(dgv As DataGridView, n As Integer)

        Dim val As Integer
        Dim f As String = ""

        ' For n 4 the format is "0000", so "12" is stored as "0012"; n 0 keeps the typed text and
        ' only clears the error, and a negative n does nothing.
        If n >= 0 Then
            For Count As Integer = 0 To n - 1
                f &= "0"
            Next

            '空白以外の値→値変換
            If dgv.CurrentCell.Value <> vbNullString Then

                If Int32.TryParse(CStr(dgv.CurrentCell.Value), val) Then
                    If n = 0 Then
                        dgv.CurrentCell.ErrorText = ""
                    Else
                        dgv.CurrentCell.Value = val.ToString(f)
                    End If
                    dgv.CurrentCell.ErrorText = ""
                Else
                    dgv.CurrentCell.ErrorText = "数値入力が間違っています。"
                End If

            ElseIf dgv.CurrentCell.Value = vbNullString Then
                dgv.CurrentCell.ErrorText = ""

            End If

        End If

    End Sub


    ''' <summary>
    ''' dataGridViewのFormatを入力後に日付の形式が間違っていれば次のセルに移動させない
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub FormatDate(dgv As DataGridView)

        ' Only sets or clears ErrorText; the value itself is never rewritten.
        If dgv.CurrentCell.Value <> vbNullString Then
            If Ctip.Datecheck(CType(dgv.CurrentCell.Value, String)) <> -1 Then
                dgv.CurrentCell.ErrorText = ""
            Else
                dgv.CurrentCell.ErrorText = "日付の形式が間違っています。"
            End If

        Else
            dgv.CurrentCell.ErrorText = ""
        End If

    End Sub

    ''' <summary>
    ''' 数字とバックスペース、小数点のみ受け付ける
    ''' </summary>
    ''' <param name="sender">フォーム</param>
    ''' <param name="e">KeyPressイベント</param>
    ''' <remarks></remarks>
    Public Sub Numdbl_KeyPress( _
        ByVal sender As Object, ByVal e As KeyPressEventArgs)

        ' Setting Handled drops any other character, so minus signs and letters cannot be typed,
        ' though more than one dot can.
        Select Case e.KeyChar
            Case Chr(Keys.Back)
            Case "0"c To "9"c
            Case "."c
            Case Else
                'イベントをキャンセルする
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' 数字とバックスペースのみ受け付ける
    ''' </summary>
    ''' <param name="sender">フォーム</param>
    ''' <param name="e">KeyPressイベント</param>
    ''' <remarks></remarks>
    Public Sub Numint_KeyPress( _
        ByVal sender As Object, ByVal e As KeyPressEventArgs)

        Select Case e.KeyChar
            Case Chr(Keys.Back)
            Case "0"c To "9"c
            Case Else
                'イベントをキャンセルする
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' DataGridView内のセルを空白にする
    ''' </summary>
    ''' <param name="allow">削除処理を利用できる列のIndexリスト</param>
    ''' <remarks></remarks>
    Public Sub DGV_Delete(dgv As DataGridView, allow As List(Of Integer))

        ' Only selected cells in columns listed in allow are set to an empty string; the rest are
        ' skipped without a message.
        For index As Integer = 0 To dgv.SelectedCells.Count - 1

            Dim flag As Boolean = False

            For index2 As Integer = 0 To allow.Count - 1
                If dgv.SelectedCells(index).ColumnIndex = allow(index2) Then
                    flag = True
                    Exit For
                End If
            Next

            If flag Then
                dgv.SelectedCells(index).Value = ""
            End If
        Next

    End Sub

    ''' <summary>
    ''' DataGridViewCellの一部への貼り付け
    ''' </summary>
    Public Function DGV_Paste(dgv As DataGridView, allow As List(Of Integer)) As Boolean

        '文字列の取得
        If Not Clipboard.GetDataObject().GetDataPresent(DataFormats.Text) Then
            Return False
        End If

        ' The column test covers every selected cell before the clipboard text is read, so one
        ' disallowed cell cancels the whole paste.
        For index As Integer = 0 To dgv.SelectedCells.Count - 1

            Dim flag As Boolean = False

            For index2 As Integer = 0 To allow.Count - 1
                If dgv.SelectedCells(index).ColumnIndex = allow(index2) Then
                    flag = True
                    Exit For
                End If
            Next

            If Not flag Then
                MessageBox.Show("貼り付け不可の列が選択されています。", "選択領域エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        Next


        Dim strBuf As String = CType(Clipboard.GetData(DataFormats.Text), String)

        'クリップボードに貼り付けのデータがあるか調べ、ない場合は抜ける
        If String.IsNullOrEmpty(strBuf) = True Then
            Return False
        End If

        '改行を新行（\n）に置換
        strBuf = strBuf.Replace(vbCrLf, vbLf)
        ' CRLF is replaced before lone CR so each Windows line break becomes one LF rather than
        ' two; blank lines inside the text survive as empty lines.
        strBuf = strBuf.Replace(vbCr, vbLf)
        '末尾の改行を取り除く
        strBuf = strBuf.TrimEnd(vbLf.ToCharArray())
        '改行ごとに分割
        Dim lines As String() = strBuf.Split(vbLf.ToCharArray())

        Dim fillColumnIndex As Integer
        Dim fillRowIndex As Integer

        ' With several cells selected they must share one column, match the number of pasted lines
        ' and sit in consecutive rows, and the paste starts at the top row. A single selection
        ' pastes from the current cell downward.
        If dgv.SelectedCells.Count > 1 Then

            For index As Integer = 0 To dgv.SelectedCells.Count - 1
                '選択された列が単数 - ( 複数選択されており左辺と右辺を比較して同一であればfalse)なら
                For index2 As Integer = index + 1 To dgv.SelectedCells.Count - 1
                    If dgv.SelectedCells(index).ColumnIndex <> dgv.SelectedCells(index2).ColumnIndex Then
                        MessageBox.Show("複数列がコピー先として選択されています。", "選択領域エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If
                Next
            Next

            'コピー元とコピー先の領域の大きさが一致しないなら
            If dgv.SelectedCells.Count <> lines.Length Then
                MessageBox.Show("貼り付け領域が一致しません。", "選択領域エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            Dim selectRows As New List(Of Integer)

            For index As Integer = 0 To dgv.SelectedCells.Count - 1
                selectRows.Add(dgv.SelectedCells(index).RowIndex)
            Next

            selectRows.Sort()

            Dim flag As Boolean = True

            Dim selectRowBase = selectRows(0)
            For index As Integer = 0 To selectRows.Count - 1
                ' After sorting, entry k must equal the first row plus k: rows 3, 4, 5 pass, while
                ' 3, 5, 6 fail at k 1 because 4 is not 5.
                If index + selectRowBase <> selectRows(index) Then
                    flag = False
                    Exit For
                End If
            Next

            'コピー元とコピー先の領域の大きさが一致しないなら
            If Not flag Then
                MessageBox.Show("貼り付け領域が一致しません。", "選択領域エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            fillColumnIndex = dgv.SelectedCells(0).ColumnIndex
            fillRowIndex = selectRows(0)

        Else
            fillColumnIndex = dgv.CurrentCell.ColumnIndex
            fillRowIndex = dgv.CurrentCell.RowIndex
        End If


        ' The grid is grown so one row remains below the last pasted line; starting at row 5 with
        ' 3 lines it must have at least 9 rows. Setting RowCount needs a grid not bound to a data
        ' source.
        If dgv.RowCount < fillRowIndex + lines.Length + 1 Then
            dgv.RowCount = fillRowIndex + lines.Length + 1
        End If

        For i As Integer = 0 To lines.Length - 1
            ' Only the first tab-separated field of each line is written, so further columns
            ' copied from a spreadsheet are dropped.
            Dim values() As String = Split(lines(i), vbTab)

            If values.Length > 0 Then
                dgv(fillColumnIndex, i + fillRowIndex).Value = values(0)
            Else
                dgv(fillColumnIndex, i + fillRowIndex).Value = ""
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Differs from DGV_Paste by writing every tab-separated field of a line into consecutive
    ''' columns to the right, and by not requiring the selection to lie in one column.
    ''' </summary>
    Public Function DGV_Paste_Full(dgv As DataGridView, allow As List(Of Integer)) As Boolean

        '文字列の取得
        If Not Clipboard.GetDataObject().GetDataPresent(DataFormats.Text) Then Return False

        For index As Integer = 0 To dgv.SelectedCells.Count - 1

            Dim flag As Boolean = False

            For index2 As Integer = 0 To allow.Count - 1
                If dgv.SelectedCells(index).ColumnIndex = allow(index2) Then
                    flag = True
                    Exit For
                End If
            Next

            If Not flag Then
                MessageBox.Show("貼り付け不可の列が選択されています。", "選択領域エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        Next

        Dim strBuf As String = CType(Clipboard.GetData(DataFormats.Text), String)

        'クリップボードに貼り付けのデータがあるか調べ、ない場合は抜ける
        If String.IsNullOrEmpty(strBuf) = True Then
            Return False
        End If

        '改行を新行（\n）に置換
        strBuf = strBuf.Replace(vbCrLf, vbLf)
        strBuf = strBuf.Replace(vbCr, vbLf)
        '末尾の改行を取り除く
        strBuf = strBuf.TrimEnd(vbLf.ToCharArray())
        '改行ごとに分割
        Dim lines As String() = strBuf.Split(vbLf.ToCharArray())

        Dim fillColumnIndex As Integer
        Dim fillRowIndex As Integer

        If dgv.SelectedCells.Count > 1 Then


            'コピー元とコピー先の領域の大きさが一致しないなら
            If dgv.SelectedCells.Count <> lines.Length Then
                MessageBox.Show("貼り付け領域が一致しません。", "選択領域エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            Dim selectRows As New List(Of Integer)

            For index As Integer = 0 To dgv.SelectedCells.Count - 1
                selectRows.Add(dgv.SelectedCells(index).RowIndex)
            Next
            selectRows.Sort()

            Dim flag As Boolean = True

            Dim selectRowNum = selectRows(0)
            For index As Integer = 0 To selectRows.Count - 1
                If index + selectRowNum <> selectRows(index) Then
                    flag = False
                    Exit For
                End If
            Next

            'コピー元とコピー先の領域の大きさが一致しないなら
            If Not flag Then
                MessageBox.Show("貼り付け領域が一致しません。", "選択領域エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            ' The start column is that of SelectedCells(0), which is not necessarily the leftmost
            ' when the selected cells lie in different columns.
            fillColumnIndex = dgv.SelectedCells(0).ColumnIndex
            fillRowIndex = selectRows(0)

        Else
            fillColumnIndex = dgv.CurrentCell.ColumnIndex
            fillRowIndex = dgv.CurrentCell.RowIndex
        End If


        If dgv.RowCount < fillRowIndex + lines.Length + 1 Then
            dgv.RowCount = fillRowIndex + lines.Length + 1
        End If

        '貼付の開始
        For index As Integer = 0 To lines.Length - 1

            Dim values() As String = Split(lines(index), vbTab)

            If values.Length > 0 Then
                '列分繰り返し
                For index2 As Integer = 0 To values.Length - 1

                    'フィールドカウントが最大列数を超える場合は次へ
                    If fillColumnIndex + index2 <= dgv.ColumnCount - 1 Then
                        dgv(fillColumnIndex + index2, index + fillRowIndex).Value = values(index2)
                    End If

                Next
            Else
                dgv(fillColumnIndex, index + fillRowIndex).Value = ""
            End If

        Next

        Return True

    End Function

End Module
End Namespace

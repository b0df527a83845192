' Event handlers for the soil-description form. They set input rules per grid column, copy depths
' from doshitu_dgv (DTD VER210) or from _v3Gansekis (DTD VER300) into the memo, outline, color and
' relative grids when their tabs are entered, and check the depth columns when the soil and rock
' tabs are left. A failed check sets _hasDoshituError, which blocks tab switching until the depths
' pass. The form-wide _tbEditing holds the current text editing control: EditingControlShowing
' adds a numeric KeyPress check to it and CellEndEdit removes that check, so the two must stay
' paired. The code pickers write a name, mark and code into three adjacent cells of doshitu_dgv,
' starting at its current cell.
Namespace DailyReport
Partial Public Class Fr_doshitu
    Inherits Form

    ''' <summary>
    ''' Chooses the check by the column of the grid's current cell, not by e.ColumnIndex. Depth
    ''' column 0 goes to Round, columns 3 and 6 go to Intcheck, and the name columns 1 and 4 rebuild
    ''' their mark code through Makemarkcode.
    ''' </summary>
    Private Sub Doshitu_dgv_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles doshitu_dgv.CellValidated
        Select Case doshitu_dgv.CurrentCell.ColumnIndex
            Case 0
                Round(doshitu_dgv)
            Case 3, 6
                Intcheck(doshitu_dgv, 5)
            Case 1, 4
                Makemarkcode(doshitu_dgv.CurrentCell.ColumnIndex, doshitu_dgv.CurrentCell.RowIndex, True)
        End Select
    End Sub

    '一般土質データグリッドの値編集が終わった時に発生
    Private Sub Doshitu_dgv_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles doshitu_dgv.CellEndEdit
        '値が編集された時に、値を修正し終わったと判断するイベントは
        If _tbEditing IsNot Nothing Then
            'キー入力チェックイベントを解除 add
            RemoveHandler _tbEditing.KeyPress, AddressOf Numdbl_KeyPress
            ' Both key checks are removed because either one may have been attached. Removing a
            ' handler that was never added does nothing, so the pair is always safe to run.
            RemoveHandler _tbEditing.KeyPress, AddressOf Numint_KeyPress
        End If
    End Sub

    'MEMOデータグリッドのセルが選択された時に発生
    Private Sub Memo_dgv_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles memo_dgv.CellEnter
        'もしフォーカスがある列ならば
        Select Case e.ColumnIndex
            ' The memo depth-from and depth-to columns take numbers only, so the IME is turned
            ' off. The text column 3 turns Hiragana input on. Column 2 has no case, so it keeps
            ' whatever IME and edit mode the previous cell set.
            Case 0, 1
                '日本語入力不可にする
                memo_dgv.ImeMode = ImeMode.Disable
                memo_dgv.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            Case 3
                '日本語入力可にする
                memo_dgv.ImeMode = ImeMode.Hiragana
                memo_dgv.EditMode = DataGridViewEditMode.EditOnKeystroke
        End Select
    End Sub


    ''' <summary>
    ''' Only the two depth columns get the decimal key check. The grid can reuse the same editing
    ''' control for the next cell, which is why Memo_dgv_CellEndEdit must detach the check;
    ''' otherwise it would also apply to the text columns.
    ''' </summary>
    Private Sub Memo_dgv_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles memo_dgv.EditingControlShowing
        'セル内編集コントロールを取得する
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)
            'TextBoxCellEditingControlを宣言し、セル内編集コントロールを取得する
            Me._tbEditing = DirectCast(e.Control, DataGridViewTextBoxEditingControl)
            If dgv.CurrentCell.ColumnIndex = 0 OrElse dgv.CurrentCell.ColumnIndex = 1 Then
                'キー入力チェックイベントにイベントハンドラを追加 add
                AddHandler _tbEditing.KeyPress, AddressOf Numdbl_KeyPress
            End If
        End If
    End Sub
    'MEMOデータグリッドの値編集が終わった時に発生
    Private Sub Memo_dgv_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles memo_dgv.CellValidated
        ' Both depth columns are passed through Round. A change to the end depth (column 1) also
        ' refreshes the soil names and carries the value into the next row.
        Select Case memo_dgv.CurrentCell.ColumnIndex
            Case 0
                Round(memo_dgv)
            Case 1
                Round(memo_dgv)
                CopyDoshituName(memo_dgv)
                'MEMOデータグリッドの次の行の深度開始に現在のセルの値をコピー
                If memo_dgv.CurrentCell.RowIndex + 1 < memo_dgv.RowCount Then
                    ' Keeps the depth ranges continuous. An end depth of 2.5 in row 0 becomes the
                    ' start depth of row 1. The last row has no next row, so nothing is copied
                    ' from it.
                    memo_dgv(0, memo_dgv.CurrentCell.RowIndex + 1).Value = memo_dgv.CurrentCell.Value
                End If
        End Select
    End Sub

    'MEMOデータグリッドの値編集が終わった時に発生
    Private Sub Memo_dgv_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles memo_dgv.CellEndEdit
        '値が編集された時に、値を修正し終わったと判断するイベントは
        If _tbEditing IsNot Nothing Then
            'キー入力チェックイベントを解除 add
            RemoveHandler _tbEditing.KeyPress, AddressOf Numdbl_KeyPress
        End If
    End Sub
    'OUTLINEデータグリッドのセルが選択された時に発生
    Private Sub Outline_dgv_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles outline_dgv.CellEnter
        'もしフォーカスがある列ならば
        Select Case e.ColumnIndex
            Case 0
                '日本語入力不可にする
                outline_dgv.ImeMode = ImeMode.Disable
                outline_dgv.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
        End Select
    End Sub
    'OUTLINEデータグリッドの値編集が始まった時に発生
    Private Sub Outline_dgv_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles outline_dgv.EditingControlShowing
        'セル内編集コントロールを取得する
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)
            'TextBoxCellEditingControlを宣言し、セル内編集コントロールを取得する
            Me._tbEditing = DirectCast(e.Control, DataGridViewTextBoxEditingControl)
            ' The outline grid has a single depth column, 0, and only that column gets the decimal
            ' key check.
            If dgv.CurrentCell.ColumnIndex = 0 Then
                'キー入力チェックイベントにイベントハンドラを追加 add
                AddHandler _tbEditing.KeyPress, AddressOf Numdbl_KeyPress
            End If
        End If
    End Sub
    'OUTLINEデータグリッドの値編集が終わった時に発生
    Private Sub Outline_dgv_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles outline_dgv.CellValidated
        Select Case outline_dgv.CurrentCell.ColumnIndex
            Case 0
                Round(outline_dgv)
        End Select
    End Sub

    'OUTLINEデータグリッドの値編集が終わった時に発生
    Private Sub Outline_dgv_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles outline_dgv.CellEndEdit
        '値が編集された時に、値を修正し終わったと判断するイベントは
        If _tbEditing IsNot Nothing Then
            'キー入力チェックイベントを解除 add
            RemoveHandler _tbEditing.KeyPress, AddressOf Numdbl_KeyPress
        End If
    End Sub

    'COLORデータグリッドのセルが選択された時に発生
    Private Sub Color_dgv_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles color_dgv.CellEnter
        'もしフォーカスがある列ならば
        Select e.ColumnIndex
            ' Column 0 is a depth and needs no Japanese input. Column 2 is free text, so it
            ' switches to Hiragana and starts editing as soon as the cell is entered. Every other
            ' column also edits on entry but leaves the IME as it was.
            Case 0
                '日本語入力不可にする
                color_dgv.ImeMode = ImeMode.Disable
                color_dgv.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            Case 2
                '日本語入力可にする
                color_dgv.ImeMode = ImeMode.Hiragana
                color_dgv.EditMode = DataGridViewEditMode.EditOnEnter
            Case Else
                color_dgv.EditMode = DataGridViewEditMode.EditOnEnter
        End Select
    End Sub

    'COLORデータグリッドの値編集が始まった時に発生
    Private Sub Color_dgv_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles color_dgv.EditingControlShowing
        'セル内編集コントロールを取得する
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)
            'TextBoxCellEditingControlを宣言し、セル内編集コントロールを取得する
            Me._tbEditing = DirectCast(e.Control, DataGridViewTextBoxEditingControl)
            If dgv.CurrentCell.ColumnIndex = 0 Then
                'キー入力チェックイベントにイベントハンドラを追加 add
                AddHandler _tbEditing.KeyPress, AddressOf Numdbl_KeyPress
            End If
        End If
    End Sub

    'Colorデータグリッドの値編集が終わった時に発生
    Private Sub Color_dgv_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles color_dgv.CellValidated
        ' A change to the depth in column 0 is passed through Round, and the soil names are then
        ' refreshed to match the new depth.
        Select Case color_dgv.CurrentCell.ColumnIndex
            Case 0
                Round(color_dgv)
                CopyDoshituName(color_dgv)
        End Select
    End Sub

    'COLORデータグリッドの値編集が終わった時に発生
    Private Sub Color_dgv_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles color_dgv.CellEndEdit
        '値が編集された時に、値を修正し終わったと判断するイベントは
        If _tbEditing IsNot Nothing Then
            'キー入力チェックイベントを解除 add
            RemoveHandler _tbEditing.KeyPress, AddressOf Numdbl_KeyPress
        End If
    End Sub

    'RELATIVEデータグリッドのセルが選択された時に発生
    Private Sub Relative_dgv_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles relative_dgv.CellEnter
        'もしフォーカスがある列ならば
        Select Case e.ColumnIndex
            Case 0
                '日本語入力不可にする
                relative_dgv.ImeMode = ImeMode.Disable
                relative_dgv.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            ' Columns 3 and 5 can be typed into only when the cell to their left holds "9". For
            ' any other value the cell is made read-only. The choice is made again each time the
            ' cell is entered, so changing the left cell takes effect on the next visit.
            Case 3, 5
                '1つ左の列が9なら記入できるようにする
                If relative_dgv(relative_dgv.CurrentCell.ColumnIndex - 1, relative_dgv.CurrentCell.RowIndex).Value = "9" Then
                    relative_dgv.CurrentCell.ReadOnly = False
                Else
                    '9ではない場合、記入だけを禁止する
                    relative_dgv.CurrentCell.ReadOnly = True
                End If
                ' These IME and edit-mode settings apply even when the cell was just made
                ' read-only. For a read-only cell they only matter once it becomes editable again.
                relative_dgv.ImeMode = ImeMode.Hiragana
                relative_dgv.EditMode = DataGridViewEditMode.EditOnEnter
        End Select
    End Sub

    'RELATIVEデータグリッドの値編集が始まった時に発生
    Private Sub Relative_dgv_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles relative_dgv.EditingControlShowing
        'セル内編集コントロールを取得する
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)
            'TextBoxCellEditingControlを宣言し、セル内編集コントロールを取得する
            Me._tbEditing = DirectCast(e.Control, DataGridViewTextBoxEditingControl)
            If dgv.CurrentCell.ColumnIndex = 0 Then
                'キー入力チェックイベントにイベントハンドラを追加 add
                AddHandler _tbEditing.KeyPress, AddressOf Numdbl_KeyPress
            End If
        End If
    End Sub

    'Relativeデータグリッドの値編集が終わった時に発生
    Private Sub Relative_dgv_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles relative_dgv.CellValidated
        ' A change to the relative grid's depth in column 0 is passed through Round, and the soil
        ' names are then refreshed.
        Select Case relative_dgv.CurrentCell.ColumnIndex
            Case 0
                Round(relative_dgv)
                CopyDoshituName(relative_dgv)
        End Select
    End Sub

    'RELATIVEデータグリッドの値編集が終わった時に発生
    Private Sub Relative_dgv_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles relative_dgv.CellEndEdit
        '値が編集された時に、値を修正し終わったと判断するイベントは
        If _tbEditing IsNot Nothing Then
            'キー入力チェックイベントを解除 add
            RemoveHandler _tbEditing.KeyPress, AddressOf Numdbl_KeyPress
        End If
    End Sub

    'エラーの状態に応じて別のタブへの移動を禁止
    Private Sub TabControl1_Selecting(ByVal sender As System.Object, ByVal e _
        As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl1.Selecting
        ' The flag is set by Doshitu_tp_Leave and Ganseki_tp_Leave. While it is True, every tab
        ' change is cancelled, so the user stays on the page until its depths pass both checks.
        If _hasDoshituError Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Refreshes color_dgv column 0 from the current depths each time the tab is entered. Existing
    ''' depths are overwritten, while the other columns keep their values. If the DTD is neither
    ''' VER210 nor VER300, no depths are copied, but the names are still refreshed.
    ''' </summary>
    Private Sub Color_tp_Enter(sender As Object, e As EventArgs) Handles color_tp.Enter
        'ver2.10なら
        If FrmEdit.CXml.DTD = DTDVesion.VER210 Then
            'Colorデータグリッドの行数がDoshituデータグリッドの行数に満たない場合、足りない行数を追加
            If color_dgv.RowCount < doshitu_dgv.RowCount Then
                ' The row count is only ever raised here, never lowered. Extra rows left over from
                ' an earlier, longer depth list stay in the grid.
                color_dgv.RowCount = doshitu_dgv.RowCount
            End If

            'Colorデータグリッドの全ての行の値を記録するまで繰り返す
            For index = 0 To doshitu_dgv.RowCount - 1
                'のDoshituデータグリッドの深度の値をColorデータグリッドにコピーする
                color_dgv(0, index).Value = doshitu_dgv(0, index).Value
            Next
        ElseIf FrmEdit.CXml.DTD = DTDVesion.VER300 Then
            'Colorデータグリッドの行数がDoshituデータグリッドの行数に満たない場合、足りない行数を追加
            If color_dgv.RowCount < _v3Gansekis.Count Then
                color_dgv.RowCount = _v3Gansekis.Count
            End If

            'Colorデータグリッドの全ての行の値を記録するまで繰り返す
            For index As Integer = 0 To _v3Gansekis.Count - 1
                'のDoshituデータグリッドの深度の値をColorデータグリッドにコピーする
                color_dgv(0, index).Value = _v3Gansekis(index).Depth
            Next
        End If

        '土質名をコピー
        CopyDoshituName(color_dgv)
    End Sub

    '入力済みデータがあるかどうか
    Public Function HasInputCellInTable(table As DataGridViewEx, _
            targetColumnIndices As IEnumerable(Of Integer)) As Boolean

        ' Scans row by row and returns True at the first cell in the given columns whose text is
        ' not empty. Columns outside this list are ignored.
        For Each row As DataGridViewRow In table.Rows
            For Each colIndex As Integer In targetColumnIndices
                If Not String.IsNullOrEmpty(row.Cells(colIndex).Value) Then
                    Return True
                End If
            Next
        Next
        ' An empty table, an empty column list, or all-empty cells all give False.
        Return False
    End Function

    'MEMOタブがクリックされた時
    Private Sub Memo_tp_Enter(sender As Object, e As EventArgs) Handles memo_tp.Enter

        ' Builds depth ranges for memo_dgv from the single depth list. Row i runs from the depth
        ' of row i-1 to the depth of row i, and row 0 starts at 0.
        If FrmEdit.CXml.DTD = DTDVesion.VER210 Then
            'MEMOデータグリッドの行数がDoshituデータグリッドの行数に満たない場合、足りない行数を追加
            If memo_dgv.RowCount < doshitu_dgv.RowCount Then
                memo_dgv.RowCount = doshitu_dgv.RowCount
            End If

            'Doshituデータグリッドの全ての行にて繰り返し
            For index As Integer = 0 To doshitu_dgv.RowCount - 1
                'Doshituデータグリッドに値が入っているならば
                If Not String.IsNullOrEmpty(doshitu_dgv(0, index).Value) Then
                    'MEMOデータグリッドの深度開始、深度終了にDoshituデータグリッドの値をそれぞれコピー
                    memo_dgv(0, index).Value = If(index = 0, 0, doshitu_dgv(0, index - 1).Value)
                    ' For VER210, only rows whose soil depth is filled get a range. A blank row
                    ' leaves the memo row as it was.
                    memo_dgv(1, index).Value = doshitu_dgv(0, index).Value
                End If
            Next
        ElseIf FrmEdit.CXml.DTD = DTDVesion.VER300 Then
            'MEMOデータグリッドの行数がDoshituデータグリッドの行数に満たない場合、足りない行数を追加
            If memo_dgv.RowCount < _v3Gansekis.Count Then
                memo_dgv.RowCount = _v3Gansekis.Count
            End If

            'Doshituデータグリッドの全ての行にて繰り返し
            For index As Integer = 0 To _v3Gansekis.Count - 1
                'MEMOデータグリッドの深度開始、深度終了にDoshituデータグリッドの値をそれぞれコピー
                memo_dgv(0, index).Value = If(index = 0, 0, _v3Gansekis(index - 1).Depth)
                ' For VER300 every rock entry is used, with no blank check. Depths 1.0 and 3.5
                ' give the ranges 0–1.0 and 1.0–3.5.
                memo_dgv(1, index).Value = _v3Gansekis(index).Depth
            Next
        End If

        ' The outline grid is refreshed here too, because its depths follow the same source as the
        ' memo grid.
        If FrmEdit.CXml.DTD = DTDVesion.VER210 Then
            'outlineデータグリッドの行数がDoshituデータグリッドの行数に満たない場合、足りない行数を追加
            If outline_dgv.RowCount < doshitu_dgv.RowCount Then
                outline_dgv.RowCount = doshitu_dgv.RowCount
            End If

            'outlineデータグリッドの全ての行の値を記録するまで繰り返す
            For index = 0 To doshitu_dgv.RowCount - 1
                'のDoshituデータグリッドの深度の値をoutlineデータグリッドにコピーする
                outline_dgv(0, index).Value = doshitu_dgv(0, index).Value
            Next
        ElseIf FrmEdit.CXml.DTD = DTDVesion.VER300 Then
            'outlineデータグリッドの行数がDoshituデータグリッドの行数に満たない場合、足りない行数を追加
            If outline_dgv.RowCount < _v3Gansekis.Count Then
                outline_dgv.RowCount = _v3Gansekis.Count
            End If

            'outlineデータグリッドの全ての行の値を記録するまで繰り返す
            For index As Integer = 0 To _v3Gansekis.Count - 1
                'のDoshituデータグリッドの深度の値をoutlineデータグリッドにコピーする
                outline_dgv(0, index).Value = _v3Gansekis(index).Depth
            Next
        End If

        '土質名をコピーする
        CopyDoshituName(memo_dgv)
    End Sub

    ''' <summary>
    ''' Unlike the other tabs, depths are copied only while the relative grid is still empty. This
    ''' protects hand-made rows from being overwritten. The soil names are refreshed either way.
    ''' </summary>
    Private Sub Relative_tp_Enter(sender As Object, e As EventArgs) Handles relative_tp.Enter
        Dim input_exist As Integer
        input_exist = 0
        'データグリッドに入力されているデータがあるかチェック
        For index As Integer = 0 To relative_dgv.RowCount - 1
            ' Column 1 is left out of the check. A row with text only in column 1 counts as empty,
            ' so the depths are still copied.
            If Not String.IsNullOrEmpty(relative_dgv(0, index).Value) _
            OrElse Not String.IsNullOrEmpty(relative_dgv(2, index).Value) _
            OrElse Not String.IsNullOrEmpty(relative_dgv(3, index).Value) _
            OrElse Not String.IsNullOrEmpty(relative_dgv(4, index).Value) _
            OrElse Not String.IsNullOrEmpty(relative_dgv(5, index).Value) Then
                ' Once set, the flag is never reset inside the loop. One filled row is enough to
                ' skip the copy.
                input_exist = 1
            End If
        Next

        '何も入力されてなければ
        If input_exist = 0 Then
            'ver2.10なら
            If FrmEdit.CXml.DTD = DTDVesion.VER210 Then
                'Relativeデータグリッドの行数がDoshituデータグリッドの行数に満たない場合、足りない行数を追加
                If relative_dgv.RowCount < doshitu_dgv.RowCount Then
                    relative_dgv.RowCount = doshitu_dgv.RowCount
                End If

                'Relativeデータグリッドの全ての行の値を記録するまで繰り返す
                For index As Integer = 0 To doshitu_dgv.RowCount - 1
                    'のDoshituデータグリッドの深度の値をRelativeデータグリッドにコピーする
                    relative_dgv(0, index).Value = doshitu_dgv(0, index).Value
                Next
            ElseIf FrmEdit.CXml.DTD = DTDVesion.VER300 Then
                'Relativeデータグリッドの行数がDoshituデータグリッドの行数に満たない場合、足りない行数を追加
                If relative_dgv.RowCount < _v3Gansekis.Count Then
                    relative_dgv.RowCount = _v3Gansekis.Count
                End If

                'Relativeデータグリッドの全ての行の値を記録するまで繰り返す
                For index As Integer = 0 To _v3Gansekis.Count - 1
                    'のDoshituデータグリッドの深度の値をRelativeデータグリッドにコピーする
                    relative_dgv(0, index).Value = _v3Gansekis(index).Depth
                Next
            End If

        End If

        '土質名をコピー
        CopyDoshituName(relative_dgv)
    End Sub

    ''' <summary>
    ''' Any tab change closes the Fr_refer window if it is open, so it never stays on screen next to
    ''' a page it does not belong to.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        'Referウィンドウが開いている場合
        If Fr_refer.Visible = True Then
            '閉じる
            Fr_refer.Close()
        End If
    End Sub

    '一般土質タブからフォーカスが去った時に発生
    Private Sub Doshitu_tp_Leave(sender As Object, e As EventArgs) Handles doshitu_tp.Leave
        'もし0列の値に数値以外が含まれていれば
        If Numloop(doshitu_dgv, 0, 0) Then
            ' The non-numeric check runs first. The depth-order check runs only when every depth
            ' is a number.
            MessageBox.Show("深度に数値以外のデータが入力されています。", _
                            "入力エラー", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
            _hasDoshituError = True
        Else
            '深度方向に矛盾があれば
            If Depnum(doshitu_dgv, 0) Then
                MessageBox.Show("深度方向の入力値に矛盾があります。", _
                                "入力エラー", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
                _hasDoshituError = True
            Else
                ' Only a fully valid grid clears the error and rebuilds _doshituDepths and
                ' _doshituNames. After a failure, both lists keep the values from the last valid
                ' pass.
                _hasDoshituError = False

                _doshituDepths.Clear()
                _doshituNames.Clear()

                ' Builds paired lists with one entry per row that has a depth. Rows with a blank
                ' depth are skipped, so index i in both lists refers to the same row.
                For index As Integer = 0 To doshitu_dgv.RowCount - 1
                    If Not String.IsNullOrEmpty(doshitu_dgv(0, index).Value) Then
                        _doshituDepths.Add(doshitu_dgv(0, index).Value)
                        _doshituNames.Add(doshitu_dgv(1, index).Value)
                    End If
                Next
            End If
        End If
    End Sub

    '岩石タブからフォーカスが去った時に発生
    Private Sub Ganseki_tp_Leave(sender As Object, e As EventArgs) Handles ganseki_tp.Leave
        ' The sub-tab named "Normal_TP" decides which rock grid to check: ganseki_dgv or
        ' ganseki_classic_dgv. Each grid has its own reload step, NormalData_ReGet or
        ' ClassicData_ReGet.
        If Ver3_TabControl.SelectedTab.Name = "Normal_TP" Then
            'もし0列の値に数値以外が含まれていれば
            If DGVAction.DataGridViewDoubleCheck(ganseki_dgv, 0) Then
                MessageBox.Show("深度に数値以外のデータが入力されています。", _
                                "入力エラー", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
                _hasDoshituError = True
                Exit Sub
            Else
                '深度方向に矛盾があれば
                If DGVAction.DataGridViewDepthCheck(ganseki_dgv, 0) Then
                    MessageBox.Show("深度方向の入力値に矛盾があります。", _
                                    "入力エラー", _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Exclamation)
                    _hasDoshituError = True
                    Exit Sub
                Else
                    _hasDoshituError = False

                    ' Runs only after both checks pass. The rebuild at the end of this handler
                    ' reads _v3Gansekis, so the reload must come first.
                    NormalData_ReGet()
                End If
            End If
        Else
            If DGVAction.DataGridViewDoubleCheck(ganseki_classic_dgv, 0) Then
                MessageBox.Show("深度に数値以外のデータが入力されています。", _
                                "入力エラー", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
                _hasDoshituError = True
                Exit Sub
            Else
                '深度方向に矛盾があれば
                If DGVAction.DataGridViewDepthCheck(ganseki_classic_dgv, 0) Then
                    MessageBox.Show("深度方向の入力値に矛盾があります。", _
                                    "入力エラー", _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Exclamation)
                    _hasDoshituError = True
                    Exit Sub
                Else
                    _hasDoshituError = False

                    ClassicData_ReGet()
                End If
            End If

        End If

        ' Reached only after the checks pass, because every error path exits early. The depth and
        ' name lists are then taken from _v3Gansekis for either grid type.
        _doshituDepths.Clear()
        _doshituNames.Clear()

        For index = 0 To _v3Gansekis.Count - 1
            _doshituDepths.Add(_v3Gansekis(index).Depth)
            _doshituNames.Add(_v3Gansekis(index).Name)
        Next
    End Sub

    '入力ボタンがクリックされた時
    Private Sub Input_btn_Click(sender As Object, e As EventArgs) Handles input_btn.Click
        ' Combines up to three classification entries into one soil name, mark and code, written
        ' into three adjacent cells starting at doshitu_dgv's current cell. Each entry is a
        ' space-separated string. Part 0 is read as a number, part 1 is a name, and part 2 is a
        ' mark in parentheses.
        Dim dn1 As Object
        Dim dn2 As Object
        Dim dn3 As Object
        Dim ds1() As String = {"", "", ""}
        Dim ds2() As String = {"", "", ""}
        Dim ds3() As String = {"", "", ""}
        Dim dc1 As Integer = 0
        Dim dc2 As Integer = 0
        Dim dc3 As Integer = 0
        Dim dc As String = ""
        dn1 = dcode1_dgv.CurrentCell.Value
        dn2 = dcode2_dgv.CurrentCell.Value
        dn3 = dcode3_dgv.CurrentCell.Value

        'dn1の中身が空でなければ
        If Not String.IsNullOrEmpty(dn1) Then
            '分解してDc1に入れる
            ds1 = Split(dn1, " ")
            dc1 = ds1(0)
        Else
            '空なら終了
            MessageBox.Show("第1分類コード表は空欄以外を選択してください。", _
                "土質区分", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Exclamation)
            ' The first classification is required. Without it, nothing is written and the grid
            ' cells stay as they were.
            Exit Sub
        End If

        'dn2の中身が空でなければ
        If Not String.IsNullOrEmpty(dn2) Then
            '分解してDc2に入れる
            ds2 = Split(dn2, " ")
            ' An empty second or third entry keeps the three-empty-string placeholder and a number
            ' of 0. It then adds nothing to the name, mark or code.
            dc2 = ds2(0)
        End If

        'dn3の中身があれば空でなければ
        If Not String.IsNullOrEmpty(dn3) Then
            '分解してDc3に入れる
            ds3 = Split(dn3, " ")
            dc3 = ds3(0)
        End If

        'Dc1～Dc3を足してコードを作る
        dc = dc1 + dc2 + dc3

        Dim getmarkcode As String
        Dim gettitlename As String
        ' Numbers 100, 20 and 3 add up to 123, which is stored as "0123". Marks "(A)", "(B)" and
        ' "" join to "(A)(B)", and removing the parentheses gives "AB".
        getmarkcode = String.Format("{0}{1}{2}", ds1(2), ds2(2), ds3(2))
        getmarkcode = getmarkcode.Replace("(", "")
        getmarkcode = getmarkcode.Replace(")", "")
        ' The name parts are joined in the opposite order from the marks: third, second, first.
        gettitlename = String.Format("{0}{1}{2}", ds3(1), ds2(1), ds1(1))

        '名称を入れる
        doshitu_dgv.CurrentCell.Value = gettitlename

        ' The mark goes one column to the right of the name and the code two columns to the right,
        ' so the current cell must be a name column with two columns after it.
        Dim current_column As Integer = doshitu_dgv.CurrentCell.ColumnIndex
        Dim current_row As Integer = doshitu_dgv.CurrentCell.RowIndex

        doshitu_dgv(current_column + 1, current_row).Value = getmarkcode
        doshitu_dgv(current_column + 2, current_row).Value = String.Format("0{0}", dc)

        ' Puts the three code lists back on their first row. The second and third lists also lose
        ' their selection, so the next input starts with no entry carried over.
        dcode1_dgv.CurrentCell = dcode1_dgv(0, 0)
        dcode2_dgv.CurrentCell = dcode2_dgv(0, 0)
        dcode3_dgv.CurrentCell = dcode3_dgv(0, 0)

        dcode2_dgv.ClearSelection()
        dcode3_dgv.ClearSelection()

        doshitu_dgv.Focus()
    End Sub
    ''' <summary>
    ''' A click on a blank entry in the first list is shown as not selected, which matches
    ''' Input_btn's rule that the first entry must not be empty.
    ''' </summary>
    Private Sub Dcode1_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dcode1_dgv.CellClick
        If String.IsNullOrEmpty(dcode1_dgv.CurrentCell.Value) Then
            dcode1_dgv.CurrentCell.Selected = False
        End If
    End Sub
    '岩種ボタンがクリックされた時
    Private Sub Ganshushow_btn_Click(sender As Object, e As EventArgs) Handles ganshushow_btn.Click
        ' While the rock-type panel is open, the soil input buttons are disabled. All six code
        ' lists start with no current cell, so no earlier choice looks selected.
        gcode_gb.Visible = True
        input_btn.Enabled = False
        ganshushow_btn.Enabled = False

        mikoketu_dgv.CurrentCell = Nothing
        taiseki_dgv.CurrentCell = Nothing
        kasei_dgv.CurrentCell = Nothing
        lava_dgv.CurrentCell = Nothing
        hensei_dgv.CurrentCell = Nothing
        vein_dgv.CurrentCell = Nothing
    End Sub

    Private Sub Ganshuclose_btn_Click(sender As Object, e As EventArgs) Handles ganshuclose_btn.Click
        gcode_gb.Visible = False

        Try
            ' The buttons come back only when the current soil cell is a name column (1 or 4). If
            ' doshitu_dgv has no current cell, the access throws and the empty catch leaves both
            ' buttons disabled.
            If doshitu_dgv.CurrentCell.ColumnIndex = 1 OrElse doshitu_dgv.CurrentCell.ColumnIndex = 4 Then
                input_btn.Enabled = True
                ganshushow_btn.Enabled = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Ganshucode_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles mikoketu_dgv.CellClick,
        taiseki_dgv.CellClick, kasei_dgv.CellClick, lava_dgv.CellClick, hensei_dgv.CellClick, vein_dgv.CellClick
        ' The six lists share this handler. Every list except the focused one loses its current
        ' cell, so only one choice is visible across all of them.
        If Not mikoketu_dgv.Focused Then
            mikoketu_dgv.CurrentCell = Nothing
        End If
        If Not taiseki_dgv.Focused Then
            taiseki_dgv.CurrentCell = Nothing
        End If
        If Not kasei_dgv.Focused Then
            kasei_dgv.CurrentCell = Nothing
        End If
        If Not lava_dgv.Focused Then
            lava_dgv.CurrentCell = Nothing
        End If
        If Not hensei_dgv.Focused Then
            hensei_dgv.CurrentCell = Nothing
        End If
        If Not vein_dgv.Focused Then
            vein_dgv.CurrentCell = Nothing
        End If

        Dim ganshuName As Object
        ' Reads the clicked entry from whichever list raised the event.
        ganshuName = DirectCast(sender, DataGridView).CurrentCell.Value

        Try
            If Not String.IsNullOrEmpty(ganshuName) Then
                Dim newData() As String
                ' The parts are split as in Input_btn: 0 is the code, 1 is the name, and 2 is the
                ' mark in parentheses.
                newData = Split(ganshuName, " ")

                Dim getmarkcode As String
                getmarkcode = newData(2)
                getmarkcode = getmarkcode.Replace("(", "")
                getmarkcode = getmarkcode.Replace(")", "")


                ' Unlike Input_btn, the code is written as given, without a leading "0".
                doshitu_dgv.CurrentCell.Value = newData(1)
                Dim current_column As Integer = doshitu_dgv.CurrentCell.ColumnIndex
                Dim current_row As Integer = doshitu_dgv.CurrentCell.RowIndex
                doshitu_dgv(current_column + 1, current_row).Value = getmarkcode
                doshitu_dgv(current_column + 2, current_row).Value = newData(0)
                doshitu_dgv.Focus()
            End If

        Catch ex As Exception
            ' Any failure while splitting or writing, for example when doshitu_dgv has no current
            ' cell, is reported as a missing target cell.
            MessageBox.Show("入力先のセルを選択してください。", _
                    "岩種区分", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Changing the picker's sub-tab clears the current cell in all six lists, so a choice from
    ''' another tab does not stay highlighted.
    ''' </summary>
    Private Sub Gcode_tc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles gcode_tc.SelectedIndexChanged
        mikoketu_dgv.CurrentCell = Nothing
        taiseki_dgv.CurrentCell = Nothing
        kasei_dgv.CurrentCell = Nothing
        lava_dgv.CurrentCell = Nothing
        hensei_dgv.CurrentCell = Nothing
        vein_dgv.CurrentCell = Nothing
    End Sub

    '土質名の値が変わった時
    Private Sub Doshitu_dgv_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles doshitu_dgv.CellValueChanged
        '土質列日本語入力自動変換修正用
        If e.ColumnIndex = 1 OrElse e.ColumnIndex = 4 Then
            ' Header changes arrive with a row index below 0 and are skipped. Only real cells in
            ' name columns 1 and 4 are used.
            If e.RowIndex >= 0 Then
                Dim value As Object
                value = DirectCast(sender, DataGridView)(e.ColumnIndex, e.RowIndex).Value

                'オートコンプリートソースに同じものがなければ追加
                If Not String.IsNullOrEmpty(value) Then
                    ' Adds each new non-empty name once to _autoCompleteSource, so names typed
                    ' earlier are offered again. A name already in the list is not added twice.
                    If Not _autoCompleteSource.Contains(value) Then
                        _autoCompleteSource.Add(value)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the mark codes for both name columns of every row, the same work CellValidated does
    ''' for a single cell.
    ''' </summary>
    Private Sub Markcode_btn_Click(sender As Object, e As EventArgs) Handles markcode_btn.Click
        Dim row As Integer
        For row = 0 To doshitu_dgv.RowCount - 1
            Makemarkcode(1, row, True)
            Makemarkcode(4, row, True)
        Next
    End Sub

    '色見本区分がクリックされた時
    Private Sub Samplecol_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles samplecol_dgv.CellClick
        Try
            Dim current_row As Integer = color_dgv.CurrentCell.RowIndex
            ' Appends the sample's text to the current color row instead of replacing it: a cell
            ' holding "A" plus a sample "B" gives "AB". An empty cell converts to an empty string.
            ' Without a current cell in color_dgv, the access throws and the message below is
            ' shown.
            color_dgv(2, current_row).Value = CStr(color_dgv(2, current_row).Value) & CStr(samplecol_dgv.CurrentCell.Value)
        Catch ex As Exception
            MessageBox.Show("入力先のセルを選択してください。", _
                    "色調区分", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Exclamation)
        End Try

    End Sub

    '編集ボタンが押されたとき
    Private Sub Change_btn_Click(sender As Object, e As EventArgs) Handles change_btn.Click
        'データグリッドがReadonlyの場合
        If usercol_dgv.ReadOnly Then
            ' Toggles edit mode. The button label and msg_tb show which state the user-color grid
            ' is in.
            usercol_dgv.ReadOnly = False
            change_btn.Text = "編集終了"
            msg_tb.Visible = True
        Else
            usercol_dgv.ReadOnly = True
            change_btn.Text = "編集"
            msg_tb.Visible = False
        End If

    End Sub

    'データグリッドがフォーカスを失ったとき
    Private Sub Usercol_dgv_Leave(sender As Object, e As EventArgs) Handles usercol_dgv.Leave
        ' Focus moving to the delete or edit button keeps the grid editable. Otherwise this reset
        ' would run before the edit button's click, and that click would turn editing back on
        ' instead of ending it.
        If Not del_btn.Focused Then
            If Not change_btn.Focused Then
                usercol_dgv.ReadOnly = True
                change_btn.Text = "編集"
                msg_tb.Visible = False
            End If
        End If
    End Sub

    '削除ボタンを押したとき
    Private Sub Del_btn_Click(sender As Object, e As EventArgs) Handles del_btn.Click
        ' Deletes the current row and then adds a blank row, so the row count stays the same.
        usercol_dgv.Rows.RemoveAt(usercol_dgv.CurrentRow.Index)
        usercol_dgv.Rows.Add()
    End Sub

End Class
End Namespace

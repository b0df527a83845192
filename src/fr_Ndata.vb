' Edits standard penetration test data in two grids: the first holds one row per test depth with
' three 10 cm blow counts, three penetrations, their totals and a test date, and the second holds
' per-blow records grouped under depth rows. On Shown, Dataset copies FrmEdit.CXml's lists and
' FrmEdit.CDateCsv.ListNCsv into the grids. While the user edits, cell events restrict key input,
' fill in derived values and mark bad cells with ErrorText. On closing, Numloop and Depnum count
' the marked cells and the user may cancel; otherwise the grid rows up to the last nonblank one
' are written back into the same lists and FrmEdit is shown again. One right-click menu inserts or
' deletes rows in whichever grid was last right-clicked, which is held in _selectdgv.
Imports DailyReport.Ctip
Imports DailyReport.ClsDateCsv

Namespace DailyReport
Public Class fr_Ndata
    ''' <summary>
    ''' Set by Rightclick before the menu opens. Addrow_Click and Delrow_Click act on it, so they
    ''' rely on a row header having been right-clicked first.
    ''' </summary>
    Dim _selectdgv As DataGridView                                 'メニュー表示で選択されているDataGridView
    ''' <summary>
    ''' One style object is shared by every depth row of the second grid. Load sets its yellow
    ''' background, and Dataset and Ndata2_dgv_CellValidated assign it to rows that have a depth.
    ''' </summary>
    Dim _depcellstyle As New DataGridViewCellStyle                 '深度入力行のスタイル
    ''' <summary>
    ''' Holds the editing TextBox of the cell being edited, so that CellEndEdit can detach the key
    ''' handlers that EditingControlShowing attached to it. Both grids share this field.
    ''' </summary>
    Dim _tb As DataGridViewTextBoxEditingControl                   'TextBoxへのキャスト用

    'フォームがロードされる時
    Private Sub Fr_Ndata_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Removing the page leaves Ndata2_dgv off the tab strip unless it is added back. Its
        ' CellEnter handler only acts while tab index 1 is selected.
        TabControl1.TabPages.Remove(TabPage2)                          '2枚目のシートは消しておく

        ' This one assignment colors every row that later receives _depcellstyle, because they all
        ' share the same object.
        _depcellstyle.BackColor = Color.Yellow                         '深さ入力行の色設定

        ' These fixed row counts give blank rows for entry. Dataset adds rows past them when the
        ' data has more, and Dataclear restores the same counts.
        Ndata_dgvex.RowCount = 50                                      'データグリッドビューの行数（１枚目）
        Ndata2_dgv.RowCount = 500                                      '（2枚目）

        ' Turning visual styles off lets the header cell style, including the font set below, take
        ' effect.
        Ndata_dgvex.EnableHeadersVisualStyles = False                  '行、列ヘッダのスタイル
        Ndata2_dgv.EnableHeadersVisualStyles = False

        ' Only the family and style are reused. The sizes are fixed here: 12 for headers and 14
        ' for cells.
        Dim csh As Font = Ndata_dgvex.Font                             'DataGridViewのフォントをベースに定義
        Dim ndatah As New Font(csh.FontFamily, 12, csh.Style)          'ヘッダの見出し
        Ndata_dgvex.ColumnHeadersDefaultCellStyle.Font = ndatah
        Dim ndatac As New Font(csh.FontFamily, 14, csh.Style)          'セル
        Ndata_dgvex.RowsDefaultCellStyle.Font = ndatac

        ' Columns 0 to 8 get a width of 80, then column 0 is widened to 100. Column 9 keeps its
        ' designer width.
        For i = 0 To 8                                                 '列幅
            Ndata_dgvex.Columns(i).Width = 80
        Next
        Ndata_dgvex.Columns(0).Width = 100

        ' Every index-based access in this form uses this column layout: 0 start depth, 1 to 3
        ' blow counts per 10 cm, 4 to 6 penetration per 10 cm, 7 and 8 their totals, 9 test date.
        Ndata_dgvex.Columns(0).HeaderText = "測定開始" & vbCrLf & "深度（m）"                                       '列ヘッダ文字列設定
        Ndata_dgvex.Columns(1).HeaderText = "打撃回数" & vbCrLf & "10cm"
        Ndata_dgvex.Columns(2).HeaderText = "打撃回数" & vbCrLf & "20cm"
        Ndata_dgvex.Columns(3).HeaderText = "打撃回数" & vbCrLf & "30cm"
        Ndata_dgvex.Columns(4).HeaderText = "貫入量" & vbCrLf & "10cm"
        Ndata_dgvex.Columns(5).HeaderText = "貫入量" & vbCrLf & "20cm"
        Ndata_dgvex.Columns(6).HeaderText = "貫入量" & vbCrLf & "30cm"
        Ndata_dgvex.Columns(7).HeaderText = "打撃回数" & vbCrLf & "合計"
        Ndata_dgvex.Columns(8).HeaderText = "貫入量" & vbCrLf & "合計"
        Ndata_dgvex.Columns(9).HeaderText = "試験実施日"

    End Sub

    '右クリックメニュー表示
    Private Sub Rightclick(ByVal dgv As DataGridView)
        ' The menu appears at the screen position of the mouse at the moment of the call.
        pop_cms.Show(MousePosition)                 '右クリックされた場所にメニューを表示
        _selectdgv = dgv
    End Sub

    '行挿入時の処理
    'イベントは右クリックメニュー内
    Private Sub Addrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addrow.Click       '右クリックメニューの行挿入
        ' Nothing happens unless whole rows are selected. Selected cells alone do not count.
        If _selectdgv.SelectedRows.Count > 0 Then    '行選択があれば
            ' Each selected row gets one blank row inserted at its index, which pushes it and the
            ' rows below it down by one. The index is read again at each step, so a shift caused
            ' by an earlier insertion is followed.
            For i = _selectdgv.SelectedRows.Count - 1 To 0 Step -1
                _selectdgv.Rows.Insert(_selectdgv.SelectedRows(i).Index)     '選択された行に空行を挿入
            Next
        End If
    End Sub

    '行削除時の処理
    'イベントは右クリックメニュー内
    Private Sub Delrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delrow.Click     '右クリックメニューの行削除 
        ' The second condition refuses a delete that would remove every row. For example, with 50
        ' rows all selected, nothing is deleted.
        If (_selectdgv.SelectedRows.Count > 0) AndAlso (_selectdgv.RowCount > _selectdgv.SelectedRows.Count) Then   '行選択がある、行数が選択行未満
            For i = _selectdgv.SelectedRows.Count - 1 To 0 Step -1                         '選択行の後ろから消していく   
                ' The new-row placeholder cannot be removed, so it is skipped. Index is read at
                ' each step because earlier removals shift the rows below.
                If Not _selectdgv.SelectedRows(i).IsNewRow Then _selectdgv.Rows.RemoveAt(_selectdgv.SelectedRows(i).Index)
            Next
        End If
    End Sub

    '1枚目のdgvセル編集時の処理（その他の複数項目処理）
    Private Sub Ndata_dgv_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Ndata_dgvex.CellEnter

        ' The handler does its work only while the first tab is active.
        If TabControl1.SelectedIndex <> 0 Then      '選択タブが違う場合には処理をしない
            Exit Sub
        End If

        ' The date column allows IME input in Hiragana mode. Every other column disables the IME
        ' so that only direct key input arrives.
        If Ndata_dgvex.CurrentCell.ColumnIndex = 9 Then       '日付列、他項目カットオフ
            Ndata_dgvex.ImeMode = ImeMode.Hiragana

        Else                                                  'それ以外の場合
            Ndata_dgvex.ImeMode = ImeMode.Disable             'IME無効化

        End If

        Dim rw As Integer = Ndata_dgvex.CurrentCell.RowIndex       '現在のセルの行列取得
        Dim cl As Integer = Ndata_dgvex.CurrentCell.ColumnIndex

        Select Case cl
            Case 0, 1                                              '測定開始位置の自動インクリメント
                Dim dp0 As Double

                ' Entering column 0 or 1 of a row with a blank depth fills that depth with the
                ' depth above plus 1, as long as the depth above parses and is not 0. For example,
                ' with 4.50 in row 2, entering row 3 writes 5.5. Row 0 is never filled.
                If (rw > 0) AndAlso (Double.TryParse(Ndata_dgvex(0, rw - 1).Value, dp0)) AndAlso (Ndata_dgvex(0, rw).Value = Nothing) AndAlso (dp0 <> 0) Then
                    Ndata_dgvex(0, rw).Value = dp0 + 1
                End If

            ' Column 7 can be typed into only while all three blow counts are blank. Otherwise
            ' the end of an edit computes it.
            Case 7                                                 '打撃回数が空白の場合には合計欄を書き込みをできなくする
                If (Ndata_dgvex(1, rw).Value = Nothing) AndAlso
                   (Ndata_dgvex(2, rw).Value = Nothing) AndAlso
                   (Ndata_dgvex(3, rw).Value = Nothing) Then

                    ' The read-only flag is set again each time the cell is entered, so it follows
                    ' the current state of the row's blow counts.
                    Ndata_dgvex(7, rw).ReadOnly = False

                Else
                    Ndata_dgvex(7, rw).ReadOnly = True

                End If

            Case 8
                ' The penetration total follows the same rule: column 8 can be typed into only
                ' while columns 4 to 6 are all blank.
                If (Ndata_dgvex(4, rw).Value = Nothing) AndAlso    '貫入量が空白の場合には合計欄を書き込みをできなくする
                   (Ndata_dgvex(5, rw).Value = Nothing) AndAlso
                   (Ndata_dgvex(6, rw).Value = Nothing) Then

                    Ndata_dgvex(8, rw).ReadOnly = False

                Else
                    Ndata_dgvex(8, rw).ReadOnly = True

                End If

        End Select

    End Sub

    '1枚目dgvのマウス右クリック処理
    Private Sub Ndata_dgv_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Ndata_dgvex.RowHeaderMouseClick
        ' Only a right button on a row header opens the menu. Left clicks keep the normal row
        ' selection.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then                '右クリックの時
            Rightclick(Ndata_dgvex)
        End If
    End Sub

    '数値以外飛ばし処理（dgv全体）
    '1枚目、２枚目で使用
    Private Sub Ndata_dgv_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles Ndata_dgvex.EditingControlShowing, Ndata2_dgv.EditingControlShowing
        ' Only text-box editors get a handler, and the column Name decides which one.
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim dgv As DataGridView = CType(sender, DataGridView)       'イベントを起こしたdgvを取得
            ' Kept in the field because CellEndEdit must remove the handler from this same
            ' control.
            _tb = CType(e.Control, DataGridViewTextBoxEditingControl)   '_tbに値を設定
            Select Case dgv.CurrentCell.OwningColumn.Name
                ' Depth columns get DGVAction.Numdbl_KeyPress. The two columns in the next case
                ' get no handler. Every other column gets DGVAction.Numint_KeyPress.
                Case "Ndep", "N2dep"                                    '深度項目、小数点可能
                    AddHandler _tb.KeyPress, AddressOf DGVAction.Numdbl_KeyPress
                ' This empty case keeps these columns out of Case Else, so no key handler is
                ' attached for them.
                Case "Nbikou", "N2bikou"                                '実施日、備考は何も書かない
                Case Else                                               'その他のセルは整数入力
                    AddHandler _tb.KeyPress, AddressOf DGVAction.Numint_KeyPress
            End Select

        End If

    End Sub

    '任意セルでの編集が済んだ時（数字のみの項目はすべてここにくる）
    Private Sub Ndata_dgv_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Ndata_dgvex.CellEndEdit, Ndata2_dgv.CellEndEdit

        ' The grid reuses its editing control across cells, so both handlers are removed after
        ' every edit. Removing one that was never added does nothing. Without this step, a later
        ' edit would keep the earlier handler, or run one twice.
        If _tb IsNot Nothing Then                 'TextBox取得時、2つのイベントを削除する
            RemoveHandler _tb.KeyPress, AddressOf DGVAction.Numdbl_KeyPress
            RemoveHandler _tb.KeyPress, AddressOf DGVAction.Numint_KeyPress
        End If

    End Sub

    '1枚目セルのデータ有効性確認イベント（複数項目確認）
    Private Sub Ndata_dgv_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Ndata_dgvex.CellEndEdit
        ' This handler runs on CellEndEdit of the first grid, and it takes the row and column from
        ' CurrentCell rather than from e.
        Dim rw As Integer = Ndata_dgvex.CurrentCell.RowIndex       '現在のセルの行列取得
        Dim cl As Integer = Ndata_dgvex.CurrentCell.ColumnIndex

        Select Case Ndata_dgvex.CurrentCell.ColumnIndex            'レイアウト計算の処理
            Case 1 To 3                                            '打撃回数
                Intcheck(Ndata_dgvex, 0)

                ' Entering a blow count into a row whose matching penetration cell, three columns
                ' to the right, is blank fills that cell with 10. For example, typing 7 in column
                ' 2 writes 10 to column 5.
                If (Ndata_dgvex.CurrentCell.Value <> Nothing) AndAlso (Ndata_dgvex(cl + 3, rw).Value = Nothing) Then       '今入力されたセルが打撃回数であり、貫入量が空欄なら
                    Ndata_dgvex(cl + 3, rw).Value = 10                       '貫入量欄へ10を設定する
                End If

            Case 4 To 6                                            '貫入量
                Intcheck(Ndata_dgvex, 0)


            Case 0                                                 '深度
                ' Round rewrites a parseable depth as two-decimal text, or sets an error text on
                ' it.
                Round(Ndata_dgvex)                                 '入力データを小数2桁に丸める


            Case 7 To 8                                            '合計
                Intcheck(Ndata_dgvex, 0)


        End Select


        ' Both totals of the current row are recomputed after an edit in any column, so they keep
        ' following their parts.
        Dim i1, i2, i3, i4, i5, i6, isum As Integer
        Dim lth As Integer = 0

        ' Each part that parses as an integer is counted in lth. A blank or non-integer part adds
        ' 0.
        If Integer.TryParse(Ndata_dgvex(1, rw).Value, i1) Then
            lth += 1
        Else
            i1 = 0
        End If

        If Integer.TryParse(Ndata_dgvex(2, rw).Value, i2) Then
            lth += 1
        Else
            i2 = 0
        End If

        If Integer.TryParse(Ndata_dgvex(3, rw).Value, i3) Then
            lth += 1
        Else
            i3 = 0
        End If

        ' The total is written only when at least one part parsed. For example, 5, blank and 8
        ' give 13. All-blank parts leave column 7 as it was, so a value typed there directly
        ' survives.
        If lth > 0 Then
            isum = i1 + i2 + i3                            '打撃回数合計計算
            Ndata_dgvex(7, rw).Value = isum
        End If


        ' The penetration columns 4 to 6 follow the same rule into column 8. For example, 10, 10
        ' and 10 write 30.
        lth = 0
        If Integer.TryParse(Ndata_dgvex(4, rw).Value, i4) Then
            lth += 1
        Else
            i4 = 0
        End If

        If Integer.TryParse(Ndata_dgvex(5, rw).Value, i5) Then
            lth += 1
        Else
            i5 = 0
        End If

        If Integer.TryParse(Ndata_dgvex(6, rw).Value, i6) Then
            lth += 1
        Else
            i6 = 0
        End If

        If lth > 0 Then
            isum = i4 + i5 + i6                        '貫入量合計計算
            Ndata_dgvex(8, rw).Value = isum
        End If

    End Sub

    '閉じるボタン
    Private Sub Close_menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles close_menu.Click
        Me.Close()
    End Sub

    '数値入力してあるかどうかの検索 数値で0以外を入力していたら戻り値1
    Private Function Num(ByVal tbtext As String, ByVal len As Integer) As Integer
        ' Returns 1 when the text fails the rule for len and 0 otherwise. Blank text always
        ' passes.
        If tbtext = Nothing Then                   '値がなければスルー
            Return 0
        End If

        Dim dnum As Double
        ' len -1 accepts any length, and a positive len demands exactly that length. The parse
        ' allows only a leading sign with the invariant format, so "12" and "-3" pass, but "1.5"
        ' and " 12" do not.
        If (tbtext.Length = len) OrElse (len = -1) Then        '数字ならOK
            If Double.TryParse(tbtext, Globalization.NumberStyles.AllowLeadingSign, Globalization.NumberFormatInfo.InvariantInfo, dnum) Then
                Return 0
            End If
        End If

        ' With len 0, this falls back to a parse with the current culture's default number styles,
        ' which accepts decimals such as "2.75".
        If len = 0 Then                                         '未入力でもOKのとき
            If Double.TryParse(tbtext, dnum) Then
                Return 0
            End If
        End If
        Return 1
    End Function

    'ループ
    Private Function Numloop(ByVal dgv As DataGridView, ByVal ci As Integer, ByVal len As Integer) As Integer
        ' Returns how many cells in column ci carry any error text after the check, including
        ' error texts already set by Round or Intcheck during editing.
        Dim cnum As Integer
        Dim l As Integer = dgv.RowCount - 1
        ' Commits any pending edit first, so the current cell's typed text is in Value before the
        ' scan.
        dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)
        For i = 0 To l
            ' Value is converted to String by late binding, so a number stored in the cell, such
            ' as the Double written by the depth auto-fill, is checked as its text.
            Dim tbtext As String = dgv(ci, i).Value
            If Num(tbtext, len) = 1 Then
                ' Error text is only added here and never cleared, so a cell keeps its mark until
                ' Round or Intcheck clears it.
                dgv(ci, i).ErrorText = "数値入力が間違っています。"
            End If
            If dgv(ci, i).ErrorText <> Nothing Then
                cnum += 1
            End If
        Next i
        Return cnum
    End Function

    '２枚目の深度入力カラーリングとスタイル設定
    Private Sub Ndata2_dgv_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Ndata2_dgv.CellEnter
        ' Acts only while the second tab is selected.
        If TabControl1.SelectedIndex <> 1 Then                    '他のタブが選択されているとき
            Exit Sub
        End If


        ' Column 4 holds the remark and accepts IME input. The other columns have the IME
        ' disabled.
        If Ndata2_dgv.CurrentCell.ColumnIndex = 4 Then             '4列目が選択されているとき
            Ndata2_dgv.ImeMode = ImeMode.Hiragana
        Else
            Ndata2_dgv.ImeMode = ImeMode.Disable                   'IME無効化
        End If


    End Sub

    '２枚目data右クリック設定
    Private Sub Ndata2_dgv_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Ndata2_dgv.RowHeaderMouseClick
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Rightclick(Ndata2_dgv)
        End If
    End Sub

    '２枚目セルの値が確定したとき（複数項目確認）
    Private Sub Ndata2_dgv_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Ndata2_dgv.CellValidated
        ' chval ends as the index of the last row whose penetration in column 2 is not blank, or 0
        ' when there is none.
        Dim chval As Integer = 0
        Dim i, r, l As Integer

        i = Ndata2_dgv.CurrentCell.RowIndex
        l = Ndata2_dgv.RowCount - 1

        For r = 0 To l
            If Ndata2_dgv(2, r).Value <> Nothing Then
                chval = Ndata2_dgv(2, r).RowIndex
            End If
        Next


        Select Case Ndata2_dgv.CurrentCell.ColumnIndex
            Case 0                                           '深度
                Round(Ndata2_dgv)
                If Ndata2_dgv.CurrentCell.Value <> Nothing Then
                    ' A row with a depth starts a group: it gets the shared yellow style and its
                    ' blow count is set to 1. Clearing the depth restores the default style but
                    ' leaves the blow count in place.
                    Ndata2_dgv.CurrentRow.DefaultCellStyle = _depcellstyle      '打撃回数に１を入力、背景を黄色に
                    Ndata2_dgv(1, i).Value = 1
                ElseIf Ndata2_dgv.CurrentCell.Value = Nothing Then
                    Ndata2_dgv.CurrentRow.DefaultCellStyle = Ndata2_dgv.RowsDefaultCellStyle    'デフォルトの背景に戻す
                End If

            Case 2                                          '貫入量
                Intcheck(Ndata2_dgv, 0)
                ' Ckval recomputes the cumulative value for each row from the edited row down to
                ' the last filled penetration row. The loop stops before a row that begins a new
                ' depth group.
                For r = i To chval
                    Try
                        Ckval(r)
                    Catch ex As Exception
                        MessageBox.Show("累積貫入量が計算できません。貫入量を確認してください。", "標準貫入試験", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End Try
                    If Ndata2_dgv(0, 1 + r).Value <> Nothing Then    '次の行に深度があれば終了
                        Exit For
                    End If
                Next

            Case 1, 3                                       '打撃回数、貫入量累積
                Intcheck(Ndata2_dgv, 0)

        End Select

    End Sub

    ''' <summary>
    ''' Sums column 2 from row r upward, stopping after the first row found that has a depth, and
    ''' writes the sum to column 3 of row r. A blank cell adds 0. For example, a depth row 10 with
    ''' 3, then rows 11 and 12 with 2 and 4, give row 12 the value 9.
    ''' </summary>
    Private Sub Ckval(ByVal r As Integer)            '累積貫入量計算
        Dim sumval As Integer = 0
        For i = r To 0 Step -1
            sumval = sumval + Ndata2_dgv(2, i).Value
            If Ndata2_dgv(0, i).Value <> Nothing Then         'その行に深度の値があればその行までの貫入量を集計終了
                Exit For
            End If
        Next
        Ndata2_dgv(3, r).Value = sumval                   '累積貫入量へ書き込み
    End Sub

    'フォームが閉じられる時の処理
    Private Sub Fr_Ndata_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Error counts from both grids are gathered in msg. Depth columns are checked with len 0
        ' and integer columns with len -1.
        Dim msg As New CMessage
        msg.NumCount += Numloop(Ndata_dgvex, 0, 0)        '不適格値の検索
        ' Depnum counts depths that are smaller than the nearest valid depth above them.
        msg.DepCount += Depnum(Ndata_dgvex, 0)            'その他
        msg.NumCount += Numloop(Ndata_dgvex, 1, -1)
        msg.NumCount += Numloop(Ndata_dgvex, 2, -1)
        msg.NumCount += Numloop(Ndata_dgvex, 3, -1)
        msg.NumCount += Numloop(Ndata_dgvex, 4, -1)
        msg.NumCount += Numloop(Ndata_dgvex, 5, -1)
        msg.NumCount += Numloop(Ndata_dgvex, 6, -1)

        msg.NumCount += Numloop(Ndata2_dgv, 0, 0)         '不適格値の検索
        msg.DepCount += Depnum(Ndata2_dgv, 0)             'その他
        msg.NumCount += Numloop(Ndata2_dgv, 1, -1)
        msg.NumCount += Numloop(Ndata2_dgv, 2, -1)
        msg.NumCount += Numloop(Ndata2_dgv, 3, -1)

        If msg.Count > 0 Then                            '数値エラーがあった場合
            ' When msg reports errors and SaveConfirme returns Cancel, e.Cancel keeps the form
            ' open and nothing is written back.
            If msg.SaveConfirme = System.Windows.Forms.DialogResult.Cancel Then   'キャンセルされたらば
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' r ends as the last row with any nonblank cell, or -1 when the grid is empty. Blank rows
        ' before it are still written, so row positions are kept.
        Dim r As Integer = -1                              '最後の入力行を検索
        FrmEdit.CXml.StandardPenetrationdata.Clear()       '1枚目のデータをクリア
        For i = 0 To Ndata_dgvex.RowCount - 1
            For u = 0 To Ndata_dgvex.ColumnCount - 1       '各行のセル内容
                If Ndata_dgvex(u, i).Value <> Nothing Then
                    r = i
                    Exit For
                End If
            Next
        Next

        ' ListNCsv is rebuilt in step with StandardPenetrationdata, with one StrcUpDate per row at
        ' the same index. Dataset relies on that index to read the dates back.
        FrmEdit.CDateCsv.ListNCsv.Clear()                  'データの追加
        For i = 0 To r
            Dim strb As New StandardPenetrationStructure
            strb.initial()
            strb.Depth = Ndata_dgvex(0, i).Value           '測定開始位置
            strb.Hit0_10 = Ndata_dgvex(1, i).Value         '打撃回数10cm
            strb.Hit10_20 = Ndata_dgvex(2, i).Value        '打撃回数20cm
            strb.Hit20_30 = Ndata_dgvex(3, i).Value        '打撃回数30cm
            strb.Pene0_10 = Ndata_dgvex(4, i).Value        '貫入量10cm
            strb.Pene10_20 = Ndata_dgvex(5, i).Value       '貫入量20cm
            strb.Pene20_30 = Ndata_dgvex(6, i).Value       '貫入量30cm
            strb.Hit = Ndata_dgvex(7, i).Value             '打撃回数計
            strb.Pene = Ndata_dgvex(8, i).Value            '貫入量計
            ' Remark takes the column 9 text, the same date text that TestDate receives below.
            strb.Remark = Ndata_dgvex(9, i).Value          '備考

            FrmEdit.CXml.StandardPenetrationdata.Add(strb)
            Dim tmp As New StrcUpDate

            tmp.UpperDepth = Ndata_dgvex(0, i).Value
            tmp.TestDate = Ndata_dgvex(9, i).Value
            FrmEdit.CDateCsv.ListNCsv.Add(tmp)

        Next

        ' The second grid uses the same last-row search.
        r = -1                                                  '最後の入力行を検索
        FrmEdit.CXml.SPeneDetaildata.Clear()                    '2枚目のデータをクリア
        For i = 0 To Ndata2_dgv.RowCount - 1
            For u = 0 To Ndata2_dgv.ColumnCount - 1             '各行のセル内容
                If Ndata2_dgv(u, i).Value <> Nothing Then
                    r = i
                    Exit For
                End If
            Next
        Next

        ' Each pass takes row i as the start of a group and gathers it, with the rows that follow
        ' it, into one SPeneDetailStructure.
        For i = 0 To r
            Dim strC As New SPeneDetailStructure
            strC.initial()
            strC.Depth = Ndata2_dgv(0, i).Value          '測定開始位置

            Dim j As Integer = i

            ' Extends j over the following rows that have no depth but do have a cumulative value
            ' in column 3, and stops at the last grid row. For example, a depth in row 0,
            ' cumulative values in rows 1 and 2, and a depth in row 3 make rows 0 to 2 one group.
            Do While (Ndata2_dgv(0, j + 1).Value = Nothing) AndAlso (Ndata2_dgv(3, j + 1).Value <> Nothing)
                j += 1
                If j + 1 = Ndata2_dgv.RowCount Then
                    Exit Do
                End If
            Loop

            For k = i To j
                Dim strb As New DetailStructure
                strb.initial()
                strb.Hitnum = Ndata2_dgv(1, k).Value         '打撃回数
                strb.Pene = Ndata2_dgv(2, k).Value           '貫入量
                strb.AmountPene = Ndata2_dgv(3, k).Value     '累積貫入量
                strb.Remark = Ndata2_dgv(4, k).Value         '備考

                strC.Detail.Add(strb)
            Next
            ' Setting the loop variable to j makes Next continue at j + 1, the row after the
            ' group, so no row is written twice.
            i = j
            FrmEdit.CXml.SPeneDetaildata.Add(strC)

        Next

        ' FrmEdit is made visible only after both lists are rebuilt. A cancelled close returns
        ' before this line.
        FrmEdit.Visible = True
    End Sub

    '起動部分
    Private Sub Fr_Ndata_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Data are loaded on Shown, after Load has sized and styled both grids.
        ' Showing the form opened an editor on the first cell; it is closed before loading, so
        ' that its empty text is not written over the loaded value when the cell is left.
        Ndata_dgvex.CurrentCell = Nothing
        Dataset()
    End Sub

    '初期状態に戻す時の処理
    Private Sub Return_menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles return_menu.Click
        ' Dataclear empties both grids and Dataset reloads them from FrmEdit's lists. Those lists
        ' are written only on closing, so every edit since the form opened is lost.
        If MessageBox.Show("現在表示中のデータは失われ、画面を表示したときの状態に戻ります。よろしいですか？", _
                           "標準貫入試験", System.Windows.Forms.MessageBoxButtons.OKCancel) = System.Windows.Forms.DialogResult.OK Then
            Dataclear()
            Dataset()
        End If
    End Sub


    '1枚目のdgvにデータを入れる
    Private Sub Dataset()
        '１枚目のデータ流し込み
        Dim i, u As Integer
        Dim sd As StrcUpDate
        For i = 0 To FrmEdit.CXml.StandardPenetrationdata.Count - 1

            ' Rows are filled by list index. When the index reaches the last grid row, a row is
            ' added, so data beyond the initial 50 rows still has a row.
            If i >= Ndata_dgvex.RowCount - 1 Then
                Ndata_dgvex.Rows.Add()
            End If

            Ndata_dgvex(0, i).Value = FrmEdit.CXml.StandardPenetrationdata(i).Depth        'xmlから値を取り出してdgvに格納 測定開始深度
            Ndata_dgvex(1, i).Value = FrmEdit.CXml.StandardPenetrationdata(i).Hit0_10      '打撃回数10cm
            Ndata_dgvex(2, i).Value = FrmEdit.CXml.StandardPenetrationdata(i).Hit10_20     '打撃回数20cm
            Ndata_dgvex(3, i).Value = FrmEdit.CXml.StandardPenetrationdata(i).Hit20_30     '打撃回数30cm
            Ndata_dgvex(4, i).Value = FrmEdit.CXml.StandardPenetrationdata(i).Pene0_10     '貫入量10cm
            Ndata_dgvex(5, i).Value = FrmEdit.CXml.StandardPenetrationdata(i).Pene10_20    '貫入量20cm
            Ndata_dgvex(6, i).Value = FrmEdit.CXml.StandardPenetrationdata(i).Pene20_30    '貫入量30cm
            Ndata_dgvex(7, i).Value = FrmEdit.CXml.StandardPenetrationdata(i).Hit          '打撃回数合計
            Ndata_dgvex(8, i).Value = FrmEdit.CXml.StandardPenetrationdata(i).Pene         '貫入量計
            Ndata_dgvex(9, i).Value = FrmEdit.CXml.StandardPenetrationdata(i).Remark       '備考

            ' A date in ListNCsv at the same index replaces the Remark just written to column 9.
            ' Without one, the Remark stays.
            If FrmEdit.CDateCsv.ListNCsv.Count - 1 >= i Then                               '試験実施日データがあれば
                sd = CType(FrmEdit.CDateCsv.ListNCsv(i), StrcUpDate)
                Ndata_dgvex(9, i).Value = sd.TestDate                                     '試験実施日付読みこみ
            End If
        Next
        ' Leaves no cell current, so no editor stays open on a loaded cell.
        Ndata_dgvex.CurrentCell = Nothing


        '２枚目のデータ流し込み
        Dim _r As Integer
        ' _r is the grid row being written. It advances once per detail rather than once per
        ' group, so the groups are laid out one below another.
        For i = 0 To FrmEdit.CXml.SPeneDetaildata.Count - 1

            If _r >= Ndata2_dgv.RowCount - 1 Then
                Ndata2_dgv.Rows.Add()
            End If

            Ndata2_dgv(0, _r).Value = FrmEdit.CXml.SPeneDetaildata(i).Depth           '測定開始深度
            ' Depth rows get the yellow style, which matches what editing in the second grid does.
            If Ndata2_dgv(0, _r).Value <> Nothing Then
                Ndata2_dgv.Rows(_r).DefaultCellStyle = _depcellstyle
            End If

            ' The first detail shares the depth row. Each further detail adds one row to the grid,
            ' so there are enough rows for the growing _r.
            For u = 0 To FrmEdit.CXml.SPeneDetaildata(i).Detail.Count - 1
                If u <> 0 Then
                    Ndata2_dgv.Rows.Add()
                End If

                Ndata2_dgv(1, _r).Value = FrmEdit.CXml.SPeneDetaildata(i).Detail(u).Hitnum         '打撃回数
                Ndata2_dgv(2, _r).Value = FrmEdit.CXml.SPeneDetaildata(i).Detail(u).Pene           '貫入量
                Ndata2_dgv(3, _r).Value = FrmEdit.CXml.SPeneDetaildata(i).Detail(u).AmountPene     '累積貫入量
                Ndata2_dgv(4, _r).Value = FrmEdit.CXml.SPeneDetaildata(i).Detail(u).Remark         '備考

                _r += 1
            Next
        Next
        Ndata2_dgv.CurrentCell = Nothing

    End Sub

    '初期化
    Private Sub Dataclear()
        ' Both grids go back to the blank row counts set at load, with no current cell.
        Ndata_dgvex.DataMember = Nothing
        Ndata_dgvex.Rows.Clear()
        Ndata_dgvex.RowCount = 50
        Ndata_dgvex.CurrentCell = Nothing
        Ndata2_dgv.DataMember = Nothing
        Ndata2_dgv.Rows.Clear()
        Ndata2_dgv.RowCount = 500
        Ndata2_dgv.CurrentCell = Nothing
    End Sub

    'すべてクリアの時に初期化
    Private Sub Clear_menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles clear_menu.Click
        If MessageBox.Show("表示中のデータを消去します。よろしいですか？", _
                               "標準貫入試験", System.Windows.Forms.MessageBoxButtons.OKCancel) = System.Windows.Forms.DialogResult.OK Then

            ' Only the grids are emptied. FrmEdit's lists stay untouched until closing, so the
            ' Return menu can still reload them.
            Dataclear()
        End If
    End Sub

    '空でない数値かチェックし、小数二桁で丸める。
    Private Sub Round(ByVal dgv As DataGridView)     'dgvがもう一方切り替えた場合変える必要あり
        ' A blank cell only has its error cleared. Parseable text is rewritten, and anything else
        ' gets an error text.
        If dgv.CurrentCell.Value <> Nothing Then
            Dim tmp As String = dgv.CurrentCell.Value
            Dim val As Double
            If Double.TryParse(tmp, val) Then
                ' The "0.00" format always writes exactly two decimals, so 5 becomes "5.00".
                dgv.CurrentCell.Value = Roundfunc(val, 2).ToString("0.00")  '数値なら2桁に丸め、0を補完
                dgv.CurrentCell.ErrorText = ""
            ElseIf Not Double.TryParse(tmp, val) Then
                dgv.CurrentCell.ErrorText = "数値入力が間違っています。"
            End If
        ElseIf dgv.CurrentCell.Value = Nothing Then
            dgv.CurrentCell.ErrorText = ""
        End If

    End Sub

    '小数でなく、lengthごとの桁数で数字が入っているか
    Private Sub Intcheck(ByVal dgv As DataGridView, ByVal len As Integer)
        ' With len 0, any integer text passes. Otherwise the text length must equal len, so len 2
        ' accepts "07" but not "7". Every call in this form passes 0.
        If dgv.CurrentCell.Value <> Nothing Then
            Dim tmp As String = dgv.CurrentCell.Value
            Dim val As Integer
            If Integer.TryParse(tmp, val) Then
                If len = 0 Then
                    dgv.CurrentCell.ErrorText = ""
                ElseIf tmp.Length = len Then
                    dgv.CurrentCell.ErrorText = ""
                Else
                    dgv.CurrentCell.ErrorText = "入力桁数が間違っています。"
                End If
            Else
                dgv.CurrentCell.ErrorText = "数値入力が間違っています。"
            End If
        Else
            dgv.CurrentCell.ErrorText = ""
        End If

    End Sub

    '深度不備の検索-----------------
    Private Function Depnum(ByVal dgv As DataGridView, ByVal ci As Integer) As Integer
        ' For each valid, nonblank depth, finds the nearest valid, nonblank depth above it and
        ' counts a case where the lower row's depth is smaller. dep0 keeps its last value when no
        ' such row is found. For example, depths 2.00, 3.00 and 2.50 give a count of 1.
        Dim dep0, dep2 As Double
        Dim cnt As Integer
        Dim col As Object

        dep2 = 0
        dep0 = 0

        For i = 0 To dgv.RowCount - 1
            If (dgv(ci, i).Value <> Nothing) AndAlso (dgv(ci, i).ErrorText = Nothing) Then '値が入力されており、エラーなしであれば
                dep2 = CDbl(dgv(ci, i).Value)
                For u = i - 1 To 0 Step -1
                    If (dgv(ci, u).ErrorText = Nothing) AndAlso (dgv(ci, u).Value <> Nothing) Then
                        col = dgv(ci, u).Value
                        dep0 = CDbl(col)
                        Exit For
                    End If
                Next
                If dep2 < dep0 Then
                    cnt += 1
                End If
            End If
        Next
        Return cnt

    End Function

    '日付設定
    Private Sub Ndata_dgvex_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Ndata_dgvex.CellClick
        ' Clicking a date cell in a data row, not the header row -1, opens the date dialog.
        If e.ColumnIndex = 9 And e.RowIndex >= 0 Then
            Dim dlg As New FrmSelectDate()
            Dim vdate As Date                   '疑似型（非null許容型）で受け取らないと時間まで返される

            Dim strDate As String = Ndata_dgvex(e.ColumnIndex, e.RowIndex).Value

            ' The cell text is parsed with the year, month, day pattern. An empty or differently
            ' formatted text fails, and the dialog then starts at FrmMain.DatReportEditing.
            If Date.TryParseExact(strDate, "yyyy年MM月dd日", System.Globalization.CultureInfo.CurrentCulture, _
                                  System.Globalization.DateTimeStyles.None, vdate) Then     '指定フォーマットを日付型へ変換。空欄ならFalseを返す

                dlg.DatDtpVal = vdate                 '成功した場合は該当項目に設定

            Else
                dlg.DatDtpVal = FrmMain.DatReportEditing             '変換できない場合は編集中の日報の日付

            End If

            ' The clear button is shown only when the cell already holds some text.
            If strDate = "" Then
                dlg.btnClear.Visible = False
            Else
                dlg.btnClear.Visible = True
            End If

            dlg.ShowDialog()                                'ダイアログ表示

            ' Only an OK result writes dlg.StrSelectedDate into the cell.
            If dlg.DialogResult = Windows.Forms.DialogResult.OK Then                         '成功した場合は書き込み（キャンセルした場合は何もなし）
                Ndata_dgvex(e.ColumnIndex, e.RowIndex).Value = dlg.StrSelectedDate  '日付の変更
            End If
            ' ShowDialog does not dispose the form when it closes, so it is disposed here after
            ' its result has been read.
            dlg.Dispose()
        End If
    End Sub
End Class
End Namespace

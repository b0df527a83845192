' Event handlers for the form's test-entry grids: the horizontal loading test, permeability test,
' P and S wave logging and soil test grids. CellEnter sets the IME mode per column and locks some
' cells. EditingControlShowing attaches a numeric KeyPress filter to the shared editing TextBox.
' CellEndEdit detaches that filter and tidies values, including split mantissa/sign/exponent
' columns. Picker grids copy a clicked value into the P or S grid. A unit combo box rescales the
' pressure columns and relabels their headers. Clicking a date column opens a date dialog.
Imports DailyReport.FuncFrTest

Namespace DailyReport
Partial Public Class Fr_test
    Inherits System.Windows.Forms.Form

#Region "孔内水平載荷試験"
    '----------------------------------------------------------
    '　サブ名：P Htest_dgv_CellEnter
    '　機能　：セルがフォーカスを得たときの処理
    '----------------------------------------------------------
    Private Sub Htest_dgv_CellEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles htest_dgv.CellEnter
        'セルに入力できない場所にはカーソルを置けないようにする
        '0:測定深度(m)、1:No、2:種類、3:備考
        Select Case e.ColumnIndex
            ' The type column may be edited only when the No column in the same row holds "99".
            ' For any other No the cell is locked as soon as it gains focus.
            Case 2
                htest_dgv.ImeMode = ImeMode.Hiragana
                htest_dgv.CurrentCell.ReadOnly = htest_dgv.Item(1, e.RowIndex).Value <> "99"

            ' The remarks column takes Japanese input and is never locked here.
            Case 3
                htest_dgv.ImeMode = ImeMode.Hiragana

            ' Numeric columns turn the IME off so digits arrive as plain half-width characters.
            Case Else
                htest_dgv.ImeMode = ImeMode.Disable
        End Select

    End Sub
    '----------------------------------------------------------
    '　サブ名：P Hytest_dgv_CellEnter
    '　機能　：セルがフォーカスを得たときの処理
    '----------------------------------------------------------
    Private Sub Hytest_dgv_CellEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles hytest_dgv.CellEnter
        'セルに入力できない場所にはカーソルを置けないようにする
        '0:測定深度(m)、1:No、2:種類、3:備考
        If e.ColumnIndex = 3 Then
            hytest_dgv.ImeMode = ImeMode.Hiragana
            hytest_dgv.CurrentCell.ReadOnly = hytest_dgv.Item(2, e.RowIndex).Value <> "99"
        Else
            hytest_dgv.ImeMode = ImeMode.Disable
        End If

    End Sub
#End Region

#Region "P-S検層"

    Private Sub Ptest_dgv_CellEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Ptest_dgv.CellEnter
        ' Entering any cell starts editing at once, without selecting the existing text, so the
        ' user can type without pressing F2.
        Ptest_dgv.BeginEdit(False)

        ' Column 2 is the method column, which the picker grids also fill. It takes Japanese
        ' input; all other columns are numeric.
        Ptest_dgv.ImeMode = If(e.ColumnIndex = 2, ImeMode.Hiragana, ImeMode.Disable)

    End Sub
    Private Sub Stest_dgv_CellEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Stest_dgv.CellEnter
        Stest_dgv.BeginEdit(False)

        Stest_dgv.ImeMode = If(e.ColumnIndex = 2, ImeMode.Hiragana, ImeMode.Disable)

    End Sub


#End Region

#Region "土質試験"

    ''' <summary>
    ''' In the soil test grid, only column 0 takes Japanese input.
    ''' </summary>
    Private Sub Atest_dgv_CellEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles atest_dgv.CellEnter
        atest_dgv.ImeMode = If(e.ColumnIndex = 0, ImeMode.Hiragana, ImeMode.Disable)
    End Sub

#End Region

#Region "P1method_dgv_CellClick"

    Private Sub P1method_dgv_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles P1method_dgv.CellClick, P2method_dgv.CellClick
        Try
            ' The value comes from whichever of the two P picker grids raised the click.
            Dim i = CType(sender, DataGridView).CurrentCell.Value
            ' Empty picker cells are ignored, so clicking a blank cell only moves focus back.
            If Not String.IsNullOrEmpty(CStr(i)) Then
                ' Writes into column 2 of the P grid's current row. If that grid has no current
                ' cell, CurrentCell is Nothing and the resulting exception is turned into the
                ' message asking the user to pick a target cell.
                Ptest_dgv(2, Ptest_dgv.CurrentCell.RowIndex).Value = i
            End If
            ' Focus goes back to the P grid so typing can continue there.
            Ptest_dgv.Focus()
        Catch ex As Exception
            MessageBox.Show("入力先のセルを選択してください。", "PS検層")
        End Try

    End Sub

    Private Sub S1method_dgv_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles S1method_dgv.CellClick, S2method_dgv.CellClick
        Try
            Dim i = CType(sender, DataGridView).CurrentCell.Value
            If Not String.IsNullOrEmpty(CStr(i)) Then
                ' Same as the P picker, but the target is column 2 of the S grid's current row.
                Stest_dgv(2, Stest_dgv.CurrentCell.RowIndex).Value = i
            End If
            Stest_dgv.Focus()
        Catch ex As Exception
            MessageBox.Show("入力先のセルを選択してください。", "PS検層")
        End Try

    End Sub


    Private Sub P1method_dgv_Leave(sender As Object, e As System.EventArgs) Handles P1method_dgv.Leave, P2method_dgv.Leave, S1method_dgv.Leave, S2method_dgv.Leave
        ' Clears the picker grid's selection when it loses focus, so no picker cell stays selected
        ' after the value has been copied.
        DirectCast(sender, DataGridView).CurrentCell = Nothing
    End Sub
#End Region

#Region "CellValidatedのうちメソッドから実装するもの"
    ''' <summary>
    ''' Runs on CellEndEdit, as does Htest_dgv_CellEndEdit, so both run after each edit in this
    ''' grid. It reads the position from CurrentCell rather than from e.
    ''' </summary>
    Private Sub Htest_dgv_CellValidated(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles htest_dgv.CellEndEdit
        Dim nColIndx As Integer = htest_dgv.CurrentCell.ColumnIndex
        Dim nRowIndx As Integer = htest_dgv.CurrentCell.RowIndex

        Select Case nColIndx
            Case 0
                'ダブル
                RoundCurrentCell(htest_dgv, 2)

            ' Columns 6, 9 and 12 are mantissas. Each is followed by a sign column (+1) and an
            ' exponent column (+2). Entering a mantissa while the sign is empty fills in "E+" and
            ' "00", giving for example 3.5 E+ 00.
            Case 6, 9, 12
                If Not String.IsNullOrEmpty(htest_dgv.CurrentCell.Value) Then
                    If String.IsNullOrEmpty(htest_dgv(nColIndx + 1, nRowIndx).Value) Then
                        ' An existing sign or exponent is never overwritten; defaults are set only
                        ' when the sign cell is empty.
                        htest_dgv(nColIndx + 1, nRowIndx).Value = "E+"
                        htest_dgv(nColIndx + 2, nRowIndx).Value = "00"
                    End If
                End If

            ' Columns 8, 11 and 14 are exponents. An exponent without its mantissa two columns to
            ' the left is rejected and cleared after a message.
            Case 8, 11, 14
                If Not String.IsNullOrEmpty(htest_dgv.CurrentCell.Value) Then
                    If String.IsNullOrEmpty(htest_dgv(nColIndx - 2, nRowIndx).Value) Then
                        MessageBox.Show("基数部を入力して下さい。", "孔内水平載荷試験")
                        htest_dgv.CurrentCell.Value = Nothing
                    End If
                End If
                Dim a = CStr(htest_dgv.CurrentCell.Value)
                ' A single-digit exponent is zero-padded to two digits, so "5" becomes "05".
                ' Longer values are passed to ValidateIntegerCurrentCell unchanged.
                If Not String.IsNullOrEmpty(a) AndAlso a.Length = 1 Then
                    htest_dgv.CurrentCell.Value = String.Format("0{0}", a)
                End If
                ValidateIntegerCurrentCell(htest_dgv, 2)

            ' Sign columns need no post-processing.
            Case 7, 10, 13
        End Select
    End Sub
    Private Sub Hytest_dgv_CellValidated(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles hytest_dgv.CellEndEdit
        Dim nColIndx As Integer = hytest_dgv.CurrentCell.ColumnIndex
        Dim nRowIndx As Integer = hytest_dgv.CurrentCell.RowIndex

        Select Case nColIndx
            ' Columns 0 and 1 are depths, rounded to two decimals.
            Case 0, 1
                'ダブル
                RoundCurrentCell(hytest_dgv, 2)

            ' Column 4 is the permeability mantissa. After rounding, an empty sign column 5 is set
            ' to "E-", and no exponent default is written.
            Case 4
                'ダブル
                RoundCurrentCell(hytest_dgv, 2)
                If Not String.IsNullOrEmpty(hytest_dgv.CurrentCell.Value) Then
                    If String.IsNullOrEmpty(hytest_dgv(nColIndx + 1, nRowIndx).Value) Then
                        hytest_dgv(nColIndx + 1, nRowIndx).Value = "E-"
                    End If
                End If

            ' Column 6 is the exponent. It needs a mantissa in column 4, and a single digit is
            ' padded, so "7" becomes "07".
            Case 6
                If Not String.IsNullOrEmpty(hytest_dgv.CurrentCell.Value) Then
                    If String.IsNullOrEmpty(hytest_dgv(nColIndx - 2, nRowIndx).Value) Then
                        MessageBox.Show("基数部を入力して下さい。", "透水試験")
                        hytest_dgv.CurrentCell.Value = Nothing
                    End If
                End If
                Dim a = Me.hytest_dgv.CurrentCell.Value
                If Not String.IsNullOrEmpty(a) AndAlso a.Length = 1 Then
                    Me.hytest_dgv.CurrentCell.Value = String.Format("0{0}", a)
                End If
                ValidateIntegerCurrentCell(hytest_dgv, 2)

        End Select
    End Sub
    ''' <summary>
    ''' For both the P and S grids, columns 0 and 1 are rounded to two decimals. Column 3 goes to
    ''' ValidateIntegerCurrentCell with 0 as its second argument, where the other grids pass 2.
    ''' </summary>
    Private Sub Ptest_dgv_CellValidated(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Ptest_dgv.CellEndEdit

        Dim nColIndx As Integer = Ptest_dgv.CurrentCell.ColumnIndex

        Select Case nColIndx
            Case 0, 1
                'ダブル
                RoundCurrentCell(Ptest_dgv, 2)
            Case 3
                ValidateIntegerCurrentCell(Ptest_dgv, 0)

        End Select
    End Sub
    Private Sub Stest_dgv_CellValidated(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Stest_dgv.CellEndEdit
        Dim nColIndx As Integer = Stest_dgv.CurrentCell.ColumnIndex

        Select Case nColIndx
            Case 0, 1
                'ダブル
                RoundCurrentCell(Stest_dgv, 2)
            Case 3
                ValidateIntegerCurrentCell(Stest_dgv, 0)
        End Select
    End Sub
    Private Sub Atest_dgv_CellValidated(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles atest_dgv.CellEndEdit
        Dim nColIndx As Integer = atest_dgv.CurrentCell.ColumnIndex
        Select Case nColIndx
            ' Only soil test columns 1 and 2 are numeric and rounded to two decimals.
            Case 1, 2
                RoundCurrentCell(atest_dgv, 2)
        End Select
    End Sub
#End Region

    Private Sub Htest_dgv_EditingControlShowing(sender As System.Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles htest_dgv.EditingControlShowing
        ' 対象としているセルがDataGridViewTextBoxCellなのか、をチェック

        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)

            ' The grid reuses one editing TextBox across cells, so a KeyPress handler added here
            ' stays attached until it is removed. The control is kept in _tb so CellEndEdit can
            ' detach it.
            _tb = DirectCast(e.Control, DataGridViewTextBoxEditingControl)

            'ユーザー入力ルール設定

            Select Case dgv.CurrentCell.ColumnIndex
                Case 0, 4, 5, 6, 9, 12
                    ' Columns 0, 4, 5, 6, 9 and 12 get the Numdbl KeyPress filter; exponent
                    ' columns 8, 11 and 14 get the Numint filter.
                    AddHandler _tb.KeyPress, AddressOf DGVAction.Numdbl_KeyPress

                Case 8, 11, 14
                    AddHandler _tb.KeyPress, AddressOf DGVAction.Numint_KeyPress

                ' Text and sign columns get no key filter.
                Case 1, 2, 3, 7, 10, 13
                    ' ignore

            End Select
        End If

    End Sub

    Private Sub Htest_dgv_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles htest_dgv.CellEndEdit, _
    hytest_dgv.CellEndEdit, Ptest_dgv.CellEndEdit, Stest_dgv.CellEndEdit
        ' Removes both filters after every edit in these four grids, so the next cell starts with
        ' no filter and repeated edits do not stack handlers. Removing a handler that was never
        ' added does nothing.
        If _tb IsNot Nothing Then
            'ユーザー入力ルールを解除
            RemoveHandler _tb.KeyPress, AddressOf DGVAction.Numdbl_KeyPress
            RemoveHandler _tb.KeyPress, AddressOf DGVAction.Numint_KeyPress
        End If
    End Sub


    Private Sub Hytest_dgv_EditingControlShowing(sender As System.Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles hytest_dgv.EditingControlShowing
        ' 対象としているセルがDataGridViewTextBoxCellなのか、をチェック

        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)

            _tb = DirectCast(e.Control, DataGridViewTextBoxEditingControl)

            'ユーザー入力ルール設定

            Select Case dgv.CurrentCell.ColumnIndex
                ' Permeability columns 0, 1 and 4 get the Numdbl filter, and exponent column 6
                ' gets the Numint filter.
                Case 0, 1, 4
                    'ダブル
                    AddHandler _tb.KeyPress, AddressOf DGVAction.Numdbl_KeyPress

                Case 6
                    AddHandler _tb.KeyPress, AddressOf DGVAction.Numint_KeyPress

                Case 2, 3, 5
                    ' ignore

            End Select
        End If

    End Sub
    ''' <summary>
    ''' One handler serves both the P and S grids, which share a layout. Columns 0 and 1 get the
    ''' Numdbl filter and column 3 gets the Numint filter.
    ''' </summary>
    Private Sub Ptest_dgv_EditingControlShowing(sender As System.Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles Ptest_dgv.EditingControlShowing, Stest_dgv.EditingControlShowing
        ' 対象としているセルがDataGridViewTextBoxCellなのか、をチェック
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)

            _tb = DirectCast(e.Control, DataGridViewTextBoxEditingControl)

            'ユーザー入力ルール設定
            Select Case dgv.CurrentCell.ColumnIndex
                Case 0, 1
                    'ダブル
                    AddHandler _tb.KeyPress, AddressOf DGVAction.Numdbl_KeyPress

                Case 3
                    AddHandler _tb.KeyPress, AddressOf DGVAction.Numint_KeyPress

            End Select

        End If
    End Sub
    Private Sub Atest_dgv_EditingControlShowing(sender As System.Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles atest_dgv.EditingControlShowing
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)

            _tb = DirectCast(e.Control, DataGridViewTextBoxEditingControl)

            'ユーザー入力ルール設定
            Select Case dgv.CurrentCell.ColumnIndex
                Case 1, 2
                    'ダブル
                    AddHandler _tb.KeyPress, AddressOf DGVAction.Numdbl_KeyPress

            End Select
        End If

    End Sub
    Private Sub Atest_dgv_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles atest_dgv.CellEndEdit
        ' The soil grid adds only the Numdbl filter, so only that one is removed here.
        If _tb IsNot Nothing Then
            'ユーザー入力ルール解除
            RemoveHandler _tb.KeyPress, AddressOf DGVAction.Numdbl_KeyPress

        End If
    End Sub

    Private Sub InputUnitType_CB_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles InputUnitType_CB.SelectedValueChanged

        ' tmp becomes UnitKn when that is the selected text and UnitKg otherwise. It only drives
        ' the header labels.
        Dim tmp = If(InputUnitType_CB.Text = UnitKn, UnitKn, UnitKg)
        ' The two factors are reciprocals: 98.0665 × 0.010197162129779282 ≈ 1. Converting a value
        ' of 2 one way gives 196.133, and converting back returns it to about 2.
        Dim coef As Double = If(InputUnitType_CB.Text = UnitKn, 98.0665, 0.010197162129779282)

        SetHeaderNameHorizontalTest(tmp)
        For IntRowCounter As Integer = 0 To htest_dgv.RowCount - 1
            'Datagridviewの初期圧、降伏圧
            Dim ozcol125K, ozcol125B As Double
            ' Initial pressure (column 4) and yield pressure (column 5) are scaled in place. Empty
            ' or non-numeric cells are left untouched.
            If Not String.IsNullOrEmpty(htest_dgv(4, IntRowCounter).Value) AndAlso _
                Double.TryParse(htest_dgv(4, IntRowCounter).Value, ozcol125K) Then
                htest_dgv(4, IntRowCounter).Value = ozcol125K * coef
            End If
            If Not String.IsNullOrEmpty(htest_dgv(5, IntRowCounter).Value) AndAlso _
                Double.TryParse(htest_dgv(5, IntRowCounter).Value, ozcol125B) Then
                htest_dgv(5, IntRowCounter).Value = ozcol125B * coef
            End If

            'Datagridviewの圧力を変換
            TimesCoef(htest_dgv(6, IntRowCounter), htest_dgv(7, IntRowCounter), htest_dgv(8, IntRowCounter), coef)
            TimesCoef(htest_dgv(9, IntRowCounter), htest_dgv(10, IntRowCounter), htest_dgv(11, IntRowCounter), coef)
            TimesCoef(htest_dgv(12, IntRowCounter), htest_dgv(13, IntRowCounter), htest_dgv(14, IntRowCounter), coef)

        Next

    End Sub
    Private Sub SetHeaderNameHorizontalTest(ByVal unit As String)
        For i As Integer = 0 To htest_dgv.Columns.Count - 1
            ' Columns are matched by object reference, not by index, so the labels stay correct if
            ' the columns are reordered.
            If htest_dgv.Columns(i) Is ht4 Then
                htest_dgv.Columns(i).HeaderText = String.Format("初期圧({0})", unit)
            ElseIf htest_dgv.Columns(i) Is ht5 Then
                htest_dgv.Columns(i).HeaderText = String.Format("降伏圧({0})", unit)
            ElseIf htest_dgv.Columns(i) Is ht6_2 Then
                htest_dgv.Columns(i).HeaderText = String.Format("({0})", unit)
            ElseIf htest_dgv.Columns(i) Is ht7_2 Then
                htest_dgv.Columns(i).HeaderText = String.Format("({0})", unit)
            ElseIf htest_dgv.Columns(i) Is ht8_2 Then
                htest_dgv.Columns(i).HeaderText = String.Format("({0})", unit)
            End If
        Next
    End Sub

#Region "カレンダーからの入力"
    Private Sub Htest_dgv_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles htest_dgv.CellMouseClick

        'カレンダー選択（実施期間)　
        If e.ColumnIndex = 15 AndAlso e.RowIndex >= 0 Then
            ShowSelectDate(htest_dgv, e.ColumnIndex, e.RowIndex)
        End If

    End Sub
    Private Sub Hytest_dgv_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles hytest_dgv.CellMouseClick

        'カレンダー選択（実施期間)　
        If e.ColumnIndex = 7 AndAlso e.RowIndex >= 0 Then
            ShowSelectDate(hytest_dgv, e.ColumnIndex, e.RowIndex)
        End If

    End Sub
    Private Sub Ptest_dgv_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Ptest_dgv.CellMouseClick

        'カレンダー選択（実施期間)　
        If e.ColumnIndex = 4 AndAlso e.RowIndex >= 0 Then
            ShowSelectDate(Ptest_dgv, e.ColumnIndex, e.RowIndex)
        End If

    End Sub
    Private Sub Stest_dgv_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Stest_dgv.CellMouseClick

        'カレンダー選択（実施期間)　
        If e.ColumnIndex = 4 AndAlso e.RowIndex >= 0 Then
            ShowSelectDate(Stest_dgv, e.ColumnIndex, e.RowIndex)
        End If

    End Sub
    Private Sub Atest_dgv_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles atest_dgv.CellMouseClick

        'カレンダー選択（実施期間)　
        If e.ColumnIndex = 4 AndAlso e.RowIndex >= 0 Then
            ShowSelectDate(atest_dgv, e.ColumnIndex, e.RowIndex)
        End If

    End Sub
    Private Sub ShowSelectDate(ByRef dataGrid As DataGridView, ByVal columnIndex As Integer, ByVal rowIndex As Integer)
        Dim frmSelectDate As New FrmSelectDate

        Dim valSelectDate As String = dataGrid(columnIndex, rowIndex).Value
        Dim parsedDate As DateTime
        ' Cells store dates as "yyyy年MM月dd日". Any other text, including an empty cell, fails to
        ' parse, and the dialog then opens on FrmMain.DatReportEditing.
        Dim isParse As Boolean = DateTime.TryParseExact(valSelectDate, "yyyy年MM月dd日", System.Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, parsedDate)
        frmSelectDate.DatDtpVal = If(isParse, parsedDate, FrmMain.DatReportEditing)
        ' The clear button is shown only when the cell already holds text.
        frmSelectDate.btnClear.Visible = Not String.IsNullOrEmpty(valSelectDate)

        frmSelectDate.ShowDialog()
        If frmSelectDate.DialogResult = Windows.Forms.DialogResult.OK Then
            ' The cell is overwritten only when the dialog returns OK; any other result leaves it
            ' as it was.
            dataGrid(columnIndex, rowIndex).Value = frmSelectDate.StrSelectedDate()
        End If
        ' ShowDialog does not dispose the form on close, so it is disposed here after the result
        ' has been read.
        frmSelectDate.Dispose()
    End Sub

#End Region


End Class
End Namespace

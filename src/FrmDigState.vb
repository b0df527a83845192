' Edits a table of drilling-progress rows and six today and cumulative summary boxes for the
' report date taken from FrmMain.DatReportEditing. On Shown, the grid and the boxes are filled
' from the shared FrmEdit.CDateCsv and FrmEdit.CCsv objects. While the user edits, depth entries
' recompute row lengths and running totals, and time cells open a date-time dialog that refreshes
' the row's minute total. The two calculate buttons sum grid rows; the cumulative one also reads
' earlier CSV files in FrmMain.SelectedFolderPath. Only while closing is the data checked,
' normalised and written back, by clearing FrmEdit's shared lists and rebuilding them from the
' non-empty grid rows.
Namespace DailyReport
Public Class FrmDigState
    ''' <summary>
    ''' Read once, when the form instance is built. It is the date joined to time-only cell values,
    ''' the default day in the time dialog, the filter for "today" sums and the cutoff for earlier
    ''' CSV files.
    ''' </summary>
    Private _currentDate As Date = FrmMain.DatReportEditing
    ''' <summary>
    ''' These indexes must match the designer's column order. Several Add* methods below use the
    ''' same positions as bare numbers, such as 1 for the lower depth and 8 to 16 for the measured
    ''' values.
    ''' </summary>
    Private Const ColumnIndexDepSt As Integer = 0
    Private Const ColumnIndexDepEd As Integer = 1
    Private Const ColumnIndexTimeSt As Integer = 2
    Private Const ColumnIndexTimeEd As Integer = 3
    Private Const ColumnIndexTimeTotal As Integer = 4
    Private Const ColumnIndexLen As Integer = 5
    Private Const ColumnIndexLenTotal As Integer = 6
    Private Const ColumnIndexCoreLen As Integer = 7
    Private Const ColumnIndexCoreMax As Integer = 8
    Private Const ColumnIndexRate As Integer = 9
    Private Const ColumnIndexDiameter As Integer = 10
    Private Const ColumnIndexBitType As Integer = 11
    Private Const ColumnIndexPressure As Integer = 12
    Private Const ColumnIndexRpm As Integer = 13
    Private Const ColumnIndexWaterPressure As Integer = 14
    Private Const ColumnIndexWaterAmount As Integer = 15
    Private Const ColumnIndexLeak As Integer = 16
    Private Const ColumnIndexSpringWater As Integer = 17
    Private Const InitialRowCount As Integer = 10

    '==========
    'フォームイベント
    '==========

    '----------
    'コンストラクタ
    '----------
    Public Sub New()
        InitializeComponent()

        '行追加・行削除イベント
        AddHandler DgvDiggingTable.RowsAdded, AddressOf DGVAction.DataGridView_RowsAdded
        ' Both handlers are attached before Load, so the rows created in Load and SetData already
        ' raise them.
        AddHandler DgvDiggingTable.RowsRemoved, AddressOf DGVAction.DataGridView_RowsRemoved
    End Sub

    '----------
    'ロード
    '----------
    Private Sub FrmDigState_Load(sender As Object, e As EventArgs) Handles Me.Load
        'データグリッドに既定の行数を作成する
        DgvDiggingTable.RowCount = 10

        'フォントサイズの変更
        Dim font As New Font(DgvDiggingTable.Font.FontFamily, 11, DgvDiggingTable.Font.Style)
        ' Headers and row headers get a size-11 copy of the grid's own font family and style; cell
        ' text keeps the grid font.
        DgvDiggingTable.ColumnHeadersDefaultCellStyle.Font = font
        DgvDiggingTable.RowHeadersDefaultCellStyle.Font = font

        '見出し
        DgvDiggingTable.Columns(ColumnIndexDepSt).HeaderText = String.Format("上端深度{0}（m）", vbCrLf)
        ' The vbCrLf in each format string forces the header onto two or three lines, so the
        ' columns can stay narrow.
        DgvDiggingTable.Columns(ColumnIndexDepEd).HeaderText = String.Format("下端深度{0}（m）", vbCrLf)
        DgvDiggingTable.Columns(ColumnIndexTimeSt).HeaderText = String.Format("掘進時間{0}（自）", vbCrLf)
        DgvDiggingTable.Columns(ColumnIndexTimeEd).HeaderText = String.Format("掘進時間{0}（至）", vbCrLf)
        DgvDiggingTable.Columns(ColumnIndexTimeTotal).HeaderText = String.Format("掘進時間{0}時間(分)", vbCrLf)
        DgvDiggingTable.Columns(ColumnIndexLen).HeaderText = String.Format("進行長{0}（m）", vbCrLf)
        DgvDiggingTable.Columns(ColumnIndexLenTotal).HeaderText = String.Format("累計{0}進行長{1}（m）", vbCrLf, vbCrLf)
        DgvDiggingTable.Columns(ColumnIndexCoreLen).HeaderText = String.Format("採取{0}コア長{1}（m）", vbCrLf, vbCrLf)
        DgvDiggingTable.Columns(ColumnIndexCoreMax).HeaderText = String.Format("最大{0}コア長{1}（m）", vbCrLf, vbCrLf)
        DgvDiggingTable.Columns(ColumnIndexRate).HeaderText = String.Format("採取率{0}（%）", vbCrLf)
        DgvDiggingTable.Columns(ColumnIndexDiameter).HeaderText = String.Format("孔径{0}（mm）", vbCrLf)
        DgvDiggingTable.Columns(ColumnIndexBitType).HeaderText = "CT/ビット種別" '不適切な改行が入る場合があるため
        DgvDiggingTable.Columns(ColumnIndexPressure).HeaderText = String.Format("給圧{0}（kN）", vbCrLf)
        DgvDiggingTable.Columns(ColumnIndexRpm).HeaderText = String.Format("回転数{0}（rpm）", vbCrLf)
        DgvDiggingTable.Columns(ColumnIndexWaterPressure).HeaderText = String.Format("送水圧{0}エアー圧{1}（kN/m2）", vbCrLf, vbCrLf)
        DgvDiggingTable.Columns(ColumnIndexWaterAmount).HeaderText = String.Format("送水量{0}エアー量{1}（ℓ/分）", vbCrLf, vbCrLf)
        DgvDiggingTable.Columns(ColumnIndexLeak).HeaderText = String.Format("漏水量{0}排泡濃度{1}（ℓ/分）", vbCrLf, vbCrLf)
        DgvDiggingTable.Columns(ColumnIndexSpringWater).HeaderText = String.Format("湧水量{0}（ℓ/分）", vbCrLf)

        '進行長とその累計は編集不可にする
        DgvDiggingTable.Columns(ColumnIndexLen).ReadOnly = True
        ' Both length columns are only filled by code, in CellValidated from the depth pair and in
        ' SetData from the stored data, so typing into them is blocked.
        DgvDiggingTable.Columns(ColumnIndexLenTotal).ReadOnly = True
    End Sub

    Private Sub DgvDiggingTable_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DgvDiggingTable.CellPainting
        ' Runs on every cell paint, so visual styles stay off for headers before any header is
        ' drawn and the header font set in Load is used.
        DgvDiggingTable.EnableHeadersVisualStyles = False '列スタイルの変更を反映させるため
    End Sub

    '----------
    'シェーン
    '----------
    Private Sub FrmDigState_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'データが在れば、データ加工後にデータをセットする
        SetData()
    End Sub

    '==========
    '各種メニュー
    '==========

    Private Sub MenuReset_Click(sender As Object, e As EventArgs) Handles MenuReset.Click
        ' On OK, the grid and boxes are emptied and then reloaded from the shared FrmEdit data.
        ' This form only changes that data while closing, so the reload shows the values stored at
        ' the last close or those loaded before.
        If MessageBox.Show("現在表示中のデータは失われ、画面を表示したときの状態に戻ります。よろしいですか？", _
                           "掘進状況", _
                           MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then

            ClearData()
            SetData()
        End If
    End Sub

    ''' <summary>
    ''' Fills the grid from FrmEdit.CDateCsv.ListDigStatus in list order, one row per record, and
    ''' the summary boxes from FrmEdit.CCsv. Callers empty the grid first, as Shown does after Load
    ''' and the reset menu does through ClearData.
    ''' </summary>
    Private Sub SetData()
        '掘進状況情報をセット
        DgvDiggingTable.RowCount = Math.Max(FrmEdit.CDateCsv.ListDigStatus.Count + 1, 10)
        Dim rowIndex = 0
        For Each stcDigStatus As StrcDigStatus In FrmEdit.CDateCsv.ListDigStatus
            ' Most values go in unchanged; only the three length columns are reformatted with
            ' Utility.ToFixed to 2 places.
            DgvDiggingTable(ColumnIndexDepSt, rowIndex).Value = stcDigStatus.DepthStart
            DgvDiggingTable(ColumnIndexDepEd, rowIndex).Value = stcDigStatus.DepthEnd
            DgvDiggingTable(ColumnIndexTimeSt, rowIndex).Value = stcDigStatus.TimeStart
            DgvDiggingTable(ColumnIndexTimeEd, rowIndex).Value = stcDigStatus.TimeEnd
            DgvDiggingTable(ColumnIndexTimeTotal, rowIndex).Value = stcDigStatus.TimeTotal
            DgvDiggingTable(ColumnIndexLen, rowIndex).Value = Utility.ToFixed(stcDigStatus.Length, 2)
            DgvDiggingTable(ColumnIndexLenTotal, rowIndex).Value = Utility.ToFixed(stcDigStatus.LengthTotal, 2)
            DgvDiggingTable(ColumnIndexCoreLen, rowIndex).Value = Utility.ToFixed(stcDigStatus.CoreLength, 2)
            DgvDiggingTable(ColumnIndexCoreMax, rowIndex).Value = stcDigStatus.CoreMax
            DgvDiggingTable(ColumnIndexRate, rowIndex).Value = stcDigStatus.Rate
            DgvDiggingTable(ColumnIndexDiameter, rowIndex).Value = stcDigStatus.Diameter
            DgvDiggingTable(ColumnIndexBitType, rowIndex).Value = stcDigStatus.BitType
            DgvDiggingTable(ColumnIndexPressure, rowIndex).Value = stcDigStatus.Pressure
            DgvDiggingTable(ColumnIndexRpm, rowIndex).Value = stcDigStatus.Rpm
            DgvDiggingTable(ColumnIndexWaterPressure, rowIndex).Value = stcDigStatus.WaterPressure
            DgvDiggingTable(ColumnIndexWaterAmount, rowIndex).Value = stcDigStatus.WaterAmount
            DgvDiggingTable(ColumnIndexLeak, rowIndex).Value = stcDigStatus.Leak
            DgvDiggingTable(ColumnIndexSpringWater, rowIndex).Value = stcDigStatus.SpringWater

            rowIndex += 1
        Next

        '本日分、累計分
        txtDigHourToday.Text = FrmEdit.CCsv.DigHourToday
        txtOtherHourToday.Text = FrmEdit.CCsv.OtherHourToday
        txtDigLengthToday.Text = FrmEdit.CCsv.DigLengthToday

        txtDigHourTotal.Text = FrmEdit.CCsv.DigHourTotal
        txtOtherHourTotal.Text = FrmEdit.CCsv.OtherHourTotal
        txtDigLengthTotal.Text = FrmEdit.CCsv.DigLengthTotal

        '選択状態を解除する
        DgvDiggingTable.CurrentCell = Nothing


    End Sub

    ''' <summary>
    ''' Empties the grid and the six boxes but not the shared FrmEdit data, which stays as it was
    ''' until the form is closed.
    ''' </summary>
    Private Sub ClearData()
        'データグリッドビュー
        DgvDiggingTable.Rows.Clear()

        ' Rows.Clear leaves only the new-row line, so the default 10 rows are made again to match
        ' the layout after Load.
        DgvDiggingTable.RowCount = 10 '新たにデータグリッドに既定の行数を作成する
        DgvDiggingTable.CurrentCell = Nothing

        '本日分、累計分
        txtDigHourToday.Text = ""

        ' Clearing these boxes means the next closing check sees empty text, and that text is what
        ' Utility.IsPlus then has to accept.
        txtOtherHourToday.Text = ""

        txtDigLengthToday.Text = ""

        txtDigHourTotal.Text = ""

        txtOtherHourTotal.Text = ""

        txtDigLengthTotal.Text = ""

    End Sub

    Private Sub MenuClear_Click(sender As Object, e As EventArgs) Handles MenuClear.Click
        ' Only the display is cleared. The shared data is replaced only if the form then closes
        ' with the grid left empty.
        If MessageBox.Show("表示中のデータを消去します。よろしいですか？", _
                           " 掘進状況", _
                           MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then

            ClearData()
        End If
    End Sub

    Private Sub MenuClose_Click(sender As Object, e As EventArgs) Handles MenuClose.Click
        ' Closing runs FrmDigState_FormClosing, so this menu item also goes through the full check
        ' and save.
        Me.Close()
    End Sub

    '-----
    'フォームを閉じようとするときの処理
    '-----
    Private Sub FrmDigState_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'テーブルの中の情報が正しいかどうか
        If IsCorrectTableData() = False Then
            ' Cancelling keeps the form open with the error cells marked, and nothing in FrmEdit
            ' has been touched at this point.
            e.Cancel = True
            Exit Sub
        End If

        '全角を半角にする
        ConvertHankaku()

        'Todayと累計の入力値チェック
        If IsCorrectTodayAndTotal() = False Then
            ' The table has already passed at this point, but nothing has been saved yet, so the
            ' user can correct the highlighted box and close again.
            e.Cancel = True
            Exit Sub
        End If

        '整数部分が8桁未満で小数点以下も表示するように
        '同時に、空白（全角、半角）をトリミングする
        SetDigit()

        '前回情報のクリア
        ClearSavaData()

        ''データグリッドの入力があった部分のみエキスパートデータをセット
        For Each row As DataGridViewRow In DgvDiggingTable.Rows
            ' Only rows that Utility.IsEmptyRow does not count as empty are saved. A row whose
            ' only value is, say, a bit type still produces a status record and a core-tube entry.
            If Utility.IsEmptyRow(row) = False Then

                ' Each Add* method appends to its own shared list. The order of these calls does
                ' not matter, but ClearSavaData must run first or the rows would be added again to
                ' the old lists.
                AddDigStatus(row)

                ' The export lists are each keyed by the row's lower depth in column 1. A row
                ' without a value for a given list simply adds nothing to it.
                AddXmlMaxCoreLength(row)

                AddXmlCoreRecovery(row)

                AddXmlPoreWall(row)

                AddXmlCoreTube(row)

                AddXmlSupplyPressure(row)

                AddXmlRevolution(row)

                AddXmlCarryWater(row)

            End If
        Next

        '掘進状況 Todayと累計
        SaveTodayAndTotal()

        ' FrmEdit is made visible again only once the close has passed every check; both cancel
        ' paths return earlier and leave it as it was.
        FrmEdit.Visible = True
    End Sub

    '----------
    'ポップアップメニューのクリック
    '----------
    Private Sub MenuInsertRow_Click(sender As Object, e As EventArgs) Handles MenuInsertRow.Click
        '該当の行を挿入する
        If DgvDiggingTable.SelectedRows.Count > 0 Then
            ' The inserted block starts at the topmost selected row, whatever order the rows were
            ' selected in.
            Dim selectRows = From n As DataGridViewRow In DgvDiggingTable.SelectedRows Select n.Index
            Dim minRow As Integer = selectRows.Min
            ' Inserts as many blank rows as are selected. For example, with rows 2 to 4 selected,
            ' 3 blank rows go in at index 2 and the selected rows move down to 5 to 7. Lengths and
            ' totals are not recalculated.
            DgvDiggingTable.Rows.Insert(minRow, DgvDiggingTable.SelectedRows.Count)
        End If
    End Sub

    Private Sub MenuDeleteRow_Click(sender As Object, e As EventArgs) Handles MenuDeleteRow.Click
        '該当の行を削除する
        Try
            ' Applies only to whole-row selection, which the row-header context menu gives.
            ' Selected cells alone delete nothing.
            If DgvDiggingTable.SelectedRows.Count > 0 Then '行選択時の削除のみ
                For Each row As DataGridViewRow In DgvDiggingTable.SelectedRows
                    ' Rows are removed one at a time by their current index. An
                    ' InvalidOperationException from any removal is caught and ignored, and the
                    ' rows already removed stay removed.
                    DgvDiggingTable.Rows.RemoveAt(row.Index)
                Next
            End If
        Catch ex As System.InvalidOperationException

        End Try
    End Sub

    Private Sub DgvDiggingTable_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvDiggingTable.RowHeaderMouseClick
        ' The menu appears at the mouse position in screen coordinates. The clicked row is not
        ' changed or selected by this handler.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            PopUpMenu.Show(MousePosition)
        End If
    End Sub

    '==========
    '入力時のチェック
    '==========
    Private Sub DgvDiggingTable_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DgvDiggingTable.CellValidated
        ' The column comes from CurrentCell, not from e, and each case uses the cell that is
        ' current at that moment.
        Select Case DgvDiggingTable.CurrentCell.ColumnIndex
            Case ColumnIndexDepSt, ColumnIndexDepEd '深度
                '深度入力の場合、掘進長を算出する
                If ValidateCurrentCell(True) = False Then
                    ' A non-numeric depth keeps its error text and leaves the row's old length and
                    ' the totals as they were.
                    Exit Sub
                End If

                ' The depth was rounded to 2 places by ValidateCurrentCell just before this, so
                ' the length is worked out from the rounded values.
                Dim selRowIndex As Integer = DgvDiggingTable.CurrentCell.RowIndex
                '掘進長
                Dim result As String = FuncDigState.CalcDiggingLength(DgvDiggingTable.Item(ColumnIndexDepSt, selRowIndex).Value, _
                                                                      DgvDiggingTable.Item(ColumnIndexDepEd, selRowIndex).Value)
                DgvDiggingTable.Item(ColumnIndexLen, selRowIndex).Value = result
                ' When no length can be worked out, the length cell is cleared and so is the
                ' row's total.
                '掘進長累計
                Dim digLenTotal As New List(Of String)
                For Each dgvRow As DataGridViewRow In DgvDiggingTable.Rows
                    ' The uncommitted new row is skipped, so it neither adds to the list nor gets
                    ' a total.
                    If dgvRow.IsNewRow Then
                        Continue For
                    End If
                    digLenTotal.Add(dgvRow.Cells.Item(ColumnIndexLen).Value)
                    ' This row's total and every total below it are rewritten. Each sums the
                    ' length cells of its row and every row above it.
                    If dgvRow.Index >= selRowIndex Then
                        If String.IsNullOrEmpty(dgvRow.Cells.Item(ColumnIndexLen).Value) Then
                            dgvRow.Cells.Item(ColumnIndexLenTotal).Value = Nothing
                        Else
                            dgvRow.Cells.Item(ColumnIndexLenTotal).Value = FuncDigState.CalcTotalDiggingLength(digLenTotal)
                        End If
                    End If
                Next

            Case ColumnIndexCoreLen '「コア長採取」
                '四捨五入して表示
                ValidateCurrentCell(True)

            ' These three columns only have to be numbers; what the user typed stays as entered.
            Case ColumnIndexCoreMax, ColumnIndexRate, ColumnIndexDiameter '「コア長最大」「回収率」「孔径」
                '四捨五入しない
                ValidateCurrentCell(False)
        End Select
    End Sub

    ''' <summary>
    ''' Checks the grid's current cell and marks it. Empty passes and clears the error; a number
    ''' passes and can be rewritten rounded; anything else gets an error text and returns False.
    ''' </summary>
    Private Function ValidateCurrentCell(shouldRoundOff As Boolean, _
                                         Optional roundDigit As Integer = 2) As Boolean
        Dim cell As DataGridViewCell = DgvDiggingTable.CurrentCell
        Dim value As Double

        ' Select Case True takes the first case that is True, so emptiness is tested before
        ' parsing and an empty cell never reaches Double.TryParse.
        Select Case True
            Case String.IsNullOrEmpty(cell.Value)
                '空の場合
                cell.ErrorText = Nothing
                Return True

            Case Double.TryParse(cell.Value, value) = True
                '数値の場合
                If shouldRoundOff Then
                    '四捨五入した文字列にする
                    Dim formatter As New Text.StringBuilder("0.")
                    ' Builds a format with roundDigit zeros after the point, for example "0.00"
                    ' for the default of 2. Whole numbers therefore also show the fixed decimals.
                    For Each i As Integer In Enumerable.Range(0, roundDigit)
                        formatter.Append("0")
                    Next

                    ' Ctip.Roundfunc does the rounding; the format only fixes how many decimal
                    ' places are shown.
                    Dim result As String = Ctip.Roundfunc(value, roundDigit).ToString(formatter.ToString)
                    cell.Value = result
                End If

                cell.ErrorText = Nothing
                Return True

            Case Else
                '数値でない場合
                cell.ErrorText = "数値入力が間違っています。"
                Return False
        End Select
    End Function

    '----------
    'セル入力時
    '----------
    Private Sub DgvDiggingTable_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DgvDiggingTable.CellEnter

        ' Moving into a time cell opens the dialog straight away, so keyboard navigation also
        ' triggers it, not only clicks.
        Select Case e.ColumnIndex
            Case ColumnIndexTimeSt, ColumnIndexTimeEd
                '掘進時間（自）（至）
                DgvDiggingTable.ImeMode = ImeMode.Disable
                ShowDateTimeDialog(e.ColumnIndex, e.RowIndex)

            Case ColumnIndexRpm, ColumnIndexWaterPressure, ColumnIndexWaterAmount, ColumnIndexLeak, ColumnIndexSpringWater
                '回転数、送水圧、送水量、漏水量、湧水量
                DgvDiggingTable.ImeMode = ImeMode.Disable

            Case Else
                DgvDiggingTable.ImeMode = ImeMode.NoControl
        End Select

    End Sub

    '-----
    '入力値が不適切なセルの数をカウント
    '-----
    Private Function CountIncorrectRow(columnIndex As Integer) As Integer
        ' Counts cells, not rows, so a row with two bad cells in the same column check adds one,
        ' and a second column check on the same row adds another.
        Dim count As Integer
        ' Commits the cell being edited first, so a value typed but not yet left is also checked.
        DgvDiggingTable.CommitEdit(DataGridViewDataErrorContexts.Commit)
        For Each row As DataGridViewRow In DgvDiggingTable.Rows
            Dim cell As DataGridViewCell = row.Cells(columnIndex)
            ' Empty cells are allowed; only text that Utility.IsDouble rejects is marked and
            ' counted.
            If String.IsNullOrEmpty(cell.Value) = False AndAlso Utility.IsDouble(cell.Value) = False Then
                cell.ErrorText = "数値入力が間違っています。"
                count += 1
            End If
        Next
        Return count
    End Function

    '-----
    '入力値が上下関係になっていないセルの数をカウント
    '-----
    Private Function CountNotAscending(columnIndex As Integer) As Integer
        Dim count As Integer = 0
        For Each row As DataGridViewRow In DgvDiggingTable.Rows
            Dim currentCell As DataGridViewCell = row.Cells(columnIndex)
            ' Depends on CountIncorrectRow having run first for this column: only cells whose
            ' ErrorText is empty are compared, so non-numeric values are skipped instead of
            ' compared.
            If String.IsNullOrEmpty(currentCell.Value) = False AndAlso String.IsNullOrEmpty(currentCell.ErrorText) Then
                Dim currentValue = currentCell.Value
                ' The closest valid value above, skipping blank and marked cells. For example,
                ' depths 0, 5, blank, 3 compare 3 with 5 and count one.
                Dim upperValue = GetUpperCellValue(columnIndex, row.Index)

                ' Equal values are not counted, so repeated depths pass and only a strict decrease
                ' is reported.
                If currentValue < upperValue Then
                    count += 1
                End If
            End If
        Next
        Return count
    End Function

    ''' <summary>
    ''' Walks upward from the row above rowIndex to row 0. Double.MinValue as the no-value result
    ''' means the first valid cell in a column can never be counted as out of order.
    ''' </summary>
    Private Function GetUpperCellValue(columnIndex As Integer, rowIndex As Integer) As Double
        For i As Integer = rowIndex - 1 To 0 Step -1
            Dim cell As DataGridViewCell = DgvDiggingTable.Item(columnIndex, i)
            If String.IsNullOrEmpty(cell.Value) = False AndAlso String.IsNullOrEmpty(cell.ErrorText) Then
                Return CDbl(cell.Value)
            End If
        Next
        Return Double.MinValue
    End Function

    '----------
    'クリック時
    '----------
    Private Sub DgvDiggingTable_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvDiggingTable.CellClick
        Select Case e.ColumnIndex
            Case ColumnIndexTimeSt, ColumnIndexTimeEd
                '掘進時間（自）（至）
                If e.RowIndex >= 0 Then
                    ShowDateTimeDialog(e.ColumnIndex, e.RowIndex)
                End If
        End Select
    End Sub

    '-----
    ' 掘進時間計（分）更新
    '-----
    Private Sub CalculateTimeTotal(rowIndex As Integer)
        ' Works on the cell values as they are, such as the value just written by the dialog, and
        ' not on edited text.
        Dim timeSt As Object = DgvDiggingTable.Item(ColumnIndexTimeSt, rowIndex).Value
        Dim timeEd As Object = DgvDiggingTable.Item(ColumnIndexTimeEd, rowIndex).Value

        ' Either time missing clears the total, so a deleted time also removes the minutes.
        If String.IsNullOrEmpty(timeSt) OrElse String.IsNullOrEmpty(timeEd) Then
            DgvDiggingTable.Item(ColumnIndexTimeTotal, rowIndex).Value = Nothing
            Exit Sub
        End If

        Dim timeStInstance As DateTime
        ' A value that fails to parse leaves DateTime.MinValue, which then enters the subtraction
        ' as it is.
        DateTime.TryParse(timeSt, timeStInstance)
        Dim timeEdInstance As DateTime
        DateTime.TryParse(timeEd, timeEdInstance)
        Dim timeTotal As TimeSpan = timeEdInstance - timeStInstance
        ' Minutes rounded to whole numbers by the "0" format. For example, 09:00 to 10:30 on the
        ' same day gives 90, and an end before the start gives a negative count.
        DgvDiggingTable.Item(ColumnIndexTimeTotal, rowIndex).Value = timeTotal.TotalMinutes.ToString("0")
    End Sub
    '---------
    '日付時刻入力ダイアログの表示
    '---------
    Private Sub ShowDateTimeDialog(columnIndex As Integer, rowIndex As Integer)
        Dim currentValueObj As Object = DgvDiggingTable.Item(columnIndex, rowIndex).Value
        Dim currentValue As String

        ' A time-only value gets the report date in front of it, so that it can be parsed as a
        ' full date and time for the dialog's starting value.
        If FuncDigState.HasTimeOnly(currentValueObj) Then
            '時刻のみしか設定されていない場合、
            '記録年月日の項目と結合する（日付時刻型への変換のため）
            currentValue = String.Format("{0} {1}", _currentDate.ToShortDateString, currentValueObj)
        Else
            currentValue = currentValueObj
        End If

        '日付時刻型への変換ができる場合、該当の値を設定する
        Dim defaultValue As DateTime
        ' Empty or unparsable values start the dialog at 09:00 on the report date.
        If DateTime.TryParse(currentValue, defaultValue) = False Then
            '変換できない場合、既定値を設定する
            defaultValue = New DateTime(_currentDate.Year, _currentDate.Month, _currentDate.Day, _
                                        9, 0, 0)
        End If

        Using form As FrmSelectDateTime = New FrmSelectDateTime(defaultValue)
            ' The delete button is shown only when the cell already had a value, so an empty cell
            ' can only be filled.
            form.BtnDelete.Visible = (String.IsNullOrEmpty(currentValue) = False)
            If form.ShowDialog() = DialogResult.OK Then
                ' Whatever form.GetTime returns is stored as it is, so the cell's text format
                ' comes from the dialog, not from this form.
                DgvDiggingTable.Item(columnIndex, rowIndex).Value = form.GetTime()

                ' RefreshEdit before and after the recalculation updates any cell editor that is
                ' showing, so the new time and total appear at once.
                DgvDiggingTable.RefreshEdit()
                CalculateTimeTotal(rowIndex)
                DgvDiggingTable.RefreshEdit()
            End If
        End Using
    End Sub

    '==========
    '各ボタンをクリック
    '==========

    ''----------
    '「本日計算」ボタンをクリック
    ''----------
    Private Sub BtnCalcToday_Click(sender As Object, e As EventArgs) Handles btnCalcToday.Click
        '掘進時間（時間）と掘進長を算出する
        Dim result As (Double, Double) = CalculateTotalMinuteAndLength(_currentDate)

        ' Minutes are turned into hours, for example 150 minutes into 2.50. Only rows whose start
        ' time contains the report date count here.
        Dim totalHour As Double = result.Item1 / 60
        txtDigHourToday.Text = totalHour.ToString("0.00")
        txtDigLengthToday.Text = result.Item2.ToString("0.00")

        '雑作業時間
        txtOtherHourToday.Text = FuncDigState.CalcOtherHourToday(FrmEdit.CCsv.TimeStartWork, FrmEdit.CCsv.TimeEndWork, txtDigHourToday.Text)
    End Sub

    '----------
    '「累計計算」ボタンをクリック
    '----------
    Private Sub BtnCalcTotal_Click(sender As Object, e As EventArgs) Handles btnCalcTotal.Click
        '掘進時間（時間）と掘進長を算出する
        Dim result As (Double, Double) = CalculateTotalMinuteAndLength()

        ' No date is passed here, so every row in the grid counts, whatever its date.
        Dim totalHour As Double = result.Item1 / 60
        txtDigHourTotal.Text = totalHour.ToString("0.00")
        txtDigLengthTotal.Text = result.Item2.ToString("0.00")

        Dim prevOtherHour As Double = 0
        ' Only files whose names parse as an integer less than the report date's yyyyMMdd number
        ' are counted; files with other names, the report date's own file and later ones are
        ' skipped. The sort only sets the reading order, not the sum.
        For Each file As String In IO.Directory.GetFiles(FrmMain.SelectedFolderPath, "*.csv").OrderBy(Function(p) IO.Path.GetFileNameWithoutExtension(p))
            Dim fileDate As Integer
            If Integer.TryParse(IO.Path.GetFileNameWithoutExtension(file), fileDate) AndAlso fileDate < Integer.Parse(_currentDate.ToString("yyyyMMdd")) Then
                '報告年月日より前であるcsvを対象に
                '雑作業時間を特定し、累計を算出する
                prevOtherHour += FuncDigState.GetOtherHourFromFile(file)
            End If
        Next

        '本日分を合算する
        Dim todayOtherHour As Double
        ' The today box is read as it currently stands; empty or non-numeric text adds 0, so Calc
        ' Today should be run first.
        Double.TryParse(txtOtherHourToday.Text.Trim, todayOtherHour)
        prevOtherHour += todayOtherHour

        txtOtherHourTotal.Text = prevOtherHour.ToString("0.00")
    End Sub

    '-----
    '掘進時間と掘進長の累計を算出
    '-----
    Private Function CalculateTotalMinuteAndLength(Optional targetDate As DateTime = Nothing) As (Double, Double)
        ' Returns the total minutes and total length as a tuple, (minutes, metres). Cells that
        ' fail Double.TryParse, blank ones included, add nothing.
        Dim totalTime As Double = 0
        Dim totalLength As Double = 0

        For Each row As DataGridViewRow In DgvDiggingTable.Rows
            '日付指定がある場合、対象のデータは該当日のデータに限定する
            If targetDate <> DateTime.MinValue Then
                Dim timeSt = row.Cells(ColumnIndexTimeSt).Value
                ' A text match: the start-time text must contain the report date written as a
                ' short date string, so times stored without a date never count as today.
                If String.IsNullOrEmpty(timeSt) OrElse Not timeSt.Contains(targetDate.ToShortDateString) Then
                    Continue For
                End If
            End If

            '掘進時間と掘進長の累計を算出する
            Dim time As Double
            If Double.TryParse(row.Cells(ColumnIndexTimeTotal).Value, time) Then
                totalTime += time
            End If
            Dim length As Double
            If Double.TryParse(row.Cells(ColumnIndexLen).Value, length) Then
                totalLength += length
            End If
        Next

        Return (totalTime, totalLength)
    End Function

    '==========
    'データの正しさをチェック
    '==========

    '----------
    '掘進状況テーブルに入力された値が正しいかチェック
    '不適切に場合、不適切なセルの総数でメッセージを作成
    '----------
    Private Function IsCorrectTableData() As Boolean
        ' NumCount and DepCount are kept apart. Whether a message appears depends on cMsg.Count
        ' and, when it does, on the user's answer.
        Dim cMsg As CMessage = New CMessage

        ' These column checks must run before the CountNotAscending calls, because those read the
        ' error texts set here to skip bad cells.
        cMsg.NumCount += CountIncorrectRow(ColumnIndexDepSt) '上端深度
        cMsg.NumCount += CountIncorrectRow(ColumnIndexDepEd)   '下端深度
        cMsg.NumCount += CountIncorrectRow(ColumnIndexLen)   '進行長
        cMsg.NumCount += CountIncorrectRow(ColumnIndexLenTotal)   '進行長累計
        cMsg.NumCount += CountIncorrectRow(ColumnIndexCoreLen)   'コア長採取
        cMsg.NumCount += CountIncorrectRow(ColumnIndexCoreMax)   'コア長最大
        cMsg.NumCount += CountIncorrectRow(ColumnIndexRate)   '採取率
        cMsg.NumCount += CountIncorrectRow(ColumnIndexDiameter)   '孔径

        cMsg.DepCount += CountNotAscending(ColumnIndexDepSt)     '上端深度が上下関係ではない場合
        cMsg.DepCount += CountNotAscending(ColumnIndexDepEd)     '下端深度が上下関係ではない場合

        ' Problems that the user confirms do not stop the close; the marked values are then saved
        ' as they are.
        If cMsg.Count > 0 AndAlso cMsg.SaveConfirme() = DialogResult.Cancel Then
            '不適切な場合、ダイアログの選択によってはフォームを閉じない
            Return False
        End If

        Return True
    End Function

    '同時に、空白（全角、半角）をトリミングする
    '----------
    '全角を半角にする
    '----------
    Private Sub ConvertHankaku()
        'Todayと累計
        txtDigHourToday.Text = Utility.ToHankakuNumber(txtDigHourToday.Text.Trim)
        txtOtherHourToday.Text = Utility.ToHankakuNumber(txtOtherHourToday.Text.Trim)
        txtDigLengthToday.Text = Utility.ToHankakuNumber(txtDigLengthToday.Text.Trim)

        txtDigHourTotal.Text = Utility.ToHankakuNumber(txtDigHourTotal.Text.Trim)
        txtOtherHourTotal.Text = Utility.ToHankakuNumber(txtOtherHourTotal.Text.Trim)
        txtDigLengthTotal.Text = Utility.ToHankakuNumber(txtDigLengthTotal.Text.Trim)
    End Sub

    '----------
    'ＴodayあｎｄTotal入力値の整合性チェック
    '----------
    Private Function IsCorrectTodayAndTotal() As Boolean
        ' Checks the boxes in a fixed order and stops at the first one that fails, passing it to
        ' Utility.ShowMessageAndFocus, so only one problem is reported per close attempt.
        If Utility.IsPlus(txtDigHourToday.Text.Trim) = False Then
            Utility.ShowMessageAndFocus(txtDigHourToday)
            Return False
        End If
        If Utility.IsPlus(txtOtherHourToday.Text.Trim) = False Then
            Utility.ShowMessageAndFocus(txtOtherHourToday)
            Return False
        End If
        If Utility.IsPlus(txtDigLengthToday.Text.Trim) = False Then
            Utility.ShowMessageAndFocus(txtDigLengthToday)
            Return False
        End If
        If Utility.IsPlus(txtDigHourTotal.Text.Trim) = False Then
            Utility.ShowMessageAndFocus(txtDigHourTotal)
            Return False
        End If
        If Utility.IsPlus(txtOtherHourTotal.Text.Trim) = False Then
            Utility.ShowMessageAndFocus(txtOtherHourTotal)
            Return False
        End If
        If Utility.IsPlus(txtDigLengthTotal.Text.Trim) = False Then
            Utility.ShowMessageAndFocus(txtDigLengthTotal)
            Return False
        End If

        Return True
    End Function

    '----------
    '整数部分が8桁未満で小数点以下も表示するように
    '同時に、空白（全角、半角）をトリミングする
    '----------
    Private Sub SetDigit()
        '数値
        'Todayと累計
        txtDigHourToday.Text = Utility.ToFixed(txtDigHourToday.Text.Trim, 2)
        txtOtherHourToday.Text = Utility.ToFixed(txtOtherHourToday.Text.Trim, 2)
        txtDigLengthToday.Text = Utility.ToFixed(txtDigLengthToday.Text.Trim, 2)

        txtDigHourTotal.Text = Utility.ToFixed(txtDigHourTotal.Text.Trim, 2)
        txtOtherHourTotal.Text = Utility.ToFixed(txtOtherHourTotal.Text.Trim, 2)
        txtDigLengthTotal.Text = Utility.ToFixed(txtDigLengthTotal.Text.Trim, 2)
    End Sub

    '---------
    '前回情報のクリア
    '---------
    Private Sub ClearSavaData()
        ' Every shared list this form fills is emptied here, so after the loop they hold only what
        ' the grid shows and no rows from before.
        FrmEdit.CDateCsv.ListDigStatus.Clear()

        FrmEdit.CXml.MaxCoreLengthdata.Clear()

        FrmEdit.CXml.CoreRecoverydata.Clear()

        FrmEdit.CXml.PoreWalldata.Clear()

        FrmEdit.CXml.CoreTubedata.Clear()

        FrmEdit.CXml.SupplyPressuredata.Clear()

        FrmEdit.CXml.Revolutiondata.Clear()

        FrmEdit.CXml.CarryWaterdata.Clear()

    End Sub

    '---------
    'データ加工　掘進状況一行を追加
    '---------
    Private Sub AddDigStatus(row As DataGridViewRow)
        ' Raw cell values are copied as they are, with no parsing, so the stored record matches
        ' the grid text.
        Dim DigStatus As StrcDigStatus = New StrcDigStatus With {
            .DepthStart = row.Cells(ColumnIndexDepSt).Value,
            .DepthEnd = row.Cells(ColumnIndexDepEd).Value,
            .TimeStart = row.Cells(ColumnIndexTimeSt).Value,
            .TimeEnd = row.Cells(ColumnIndexTimeEd).Value,
            .TimeTotal = row.Cells(ColumnIndexTimeTotal).Value,
            .Length = row.Cells(ColumnIndexLen).Value,
            .LengthTotal = row.Cells(ColumnIndexLenTotal).Value,
            .CoreLength = row.Cells(ColumnIndexCoreLen).Value,
            .CoreMax = row.Cells(ColumnIndexCoreMax).Value,
            .Rate = row.Cells(ColumnIndexRate).Value,
            .Diameter = row.Cells(ColumnIndexDiameter).Value,
            .BitType = row.Cells(ColumnIndexBitType).Value,
            .Pressure = row.Cells(ColumnIndexPressure).Value,
            .Rpm = row.Cells(ColumnIndexRpm).Value,
            .WaterPressure = row.Cells(ColumnIndexWaterPressure).Value,
            .WaterAmount = row.Cells(ColumnIndexWaterAmount).Value,
            .Leak = row.Cells(ColumnIndexLeak).Value,
            .SpringWater = row.Cells(ColumnIndexSpringWater).Value
        }
        FrmEdit.CDateCsv.ListDigStatus.Add(DigStatus)
    End Sub
    '------
    'EXCEL最大コア最大
    '------
    Private Sub AddXmlMaxCoreLength(row As DataGridViewRow)
        ' Column 8 is the maximum core length; a blank cell adds no entry.
        Dim xmlcoredata As Object = row.Cells(8).Value
        If String.IsNullOrEmpty(xmlcoredata) = False Then
            Dim MaxCoreLengthstct As MaxCoreLengthStructure = New MaxCoreLengthStructure
            MaxCoreLengthstct.Lower_Depth = row.Cells(1).Value
            ' The value passes through Utility.ToCentimeter with format "0" before it is stored.
            MaxCoreLengthstct.CoreLength = Utility.ToCentimeter(xmlcoredata, "0")

            FrmEdit.CXml.MaxCoreLengthdata.Add(MaxCoreLengthstct)
        End If
    End Sub


    '------
    '採取率
    '------
    Private Sub AddXmlCoreRecovery(row As DataGridViewRow)
        ' Column 9 is the recovery rate, stored as a whole number through Utility.ToFixed with 0
        ' places.
        Dim xmlcoredata As Object = row.Cells(9).Value
        If String.IsNullOrEmpty(xmlcoredata) = False Then
            Dim CoreRecoverystct As CoreRecoveryStructure = New CoreRecoveryStructure
            CoreRecoverystct.Lower_Depth = row.Cells(1).Value
            CoreRecoverystct.Recovery = Utility.ToFixed(xmlcoredata, 0)

            FrmEdit.CXml.CoreRecoverydata.Add(CoreRecoverystct)
        End If
    End Sub

    '-------
    '孔壁
    '-------
    Private Sub AddXmlPoreWall(row As DataGridViewRow)
        ' Column 10 is the hole diameter, stored through Utility.ToFixed with 0 places.
        Dim xmlcoredata As Object = row.Cells(10).Value
        If String.IsNullOrEmpty(xmlcoredata) = False Then
            Dim PoreWallstct As PoreWallStructure = New PoreWallStructure
            PoreWallstct.Lower_Depth = row.Cells(1).Value
            PoreWallstct.PoreSize = Utility.ToFixed(xmlcoredata, 0)

            FrmEdit.CXml.PoreWalldata.Add(PoreWallstct)
        End If
    End Sub

    '-----
    'コアチューブ ビット
    '-----
    Private Sub AddXmlCoreTube(row As DataGridViewRow)
        Dim xmlcoredata As Object = row.Cells(ColumnIndexBitType).Value
        If String.IsNullOrEmpty(xmlcoredata) = False Then
            ' Splits the bit-type text at "/". For example, "A/B" gives tube A and bit B, "A"
            ' gives tube A and an empty bit, and parts after the second are dropped.
            Dim coreTubeSpl As Object = xmlcoredata.Split("/")
            Dim coreTubeName As String = ""
            Dim bitName As String = ""

            ' Even "/" alone is split into two empty names, and an entry is still added with both
            ' names empty.
            If coreTubeSpl.Length >= 2 Then
                coreTubeName = coreTubeSpl(0)
                bitName = coreTubeSpl(1)
            ElseIf coreTubeSpl.Length = 1 Then
                coreTubeName = coreTubeSpl(0)
            End If

            Dim CoreTubestct As CoreTubeStructure = New CoreTubeStructure
            CoreTubestct.Lower_Depth = row.Cells(1).Value
            CoreTubestct.CoreTubeName = coreTubeName
            CoreTubestct.BitName = bitName

            FrmEdit.CXml.CoreTubedata.Add(CoreTubestct)
        End If
    End Sub

    '-------
    '給水圧
    '-------
    Private Sub AddXmlSupplyPressure(row As DataGridViewRow)
        Dim xmlcoredata As Object = row.Cells(ColumnIndexPressure).Value
        If String.IsNullOrEmpty(xmlcoredata) = False Then
            Dim SupplyPressurestct As SupplyPressureStructure = New SupplyPressureStructure
            SupplyPressurestct.Lower_Depth = row.Cells(1).Value
            ' The feed pressure passes through Utility.ToMegaPascal before it is stored.
            SupplyPressurestct.SupplyPressure = Utility.ToMegaPascal(xmlcoredata)

            FrmEdit.CXml.SupplyPressuredata.Add(SupplyPressurestct)
        End If
    End Sub

    '-------
    '回転数
    '-------
    Private Sub AddXmlRevolution(row As DataGridViewRow)
        ' Column 13 is the rotation speed, stored through Utility.ToFixed with 0 places.
        Dim xmlcoredata As Object = row.Cells(13).Value
        If String.IsNullOrEmpty(xmlcoredata) = False Then
            Dim Revolutionstct As RevolutionStructure = New RevolutionStructure
            Revolutionstct.Lower_Depth = row.Cells(1).Value
            Revolutionstct.Revolution = Utility.ToFixed(xmlcoredata, 0)

            FrmEdit.CXml.Revolutiondata.Add(Revolutionstct)
        End If
    End Sub

    '-------
    '送水圧 送水量 漏水量
    '-------
    Private Sub AddXmlCarryWater(row As DataGridViewRow)
        ' Columns 14 to 16 are water pressure, water amount and leak; spring water in column 17 is
        ' not part of this entry.
        Dim xmlcoredata1 As Object = row.Cells(14).Value
        Dim xmlcoredata2 As Object = row.Cells(15).Value
        Dim xmlcoredata3 As Object = row.Cells(16).Value

        ' One entry per row if any of the three has a value; a field whose cell is blank is not
        ' set and keeps the structure's default.
        If String.IsNullOrEmpty(xmlcoredata1) = False OrElse
           String.IsNullOrEmpty(xmlcoredata2) = False OrElse
           String.IsNullOrEmpty(xmlcoredata3) = False Then
            '送水圧、送水量、漏水量のいずれかが入力されている場合
            Dim CarryWaterstct As CarryWaterStructure = New CarryWaterStructure
            CarryWaterstct.Lower_Depth = row.Cells(1).Value
            If String.IsNullOrEmpty(xmlcoredata1) = False Then
                CarryWaterstct.WaterPressure = Utility.ToMegaPascal(xmlcoredata1)
            End If

            If String.IsNullOrEmpty(xmlcoredata2) = False Then
                CarryWaterstct.CarryWater = Utility.ToFixed(xmlcoredata2, 0)
            End If
            If String.IsNullOrEmpty(xmlcoredata3) = False Then
                CarryWaterstct.Drainage = Utility.ToFixed(xmlcoredata3, 0)
            End If

            FrmEdit.CXml.CarryWaterdata.Add(CarryWaterstct)
        End If
    End Sub

    '-------
    '掘進状況 Todayと累計
    '-------
    Private Sub SaveTodayAndTotal()
        ' The text is stored trimmed and in the 2-decimal form set by SetDigit; FrmEdit.CCsv
        ' receives strings, not numbers.
        FrmEdit.CCsv.DigHourToday = txtDigHourToday.Text.Trim
        FrmEdit.CCsv.OtherHourToday = txtOtherHourToday.Text.Trim
        FrmEdit.CCsv.DigLengthToday = txtDigLengthToday.Text.Trim

        FrmEdit.CCsv.DigHourTotal = txtDigHourTotal.Text.Trim
        FrmEdit.CCsv.OtherHourTotal = txtOtherHourTotal.Text.Trim
        FrmEdit.CCsv.DigLengthTotal = txtDigLengthTotal.Text.Trim
    End Sub

End Class
End Namespace

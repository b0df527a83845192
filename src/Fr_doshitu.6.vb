' Serves the soil-log form's grids: click and key handlers put text into the color, memo, relative
' and soil or rock grids, and checks mark bad numeric and depth cells by setting each cell's
' ErrorText. Dataset copies loaded data from FrmEdit.CXml and FrmEdit.CDateCsv into the grids. It
' branches on the DTD version: VER210 fills doshitu_dgv directly, and VER300 rebuilds _v3Gansekis
' and hands display to the Ver300 routines. Because the checks report only through ErrorText,
' numloop and depnum count errors left by earlier calls such as Round or Intcheck, so their
' results depend on call order. Depth-to-name lookups need _doshituDepths and _doshituNames to
' stay parallel, index for index.
Namespace DailyReport
Partial Public Class Fr_doshitu
    Inherits System.Windows.Forms.Form

#Region "色調区分"

    '色調区分を入れる
    Private Sub Usercol_dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles usercol_dgv.CellClick
        ' Appending only happens while usercol_dgv is read-only, so a click acts as a pick from
        ' the list rather than the start of an edit there.
        If usercol_dgv.ReadOnly = True Then
            Try
                ' When color_dgv has no current cell, CurrentCell is Nothing and this line throws;
                ' the Catch turns that into a prompt to select the target cell first.
                Dim r As Integer = color_dgv.CurrentCell.RowIndex
                ' The picked text is appended to column 2 of the current color_dgv row, so
                ' repeated clicks build up a combined entry. For example, "A" followed by "B"
                ' gives "AB".
                color_dgv.Item(2, r).Value = CStr(color_dgv.Item(2, r).Value) & CStr(usercol_dgv.CurrentCell.Value)
            Catch ex As Exception
                MessageBox.Show("入力先のセルを選択してください。", "色調区分", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub

#End Region

#Region "観察記事"

    '観察記事を入れる
    Private Sub Entermark_btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Entermark_btn.Click
        ' Only the memo and digProgress columns accept the marker; any other current cell is left
        ' unchanged.
        If (memo_dgv.CurrentCell IsNot Nothing) AndAlso (memo_dgv.CurrentCell.ColumnIndex = memo_dgv.Columns("memo").Index OrElse memo_dgv.CurrentCell.ColumnIndex = memo_dgv.Columns("digProgress").Index) Then
            ' VB does not treat backslash as an escape, so this appends the literal two characters
            ' \ and n. Memo_dgv_CellDoubleClick turns that pair into a real line feed before
            ' showing the editor.
            memo_dgv.CurrentCell.Value = String.Format("{0}\n", memo_dgv.CurrentCell.Value)
            ' Focus goes back to the grid so the user can keep typing in the same cell after
            ' pressing the button.
            memo_dgv.Focus()
        End If
    End Sub

#End Region

#Region "DataGridView共通処理"

    '観察記事ダブルクリックして画面UPを遷移
    Private Sub Memo_dgv_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles memo_dgv.CellDoubleClick
        ' A double-click opens the text editor only in the memo and digProgress columns; other
        ' columns keep normal grid behaviour.
        If (e.ColumnIndex = memo_dgv.Columns("memo").Index) OrElse (e.ColumnIndex = memo_dgv.Columns("digProgress").Index) Then
            ' EndEdit commits any in-place typing first, so the value read on the next line
            ' includes it.
            memo_dgv.EndEdit()
            Dim inputText As String = memo_dgv.CurrentCell.Value
            If Not String.IsNullOrEmpty(inputText) Then
                ' Each literal \n marker, as written by Entermark_btn_Click, becomes a line feed
                ' so the rich text box shows real line breaks.
                inputText = inputText.Replace("\n", ControlChars.Lf)
            End If
            ' The dialog title depends on which of the two long-text columns was double-clicked.
            If e.ColumnIndex = memo_dgv.Columns("digProgress").Index Then
                Fr_free.Text = "掘進状況編集"
            Else
                Fr_free.Text = "観察記事編集"
            End If
            Fr_free.free_rtb.Text = inputText
            ' ShowDialog blocks until Fr_free closes, so Dispose and RefreshEdit run only after
            ' the user has finished editing.
            Fr_free.ShowDialog()
            Fr_free.Dispose()
            ' RefreshEdit reloads the current cell's editing control from the cell value, so the
            ' grid shows the cell's state after the dialog closes.
            memo_dgv.RefreshEdit()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' 相対密度( Code)と相対稠度( Code)の参照ボタン押下の処理を行う。
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub Density_lbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles density_lbl.Click
        ' LblDataName tells Fr_refer which reference list to show; this label opens the density
        ' list.
        Fr_refer.LblDataName.Text = "DensityUser"
        Fr_refer.Text = "相対密度"
        ' Show is modeless, so the user can keep working in this form while the reference window
        ' is open.
        Fr_refer.Show()
    End Sub

    ''' <summary>
    ''' 相対稠度( Code)と相対稠度( Code)の参照ボタン押下の処理を行う。
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub Consistency_lbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles consistency_lbl.Click
        ' Same as the density label, but with the ConsistencyUser list key and its own title.
        Fr_refer.LblDataName.Text = "ConsistencyUser"
        Fr_refer.Text = "相対稠度"
        Fr_refer.Show()
    End Sub

    ''' <summary>
    ''' 相対密度( Code)と相対稠度( Code)のタイトル表示変更の処理を行う。（幅の変更）
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub Relative_dgv_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles relative_dgv.ColumnWidthChanged
        ' The labels are resized only when the grid has exactly six columns, because the code
        ' reads columns 2 to 5 directly.
        If relative_dgv.Columns.Count = 6 Then
            Dim w1 As Integer
            Dim w2 As Integer
            Dim x As Integer
            'MARK:相対密度( Code)
            w1 = relative_dgv.Columns(2).Width + relative_dgv.Columns(3).Width
            density_lbl.SetBounds(density_lbl.Location.X, density_lbl.Location.Y, w1, density_lbl.Size.Height)
            'MARK:相対稠度( Code)
            x = density_lbl.Location.X + w1 + 1
            ' The width is one pixel less than columns 4 and 5 combined, to make up for the
            ' one-pixel offset above. Widths 50 and 50 give 99.
            w2 = relative_dgv.Columns(4).Width + relative_dgv.Columns(5).Width - 1
            consistency_lbl.SetBounds(x, consistency_lbl.Location.Y, w2, consistency_lbl.Size.Height)
        End If
    End Sub

#Region "データチェック"

    ''' <summary>
    ''' 数量字のチェック
    ''' </summary>
    ''' <param name="tbtext">文字列</param>
    ''' <returns>True-OK False-NG</returns>
    ''' <remarks></remarks>
    Private Function num(ByVal tbtext As String, ByVal len As Integer) As Integer
        ' The parse result is thrown away; only whether parsing succeeded matters.
        Dim buf As Double

        ' The return value is 0 for acceptable and 1 for invalid. An empty or Nothing string
        ' counts as acceptable.
        num = 0
        'NULLの場合
        If String.IsNullOrEmpty(tbtext) Then Exit Function

        '桁数指定ありの場合
        If tbtext.Length = len Then
            ' When a fixed length is given, only digits with an optional leading sign pass,
            ' because AllowLeadingSign alone allows no decimal point, spaces or separators. With
            ' len 3, "123" and "-12" pass, but "1.5" fails even though its length is 3.
            If Double.TryParse(tbtext, _
                Globalization.NumberStyles.AllowLeadingSign, _
                Globalization.NumberFormatInfo.InvariantInfo, _
                buf) Then
            Else
                num = 1
            End If
        ElseIf len = 0 Then
            '桁数指定なしの場合
            If Double.TryParse(tbtext, buf) Then
            Else
                num = 1
            End If
        Else
            ' A nonzero len that the text length does not match is invalid. For example, "12" with
            ' len 3 returns 1.
            num = 1
        End If
    End Function

    ''' <summary>
    ''' 数値桁数チェック(ループ)
    ''' </summary>
    ''' <param name="dgv">対象のデータグリッド</param>
    ''' <param name="ci">チェック対象の列番号</param>
    ''' <param name="len">桁数</param>
    ''' <returns>無効数</returns>
    ''' <remarks></remarks>
    Private Function numloop(ByVal dgv As DataGridView, ByVal ci As Integer, ByVal len As Integer) As Integer
        Dim i As Integer

        numloop = 0
        ' Committing first makes a value still being typed in the current cell part of the check.
        dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)
        For i = 0 To dgv.RowCount - 1
            ' A failing cell gets an error message, but a passing cell keeps whatever ErrorText it
            ' already had; this loop never clears errors.
            If num(dgv.Item(ci, i).Value, len) = 1 Then
                dgv.Item(ci, i).ErrorText = "数値入力が間違っています。"
            End If
            ' The count covers every cell in column ci with any error text, including errors set
            ' earlier by other checks.
            If Not String.IsNullOrEmpty(dgv.Item(ci, i).ErrorText) Then
                numloop = numloop + 1
            End If
        Next i
    End Function

    ''' <summary>
    ''' 深度( m)（上から順にデータが入っているかチェック）
    ''' </summary>
    ''' <param name="dgv">対象のDataGridView</param>
    ''' <param name="ci">チェック対象の列番号</param>
    ''' <returns>True-OK False-NG</returns>
    ''' <remarks></remarks>
    Private Function depnum(ByVal dgv As DataGridView, ByVal ci As Integer) As Integer
        Dim i As Integer

        ' The result counts depths that are smaller than the nearest valid depth above them, so 0
        ' means the column only grows downward.
        depnum = 0
        For i = 0 To dgv.RowCount - 1
            ' Blank cells and cells already marked with an error are skipped; they are neither
            ' checked nor used as a reference for later rows.
            If Not String.IsNullOrEmpty(dgv.Item(ci, i).Value) Then
                If String.IsNullOrEmpty(dgv.Item(ci, i).ErrorText) Then
                    ' The cell value is an Object, so VB compares it numerically at run time with
                    ' the Double from the row above. For rows 1.00, blank, 0.50, the 0.50 row is
                    ' compared with 1.00 and counted.
                    If dgv.Item(ci, i).Value < GetUpperCellValue(dgv, ci, i) Then
                        depnum = depnum + 1
                    End If
                End If
            End If
        Next i
    End Function

    Private Function GetUpperCellValue(ByVal table As DataGridView, ByVal columnIndex As Integer, ByVal rowIndex As Integer) As Double
        Dim depCell As DataGridViewCell
        ' The walk goes upward from the row just above rowIndex and skips blank or errored cells
        ' until it finds a usable depth.
        For upperRow As Integer = rowIndex - 1 To 0 Step -1
            depCell = table.Item(columnIndex, upperRow)
            If (Not String.IsNullOrEmpty(depCell.Value)) AndAlso String.IsNullOrEmpty(depCell.ErrorText) Then
                Return CDbl(depCell.Value)
            End If
        Next
        ' With no usable row above, the reference is 0, so only a negative first depth is counted
        ' as out of order.
        Return 0
    End Function

    ''' <summary>
    ''' DataGridViewCellの値を指定された小数点以下の桁数により丸める
    ''' </summary>
    ''' <param name="dgv">入力チェックを行うDataGridView</param>
    ''' <remarks></remarks>
    Private Sub Round(ByVal dgv As DataGridView)
        Dim buf As Double
        Dim str As String
        ' Only the current cell is processed. Callers must make sure CurrentCell is set before
        ' calling.
        If Not String.IsNullOrEmpty(dgv.CurrentCell.Value) Then
            str = dgv.CurrentCell.Value
            If Double.TryParse(str, buf) Then
                ' A valid number is rounded to two places by Ctip.Roundfunc and always stored with
                ' two decimals. For example, "1.5" is stored as "1.50".
                dgv.CurrentCell.Value = Ctip.Roundfunc(buf, 2).ToString("0.00")
                ' A successful parse clears any earlier error on the cell.
                dgv.CurrentCell.ErrorText = ""
            Else
                dgv.CurrentCell.ErrorText = "数値入力が間違っています。"
            End If
        ElseIf dgv.CurrentCell.Value = Nothing Then
            dgv.CurrentCell.ErrorText = ""
        End If
    End Sub

    ''' <summary>
    ''' 整数字のデータチェック
    ''' </summary>
    ''' <param name="dgv">対象のDataGridView</param>
    ''' <param name="len">不正な入力と判断する文字列長</param>
    ''' <remarks></remarks>
    Private Sub Intcheck(ByVal dgv As DataGridView, ByVal len As Integer)
        Dim buf As Object
        Dim i As Integer

        If Not String.IsNullOrEmpty(dgv.CurrentCell.Value) Then
            buf = dgv.CurrentCell.Value
            ' The cell value is an Object, so TryParse takes it through late binding. Only text
            ' that fits in a 32-bit integer passes.
            If Int32.TryParse(buf, i) Then
                ' When len is 0, any integer is accepted whatever its number of digits.
                If len = 0 Then
                    dgv.CurrentCell.ErrorText = ""
                ElseIf buf.Length = len Then
                    dgv.CurrentCell.ErrorText = ""
                Else
                    dgv.CurrentCell.ErrorText = "入力桁数が間違っています。"
                End If
            Else
                dgv.CurrentCell.ErrorText = "数値入力が間違っています。"
            End If
        Else
            ' An empty cell is valid and has any earlier error removed.
            dgv.CurrentCell.ErrorText = ""
        End If
    End Sub

#End Region

    ''' <summary>
    ''' 読込んだデータをセットします
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Dataset()
        ' The DTD version of the loaded XML decides which soil or rock grid gets filled.
        If FrmEdit.CXml.Dtd = DTDVesion.VER210 Then
            For i As Integer = 0 To FrmEdit.CXml.doshitsudata.Count - 1
                ' A row is added once the index reaches the grid's last row, so every record gets
                ' a row whatever its starting row count.
                If i >= doshitu_dgv.RowCount - 1 Then
                    doshitu_dgv.Rows.Add()
                End If
                ' Columns 0 to 6 follow the record layout in order: depth, then section, symbol
                ' and code for two separate entries.
                doshitu_dgv.Item(0, i).Value = FrmEdit.CXml.doshitsudata(i).Depth
                doshitu_dgv.Item(1, i).Value = FrmEdit.CXml.doshitsudata(i).Kubun1
                doshitu_dgv.Item(2, i).Value = FrmEdit.CXml.doshitsudata(i).Kigou1
                doshitu_dgv.Item(3, i).Value = FrmEdit.CXml.doshitsudata(i).Code1
                doshitu_dgv.Item(4, i).Value = FrmEdit.CXml.doshitsudata(i).Kubun2
                doshitu_dgv.Item(5, i).Value = FrmEdit.CXml.doshitsudata(i).Kigou2
                doshitu_dgv.Item(6, i).Value = FrmEdit.CXml.doshitsudata(i).Code2
            Next
        ElseIf FrmEdit.CXml.Dtd = DTDVesion.VER300 Then
            ' The VER300 list is rebuilt from scratch, so data from an earlier load cannot mix
            ' with this one.
            _v3Gansekis.Clear()

            For i As Integer = 0 To FrmEdit.CXml.GansekiData.Count - 1
                ' Each rock record, with its groups and codes, is copied into new structures, so
                ' _v3Gansekis holds its own objects and not those inside CXml.
                Dim gs As New GansekiStructure()
                ' initial is called on each new structure before any field is set.
                gs.initial()

                gs.Depth = FrmEdit.CXml.GansekiData(i).Depth
                gs.Name = FrmEdit.CXml.GansekiData(i).Name
                gs.Kigou = FrmEdit.CXml.GansekiData(i).Kigou

                For j As Integer = 0 To FrmEdit.CXml.GansekiData(i).Groups.Count - 1
                    Dim gst As New GroupStructure()
                    gst.initial()
                    gst.GroupCode = FrmEdit.CXml.GansekiData(i).Groups(j).GroupCode

                    For k As Integer = 0 To FrmEdit.CXml.GansekiData(i).Groups(j).Codes.Count - 1
                        Dim gct As New GansekiCodeStructure()
                        gct.initial()

                        gct.Rock = FrmEdit.CXml.GansekiData(i).Groups(j).Codes(k).Rock
                        gct.RockFace = FrmEdit.CXml.GansekiData(i).Groups(j).Codes(k).RockFace
                        gct.Meta_Rock = FrmEdit.CXml.GansekiData(i).Groups(j).Codes(k).Meta_Rock
                        gct.Meta_RockFace = FrmEdit.CXml.GansekiData(i).Groups(j).Codes(k).Meta_RockFace
                        gst.Codes.Add(gct)
                    Next
                    gs.Groups.Add(gst)
                Next
                _v3Gansekis.Add(gs)
            Next

            '右ペインに対する電子野帳としてのデータ表示(Normal)
            Ver300NormalDisplay()

            If ClassicDisplayHantei() = 1 Then
                '右ペインに対する電子野帳としてのデータ表示(Classic)
                Ver3_TabControl.SelectedTab = Classic_TP

                Ver300ClassicDisplay()
            End If

        End If

        ' The color, memo, outline and relative grids are filled the same way for both DTD
        ' versions.
        For i As Integer = 0 To FrmEdit.CXml.shikityoudata.Count - 1
            If i >= color_dgv.RowCount - 1 Then
                color_dgv.Rows.Add()
            End If
            color_dgv.Item(0, i).Value = FrmEdit.CXml.shikityoudata(i).Depth
            color_dgv.Item(2, i).Value = FrmEdit.CXml.shikityoudata(i).Name
        Next
        ' Clearing CurrentCell after filling leaves no cell selected, so no cell is highlighted
        ' when the form opens.
        color_dgv.CurrentCell = Nothing

        For i As Integer = 0 To FrmEdit.CXml.Observationdata.Count - 1
            If i >= memo_dgv.RowCount - 1 Then
                memo_dgv.Rows.Add()
            End If
            ' Observation records fill the depth and memo columns by row index.
            memo_dgv("topdep", i).Value = FrmEdit.CXml.Observationdata(i).Upper_depth
            memo_dgv("downdep", i).Value = FrmEdit.CXml.Observationdata(i).Lower_depth
            memo_dgv("memo", i).Value = FrmEdit.CXml.Observationdata(i).Record
        Next
        ' Rows are added here as well when this list is longer than the rows present in memo_dgv.
        For i As Integer = 0 To FrmEdit.CDateCsv.ListObserveDigStatus.Count - 1
            If i >= memo_dgv.RowCount - 1 Then
                memo_dgv.Rows.Add()
            End If
            memo_dgv("digProgress", i).Value = FrmEdit.CDateCsv.ListObserveDigStatus(i).Memo
        Next
        memo_dgv.CurrentCell = Nothing

        For i As Integer = 0 To FrmEdit.CXml.ObservationLinedata.Count - 1
            If i >= outline_dgv.RowCount - 1 Then
                outline_dgv.Rows.Add()
            End If
            ' Only the lower depth of each outline record is shown, in column 0.
            outline_dgv.Item(0, i).Value = FrmEdit.CXml.ObservationLinedata(i).Lower_depth
        Next
        outline_dgv.CurrentCell = Nothing

        For i As Integer = 0 To FrmEdit.CXml.densitydata.Count - 1
            If i >= relative_dgv.RowCount - 1 Then
                relative_dgv.Rows.Add()
            End If
            relative_dgv(0, i).Value = FrmEdit.CXml.densitydata(i).Depth

            ' A code that is not yet in the densitycode Items list is added before the cell value
            ' is set. A combo-box cell whose value is missing from its Items list raises a
            ' DataError.
            If Not String.IsNullOrEmpty(FrmEdit.CXml.densitydata(i).DensityCode) AndAlso Not densitycode.Items.Contains(FrmEdit.CXml.densitydata(i).DensityCode) Then
                densitycode.Items.Add(FrmEdit.CXml.densitydata(i).DensityCode)
            End If
            relative_dgv(2, i).Value = FrmEdit.CXml.densitydata(i).DensityCode
            relative_dgv(3, i).Value = FrmEdit.CXml.densitydata(i).DensityState

            ' Consistency codes get the same treatment through consistencycode before the value is
            ' set in column 4.
            If Not String.IsNullOrEmpty(FrmEdit.CXml.densitydata(i).ConsistencyCode) AndAlso Not consistencycode.Items.Contains(FrmEdit.CXml.densitydata(i).ConsistencyCode) Then
                consistencycode.Items.Add(FrmEdit.CXml.densitydata(i).ConsistencyCode)
            End If
            relative_dgv(4, i).Value = FrmEdit.CXml.densitydata(i).ConsistencyCode
            relative_dgv(5, i).Value = FrmEdit.CXml.densitydata(i).ConsistencyState
        Next
        relative_dgv.CurrentCell = Nothing
    End Sub

    ''' <summary>
    ''' 各入力項目をクリアします
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Dataclear()

        ' Only the soil or rock grid that matches the loaded DTD version is reset. The other grids
        ' are reset for both versions.
        If FrmEdit.CXml.Dtd = DTDVesion.VER210 Then
            ' DataMember is cleared before RowCount is set, because DataGridView allows RowCount
            ' only on a grid that is not data-bound.
            doshitu_dgv.DataMember = Nothing
            doshitu_dgv.RowCount = 100
            doshitu_dgv.CurrentCell = Nothing
        ElseIf FrmEdit.CXml.Dtd = DTDVesion.VER300 Then
            ganseki_dgv.DataMember = Nothing
            ' The rock grids go back to a single row, while the other grids go back to 100.
            ganseki_dgv.RowCount = 1
            ganseki_dgv.CurrentCell = Nothing

            ganseki_classic_dgv.DataMember = Nothing
            ganseki_classic_dgv.RowCount = 1
            ganseki_classic_dgv.CurrentCell = Nothing

            _v3Gansekis.Clear()
        End If
        color_dgv.DataMember = Nothing
        color_dgv.RowCount = 100
        color_dgv.CurrentCell = Nothing

        memo_dgv.DataMember = Nothing
        memo_dgv.RowCount = 100
        memo_dgv.CurrentCell = Nothing

        outline_dgv.DataMember = Nothing
        outline_dgv.RowCount = 100
        outline_dgv.CurrentCell = Nothing

        relative_dgv.DataMember = Nothing
        relative_dgv.RowCount = 100
        relative_dgv.CurrentCell = Nothing

        ' The depth and name lists are cleared together so they stay parallel for FindDoshituName.
        _doshituNames.Clear()
        _doshituDepths.Clear()
    End Sub

    ''' <summary>
    ''' 入力された土質を切り分け処理します
    ''' </summary>
    ''' <param name="ci">処理するセルのある列番号</param>
    ''' <param name="ri">処理するセルのある行番号</param>
    ''' <remarks></remarks>
    Private Sub Makemarkcode(ByVal ci As Integer, ByVal ri As Integer, ByVal datain As Boolean)
        ' buf and code stay Nothing when the cell is empty or no name list matches. With datain
        ' set, that blanks the mark and code cells.
        Dim buf As String = Nothing
        Dim code As String = Nothing

        If Not String.IsNullOrEmpty(doshitu_dgv.Item(ci, ri).Value) Then

            '土質の分類

            Dim d As String
            ' The soil name is taken apart from its end: the longest suffix from list 1 is removed
            ' first, then list 2, then list 3.
            d = CStr(doshitu_dgv.Item(ci, ri).Value)
            Dim c1len As Integer = d.Length
            Dim c1text = ""
            Dim c1mark As String = ""
            Dim c1code As Integer = 0
            Dim cntr As Integer = 0
            ' Names, marks and codes are parallel lists that share cntr as their index. Among
            ' matching suffixes, the longest one wins, and ties go to the earlier entry.
            For Each c1name As String In _dcode1Names
                If d.EndsWith(c1name) Then
                    If c1text.Length < c1name.Length Then
                        c1text = c1name
                        c1mark = _dcode1Marks(cntr)
                        c1code = _dcode1Codes(cntr)
                    End If
                End If
                cntr += 1
            Next
            ' c1len tracks how much of the text is still unmatched. It becomes 0 when the suffixes
            ' use up the whole name.
            c1len = c1len - c1text.Length
            d = d.Substring(0, c1len)

            '-------------------
            Dim c2text = ""
            Dim c2mark As String = ""
            Dim c2code As Integer = 0
            Dim c3mark As String = ""
            Dim c3code As Integer = 0
            ' Lists 2 and 3 are tried only when a list 1 suffix matched.
            If c1text <> "" Then
                cntr = 0
                For Each c2name As String In _dcode2Names
                    If d.EndsWith(c2name) Then
                        If c2text.Length < c2name.Length Then
                            c2text = c2name
                            c2mark = _dcode2Marks(cntr)
                            c2code = _dcode2Codes(cntr)
                        End If
                    End If
                    cntr += 1
                Next
                c1len = c1len - c2text.Length
                d = d.Substring(0, c1len)

                ' The long spelling of this word is changed to its short form before list 3 is
                ' searched, so either spelling matches the same entries.
                d = d.Replace("混じり", "混り")
                ' c1len is taken again here because the replacement can make the text shorter.
                c1len = d.Length
                cntr = 0
                Dim c3text = ""
                For Each c3name As String In _dcode3Names
                    If d.EndsWith(c3name) Then
                        If c3text.Length < c3name.Length Then
                            c3text = c3name
                            c3mark = _dcode3Marks(cntr)
                            c3code = _dcode3Codes(cntr)
                        End If
                    End If
                    cntr += 1
                Next
                c1len = c1len - c3text.Length
                d = d.Substring(0, c1len)
            End If

            '-------------------
            Dim mtext = ""
            Dim mc As String = ""
            Dim mark As String = Nothing
            Dim ml As Integer = 0

            ' Text left over after the soil lists leads to a rock-name match, which starts again
            ' from the full original cell text.
            If d.Length <> 0 Then
                d = CStr(doshitu_dgv.Item(ci, ri).Value)
                cntr = 0
                For Each gm As String In _ganshuNames
                    If d.EndsWith(gm) Then
                        If mtext.Length < gm.Length Then
                            mtext = gm
                            mc = _ganshuMarks(cntr)
                            mark = _ganshuCodes(cntr)
                        End If
                    End If
                    cntr += 1
                Next

                ' ml is the part of the text left over in front of the rock-name suffix. When it
                ' is 0, the whole text was a known rock name.
                ml = d.Length - mtext.Length
            End If

            '-------------------
            If c1text <> Nothing AndAlso c1text.Length > mtext.Length Then
                buf = c1mark & c2mark & c3mark
                ' The code is "0" followed by the sum of the three codes. For example, codes 10, 2
                ' and 0 give "012". The mark is the three marks joined in order.
                code = "0" & CStr(c1code + c2code + c3code)
            ElseIf mtext <> Nothing Then
                buf = mc
                ' Otherwise the rock name's own mark and code are used. When nothing matched, both
                ' stay Nothing.
                code = CStr(mark)
            End If

            ' The mark and code cells get the normal style when either parse used up the whole
            ' name, and the other style when text was left over.
            If c1len = 0 OrElse ml = 0 Then
                doshitu_dgv.Item(ci + 1, ri).Style = _trueCellStyle
                doshitu_dgv.Item(ci + 2, ri).Style = _trueCellStyle
            Else
                doshitu_dgv.Item(ci + 1, ri).Style = _falseCellStyle
                doshitu_dgv.Item(ci + 2, ri).Style = _falseCellStyle
            End If
        Else
            ' An empty or Nothing cell is stored as "" and its neighbouring cells get the normal
            ' style.
            doshitu_dgv.Item(ci, ri).Value = ""
            doshitu_dgv.Item(ci + 1, ri).Style = _trueCellStyle
            doshitu_dgv.Item(ci + 2, ri).Style = _trueCellStyle
        End If
        ' With datain set, the derived mark and code overwrite columns ci+1 and ci+2, and the code
        ' cell's error is cleared.
        If datain Then
            doshitu_dgv.Item(ci + 1, ri).Value = buf
            doshitu_dgv.Item(ci + 2, ri).Value = code
            doshitu_dgv.Item(ci + 2, ri).ErrorText = Nothing
        End If

        Dim name As String = doshitu_dgv.Item(ci + 1, ri).Value
        Dim num As String = doshitu_dgv.Item(ci + 2, ri).Value

        ' A mark or code already in the grid that differs from the derived one is flagged with the
        ' other style. When datain is False, this is the only check made on manual entries.
        If name <> Nothing AndAlso name <> buf Then
            doshitu_dgv.Item(ci + 1, ri).Style = _falseCellStyle
        End If
        If num <> Nothing AndAlso num <> code Then
            doshitu_dgv.Item(ci + 2, ri).Style = _falseCellStyle
        End If
    End Sub

    ''' <summary>
    ''' 土質名を転記します
    ''' </summary>
    ''' <param name="target">対象となるデータグリッド</param>
    ''' <remarks></remarks>
    Private Sub CopyDoshituName(ByVal target As DataGridView)
        Dim sourceColumn As Integer = -1
        Dim destinationColumn As Integer = -1

        ' With no depth-to-name data, the grid is left as it is, with no names cleared or filled.
        If _doshituDepths.Count = 0 Then Exit Sub

        ' Which columns to use depends on the grid's Name: memo_dgv reads depth column 1 and
        ' writes column 2, and the color and relative grids read 0 and write 1. Any other grid is
        ' ignored.
        If target.Name = "memo_dgv" Then
            sourceColumn = 1
            destinationColumn = 2
        ElseIf target.Name = "color_dgv" OrElse target.Name = "relative_dgv" Then
            sourceColumn = 0
            destinationColumn = 1
        Else
            Exit Sub
        End If

        ' All name cells are blanked first, so rows whose depth was deleted or changed lose their
        ' old name.
        For i As Integer = 0 To target.RowCount - 1
            target.Item(destinationColumn, i).Value = ""
        Next

        For gridrow As Integer = 0 To target.RowCount - 1
            If Not String.IsNullOrEmpty(target.Item(sourceColumn, gridrow).Value) Then
                ' The lookup compares text exactly, so "1.5" and "1.50" count as different depths.
                target.Item(destinationColumn, gridrow).Value = FindDoshituName(target.Item(sourceColumn, gridrow).Value)
            End If
        Next gridrow
    End Sub

    ''' <summary>
    ''' 土質深度から名称を得ます
    ''' </summary>
    ''' <param name="depth">土質深度の文字列</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function FindDoshituName(ByVal depth As String) As String
        Dim i As Integer
        ' The first matching depth wins, and its name comes from the same index in _doshituNames.
        For i = 0 To _doshituDepths.Count - 1
            If _doshituDepths(i) = depth Then
                Return _doshituNames(i)
            End If
        Next
        ' An unknown depth gives an empty name.
        Return ""
    End Function

#Region "KeyDown Event"
    ''' <summary>
    ''' 当該DataGridViewでキーが押された場合操作を受け付けます
    ''' </summary>
    ''' <param name="sender">イベントの発生元（対象のDataGridView）</param>
    ''' <param name="e">キーイベント</param>
    ''' <remarks></remarks>
    Private Sub Color_dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles color_dgv.KeyDown

        ' The column list is passed to the DGVAction paste and delete helpers for this grid.
        Dim convertColumns As List(Of Integer) = (New Integer() {0}).ToList()

        If e.Control AndAlso e.KeyCode = Keys.V Then 'Pasteアクション時の処理
            ' After a paste, column 0 is rounded and names are filled in again, but only when
            ' DGV_Paste returns True.
            If DGVAction.DGV_Paste(color_dgv, convertColumns) Then
                Column_round(color_dgv, 0)
                CopyDoshituName(color_dgv)
            End If
        ElseIf e.KeyCode = Keys.Delete Then 'Deleteアクション時の処理
            DGVAction.DGV_Delete(color_dgv, convertColumns)
            ' After Delete, the names are looked up again so that names for cleared depths are
            ' removed.
            CopyDoshituName(color_dgv)
        End If
    End Sub

    ''' <summary>
    ''' 当該DataGridViewでキーが押された場合操作を受け付けます
    ''' </summary>
    ''' <param name="sender">イベントの発生元（対象のDataGridView）</param>
    ''' <param name="e">キーイベント</param>
    ''' <remarks></remarks>
    Private Sub Memo_dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles memo_dgv.KeyDown
        ' Columns 0, 1 and 3 are passed to the helpers for the memo grid, and the two depth
        ' columns 0 and 1 are rounded after a paste.
        Dim convertColumns As List(Of Integer) = (New Integer() {0, 1, 3}).ToList()
        If e.Control AndAlso e.KeyCode = Keys.V Then 'Pasteアクション時の処理
            If DGVAction.DGV_Paste(memo_dgv, convertColumns) Then
                Column_round(memo_dgv, 0)
                Column_round(memo_dgv, 1)
                CopyDoshituName(memo_dgv)
            End If
        ElseIf e.KeyCode = Keys.Delete Then 'Deleteアクション時の処理
            DGVAction.DGV_Delete(memo_dgv, convertColumns)
            CopyDoshituName(memo_dgv)
        End If
    End Sub

    ''' <summary>
    ''' 当該DataGridViewでキーが押された場合操作を受け付けます
    ''' </summary>
    ''' <param name="sender">イベントの発生元（対象のDataGridView）</param>
    ''' <param name="e">キーイベント</param>
    ''' <remarks></remarks>
    Private Sub Outline_dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles outline_dgv.KeyDown
        Dim convertColumns As List(Of Integer) = (New Integer() {0}).ToList()
        If e.Control AndAlso e.KeyCode = Keys.V Then 'Pasteアクション時の処理
            ' Here the paste result is not checked; column 0 is rounded either way, and no names
            ' are copied for the outline grid.
            DGVAction.DGV_Paste(outline_dgv, convertColumns)
            Column_round(outline_dgv, 0)
        ElseIf e.KeyCode = Keys.Delete Then 'Deleteアクション時の処理
            DGVAction.DGV_Delete(outline_dgv, convertColumns)
        End If
    End Sub

    ''' <summary>
    ''' 当該DataGridViewでキーが押された場合操作を受け付けます
    ''' </summary>
    ''' <param name="sender">イベントの発生元（対象のDataGridView）</param>
    ''' <param name="e">キーイベント</param>
    ''' <remarks></remarks>
    Private Sub Relative_dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles relative_dgv.KeyDown
        Dim convertColumns As List(Of Integer) = (New Integer() {0}).ToList()
        If e.Control AndAlso e.KeyCode = Keys.V Then 'Pasteアクション時の処理
            ' The relative grid follows the same paste and delete steps as the color grid, with
            ' names written to column 1.
            If DGVAction.DGV_Paste(relative_dgv, convertColumns) Then
                Column_round(relative_dgv, 0)
                CopyDoshituName(relative_dgv)
            End If
        ElseIf e.KeyCode = Keys.Delete Then 'Deleteアクション時の処理
            DGVAction.DGV_Delete(relative_dgv, convertColumns)
            CopyDoshituName(relative_dgv)
        End If
    End Sub

    ''' <summary>
    ''' 当該DataGridViewでキーが押された場合操作を受け付けます
    ''' </summary>
    ''' <param name="sender">イベントの発生元（対象のDataGridView）</param>
    ''' <param name="e">キーイベント</param>
    ''' <remarks></remarks>
    Private Sub Doshitu_dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles doshitu_dgv.KeyDown
        Dim convertColumns As List(Of Integer) = (New Integer() {0}).ToList()
        If e.Control AndAlso e.KeyCode = Keys.V Then 'Pasteアクション時の処理
            ' In the soil grid, only column 0 is rounded after a paste, and the name lists are not
            ' consulted.
            DGVAction.DGV_Paste(doshitu_dgv, convertColumns)
            Column_round(doshitu_dgv, 0)
        ElseIf e.KeyCode = Keys.Delete Then 'Deleteアクション時の処理
            DGVAction.DGV_Delete(doshitu_dgv, convertColumns)
        End If
    End Sub

    ''' <summary>
    ''' ガンセキ表でキーが押された場合操作を受け付けます(通常表示時)
    ''' </summary>
    ''' <param name="sender">イベントの発生元（対象のDataGridView）</param>
    ''' <param name="e">キーイベント</param>
    ''' <remarks></remarks>
    Private Sub Ganseki_dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ganseki_dgv.KeyDown
        Dim convertColumns As List(Of Integer) = (New Integer() {0}).ToList()
        If e.Control AndAlso e.KeyCode = Keys.V Then 'Pasteアクション時の処理
            ' The normal rock grid handles paste and delete the same way as the soil grid.
            DGVAction.DGV_Paste(ganseki_dgv, convertColumns)
            Column_round(ganseki_dgv, 0)
        ElseIf e.KeyCode = Keys.Delete Then 'Deleteアクション時の処理
            DGVAction.DGV_Delete(ganseki_dgv, convertColumns)
        End If
    End Sub

    ''' <summary>
    ''' ガンセキ表でキーが押された場合操作を受け付けます(クラシック表示時)
    ''' </summary>
    ''' <param name="sender">イベントの発生元（対象のDataGridView）</param>
    ''' <param name="e">キーイベント</param>
    ''' <remarks></remarks>
    Private Sub Ganseki_classic_dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ganseki_classic_dgv.KeyDown
        Dim convertColumns As List(Of Integer) = (New Integer() {0}).ToList()
        If e.Control AndAlso e.KeyCode = Keys.V Then  'Pasteアクション時の処理
            ' The classic rock grid handles keys the same way as the normal rock grid.
            DGVAction.DGV_Paste(ganseki_classic_dgv, convertColumns)
            Column_round(ganseki_classic_dgv, 0)
        ElseIf e.KeyCode = Keys.Delete Then 'Deleteアクション時の処理
            DGVAction.DGV_Delete(ganseki_classic_dgv, convertColumns)
        End If
    End Sub

#End Region

End Class
End Namespace

Imports System.IO

Namespace DailyReport
Public Class fr_sample
    ''' <summary>
    ''' Grid whose row header was last right-clicked; the insert-row and delete-row menu items act
    ''' on it, and it stays Nothing until the first such click.
    ''' </summary>
    Private _selectdgv As DataGridView
    ''' <summary>
    ''' Holds the text editing control from the latest EditingControlShowing so that CellEndEdit can
    ''' detach the numeric KeyPress handler from that same control.
    ''' </summary>
    Private _tb As DataGridViewTextBoxEditingControl       '単なる参照

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        AddHandler sample_dgv.RowsAdded, AddressOf DGVAction.DataGridView_RowsAdded
        AddHandler sample_dgv.RowsRemoved, AddressOf DGVAction.DataGridView_RowsRemoved
        ' Both grids share the same DGVAction row handlers; they are attached with AddHandler
        ' because Handles can only name this form's own WithEvents members.
        AddHandler material_dgv.RowsAdded, AddressOf DGVAction.DataGridView_RowsAdded
        AddHandler material_dgv.RowsRemoved, AddressOf DGVAction.DataGridView_RowsRemoved
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：フォームロード
    '  引数：sender　：イベントを発生させたオブジェクト
    '      ：e　　　　：イベントデータ
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub Fr_sample_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The material tab is taken out of the TabControl, so material_dgv is not on screen, yet
        ' Dataset still fills it and FormClosing still checks and saves it.
        TabControl1.TabPages.Remove(material_tp)

        'サンプル(最初の設定行数記述)
        sample_dgv.RowCount = 10
        'サンプリングコードを表示
        samplingcode_dgv.RowCount = 6
        ' Fills samplingcode_dgv as pairs of columns with six rows per pair; the RowCount of 6 set
        ' just above matches the row argument, so every line has a row to land in.
        Codeshow2(samplingcode_dgv, "Samplingcode.csv", 6)

        ' Columns 0, 2 and 4 hold the code of each pair and 1, 3 and 5 hold its method, so s steps
        ' over the three pairs; every filled code among those 18 cells is added to sam3.Items.
        For s As Integer = 0 To 2
            For i As Integer = 0 To samplingcode_dgv.RowCount - 1
                If samplingcode_dgv(0 + (s * 2), i).Value IsNot Nothing Then
                    sam3.Items.Add(samplingcode_dgv(0 + (s * 2), i).Value)
                End If
            Next
        Next

        '地盤材料の工学的分類
        material_dgv.RowCount = 20

        ' A new header Font is built at 11 points with each grid's own family and style, because a
        ' Font's size cannot be changed on an existing instance.
        Dim size As Integer = 11
        Dim fnt As Font = sample_dgv.Font
        Dim fontHdr As New Font(fnt.FontFamily, size, fnt.Style)
        sample_dgv.ColumnHeadersDefaultCellStyle.Font = fontHdr
        sample_dgv.RowHeadersDefaultCellStyle.Font = fontHdr

        fnt = samplingcode_dgv.Font
        fontHdr = New Font(fnt.FontFamily, size, fnt.Style)
        samplingcode_dgv.ColumnHeadersDefaultCellStyle.Font = fontHdr

        ' vbCrLf splits the depth headers onto two lines; column 3 gets no text here, and
        ' CellPainting removes the border between headers 3 and 4 so that the two appear joined.
        sample_dgv.Columns(0).HeaderText = "上端深度" & vbCrLf & "（m）"
        sample_dgv.Columns(1).HeaderText = "下端深度" & vbCrLf & "（m）"
        sample_dgv.Columns(2).HeaderText = "試料番号"
        sample_dgv.Columns(4).HeaderText = "採取方法"
        sample_dgv.Columns(5).HeaderText = "採取日"
        ' Column 6 is the first test-name column; its header text is what AddTestRow and
        ' TestColumnAdd_B_Click count, so it must be set before either of them runs.
        sample_dgv.Columns(6).HeaderText = "試験名"
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：ヘッダーの枠を消す
    '  引数：sender　：イベントを発生させたオブジェクト
    '      ：e　　　　：セルペイントイベントデータ
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub Sample_dgv_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles sample_dgv.CellPainting
        'ColumnIndex=3 RowIndex=-1のセルの枠を描画しない
        If e.ColumnIndex = 3 AndAlso e.RowIndex = -1 Then
            'ヘッダーの:false 通常:trueスタイルを使用しない設定
            sample_dgv.EnableHeadersVisualStyles = False

            ' Header cells take AdvancedBorderStyle changes only when visual styles are off, so
            ' the flag is cleared first; it is set again on each repaint of this header, with the
            ' same effect each time. RowIndex -1 is the column header row.
            e.AdvancedBorderStyle.Right = DataGridViewAdvancedCellBorderStyle.None
        End If

        If e.ColumnIndex = 4 AndAlso e.RowIndex = -1 Then
            'ヘッダーの:false 通常:trueスタイルを使用しない設定
            sample_dgv.EnableHeadersVisualStyles = False
            ' Removing the left border of header 4, together with the right border of header 3
            ' above, leaves no line drawn between the two headers.
            e.AdvancedBorderStyle.Left = DataGridViewAdvancedCellBorderStyle.None
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：データセットは画面が完全に表示された後に行う
    '  引数：sender　：イベントを発生させたオブジェクト
    '      ：e　　　　：イベントデータ
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub Fr_sample_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Runs after Load, so the sam3 code choices already exist when codes are assigned.
        ' Showing the form opened an editor on the first cell; it is closed before loading, so
        ' that its empty text is not written over the loaded value when the cell is left.
        sample_dgv.CurrentCell = Nothing
        Dataset()
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：初期状態に戻すメニュークリック時
    '  引数：sender　：イベントを発生させたオブジェクト
    '      ：e　　　　：イベントデータ
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub Return_menu_Click(sender As Object, e As EventArgs) Handles return_menu.Click
        Dim rc As DialogResult
        rc = MessageBox.Show("現在表示中のデータは失われ、画面を表示したときの状態に戻ります。よろしいですか？", "試料採取", MessageBoxButtons.OKCancel)
        If rc = System.Windows.Forms.DialogResult.OK Then
            ' FrmEdit data is written back only in FormClosing, so Dataclear followed by Dataset
            ' restores what the grids held when the form opened; test columns added since then are
            ' not removed.
            Dataclear()
            Dataset()
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：保持しているデータセット
    '  引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub Dataset()
        'テーブル(試料採取と地盤材料の工学的分類)
        For i As Integer = 0 To FrmEdit.CXml.Samplingdata.Count - 1
            ' The grid's last row is kept free of data: once the record index reaches RowCount -
            ' 1, a row is added first. With the 10 rows set in Load, record 9 triggers the first
            ' Rows.Add.
            If i >= sample_dgv.RowCount - 1 Then
                sample_dgv.Rows.Add()
            End If

            sample_dgv(0, i).Value = FrmEdit.CXml.Samplingdata(i).Upper_Depth
            sample_dgv(1, i).Value = FrmEdit.CXml.Samplingdata(i).Lower_Depth
            sample_dgv(2, i).Value = FrmEdit.CXml.Samplingdata(i).SamplingNum
            ' A stored code that is missing from sam3.Items is added before it is assigned to
            ' column 3, so codes outside the CSV list still display; this comparison is False for
            ' both Nothing and an empty string, so blank codes are not added as choices.
            If FrmEdit.CXml.Samplingdata(i).Code <> Nothing Then
                If sam3.Items.Contains(FrmEdit.CXml.Samplingdata(i).Code) = False Then
                    sam3.Items.Add(FrmEdit.CXml.Samplingdata(i).Code)
                End If
            End If

            sample_dgv(3, i).Value = FrmEdit.CXml.Samplingdata(i).Code
            sample_dgv(4, i).Value = FrmEdit.CXml.Samplingdata(i).Method
            ' Dates are taken from ListSampleCsv at the same index, which FormClosing keeps
            ' aligned with Samplingdata; when the list is shorter, the date cell is left
            ' untouched.
            If FrmEdit.CDateCsv.ListSampleCsv.Count - 1 >= i Then
                Dim csvdat As ClsDateCsv.StrcUpLowDate = FrmEdit.CDateCsv.ListSampleCsv(i)
                sample_dgv(5, i).Value = csvdat.TestDate
            End If
            ' Test columns are added before writing, so a record with three test names is given
            ' columns 6, 7 and 8.
            AddTestRow(FrmEdit.CXml.Samplingdata(i).TestName.Count)

            For TestCount As Integer = 0 To FrmEdit.CXml.Samplingdata(i).TestName.Count - 1
                sample_dgv(6 + TestCount, i).Value = FrmEdit.CXml.Samplingdata(i).TestName(TestCount)
            Next
        Next

        ' Clearing CurrentCell leaves no cell selected or open in an editor after loading.
        sample_dgv.CurrentCell = Nothing


        ' Ground-material records use the same rule of keeping the last row free; column 0 takes
        ' Lower_Depth and column 1 takes Kigou.
        For i As Integer = 0 To FrmEdit.CXml.GroundMaterialdata.Count - 1
            If i >= material_dgv.RowCount - 1 Then
                material_dgv.Rows.Add()
            End If
            material_dgv(0, i).Value = FrmEdit.CXml.GroundMaterialdata(i).Lower_Depth
            material_dgv(1, i).Value = FrmEdit.CXml.GroundMaterialdata(i).Kigou
        Next

        material_dgv.CurrentCell = Nothing
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：表示中のデーターをクリア
    '  引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub Dataclear()
        ' After Rows.Clear, setting RowCount to 20 leaves 20 blank rows, more than the 10 set in
        ' Load; added test columns remain.
        sample_dgv.DataMember = Nothing

        sample_dgv.Rows.Clear()
        sample_dgv.RowCount = 20
        sample_dgv.CurrentCell = Nothing

        material_dgv.DataMember = Nothing
        material_dgv.Rows.Clear()
        material_dgv.RowCount = 20
        material_dgv.CurrentCell = Nothing
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：全項目クリアメニュークリック時
    '  引数：sender　：イベントを発生させたオブジェクト
    '      ：e　　　　：イベントデータ
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub Clear_menu_Click(sender As Object, e As EventArgs) Handles clear_menu.Click
        '警告メッセージを表示
        Dim rc As DialogResult
        rc = MessageBox.Show("表示中のデータを消去します。よろしいですか？", "試料採取", MessageBoxButtons.OKCancel)
        If rc = Windows.Forms.DialogResult.OK Then
            ' Only the grids are emptied here; the stored lists are replaced when the form closes,
            ' and with every row blank both lists are then cleared to no entries.
            Dataclear()
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：閉じるメニュークリック時
    '  引数：sender　：イベントを発生させたオブジェクト
    '      ：e　　　　：イベントデータ
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub Close_menu_Click(sender As Object, e As EventArgs) Handles close_menu.Click
        ' Close goes through FormClosing, so validation and saving work the same as with the
        ' window's close box.
        Me.Close()
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：フォームを閉じる時
    '  引数：sender　：イベントを発生させたオブジェクト
    '      ：e　　　　：フォームクロージングイベントデータ
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub Fr_sample_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' Numloop runs before Depnum on each column because it marks bad cells with ErrorText, and
        ' Depnum skips marked cells.
        Dim CMsg As New CMessage

        '全てのエラーの列と行を数えます。
        CMsg.NumCount += Numloop(sample_dgv, 0, 0)
        CMsg.NumCount += Numloop(sample_dgv, 1, 0)
        CMsg.DepCount += Depnum(sample_dgv, 0)
        CMsg.DepCount += Depnum(sample_dgv, 1)
        CMsg.NumCount += Numloop(material_dgv, 0, 0)
        CMsg.DepCount += Depnum(material_dgv, 0)

        'カウントして表示する
        If CMsg.Count > 0 Then
            ' Cancel keeps the form open with FrmEdit data unchanged; any other answer continues
            ' and saves, even when errors were counted.
            If CMsg.SaveConfirme() = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        'サンプル
        Dim datamaxrow As Integer
        datamaxrow = -1
        FrmEdit.CXml.Samplingdata.Clear()
        '2016 追記項目
        For i As Integer = 0 To sample_dgv.RowCount - 1
            ' datamaxrow becomes the last row with a non-empty value in any of columns 0 to 6.
            ' Rows after it are dropped, while blank rows before it are saved as empty records so
            ' row positions survive; values only in rows 0 and 3 give datamaxrow 3 and four
            ' records.
            If sample_dgv(0, i).Value <> Nothing OrElse sample_dgv(1, i).Value <> Nothing _
                OrElse sample_dgv(2, i).Value <> Nothing OrElse sample_dgv(3, i).Value <> Nothing _
                OrElse sample_dgv(4, i).Value <> Nothing OrElse sample_dgv(5, i).Value <> Nothing _
                OrElse sample_dgv(6, i).Value <> Nothing Then
                datamaxrow = sample_dgv(0, i).RowIndex
            End If
        Next

        ' ListSampleCsv is rebuilt in the same loop as Samplingdata, one entry per row, so index i
        ' in both refers to the same grid row, as Dataset expects.
        FrmEdit.CDateCsv.ListSampleCsv.Clear()
        For i As Integer = 0 To datamaxrow
            Dim sam As New SamplingStructure
            sam.initial()
            sam.Upper_Depth = sample_dgv(0, i).Value
            sam.Lower_Depth = sample_dgv(1, i).Value
            sam.SamplingNum = sample_dgv(2, i).Value
            sam.Code = sample_dgv(3, i).Value
            sam.Method = sample_dgv(4, i).Value
            ' Every column from 6 to the last is read, and only cells whose value is not Nothing
            ' become test names.
            For Test As Integer = 6 To sample_dgv.ColumnCount - 1
                If sample_dgv(Test, i).Value IsNot Nothing Then
                    sam.TestName.Add(sample_dgv(Test, i).Value)
                End If
            Next

            FrmEdit.CXml.Samplingdata.Add(sam)

            Dim StrDatepair As New ClsDateCsv.StrcUpLowDate With {
                .UpperDepth = sample_dgv(0, i).Value,
                .LowerDepth = sample_dgv(1, i).Value,
                .TestDate = sample_dgv(5, i).Value
            }
            FrmEdit.CDateCsv.ListSampleCsv.Add(StrDatepair)
        Next


        '地盤材料の工学的分類
        datamaxrow = -1
        '追記項目(値がNothingでデータが消えていたため追加)
        FrmEdit.CXml.GroundMaterialdata.Clear()
        ' The material grid gets the same treatment: the last row with a value in column 0 or 1
        ' sets how many records are saved.
        For i As Integer = 0 To material_dgv.RowCount - 1
            If material_dgv(0, i).Value <> Nothing OrElse material_dgv(1, i).Value <> Nothing Then
                datamaxrow = material_dgv(0, i).RowIndex
            End If
        Next

        For i As Integer = 0 To datamaxrow
            Dim group As New GroundMaterialStructure

            group.initial()
            group.Lower_Depth = material_dgv(0, i).Value
            group.Kigou = material_dgv(1, i).Value
            FrmEdit.CXml.GroundMaterialdata.Add(group)
        Next

        ' FrmEdit is shown again only after the data has been written back; a cancelled close
        ' returns earlier and skips this.
        FrmEdit.Visible = True

    End Sub

    '-------------------------------------------------------------------------------
    '　機能：コードの表示
    '  引数：dgv　：データグリッドビュー
    '      ：file：ファイル名
    '      ：row ：行
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub Codeshow2(dgv As DataGridView, file As String, row As Integer)
        ' The file is read from code\sample beside the executable, in Shift_JIS.
        ' Each line is "code,method".
        Dim strReader As New StreamReader(Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & "\code\sample\" & file, System.Text.Encoding.GetEncoding("Shift_JIS"))
        ' i is the row within the current column pair and ic is that pair's code column; both
        ' start at 0.
        Dim i As Integer
        Dim ic As Integer
        Dim datmember As String


        While strReader.Peek() >= 0
            datmember = strReader.ReadLine
            ' After row lines have filled a pair, writing moves on to the next pair: with row 6,
            ' the seventh line lands in columns 2 and 3 of row 0 and the eighth in row 1.
            If i = row Then
                i = 0
                ic += 2
            End If

            ' Field 0 goes to the code column and field 1 to the column beside it, so each line
            ' needs at least one comma for Dat to return the second field.
            dgv(ic, i).Value = Dat(datmember, 0)
            dgv(ic + 1, i).Value = Dat(datmember, 1)
            i += 1
        End While
        strReader.Close()

    End Sub

    '-------------------------------------------------------------------------------
    '　機能：カンマ区切りの指定位置の文字列を取得
    '  引数：line：Splitでトークンごとに区切る文字列
    '      ：i   ：取得するトークンの位置
    '　戻値：指定位置のトークンの文字列
    '-------------------------------------------------------------------------------
    Private Function Dat(line As String, i As Integer) As String
        'カンマ区切りに
        Dim words As String() = Split(line, ",")
        ' The token is returned as split, with no trimming, so spaces around commas stay in the
        ' value.
        Return words(i)
    End Function

    '-------------------------------------------------------------------------------
    '　機能：右クリックした場所に、ショートカットメニューの表示
    '  引数：dgv：データグリッドビュー
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub Rightclick(dgv As DataGridView)
        'コンテキストメニューをマウスのある位置に表示する
        pop_cms.Show(MousePosition)
        '右クリックされたことを記録
        _selectdgv = dgv
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：行挿入
    '  引数：sender　：イベントを発生させたオブジェクト
    '      ：e　　　　：イベントデータ
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub Addrow_Click(sender As Object, e As EventArgs) Handles addrow.Click
        '複数の行を選択している場合は、複数選択されている行数分
        If _selectdgv.SelectedRows.Count > 0 Then
            ' Acts only on fully selected rows; each one gets a blank row inserted at its index,
            ' so the new row appears directly above it.
            For i As Integer = _selectdgv.SelectedRows.Count - 1 To 0 Step -1
                _selectdgv.Rows.Insert(_selectdgv.SelectedRows(i).Index)
            Next
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：行削除
    '  引数：sender　：イベントを発生させたオブジェクト
    '      ：e　　　　：イベントデータ
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub Delrow_Click(sender As Object, e As EventArgs) Handles delrow.Click
        '複数の行を選択している場合は、複数選択されている行数分
        '全選択されているかをチェックする
        '上記の場合消さない
        If _selectdgv.SelectedRows.Count > 0 _
                AndAlso _selectdgv.RowCount > _selectdgv.SelectedRows.Count Then
            ' Nothing is removed when no full row is selected or when every row is selected, so at
            ' least one row always stays. Walking from the end of SelectedRows keeps earlier
            ' entries in place as removed rows leave the collection, and the new-row placeholder
            ' is skipped.
            For i As Integer = _selectdgv.SelectedRows.Count - 1 To 0 Step -1
                If Not _selectdgv.SelectedRows(i).IsNewRow Then _selectdgv.Rows.RemoveAt(_selectdgv.SelectedRows(i).Index)
            Next
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：ヘッダークリック時
    '  引数：sender　：イベントを発生させたオブジェクト
    '      ：e　　　　：セルマウスイベントデータ
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub Sample_dgv_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles sample_dgv.RowHeaderMouseClick
        '右クリックされた時
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Only a right click opens the menu; left clicks keep the normal row selection.
            Rightclick(sample_dgv)
        End If
    End Sub

    Private Sub Material_dgv_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles material_dgv.RowHeaderMouseClick
        '右クリックされた時
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Rightclick(material_dgv)
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：数値を小数点第二位まで表示する。
    '  引数：dgv　：データグリッドビュー
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub Round(dgv As DataGridView)
        ' Works on CurrentCell, so it relies on the current cell still being the one just edited.
        ' Text that parses as a number in the current culture is rounded by Ctip.Roundfunc and its
        ' error mark is cleared, text that does not parse is marked, and an empty cell has its
        ' mark cleared.
        If dgv.CurrentCell.Value <> Nothing Then
            Dim keyvalue As String

            keyvalue = dgv.CurrentCell.Value
            Dim dblCurr As Double
            If Double.TryParse(keyvalue, dblCurr) = True Then
                ' ToString("0.00") always writes exactly two decimals, padding with zeros where
                ' needed.
                dgv.CurrentCell.Value = Ctip.Roundfunc(dblCurr, 2).ToString("0.00")
                dgv.CurrentCell.ErrorText = ""
            Else
                If Double.TryParse(keyvalue, dblCurr) = False Then
                    ' This mark is counted by Numloop at closing and makes Depnum skip the cell.
                    dgv.CurrentCell.ErrorText = "数値入力が間違っています。"
                End If
            End If
        ElseIf dgv.CurrentCell.Value = Nothing Then
            dgv.CurrentCell.ErrorText = ""
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：セルバリデイティング時
    '  引数：sender　：イベントを発生させたオブジェクト
    '      ：e　　　　：イベントデータ
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub Sample_dgv_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles sample_dgv.CellEndEdit
        ' Despite its name this handler runs on CellEndEdit; columns 0 and 1 hold the upper and
        ' lower depths.
        Select Case sample_dgv.CurrentCell.ColumnIndex
            Case 0, 1
                Round(sample_dgv)
                Round(sample_dgv)
        End Select
    End Sub

    Private Sub Material_dgv_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles material_dgv.CellEndEdit
        ' Column 0 of the material grid is its depth column, rounded like the sample depths.
        Select Case material_dgv.CurrentCell.ColumnIndex
            Case 0
                Round(material_dgv)
        End Select
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：セル選択時
    '  引数：sender　：イベントを発生させたオブジェクト
    '      ：e　　　　：イベントデータ
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub Sample_dgv_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles sample_dgv.CellEnter
        Select Case e.ColumnIndex
            Case 4
                sample_dgv.ImeMode = ImeMode.Hiragana
                ' Column 4 can be typed in only when the row's column 3 value equals "999"; any
                ' other code, including none, makes it read-only.
                If sample_dgv(3, e.RowIndex).Value = "999" Then
                    sample_dgv.CurrentCell.ReadOnly = False
                Else
                    sample_dgv.CurrentCell.ReadOnly = True
                End If

            ' Test columns take Japanese input and start editing on a keystroke; EditMode applies
            ' to the whole grid and is not reset when other columns are entered.
            Case Is >= 6
                sample_dgv.ImeMode = ImeMode.Hiragana
                sample_dgv.EditMode = DataGridViewEditMode.EditOnKeystroke
            Case Else
                ' Columns 0 to 3 and column 5 get IME input disabled.
                sample_dgv.ImeMode = ImeMode.Disable

        End Select
    End Sub

    Private Sub Material_dgv_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles material_dgv.CellEnter
        ' Every material cell is entered with IME input disabled.
        material_dgv.ImeMode = ImeMode.Disable
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：エディティング表示時
    '  引数：sender　：イベントを発生させたオブジェクト
    '      ：e　　　　：エディティングコントロールイベントデータ
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub Sample_dgv_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles sample_dgv.EditingControlShowing, material_dgv.EditingControlShowing
        'e.Controlの型が、DataGridViewTextBoxEditingControlならば
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            ' The grid reuses its TextBox editing control across cells, so the numeric KeyPress
            ' filter is attached only for columns sam0, sam1 and mate0 and is detached in
            ' CellEndEdit; test columns added by AddTestRow are named from sam6 upward and never
            ' match these names.
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)
            _tb = DirectCast(e.Control, DataGridViewTextBoxEditingControl)
            Select Case dgv.CurrentCell.OwningColumn.Name
                Case "sam0", "sam1", "mate0"
                    AddHandler _tb.KeyPress, AddressOf DGVAction.Numdbl_KeyPress
            End Select
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：セル終了時
    '  引数：sender　：イベントを発生させたオブジェクト
    '      ：e　　　　：セルイベントデータ
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub Sample_dgv_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles sample_dgv.CellEndEdit, material_dgv.CellEndEdit
        ' RemoveHandler does nothing when the handler is not attached, so this can run at the end
        ' of every edit, in any column.
        If _tb IsNot Nothing Then
            RemoveHandler _tb.KeyPress, AddressOf DGVAction.Numdbl_KeyPress
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：数値チェック
    '  引数：tbtext   ：PropertyType.Value データグリッドから取得した値
    '      ：len      ：int型最大値
    '　戻値：Integer ：0 = 正しい数値
    '                 ：1 = 入力値が正しい数値ではない
    '-------------------------------------------------------------------------------
    Private Function Num(tbtext As String, len As Integer) As Integer
        ' With len 0, as Numloop passes it, the middle branch never applies to non-empty text, so
        ' blank text or anything Double.TryParse accepts in the current culture gives 0 and
        ' anything else gives 1: "12" gives 0 and "abc" gives 1. With len -1 or a matching length,
        ' the invariant culture with only a leading sign allowed is tried, and failing there still
        ' ends in 1.
        Dim result As Double

        If tbtext = Nothing Then
            Return 0
        ElseIf tbtext.Length = len OrElse len = -1 Then
            If Double.TryParse(tbtext, Globalization.NumberStyles.AllowLeadingSign,
                               System.Globalization.NumberFormatInfo.InvariantInfo,
                               result) = True Then
                Return 0
            End If
        End If
        If len = 0 AndAlso Double.TryParse(tbtext, result) = True Then
            Return 0
        Else
            Return 1
        End If
    End Function

    '-------------------------------------------------------------------------------
    '　機能：数値チェック(行数繰り返し)
    '  引数：dgv　　　：データグリッドビュー
    '      ：columindex：列インデックス
    '      ：len      ：int型最大値
    '　戻値：Integer   ：エラー数
    '-------------------------------------------------------------------------------
    Private Function Numloop(dgv As DataGridView, columindex As Integer, len As Integer) As Integer
        Dim tbtext As String
        Dim Errorcount As Integer

        ' CommitEdit first pushes a cell still being edited into its Value, so text typed just
        ' before closing is checked too.
        dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)
        For RowIndex As Integer = 0 To dgv.RowCount - 1
            tbtext = dgv(columindex, RowIndex).Value
            Select Case Num(tbtext, len)
                Case 1
                    dgv(columindex, RowIndex).ErrorText = "数値入力が間違っています。"
            End Select
            ' Every cell carrying ErrorText is counted, not only those marked here, so a mark left
            ' by Round is included; this loop never clears a mark.
            If dgv(columindex, RowIndex).ErrorText <> Nothing Then
                Errorcount += 1
            End If
        Next

        Return Errorcount
    End Function

    '-------------------------------------------------------------------------------
    '　機能：深度が前の行より小さい箇所を数える。
    '  引数：dgv　：データグリッドビュー
    '  引数：ci   ：カラムインデックス
    '　戻値：Integer ：エラーカウント
    '-------------------------------------------------------------------------------
    Private Function Depnum(dgv As DataGridView, ci As Integer) As Integer
        ' Numnow holds the nearest earlier valid depth and is not reset between rows; when no
        ' earlier cell qualifies it keeps the last value found, which starts at 0.
        Dim Numnow As Double = 0
        Dim Numnext_bef As Double = 0
        Dim Errorcount As Integer

        'ColumnIndexはindex0オリジンです。
        For CurrentRowIndex As Integer = 0 To dgv.RowCount - 1
            'ColumnIndexを必ず固定させる
            If dgv(ci, CurrentRowIndex).Value <> Nothing Then
                If dgv(ci, CurrentRowIndex).ErrorText = Nothing Then
                    ' A filled, unmarked cell is compared with the closest row above that is also
                    ' filled and unmarked, skipping blank and marked rows: 1.00, blank, 0.50
                    ' compares 0.50 with 1.00 and counts one error, while equal depths count none.
                    Numnext_bef = dgv(ci, CurrentRowIndex).Value
                    Dim CurrentRowIndexbef As Integer
                    For CurrentRowIndexbef = CurrentRowIndex - 1 To 0 Step -1
                        If dgv(ci, CurrentRowIndexbef).ErrorText = Nothing Then
                            If dgv(ci, CurrentRowIndexbef).Value <> Nothing Then
                                Numnow = dgv(ci, CurrentRowIndexbef).Value
                                Exit For
                            End If
                        End If
                    Next
                    If Numnext_bef < Numnow Then
                        Errorcount += 1
                    End If
                End If
            End If
        Next

        Return Errorcount
    End Function

    '-------------------------------------------------------------------------------
    '　機能：セルダブルクリック時
    '  引数：sender　：イベントを発生させたオブジェクト
    '      ：e　　　　：セルイベントデータ
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub Sample_dgv_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles sample_dgv.CellDoubleClick
        ' Only test-name cells of data rows open the dialog; a header double-click has RowIndex
        ' -1.
        If e.ColumnIndex >= 6 And e.RowIndex >= 0 Then
            Dim csvfile As String = ""
            Dim templatecsv As String = ""
            Dim TestNameList As List(Of String)

            ' templatecsv is the list beside the executable and csvfile the one under
            ' FrmMain.SettingPath; both are passed to fr_testname along with the names currently
            ' in the row.
            templatecsv = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) &
                "\code\sample\testnamelist.csv"
            csvfile = FrmMain.SettingPath & "\code\sample\testnamelist.csv"

            TestNameList = New List(Of String)
            For i As Integer = 6 To sample_dgv.ColumnCount - 1
                If sample_dgv(i, e.RowIndex).Value IsNot Nothing Then
                    TestNameList.Add(sample_dgv(i, e.RowIndex).Value)
                End If
            Next

            Dim Testname As New fr_testname(csvfile, templatecsv, TestNameList)
            'ボタン押下時の処理
            If Testname.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Columns are added to fit the selection, then every test cell of the row is set
                ' to "" so that choosing fewer names than before leaves none of the old names
                ' behind.
                AddTestRow(Testname.SelectNames.Count)
                'TestNameの値を逐一取得してから初期化
                For Test As Integer = 6 To sample_dgv.ColumnCount - 1
                    sample_dgv(Test, e.RowIndex).Value = ""
                Next

                For TestCount As Integer = 0 To Testname.SelectNames.Count - 1
                    sample_dgv(TestCount + 6, e.RowIndex).Value = Testname.SelectNames(TestCount)
                Next

                ' RefreshEdit updates an open editor on the current cell to the newly written
                ' value.
                sample_dgv.RefreshEdit()
            End If
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '　機能：指定した値の数だけDataGridViewに列を追加する
    '  引数：ColumnCount　：追加する列の数
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub AddTestRow(ColumnCount As Integer)
        'Testname列が余分に追加されていないかチェック
        Dim TestCount As Integer = 0
        ' The count covers column 6, headed in Load, plus every column added here, so Load must
        ' have run before the count is taken.
        For i As Integer = 0 To sample_dgv.Columns.Count - 1
            If sample_dgv.Columns(i).HeaderText = "試験名" Then
                TestCount += 1
            End If
        Next

        ' New columns start right after the last test column and run to index ColumnCount + 5: one
        ' test column and ColumnCount 3 give indices 7 and 8, named sam7 and sam8. When
        ' ColumnCount does not exceed the current count, nothing is added, and columns are never
        ' removed.
        Dim StartTestCount As Integer = TestCount + 6
        'フォームのグリッドビューにTestName分の列を追加する
        For i As Integer = StartTestCount To (ColumnCount - 1) + 6
            Dim HeaderText As String = "試験名"
            Dim Columnname As String = "sam" & i.ToString
            sample_dgv.Columns.Add(Columnname, HeaderText)
            ' Settings are applied through the column name because Columns.Add with a name and
            ' header returns an index; each new column gets a fixed width of 150 and sorting
            ' turned off.
            sample_dgv.Columns(Columnname).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            sample_dgv.Columns(Columnname).SortMode = DataGridViewColumnSortMode.NotSortable
            sample_dgv.Columns(Columnname).Width = 150
        Next
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：列を一つ追加する
    '  引数：sender　：イベントを発生させたオブジェクト
    '      ：e　　　　：イベントデータ
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub TestColumnAdd_B_Click(sender As Object, e As EventArgs) Handles TestColumnAdd_B.Click
        Dim TestCount As Integer = 0
        For i As Integer = 0 To sample_dgv.Columns.Count - 1
            If sample_dgv.Columns(i).HeaderText = "試験名" Then
                TestCount += 1
            End If
        Next

        ' Asking for one more than the current number of test columns adds exactly one column.
        AddTestRow(TestCount + 1)
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：キー押した時(コピー貼り付け)
    '  引数：sender　：イベントを発生させたオブジェクト
    '      ：e　　　　：キーイベントデータ
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub Sample_dgv_KeyDown(sender As Object, e As KeyEventArgs) Handles sample_dgv.KeyDown
        ' cellst lists the test column indexes from 6 to the last column and is passed to the
        ' DGVAction paste and delete routines.
        Dim cellst As New List(Of Integer)

        For i As Integer = 6 To sample_dgv.ColumnCount - 1
            cellst.Add(i)
        Next

        'コピー/貼り付け
        If e.Control And (e.KeyCode = Keys.V) Then
            DGVAction.DGV_Paste_Full(sample_dgv, cellst)
            Return
        End If

        'Del キーで選択されているセルの値を削除する
        If e.KeyCode = Keys.Delete Then
            DGVAction.DGV_Delete(sample_dgv, cellst)
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '　機能：セルクリック
    '  引数：sender　：イベントを発生させたオブジェクト
    '      ：e　　　　：セルイベントデータ
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub Sample_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles sample_dgv.CellClick
        ' Column 5 holds the sampling date as text; a click on any of its data rows opens
        ' FrmSelectDate.
        If e.ColumnIndex = 5 And e.RowIndex >= 0 Then
            Dim datefrmshow As New FrmSelectDate
            Dim strdatetime As String

            'ここで選択されていた日付を表示するようにする
            strdatetime = sample_dgv(e.ColumnIndex, e.RowIndex).Value
            Dim dtmdata As Date
            ' Text matching the exact yyyy年MM月dd日 pattern preselects that date; anything else,
            ' including an empty cell, starts the picker at FrmMain.DatReportEditing.
            If DateTime.TryParseExact(strdatetime, "yyyy年MM月dd日", Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, dtmdata) Then
                datefrmshow.DatDtpVal = dtmdata
            Else
                datefrmshow.DatDtpVal = FrmMain.DatReportEditing
            End If

            ' This comparison is also True when the cell holds Nothing, so the clear button
            ' appears only for a filled cell.
            If strdatetime = "" Then
                datefrmshow.btnClear.Visible = False
            Else
                datefrmshow.btnClear.Visible = True
            End If

            datefrmshow.ShowDialog()

            ' Only OK writes StrSelectedDate back; any other result leaves the cell as it was.
            If datefrmshow.DialogResult = System.Windows.Forms.DialogResult.OK Then
                sample_dgv(e.ColumnIndex, e.RowIndex).Value = datefrmshow.StrSelectedDate
            End If
            ' A form shown with ShowDialog is hidden rather than disposed when it closes, so it is
            ' disposed here.
            datefrmshow.Dispose()
        End If
    End Sub

End Class
End Namespace

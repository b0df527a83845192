' Sets up and fills a form of in-situ test grids: horizontal loading, hydraulic, plate loading and
' bearing capacity, and other tests. The constructor fills the unit combo box and hooks row add
' and remove handlers. Load then sets row counts and header styles, and fills method lists from
' CSV files. Shown creates each grid's handle, clears its current cell and only then loads stored
' data from FrmEdit. The return menu clears everything and runs the same ReadData path again.
Namespace DailyReport
Partial Public Class Fr_test
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The unit items must be added here, before Load runs, because InitializeHorizontalTest sets
    ''' SelectedIndex = 0, which needs at least one item in the combo box.
    ''' </summary>
    Public Sub New()
        ' この呼び出しが必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        ' 単位入力コンボボックスへの選択肢追加
        Me.InputUnitType_CB.Items.Add(FuncFrTest.UnitKn)
        Me.InputUnitType_CB.Items.Add(FuncFrTest.UnitKg)

        ' DataGridViewExを使用しているグリッドでの行追加時と行削除時の処理追加
        AddHandler htest_dgv.RowsAdded, AddressOf DGVAction.DataGridView_RowsAdded
        ' Every one of the five entry grids gets the same pair of DGVAction handlers, so adding or
        ' removing rows is handled the same way on all of them.
        AddHandler htest_dgv.RowsRemoved, AddressOf DGVAction.DataGridView_RowsRemoved
        AddHandler hytest_dgv.RowsAdded, AddressOf DGVAction.DataGridView_RowsAdded
        AddHandler hytest_dgv.RowsRemoved, AddressOf DGVAction.DataGridView_RowsRemoved
        AddHandler Ptest_dgv.RowsAdded, AddressOf DGVAction.DataGridView_RowsAdded
        AddHandler Ptest_dgv.RowsRemoved, AddressOf DGVAction.DataGridView_RowsRemoved
        AddHandler Stest_dgv.RowsAdded, AddressOf DGVAction.DataGridView_RowsAdded
        AddHandler Stest_dgv.RowsRemoved, AddressOf DGVAction.DataGridView_RowsRemoved
        AddHandler atest_dgv.RowsAdded, AddressOf DGVAction.DataGridView_RowsAdded
        AddHandler atest_dgv.RowsRemoved, AddressOf DGVAction.DataGridView_RowsRemoved
    End Sub

    ''' <summary>
    ''' The four initializers run in this order on Load, before Shown, so row counts, header text
    ''' and method lists are in place before ReadData writes values into the grids.
    ''' </summary>
    Private Sub Fr_test_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' 画面初期設定
        InitializeHorizontalTest()
        InitializeHydraulicTest()
        InitializePsTest()
        InitializeOtherTest()
    End Sub

#Region "InitializeDataGridView"
    ''' <summary>
    ''' 孔内水平載荷試験項目の初期設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeHorizontalTest()
        ' 単位入力コンボボックスの初期選択
        Me.InputUnitType_CB.SelectedIndex = 0
        ' 見出しの寄せ設定
        With htest_dgv
            ' Columns 6 and 7, 9 and 10, and 12 and 13 are aligned right then left, so each
            ' adjacent pair of headers meets in the middle. These are the first two of the three
            ' value columns filled from SplitExpParts in ReadHorizontalTest.
            .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(10).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(13).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With

        ' 行数の設定
        htest_dgv.RowCount = 10

        ' CSVファイルの読込
        FuncFrTest.ReadFile(htestcode_dgv, "HorizontalTestMethod.csv")
        ' The first column of each CSV row becomes an item of ht1; if the file yields no rows,
        ' RowCount - 1 is -1 and the loop does not run.
        For i As Integer = 0 To htestcode_dgv.RowCount - 1
            ht1.Items.Add(htestcode_dgv(0, i).Value)
        Next

        '見出し行設定
        FuncFrTest.SetHeader(htest_dgv, FuncFrTest.HeaderHeight)
        FuncFrTest.SetHeader(htestcode_dgv, FuncFrTest.HeaderHeight)

        '1列目の見出し手動設定
        htest_dgv.Columns(0).HeaderText = String.Format("試験深度{0}（m）", vbCrLf)
    End Sub

    ''' <summary>
    ''' 水理試験項目の初期設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeHydraulicTest()
        '見出しの寄せ設定
        With hytest_dgv
            .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        End With

        ' 行数の設定
        hytest_dgv.RowCount = 10

        ' CSVファイルの読込
        FuncFrTest.ReadFile(hytestcode_dgv, "HydraulicTestMethod.csv")
        ' Same pattern as the horizontal test: the first CSV column fills the hytest2 list.
        For i As Integer = 0 To hytestcode_dgv.RowCount - 1
            hytest2.Items.Add(hytestcode_dgv(0, i).Value)
        Next

        '見出し行設定
        FuncFrTest.SetHeader(hytest_dgv, FuncFrTest.HeaderHeight)
        FuncFrTest.SetHeader(hytestcode_dgv, FuncFrTest.HeaderHeight)

        '1,2列目の見出し手動設定
        hytest_dgv.Columns(0).HeaderText = FuncFrTest.HeaderUpperDepth
        hytest_dgv.Columns(1).HeaderText = FuncFrTest.HeaderLowerDepth

        With hytest_dgv
            .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        End With

    End Sub

    ''' <summary>
    ''' 平板載荷・支持力試験項目の初期設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializePsTest()
        '行数の設定
        Ptest_dgv.RowCount = 10

        'CSVファイルの読込
        ReadPsTest("PStest.csv")

        ' P1,P2載荷試験の確認方法のセルを非選択とする
        P1method_dgv.CurrentCell = Nothing
        ' Leaving CurrentCell as Nothing keeps the method grids from showing a selected cell when
        ' the tab opens.
        P2method_dgv.CurrentCell = Nothing

        ' 行数の設定
        Stest_dgv.RowCount = 10

        ' S1,S2載荷試験の確認方法のセルを非選択（飛び飛びになっていた確認方法をセットしなおすと消える）
        S1method_dgv.CurrentCell = Nothing
        S2method_dgv.CurrentCell = Nothing

        '見出し行設定
        FuncFrTest.SetHeader(Ptest_dgv, FuncFrTest.HeaderHeight)
        FuncFrTest.SetHeader(P1method_dgv, FuncFrTest.HeaderHeight)
        FuncFrTest.SetHeader(P2method_dgv, FuncFrTest.HeaderHeight)
        FuncFrTest.SetHeader(Stest_dgv, FuncFrTest.HeaderHeight)
        FuncFrTest.SetHeader(S1method_dgv, FuncFrTest.HeaderHeight)
        FuncFrTest.SetHeader(S2method_dgv, FuncFrTest.HeaderHeight)

        '1,2列目の見出し手動設定
        Ptest_dgv.Columns(0).HeaderText = FuncFrTest.HeaderUpperDepth
        Ptest_dgv.Columns(1).HeaderText = FuncFrTest.HeaderLowerDepth

        '1,2列目の見出し手動設定
        Stest_dgv.Columns(0).HeaderText = FuncFrTest.HeaderUpperDepth
        Stest_dgv.Columns(1).HeaderText = FuncFrTest.HeaderLowerDepth

        ' The column 4 headers of Ptest_dgv and Stest_dgv are centered, while the depth headers
        ' set above keep their own text.
        With Ptest_dgv
            .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With Stest_dgv
            .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
    End Sub

    ''' <summary>
    ''' その他試験項目の初期設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeOtherTest()
        ' 行数の設定
        atest_dgv.RowCount = 10

        ' 見出し行設定
        FuncFrTest.SetHeader(atest_dgv, FuncFrTest.HeaderHeight)

        ' 2,3列目の見出し手動設定
        atest_dgv.Columns(1).HeaderText = FuncFrTest.HeaderUpperDepth
        atest_dgv.Columns(2).HeaderText = FuncFrTest.HeaderLowerDepth
        ' The depth headers are in columns 1 and 2 here, not 0 and 1 as on the other grids,
        ' because column 0 of atest_dgv is used for something else.
        atest_dgv.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

    End Sub

#End Region

    Private Sub Fr_test_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' A grid opens an editor on its first cell when its handle is created, which for the
        ' grids on the other tabs comes when the tab is first shown, and that editor's empty text
        ' is written over the loaded value when the cell is left. The handles are created and the
        ' editors closed before loading.
        For Each grid As DataGridView In {htest_dgv, hytest_dgv, Ptest_dgv, Stest_dgv, atest_dgv}
            ' Reading Handle creates the grid's window handle if it does not exist yet; the value
            ' itself is never used.
            Dim gridHandle = grid.Handle
            grid.CurrentCell = Nothing
        Next
        ' データの読込
        ReadData()
    End Sub

#Region "ReadAndWriteData"


    ''' <summary>
    ''' OK clears all grids and reloads them from the stored data; Cancel leaves the current entries
    ''' untouched.
    ''' </summary>
    Private Sub Return_menu_Click(sender As Object, e As EventArgs) Handles return_menu.Click
        ' 確認メッセージ
        If MessageBox.Show("現在表示中のデータは失われ、画面を表示したときの状態に戻ります。よろしいですか？",
                           "原位置試験",
                           MessageBoxButtons.OKCancel) = DialogResult.OK Then
            ' データクリア
            ClearAllData()

            ' データの再読込
            ReadData()
        End If
    End Sub

    ''' <summary>
    ''' データの読込
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReadData()
        ' 孔内水平載荷試験項目データの読込
        ReadHorizontalTest()
        ' 水理試験項目データの読込
        ReadHydraulicTest()
        ' 平板載荷・支持力試験項目データの読込
        ReadPsTest()
        ' その他試験項目データの読込
        ReadOtherTest()
    End Sub


    ''' <summary>
    ''' 孔内水平載荷試験項目データの読込
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReadHorizontalTest()
        ' Fills htest_dgv from FrmEdit.CXml.HorizontalTestdata, one record per row, and takes test
        ' dates from FrmEdit.CDateCsv.ListTest1Csv by the same index.
        With FrmEdit
            ' An empty record list writes nothing, so the 10 blank rows set in
            ' InitializeHorizontalTest remain.
            For r As Integer = 0 To .CXml.HorizontalTestdata.Count - 1
                ' A row is added once r reaches the last row, which keeps one empty row after the
                ' filled ones. With RowCount 10, records 0 to 8 fit; at r = 9 the test 9 >= 9 adds
                ' a row, giving 11, and at r = 10 the count becomes 12.
                If r >= htest_dgv.RowCount - 1 Then
                    htest_dgv.Rows.Add()
                End If
                htest_dgv(0, r).Value = .CXml.HorizontalTestdata(r).Depth
                Dim TestMethod As String = .CXml.HorizontalTestdata(r).Code
                ' A stored code that is not in the CSV-derived list is added to ht1 before column
                ' 1 receives it. Empty codes and codes already listed are not added again.
                If Not String.IsNullOrEmpty(TestMethod) AndAlso Not ht1.Items.Contains(TestMethod) Then
                    ht1.Items.Add(TestMethod)
                End If
                htest_dgv(1, r).Value = .CXml.HorizontalTestdata(r).Code
                htest_dgv(2, r).Value = .CXml.HorizontalTestdata(r).Method
                htest_dgv(3, r).Value = .CXml.HorizontalTestdata(r).Pattern
                htest_dgv(4, r).Value = .CXml.HorizontalTestdata(r).StartPressure
                htest_dgv(5, r).Value = .CXml.HorizontalTestdata(r).YieldPressure
                ' Each split value fills three consecutive columns: 6 to 8 here, then 9 to 11 and
                ' 12 to 14. Their headers were aligned in InitializeHorizontalTest to match.
                Dim Cox As IEnumerable(Of String) = FuncFrTest.SplitExpParts(.CXml.HorizontalTestdata(r).Deformation_Co)
                htest_dgv(6, r).Value = Cox(0)
                htest_dgv(7, r).Value = Cox(1)
                htest_dgv(8, r).Value = Cox(2)
                Dim Secant As IEnumerable(Of String) = FuncFrTest.SplitExpParts(.CXml.HorizontalTestdata(r).Secant_EL)
                htest_dgv(9, r).Value = Secant(0)
                htest_dgv(10, r).Value = Secant(1)
                htest_dgv(11, r).Value = Secant(2)
                Dim Sangential As IEnumerable(Of String) = FuncFrTest.SplitExpParts(.CXml.HorizontalTestdata(r).Sangential_EL)
                htest_dgv(12, r).Value = Sangential(0)
                htest_dgv(13, r).Value = Sangential(1)
                htest_dgv(14, r).Value = Sangential(2)
                ' The date is written only when the date list has an entry at r, that is when r <
                ' Count. With Count 3, rows 0 to 2 get dates and column 15 of later rows is left
                ' as it is.
                If .CDateCsv.ListTest1Csv.Count - 1 >= r Then
                    ' CType requires the list item to be a ClsDateCsv.StrcUpLowDate; an item of
                    ' any other type makes the cast throw.
                    htest_dgv(15, r).Value = CType(.CDateCsv.ListTest1Csv.Item(r), ClsDateCsv.StrcUpLowDate).TestDate
                End If

            Next

            'セルの選択解除
            htest_dgv.CurrentCell = Nothing
        End With
    End Sub


#End Region



End Class
End Namespace

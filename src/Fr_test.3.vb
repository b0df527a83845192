' Moves in-situ test records between the shared editor data (FrmEdit.CXml lists and the matching
' FrmEdit.CDateCsv date lists) and the five grids of this form. The Read methods copy each list
' into its grid by position, pairing the nth test record with the nth date entry. When the form
' closes, the unit selection is checked and the grid errors are counted. The Save methods then
' clear and rebuild every list from the grid rows, and FrmEdit is shown again. A single row
' context menu serves all grids: ShowPopup records the target grid in _selectdgv, and Addrow_Click
' and Delrow_Click act on that grid.
Imports System.IO

Namespace DailyReport
Partial Public Class Fr_test
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies HydraulicTestdata into hytest_dgv row by row, reusing existing blank rows and adding
    ''' rows only when they run out.
    ''' </summary>
    Private Sub ReadHydraulicTest()
        Dim i As Integer

        For i = 0 To FrmEdit.CXml.HydraulicTestdata.Count - 1

            ' Adding a row only when i reaches RowCount - 1 keeps one spare row after the data.
            ' With the 20 rows left by ClearAllData, records 0 to 18 go into existing rows; at i =
            ' 19, 19 >= 19 adds a row, so the count becomes 21.
            If (i >= hytest_dgv.RowCount - 1) Then
                hytest_dgv.Rows.Add()
            End If

            hytest_dgv(0, i).Value = FrmEdit.CXml.HydraulicTestdata(i).Upper_Depth
            hytest_dgv(1, i).Value = FrmEdit.CXml.HydraulicTestdata(i).Lower_Depth
            Dim name As String = FrmEdit.CXml.HydraulicTestdata(i).Code

            ' Each non-empty code is added to hytest2's items once, before being written to column
            ' 2. This keeps every code read from data present in that item list; empty codes and
            ' duplicates are skipped.
            If Not String.IsNullOrEmpty(name) Then
                If hytest2.Items.Contains(name) = False Then
                    hytest2.Items.Add(name)
                End If
            End If

            hytest_dgv(2, i).Value = FrmEdit.CXml.HydraulicTestdata(i).Code
            hytest_dgv(3, i).Value = FrmEdit.CXml.HydraulicTestdata(i).Method
            ' The stored Hydraulic value is converted with Utility.ToMeter, then split by
            ' SplitExpParts into up to three parts for columns 4 to 6. ElementAtOrDefault yields
            ' Nothing when fewer parts come back, which leaves the remaining cells empty.
            Dim hydra = FuncFrTest.SplitExpParts(Utility.ToMeter(FrmEdit.CXml.HydraulicTestdata(i).Hydraulic, FuncFrTest.HydraulicFormat))
            hytest_dgv(4, i).Value = hydra.ElementAtOrDefault(0)
            hytest_dgv(5, i).Value = hydra.ElementAtOrDefault(1)
            hytest_dgv(6, i).Value = hydra.ElementAtOrDefault(2)

            ' The date list can be shorter than the test list; this guard prevents an out-of-range
            ' index. Rows beyond its end get no date. Dates are matched by position only, not by
            ' depth.
            If FrmEdit.CDateCsv.ListTest2Csv.Count - 1 >= i Then
                hytest_dgv(7, i).Value = CType(FrmEdit.CDateCsv.ListTest2Csv(i), ClsDateCsv.StrcUpLowDate).TestDate
            End If

        Next

        ' Leaves no cell selected after loading.
        hytest_dgv.CurrentCell = Nothing

    End Sub

    ''' <summary>
    ''' Fills Ptest_dgv from PWaveTestdata and Stest_dgv from SWaveTestdata, using the same
    ''' row-reuse rule and positional date pairing as ReadHydraulicTest.
    ''' </summary>
    Private Sub ReadPsTest()

        For i = 0 To FrmEdit.CXml.PWaveTestdata.Count - 1

            If (i >= Ptest_dgv.RowCount - 1) Then
                Ptest_dgv.Rows.Add()
            End If

            Ptest_dgv(0, i).Value = FrmEdit.CXml.PWaveTestdata(i).Upper_Depth
            Ptest_dgv(1, i).Value = FrmEdit.CXml.PWaveTestdata(i).Lower_Depth
            Ptest_dgv(2, i).Value = FrmEdit.CXml.PWaveTestdata(i).Method
            Ptest_dgv(3, i).Value = FrmEdit.CXml.PWaveTestdata(i).Velocity

            If FrmEdit.CDateCsv.ListTest3pCsv.Count - 1 >= i Then
                Ptest_dgv(4, i).Value = CType(FrmEdit.CDateCsv.ListTest3pCsv(i), ClsDateCsv.StrcUpLowDate).TestDate
            End If
        Next
        Ptest_dgv.CurrentCell = Nothing

        ' The S-wave loop runs independently of the P-wave loop, so the two grids may end up with
        ' different row counts.
        For i = 0 To FrmEdit.CXml.SWaveTestdata.Count - 1

            If (i >= Stest_dgv.RowCount - 1) Then
                Stest_dgv.Rows.Add()
            End If

            Stest_dgv(0, i).Value = FrmEdit.CXml.SWaveTestdata(i).Upper_Depth
            Stest_dgv(1, i).Value = FrmEdit.CXml.SWaveTestdata(i).Lower_Depth
            Stest_dgv(2, i).Value = FrmEdit.CXml.SWaveTestdata(i).Method
            Stest_dgv(3, i).Value = FrmEdit.CXml.SWaveTestdata(i).Velocity

            If FrmEdit.CDateCsv.ListTest3sCsv.Count - 1 >= i Then
                Stest_dgv(4, i).Value = CType(FrmEdit.CDateCsv.ListTest3sCsv(i), ClsDateCsv.StrcUpLowDate).TestDate
            End If

        Next

        Stest_dgv.CurrentCell = Nothing

    End Sub

    ''' <summary>
    ''' Fills atest_dgv from AnotherTestdata, with the test name in column 0 and the depths shifted
    ''' to columns 1 and 2. Dates come from ListTest4Csv, whose entries are read as
    ''' StrcUpLowTestDate rather than StrcUpLowDate.
    ''' </summary>
    Private Sub ReadOtherTest()
        Dim i As Integer

        For i = 0 To FrmEdit.CXml.AnotherTestdata.Count - 1

            If (i >= atest_dgv.RowCount - 1) Then
                atest_dgv.Rows.Add()
            End If

            atest_dgv(0, i).Value = FrmEdit.CXml.AnotherTestdata(i).TestName
            atest_dgv(1, i).Value = FrmEdit.CXml.AnotherTestdata(i).Upper_Depth
            atest_dgv(2, i).Value = FrmEdit.CXml.AnotherTestdata(i).Lower_Depth
            atest_dgv(3, i).Value = FrmEdit.CXml.AnotherTestdata(i).TestResult

            If FrmEdit.CDateCsv.ListTest4Csv.Count - 1 >= i Then
                atest_dgv(4, i).Value = CType(FrmEdit.CDateCsv.ListTest4Csv(i), ClsDateCsv.StrcUpLowTestDate).TestDate
            End If
        Next

        atest_dgv.CurrentCell = Nothing

    End Sub

    Private Sub ClearAllData()
        ' The DataMember is detached and the rows emptied before the row count is set back to 20.
        htest_dgv.DataMember = Nothing
        htest_dgv.Rows.Clear()
        ' Leaves 20 blank rows, which the Read methods fill before adding any new rows. Only the
        ' grids are emptied; the FrmEdit lists are rebuilt from these blank grids when the form
        ' closes.
        htest_dgv.RowCount = 20
        htest_dgv.CurrentCell = Nothing

        hytest_dgv.DataMember = Nothing
        hytest_dgv.Rows.Clear()
        hytest_dgv.RowCount = 20
        hytest_dgv.CurrentCell = Nothing

        Ptest_dgv.DataMember = Nothing
        Ptest_dgv.Rows.Clear()
        Ptest_dgv.RowCount = 20
        Ptest_dgv.CurrentCell = Nothing

        Stest_dgv.DataMember = Nothing
        Stest_dgv.Rows.Clear()
        Stest_dgv.RowCount = 20
        Stest_dgv.CurrentCell = Nothing

        atest_dgv.DataMember = Nothing
        atest_dgv.Rows.Clear()
        atest_dgv.RowCount = 20
        atest_dgv.CurrentCell = Nothing
    End Sub

    ''' <summary>
    ''' Clears every grid only after the user confirms with OK; Cancel leaves all data as it is.
    ''' </summary>
    Private Sub Clear_menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clear_menu.Click
        Dim ret As DialogResult = MessageBox.Show("表示中のデータを消去します。よろしいですか？", "原位置試験",
                                                  MessageBoxButtons.OKCancel)

        If ret = Windows.Forms.DialogResult.OK Then
            ClearAllData()
        End If
    End Sub

    Private Sub Close_menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles close_menu.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the closing steps in order: unit check, error count, save, then show FrmEdit. Any
    ''' cancel sets e.Cancel and returns before saving, so the FrmEdit lists are only overwritten
    ''' when the form actually closes.
    ''' </summary>
    Private Sub Fr_test_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Closing is blocked until InputUnitType_CB shows FuncFrTest.UnitKn, so the horizontal
        ' test values are always saved while that unit is selected.
        If Me.InputUnitType_CB.Text <> FuncFrTest.UnitKn Then
            MessageBox.Show($"孔内水平載荷試験の入力単位を{FuncFrTest.UnitKn}にしてください。", "孔内水平載荷試験")
            e.Cancel = True
            Exit Sub
        End If

        Dim msg As CMessage = CreateErrorMessage()

        ' With no counted problems, saving proceeds directly. Otherwise msg.SaveConfirme decides:
        ' Cancel keeps the form open, and any other result saves despite the problems.
        If msg.Count > 0 Then
            If msg.SaveConfirme = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        SaveHorizontalTest()
        SaveHydraulicTest()
        SavePsTest()
        SaveOtherTest()

        FrmEdit.Visible = True
    End Sub

    ''' <summary>
    ''' Adds up problem counts from every grid into one CMessage. NumCount collects the
    ''' FuncFrTest.CountCellsNonSpecifiedDigit results and DepCount collects the CountCellsNonOrderd
    ''' results on depth columns. The third digit argument (0, 2 or -1) is passed through per
    ''' column.
    ''' </summary>
    Private Function CreateErrorMessage() As CMessage
        Dim msg As New CMessage()
        With msg
            .NumCount += FuncFrTest.CountCellsNonSpecifiedDigit(htest_dgv, 0, 0)
            ' htest_dgv has a single depth column, so only column 0 gets an order check. The other
            ' grids check both their upper and lower depth columns.
            .DepCount += FuncFrTest.CountCellsNonOrderd(htest_dgv, 0)
            .NumCount += FuncFrTest.CountCellsNonSpecifiedDigit(htest_dgv, 4, 0)
            .NumCount += FuncFrTest.CountCellsNonSpecifiedDigit(htest_dgv, 5, 0)
            .NumCount += FuncFrTest.CountCellsNonSpecifiedDigit(htest_dgv, 6, 0)
            .NumCount += FuncFrTest.CountCellsNonSpecifiedDigit(htest_dgv, 8, 2)
            .NumCount += FuncFrTest.CountCellsNonSpecifiedDigit(htest_dgv, 9, 0)
            .NumCount += FuncFrTest.CountCellsNonSpecifiedDigit(htest_dgv, 11, 2)
            .NumCount += FuncFrTest.CountCellsNonSpecifiedDigit(htest_dgv, 12, 0)
            .NumCount += FuncFrTest.CountCellsNonSpecifiedDigit(htest_dgv, 14, 2)
            .NumCount += FuncFrTest.CountCellsNonSpecifiedDigit(hytest_dgv, 0, 0)
            .NumCount += FuncFrTest.CountCellsNonSpecifiedDigit(hytest_dgv, 1, 0)
            .DepCount += FuncFrTest.CountCellsNonOrderd(hytest_dgv, 0)
            .DepCount += FuncFrTest.CountCellsNonOrderd(hytest_dgv, 1)
            .NumCount += FuncFrTest.CountCellsNonSpecifiedDigit(hytest_dgv, 4, 0)
            .NumCount += FuncFrTest.CountCellsNonSpecifiedDigit(hytest_dgv, 6, 2)
            .NumCount += FuncFrTest.CountCellsNonSpecifiedDigit(Ptest_dgv, 0, 0)
            .NumCount += FuncFrTest.CountCellsNonSpecifiedDigit(Ptest_dgv, 1, 0)
            .DepCount += FuncFrTest.CountCellsNonOrderd(Ptest_dgv, 0)
            .DepCount += FuncFrTest.CountCellsNonOrderd(Ptest_dgv, 1)
            .NumCount += FuncFrTest.CountCellsNonSpecifiedDigit(Ptest_dgv, 3, -1)
            .NumCount += FuncFrTest.CountCellsNonSpecifiedDigit(Stest_dgv, 0, 0)
            .NumCount += FuncFrTest.CountCellsNonSpecifiedDigit(Stest_dgv, 1, 0)
            .DepCount += FuncFrTest.CountCellsNonOrderd(Stest_dgv, 0)
            .DepCount += FuncFrTest.CountCellsNonOrderd(Stest_dgv, 1)
            .NumCount += FuncFrTest.CountCellsNonSpecifiedDigit(Stest_dgv, 3, -1)
            .NumCount += FuncFrTest.CountCellsNonSpecifiedDigit(atest_dgv, 1, 0)
            .NumCount += FuncFrTest.CountCellsNonSpecifiedDigit(atest_dgv, 2, 0)
            .DepCount += FuncFrTest.CountCellsNonOrderd(atest_dgv, 1)
            .DepCount += FuncFrTest.CountCellsNonOrderd(atest_dgv, 2)
        End With
        Return msg
    End Function

    ''' <summary>
    ''' 原位置試験のボーリング孔内載荷試験データを構造体とクラスに保存
    ''' </summary>
    Private Sub SaveHorizontalTest()
        ' Both target lists are cleared first, so rows deleted from the grid disappear from the
        ' saved data.
        FrmEdit.CXml.HorizontalTestdata.Clear()
        FrmEdit.CDateCsv.ListTest1Csv.Clear()

        ' The upper bound comes from FuncFrTest.GetLastRowIndex, so rows after that index are not
        ' saved.
        For i As Integer = 0 To FuncFrTest.GetLastRowIndex(htest_dgv)
            Dim Test As HorizontalTestStructure = New HorizontalTestStructure
            Test.initial()
            Test.Depth = CStr(htest_dgv(0, i).Value)
            Test.Code = CStr(htest_dgv(1, i).Value)
            Test.Method = CStr(htest_dgv(2, i).Value)
            Test.Pattern = CStr(htest_dgv(3, i).Value)
            Test.StartPressure = CStr(htest_dgv(4, i).Value)
            Test.YieldPressure = CStr(htest_dgv(5, i).Value)

            ' A three-part value is stored only when its first column is non-empty. Its parts are
            ' joined with no separator, and when the first part is empty the field keeps whatever
            ' initial() set.
            If Not String.IsNullOrEmpty(CStr(htest_dgv(6, i).Value)) Then
                Test.Deformation_Co = String.Format("{0}{1}{2}", htest_dgv(6, i).Value, htest_dgv(7, i).Value, htest_dgv(8, i).Value)
            End If

            If Not String.IsNullOrEmpty(CStr(htest_dgv(9, i).Value)) Then
                Test.Secant_EL = String.Format("{0}{1}{2}", htest_dgv(9, i).Value, htest_dgv(10, i).Value, htest_dgv(11, i).Value)
            End If

            If Not String.IsNullOrEmpty(CStr(htest_dgv(12, i).Value)) Then
                Test.Sangential_EL = String.Format("{0}{1}{2}", htest_dgv(12, i).Value, htest_dgv(13, i).Value, htest_dgv(14, i).Value)
            End If

            FrmEdit.CXml.HorizontalTestdata.Add(Test)

            Dim test1 As New ClsDateCsv.StrcUpLowDate()
            test1.UpperDepth = CStr(htest_dgv(0, i).Value)
            ' The single depth in column 0 fills both UpperDepth and LowerDepth of the date entry.
            test1.LowerDepth = CStr(htest_dgv(0, i).Value)
            test1.TestDate = CStr(htest_dgv(15, i).Value)
            FrmEdit.CDateCsv.ListTest1Csv.Add(test1)
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds HydraulicTestdata and ListTest2Csv from hytest_dgv, one entry in each list per row,
    ''' so the two lists stay the same length and in the same order.
    ''' </summary>
    Private Sub SaveHydraulicTest()
        FrmEdit.CXml.HydraulicTestdata.Clear()
        FrmEdit.CDateCsv.ListTest2Csv.Clear()
        For i As Integer = 0 To FuncFrTest.GetLastRowIndex(hytest_dgv)
            Dim Test As HydraulicTestStructure = New HydraulicTestStructure
            Test.initial()
            Test.Upper_Depth = CStr(hytest_dgv(0, i).Value)
            Test.Lower_Depth = CStr(hytest_dgv(1, i).Value)
            Test.Code = CStr(hytest_dgv(2, i).Value)
            Test.Method = CStr(hytest_dgv(3, i).Value)
            ' If column 4 is empty, columns 5 and 6 are ignored and Hydraulic keeps its initial()
            ' value.
            If Not String.IsNullOrEmpty(CStr(hytest_dgv(4, i).Value)) Then
                ' The three cells are joined without a separator, so "1.5", "E" and "-4" give
                ' "1.5E-4". That string goes to Utility.ToCentimeter with the same
                ' FuncFrTest.HydraulicFormat that ReadHydraulicTest passes to Utility.ToMeter.
                Dim val As String = String.Format("{0}{1}{2}", hytest_dgv(4, i).Value, hytest_dgv(5, i).Value, hytest_dgv(6, i).Value)
                Test.Hydraulic = Utility.ToCentimeter(val, FuncFrTest.HydraulicFormat)
            End If
            FrmEdit.CXml.HydraulicTestdata.Add(Test)

            Dim test2_2 As New ClsDateCsv.StrcUpLowDate()
            test2_2.UpperDepth = CStr(hytest_dgv(0, i).Value)
            test2_2.LowerDepth = CStr(hytest_dgv(1, i).Value)
            test2_2.TestDate = CStr(hytest_dgv(7, i).Value)
            FrmEdit.CDateCsv.ListTest2Csv.Add(test2_2)
        Next

    End Sub

    ''' <summary>
    ''' Saves the P-wave grid and then the S-wave grid, each into its own test list and date list.
    ''' Both follow the clear-then-rebuild pattern of the other Save methods.
    ''' </summary>
    Private Sub SavePsTest()
        FrmEdit.CXml.PWaveTestdata.Clear()
        FrmEdit.CDateCsv.ListTest3pCsv.Clear()
        For i As Integer = 0 To FuncFrTest.GetLastRowIndex(Ptest_dgv)
            Dim Test As PWaveTestStructure = New PWaveTestStructure
            Test.initial()
            Test.Upper_Depth = CStr(Ptest_dgv(0, i).Value)
            Test.Lower_Depth = CStr(Ptest_dgv(1, i).Value)
            Test.Method = CStr(Ptest_dgv(2, i).Value)
            Test.Velocity = CStr(Ptest_dgv(3, i).Value)

            FrmEdit.CXml.PWaveTestdata.Add(Test)

            Dim TestCsv As New ClsDateCsv.StrcUpLowDate()
            TestCsv.UpperDepth = CStr(Ptest_dgv(0, i).Value)
            TestCsv.LowerDepth = CStr(Ptest_dgv(1, i).Value)
            TestCsv.TestDate = CStr(Ptest_dgv(4, i).Value)
            FrmEdit.CDateCsv.ListTest3pCsv.Add(TestCsv)
        Next

        FrmEdit.CXml.SWaveTestdata.Clear()
        FrmEdit.CDateCsv.ListTest3sCsv.Clear()
        For i As Integer = 0 To FuncFrTest.GetLastRowIndex(Stest_dgv)
            Dim Test As SWaveTestStructure = New SWaveTestStructure
            Test.initial()
            Test.Upper_Depth = CStr(Stest_dgv(0, i).Value)
            Test.Lower_Depth = CStr(Stest_dgv(1, i).Value)
            Test.Method = CStr(Stest_dgv(2, i).Value)
            Test.Velocity = CStr(Stest_dgv(3, i).Value)

            FrmEdit.CXml.SWaveTestdata.Add(Test)

            Dim TestCsv As New ClsDateCsv.StrcUpLowDate()
            TestCsv.UpperDepth = CStr(Stest_dgv(0, i).Value)
            TestCsv.LowerDepth = CStr(Stest_dgv(1, i).Value)
            TestCsv.TestDate = CStr(Stest_dgv(4, i).Value)
            FrmEdit.CDateCsv.ListTest3sCsv.Add(TestCsv)
        Next
    End Sub

    ''' <summary>
    ''' 原位置試験のその他調査試験データを構造体とクラスに保存
    ''' </summary>
    Private Sub SaveOtherTest()
        FrmEdit.CXml.AnotherTestdata.Clear()
        FrmEdit.CDateCsv.ListTest4Csv.Clear()
        ' Rebuilds AnotherTestdata and ListTest4Csv from atest_dgv. The date entry repeats the
        ' test name from column 0 next to its depths and date.
        For i As Integer = 0 To FuncFrTest.GetLastRowIndex(atest_dgv)
            Dim test As AnotherTestStructure = New AnotherTestStructure
            test.initial()
            test.TestName = CStr(atest_dgv(0, i).Value)
            test.Upper_Depth = CStr(atest_dgv(1, i).Value)
            test.Lower_Depth = CStr(atest_dgv(2, i).Value)
            test.TestResult = CStr(atest_dgv(3, i).Value)
            FrmEdit.CXml.AnotherTestdata.Add(test)

            Dim test4 As New ClsDateCsv.StrcUpLowTestDate()
            test4.UpperDepth = CStr(atest_dgv(1, i).Value)
            test4.LowerDepth = CStr(atest_dgv(2, i).Value)
            test4.TestName = CStr(atest_dgv(0, i).Value)
            test4.TestDate = CStr(atest_dgv(4, i).Value)
            FrmEdit.CDateCsv.ListTest4Csv.Add(test4)
        Next
    End Sub

    ''' <summary>
    ''' Loads lookup values from a Shift_JIS text file in the code\test folder beside the running
    ''' assembly. Each line goes to one grid, chosen by line order: P1method_dgv, P2method_dgv,
    ''' S1method_dgv, then S2method_dgv. Each comma-separated field on the line becomes one row in
    ''' column 0.
    ''' </summary>
    Private Sub ReadPsTest(fileName As String)
        Dim exePath As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
        Dim datPath As String = Path.Combine(exePath, "code", "test", fileName)

        Using sr As StreamReader = New StreamReader(datPath, System.Text.Encoding.GetEncoding("Shift_JIS"))
            ' count starts at 0 by default and selects the target grid for the current line.
            Dim count As Integer
            While Not sr.EndOfStream
                ' A new grid is created on each pass. From the fifth line on, no Case matches, so
                ' those lines go into this grid, which is never shown.
                Dim dgv As New DataGridView

                Select Case count
                    Case 0
                        dgv = P1method_dgv
                    Case 1
                        dgv = P2method_dgv
                    Case 2
                        dgv = S1method_dgv
                    Case 3
                        dgv = S2method_dgv
                End Select

                Dim line As String() = sr.ReadLine().Split(","c)
                For i As Integer = 0 To line.Length - 1
                    dgv.Rows.Add()

                    ' Values are written to rows 0 onward, so a line with three fields fills rows
                    ' 0 to 2 of its grid.
                    dgv(0, i).Value = line(i)
                Next
                count += 1
            End While
        End Using
    End Sub

    ''' <summary>
    ''' Opens pop_cms at the mouse position and records which grid the menu acts on. The add and
    ''' delete handlers read _selectdgv, so this must run before either menu item is clicked.
    ''' </summary>
    Private Sub ShowPopup(dataGrid As DataGridView)
        pop_cms.Show(MousePosition)
        _selectdgv = dataGrid
    End Sub

    ''' <summary>レコーダ(DataGridView)で右クリックメニューを選択し行追加する処理</summary>
    Private Sub Addrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addrow.Click
        ' Inserts a blank row at each selected row's index, which pushes that row down. The loop
        ' walks the selection from last to first.
        If _selectdgv.SelectedRows.Count > 0 Then
            For i As Integer = _selectdgv.SelectedRows.Count - 1 To 0 Step -1
                _selectdgv.Rows.Insert(_selectdgv.SelectedRows.Item(i).Index)
            Next
        End If
    End Sub

    ''' <summary>レコーダ(DataGridView)で右クリックメニューを選択し行を削除する処理</summary>
    Private Sub Delrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delrow.Click
        ' Deletion requires more rows than are selected, so selecting every row deletes nothing.
        ' For example, with 20 rows and 20 selected the condition is false. The new-row
        ' placeholder is skipped, and walking the selection backwards avoids shifting indices that
        ' are still to be used.
        If _selectdgv.SelectedRows.Count > 0 AndAlso _selectdgv.RowCount > _selectdgv.SelectedRows.Count Then
            For i As Integer = _selectdgv.SelectedRows.Count - 1 To 0 Step -1
                If Not _selectdgv.SelectedRows.Item(i).IsNewRow Then _selectdgv.Rows.RemoveAt(_selectdgv.SelectedRows.Item(i).Index)
            Next
        End If
    End Sub

    ''' <summary>
    ''' A right-click on a row header opens the shared row menu for this grid; other buttons do
    ''' nothing. The four handlers below do the same for their own grids.
    ''' </summary>
    Private Sub Htest_dgv_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles htest_dgv.RowHeaderMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ShowPopup(htest_dgv)
        End If
    End Sub

    Private Sub Hytest_dgv_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles hytest_dgv.RowHeaderMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ShowPopup(hytest_dgv)
        End If
    End Sub

    Private Sub Ptest_dgv_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Ptest_dgv.RowHeaderMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ShowPopup(Ptest_dgv)
        End If
    End Sub

    Private Sub Stest_dgv_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Stest_dgv.RowHeaderMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ShowPopup(Stest_dgv)
        End If
    End Sub

    Private Sub Atest_dgv_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles atest_dgv.RowHeaderMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ShowPopup(atest_dgv)
        End If
    End Sub

    ''' <summary>
    ''' For header cells only (RowIndex below 0), drops the right border on one set of columns and
    ''' the left border on the next. Columns 1 to 2, 6 to 8, 9 to 11 and 12 to 14 therefore appear
    ''' as merged headers. The last three groups match the three-part values joined in
    ''' SaveHorizontalTest.
    ''' </summary>
    Private Sub Htest_dgv_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles htest_dgv.CellPainting
        If (e.ColumnIndex = 1) OrElse (e.ColumnIndex = 6) OrElse (e.ColumnIndex = 7) OrElse
           (e.ColumnIndex = 9) OrElse (e.ColumnIndex = 10) OrElse (e.ColumnIndex = 12) OrElse
           (e.ColumnIndex = 13) Then

            If 0 > e.RowIndex Then
                ' Header visual styles are switched off when such a header cell is painted;
                ' nothing here turns them back on.
                htest_dgv.EnableHeadersVisualStyles = False
                e.AdvancedBorderStyle.Right = DataGridViewAdvancedCellBorderStyle.None
            End If
        End If

        If (e.ColumnIndex = 2) OrElse (e.ColumnIndex = 7) OrElse (e.ColumnIndex = 8) OrElse
           (e.ColumnIndex = 10) OrElse (e.ColumnIndex = 11) OrElse (e.ColumnIndex = 13) OrElse
           (e.ColumnIndex = 14) Then

            If 0 > e.RowIndex Then
                htest_dgv.EnableHeadersVisualStyles = False
                e.AdvancedBorderStyle.Left = DataGridViewAdvancedCellBorderStyle.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same header border removal to hytest_dgv, joining columns 2 to 3 and 4 to 6. The
    ''' 4 to 6 group covers the three hydraulic parts.
    ''' </summary>
    Private Sub Hytest_dgv_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles hytest_dgv.CellPainting
        If (e.ColumnIndex = 2) OrElse (e.ColumnIndex = 4) OrElse (e.ColumnIndex = 5) Then

            If 0 > e.RowIndex Then
                hytest_dgv.EnableHeadersVisualStyles = False
                e.AdvancedBorderStyle.Right = DataGridViewAdvancedCellBorderStyle.None
            End If
        End If

        If (e.ColumnIndex = 3) OrElse (e.ColumnIndex = 5) OrElse (e.ColumnIndex = 6) Then

            If 0 > e.RowIndex Then
                hytest_dgv.EnableHeadersVisualStyles = False
                e.AdvancedBorderStyle.Left = DataGridViewAdvancedCellBorderStyle.None
            End If
        End If
    End Sub

End Class
End Namespace

Imports DailyReport

' The editors' grids as the program shows them: fills and totals after typed cells, and the
' first rows that reopening an editor loads.
Public Class EditorGridTests
    ' 標準貫入試験: typed 1.5 / 3 / 4 / 5 gives depth 1.50, 10 cm fills and both totals.
    <Fact>
    Public Sub SptRowGetsFillsAndTotals()
        Dim edit = OpenEdit()
        edit.BtnNdata.PerformClick()
        Dim grid = Forms.fr_Ndata.Ndata_dgvex
        For Each typed In {"1.5", "3", "4", "5"}.Select(Function(text, column) (text, column))
            TypeCell(grid, typed.column, 0, typed.text)
        Next
        Assert.Equal({"1.50", "3", "4", "5", "10", "10", "10", "12", "30"}, Enumerable.Range(0, 9).Select(Function(c) CStr(grid(c, 0).Value)))
    End Sub

    ' 掘進状況: a depth edited above filled rows rewrites the totals of the rows below it too.
    <Fact>
    Public Sub DigStateTotalsFollowAnEditedDepth()
        Dim edit = OpenEdit()
        edit.BtnDigState.PerformClick()
        Dim grid = Forms.FrmDigState.DgvDiggingTable
        ' A depth is put in its cell before the cell is entered, so that leaving it keeps the value;
        ' it is left for the row's core length, past the time cells, which open a dialog.
        Dim typeDepth = Sub(column As Integer, row As Integer, text As String)
                            grid(column, row).Value = text
                            grid.CurrentCell = grid(column, row)
                            grid.CurrentCell = grid(7, row)
                        End Sub
        typeDepth(0, 0, "0")
        typeDepth(1, 0, "1")
        typeDepth(0, 1, "1")
        typeDepth(1, 1, "3")
        typeDepth(1, 0, "2")
        Assert.Equal({"2.00", "4.00"}, {grid(6, 0).Value, grid(6, 1).Value})
    End Sub

    ' 孔内水平載荷試験: a typed mantissa gets E+ and 00, a one-digit exponent gets its zero; the
    ' row's date record holds its depth, not its code.
    <Fact>
    Public Sub HorizontalTestGetsExponentFill()
        Dim edit = OpenEdit()
        edit.BtnTest.PerformClick()
        Dim grid = Forms.Fr_test.htest_dgv
        TypeCell(grid, 6, 0, "1.5")
        Assert.Equal({"1.5", "E+", "00"}, {grid(6, 0).Value, grid(7, 0).Value, grid(8, 0).Value})
        TypeCell(grid, 8, 0, "3")
        Assert.Equal("03", grid(8, 0).Value)
        Assert.Empty(Ui.Messages)
        grid(0, 0).Value = "2.00"
        grid(1, 0).Value = "1"
        Forms.Fr_test.Close()
        Assert.Equal("2.00", CType(edit.CDateCsv.ListTest1Csv(0), ClsDateCsv.StrcUpLowDate).LowerDepth)
    End Sub

    ' Reopened 試料採取 and 原位置試験 keep their loaded first row when the first cell is left.
    <Fact>
    Public Sub ReopenedEditorsKeepTheirFirstRow()
        Dim edit = OpenEdit()
        edit.CXml.Samplingdata.Add(New SamplingStructure With {.Upper_Depth = "1.00", .Lower_Depth = "1.45", .TestName = New List(Of String)})
        edit.CXml.HydraulicTestdata.Add(New HydraulicTestStructure With {.Upper_Depth = "5.00"})
        edit.BtnSample.PerformClick()
        Dim sample = Forms.fr_sample.sample_dgv
        sample.CurrentCell = sample(5, 0)
        Assert.Equal("1.00", sample(0, 0).Value)
        Forms.fr_sample.Close()

        edit.BtnTest.PerformClick()
        Dim hydraulic = Forms.Fr_test.hytest_dgv
        Ui.ShowTabOf(hydraulic)
        hydraulic.CurrentCell = hydraulic(1, 1)
        Assert.Equal("5.00", hydraulic(0, 0).Value)
    End Sub

    ' DTD 3.00 classic mode: a row whose code is in no table keeps its name and symbol.
    <Fact>
    Public Sub ClassicRowOfUnknownCodeKeepsItsName()
        Dim edit = OpenEdit()
        Dim codes As New List(Of GansekiCodeStructure) From {New GansekiCodeStructure With {.Rock = "123456789"}}
        edit.CXml.GansekiData.Add(New GansekiStructure With {.Depth = "2.00", .Name = "謎の土", .Kigou = "X",
            .Groups = New List(Of GroupStructure) From {New GroupStructure With {.GroupCode = "1", .Codes = codes}}})
        edit.BtnDoshitu.PerformClick()
        Assert.Equal("謎の土", Forms.Fr_doshitu.ganseki_classic_dgv(1, 0).Value)
        Forms.Fr_doshitu.Close()
        Assert.Equal({"謎の土", "X"}, {edit.CXml.GansekiData(0).Name, edit.CXml.GansekiData(0).Kigou})
    End Sub
End Class

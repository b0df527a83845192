Imports DailyReport

' Each editor opens on the code tables shipped beside the exe and lists their entries.
Public Class CodeTableTests
    <Fact>
    Public Sub DoshituVer300ListsShippedCodes()
        ' OpenEdit gives each test new folders and a report with no saved XML, so the editor
        ' starts from the shipped code tables alone.
        Dim edit = OpenEdit()
        edit.BtnDoshitu.PerformClick()
        Dim f = Forms.Fr_doshitu
        ' Checking Ui.Errors before reading any cell keeps a load failure from showing up as a
        ' confusing cell mismatch.
        Assert.Empty(Ui.Errors)
        ' Grid cells are indexed (column, row), so (0, 0) is the first cell of the first row.
        Assert.Equal("礫 (G)", f.v3_soilcode_dgv(0, 0).Value)
        Assert.Equal("砂岩 (Ss)", f.v3_taiseki_rock_dgv(0, 0).Value)
        Assert.Equal("茶褐色", f.samplecol_dgv(0, 0).Value)
        ' The combo's items are objects, so each one is converted with CStr before it is compared
        ' with the string "9".
        Assert.Contains("9", f.densitycode.Items.Cast(Of Object).Select(Function(x) CStr(x)))
        f.Close()
        ' Closing a child editor must leave FrmEdit on screen.
        Assert.True(edit.Visible)
    End Sub

    <Fact>
    Public Sub DoshituVer210ListsShippedCodes()
        Dim edit = OpenEdit(ver210:=True)
        ' The saved DTD 2.10 XML has to set the version before the click, so that the 2.10 tables
        ' are loaded instead of the 3.00 ones.
        Assert.Equal(DTDVesion.VER210, edit.CXml.DTD)
        edit.BtnDoshitu.PerformClick()
        Dim f = Forms.Fr_doshitu
        ' In the 2.10 tables each entry shows its code ahead of the name and symbol.
        Assert.Equal("1000 礫 (G)", f.dcode1_dgv(0, 0).Value)
        Assert.Equal("200 砂質 (S)", f.dcode2_dgv(0, 2).Value)
        Assert.Equal("10100 盛土 (B)", f.mikoketu_dgv(0, 0).Value)
        Assert.Equal("30100 花崗岩 (Gr)", f.kasei_dgv(0, 0).Value)
        f.Close()
        Assert.True(edit.Visible)
    End Sub

    <Fact>
    Public Sub TestMethodsAndPsListsShipped()
        Dim edit = OpenEdit()
        edit.BtnTest.PerformClick()
        Dim f = Forms.Fr_test
        ' Column 1 of these grids holds the name, so (1, 2) is the name in the third row.
        Assert.Equal("その他", f.htestcode_dgv(1, 2).Value)
        Assert.Equal("ルジオン試験", f.hytestcode_dgv(1, 2).Value)
        Assert.Equal("重錘落下法", f.P1method_dgv(0, 1).Value)
        Assert.Equal("ソレノイド式", f.S2method_dgv(0, 1).Value)
        f.Close()
        Assert.True(edit.Visible)
    End Sub

    <Fact>
    Public Sub SamplingCodesAndTestNamesShipped()
        Dim edit = OpenEdit()
        edit.BtnSample.PerformClick()
        Dim f = Forms.fr_sample
        Assert.Equal("101", f.samplingcode_dgv(0, 0).Value)
        Assert.Equal("その他", f.samplingcode_dgv(1, 5).Value)
        Assert.Contains("999", f.sam3.Items.Cast(Of Object).Select(Function(x) CStr(x)))

        ' fr_testname is given the settings-folder copy of testnamelist.csv, the copy beside the
        ' exe, and an empty list.
        Dim exeDir = Path.GetDirectoryName(GetType(FrmEdit).Assembly.Location)
        Dim names As New fr_testname(Path.Combine(FrmMain.SettingPath, "code", "sample", "testnamelist.csv"),
                                     Path.Combine(exeDir, "code", "sample", "testnamelist.csv"), New List(Of String))
        Assert.Equal("粒度試験", names.TestName_CLB.Items(2))
        f.Close()
        Assert.True(edit.Visible)
    End Sub

    <Fact>
    Public Sub MemoListStartsFromShippedDefault()
        OpenSoilPhraseList()
        Assert.Empty(Ui.Errors)
        Assert.Equal("含水中位。", Forms.Fr_refer.DgvRefer(0, 0).Value)
        ' The file exists after the list opens, so opening the list writes a user copy under
        ' SettingPath.
        Assert.True(File.Exists(Path.Combine(FrmMain.SettingPath, "code", "doshitu", "MemoUser.csv")))
    End Sub
End Class

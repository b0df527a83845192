Imports DailyReport

' Rules of the editors that once gave a wrong result on good input.
Public Class SlipTests
    <Fact>
    Public Sub DoshituClosesWithDensityDepths()
        ' Two density depths are typed directly into relative_dgv, and closing the editor must
        ' store them in order without raising an error.
        Dim edit = OpenEdit()
        edit.BtnDoshitu.PerformClick()
        Dim f = Forms.Fr_doshitu
        f.relative_dgv(0, 0).Value = "1.00"
        f.relative_dgv(0, 1).Value = "2.00"
        f.Close()
        Assert.Empty(Ui.Errors)
        Assert.True(edit.Visible)
        Assert.Equal("2.00", edit.CXml.Densitydata(1).Depth)
    End Sub

    <Fact>
    Public Sub UserRockCodeSurvivesTwoSaves()
        Dim edit = OpenEdit()
        Dim file = Path.Combine(FrmMain.SettingPath, "code", "doshitu", "ver300", "user_rock.csv")
        edit.BtnDoshitu.PerformClick()
        ' The handler is registered before the click that opens fr_addusercode, so it can fill the
        ' dialog and press OK when the dialog appears.
        Ui.OnForm(Of fr_addusercode)(Sub(d)
                                         d.Name_TB.Text = "蛇紋岩"
                                         d.Symbol_TB.Text = "Sp"
                                         d.Code_TB.Text = "203040000"
                                         d.OK_Btn.PerformClick()
                                     End Sub)
        ' The button's tab is brought forward first, because PerformClick does nothing on a
        ' control that cannot be selected.
        Ui.ShowTabOf(Forms.Fr_doshitu.UseRockCodeAdd_Btn)
        Forms.Fr_doshitu.UseRockCodeAdd_Btn.PerformClick()
        Forms.Fr_doshitu.Close()
        ' Closing and reopening the editor saves twice; the code must still appear in the grid
        ' after the reload.
        edit.BtnDoshitu.PerformClick()
        Assert.Equal("蛇紋岩 (Sp)", Forms.Fr_doshitu.UserCode_Rock_DGV(0, 0).Value)
        Forms.Fr_doshitu.Close()
        Assert.True(edit.Visible)
        ' The file is read as Shift_JIS and must hold exactly one line, so a second copy written
        ' by the second save fails the assertion.
        Assert.Equal({"蛇紋岩,Sp,203040000"}, IO.File.ReadAllLines(file, Text.Encoding.GetEncoding("Shift_JIS")))
    End Sub

    <Fact>
    Public Sub PhraseListsDoNotMix()
        Dim f = OpenSoilPhraseList()
        ' Switching from 岩盤 to 土質 and back to 岩盤 must leave only the rock phrases in Fr_refer,
        ' with none carried over from the soil list.
        f.BtnGanbanMemo.PerformClick()
        f.BtnDoshituMemo.PerformClick()
        f.BtnGanbanMemo.PerformClick()
        Dim refer = Forms.Fr_refer
        ' The new row and any empty cells are dropped, leaving only the phrases.
        Dim shown = refer.DgvRefer.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).Where(Function(v) Not String.IsNullOrEmpty(v)).ToList()
        Assert.Equal({"亀裂多い。", "硬質。", "風化が進んでいる。", "コアは棒状で採取される。"}, shown)
        refer.Close()
        ' Closing the list writes the shown phrases, in the same order, to the rock user file.
        Assert.Equal(shown, IO.File.ReadAllLines(Path.Combine(FrmMain.SettingPath, "code", "doshitu", "MemoGanbanUser.csv"), Text.Encoding.GetEncoding("Shift_JIS")))
    End Sub

    ' 削除 on the phrase list's new row deletes nothing.
    <Fact>
    Public Sub PhraseDeleteOnTheNewRowKeepsTheList()
        OpenSoilPhraseList()
        Dim refer = Forms.Fr_refer
        Dim rows = refer.DgvRefer.RowCount
        ' NewRowIndex is the uncommitted add row, which has no phrase to delete.
        refer.DgvRefer.CurrentCell = refer.DgvRefer(0, refer.DgvRefer.NewRowIndex)
        refer.BtnDelete.PerformClick()
        Assert.Equal(rows, refer.DgvRefer.RowCount)
    End Sub

    <Fact>
    Public Sub DigStateKeepsSamples()
        Dim edit = OpenEdit()
        ' The sample is added to CXml before 掘進状況 opens; Single also fails if that editor's save
        ' adds a second copy.
        edit.CXml.Samplingdata.Add(New SamplingStructure With {.Upper_Depth = "1.00", .Lower_Depth = "1.80", .Code = "101"})
        edit.BtnDigState.PerformClick()
        Forms.FrmDigState.Close()
        Assert.True(edit.Visible)
        Assert.Equal("1.80", edit.CXml.Samplingdata.Single().Lower_Depth)
    End Sub

    ' 全項目クリア empties the rows; 初期状態に戻す leaves only what was saved.
    <Fact>
    Public Sub ClearAndReturnEmptyEditedRows()
        Dim edit = OpenEdit()
        edit.BtnTest.PerformClick()
        Forms.Fr_test.htest_dgv(0, 0).Value = "1.00"
        ' The OK answer is queued before the menu click, because the menu asks for confirmation
        ' first.
        Ui.Answer(DialogResult.OK)
        Forms.Fr_test.clear_menu.PerformClick()
        Assert.Equal("", CStr(Forms.Fr_test.htest_dgv(0, 0).Value))
        Forms.Fr_test.Close()

        edit.BtnSample.PerformClick()
        Forms.fr_sample.sample_dgv(0, 0).Value = "1.00"
        Ui.Answer(DialogResult.OK)
        Forms.fr_sample.clear_menu.PerformClick()
        Assert.Equal("", CStr(Forms.fr_sample.sample_dgv(0, 0).Value))
        Forms.fr_sample.Close()

        edit.BtnNdata.PerformClick()
        Forms.fr_Ndata.Ndata_dgvex(0, 0).Value = "1.00"
        Ui.Answer(DialogResult.OK)
        ' Nothing was saved, so going back to the initial state leaves the typed cell empty.
        Forms.fr_Ndata.return_menu.PerformClick()
        Assert.Equal("", CStr(Forms.fr_Ndata.Ndata_dgvex(0, 0).Value))
        Assert.Empty(Ui.Errors)
    End Sub

    <Fact>
    Public Sub ClearedDirectionIsNotKept()
        Dim edit = OpenEdit()
        ' Direction is set on CCsv before the header editor opens, so only btnClear can empty it.
        edit.CCsv.Direction = "垂直"
        edit.BtnEditHeader.PerformClick()
        Forms.frmEditHeader.btnClear.PerformClick()
        Forms.frmEditHeader.Close()
        Assert.True(edit.Visible)
        Assert.Equal("", edit.CCsv.Direction)
    End Sub

    ' 標題情報 adds the day's earthwork after an entry whose day is no date.
    <Fact>
    Public Sub HeaderSaveAddsTheDaysEarthwork()
        Dim edit = OpenEdit()
        ' The existing entry's Day is empty, so it matches no day and the editing day has to be
        ' appended as a new entry.
        edit.CXml.Earthworkdata.Add(New EarthworkStructure With {.Day = ""})
        edit.BtnEditHeader.PerformClick()
        Forms.frmEditHeader.txtBoredTotal.Text = "3.00"
        Forms.frmEditHeader.Close()
        ' The new entry is added after the old one, with the editing day written as year-month-day
        ' joined by hyphens.
        Assert.Equal({"", "2026-12-01"}, edit.CXml.Earthworkdata.Select(Function(w) w.Day))
        Assert.Equal("3.00", edit.CXml.Earthworkdata(1).Depth)
    End Sub

    <Fact>
    Public Sub EditOpensTheChosenDate()
        Ui.NewFolders()
        Dim boring = Path.Combine(FrmMain.DataPath, "S1", "B-1")
        Directory.CreateDirectory(boring)
        ' memo.csv sits beside the two dated files and is not a dated file.
        For Each name In {"20261130.csv", "20261201.csv", "memo.csv"}
            IO.File.WriteAllText(Path.Combine(boring, name), "")
        Next
        My.MySettings.Default.SelectedTestName = "S1"
        FrmMain.FlgSelect = 1
        Dim sel = Forms.frmSelect
        sel.Show()
        ' The later of the two dated files is selected when the list opens.
        Assert.Equal("2026年12月01日", sel.lbxDate.SelectedItem)
        sel.btnReport.PerformClick()
        Assert.Equal(Path.Combine(boring, "20261201.csv"), FrmMain.SelectedCsvPath)
    End Sub
End Class

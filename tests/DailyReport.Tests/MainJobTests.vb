Imports DailyReport

Public Class MainJobTests
    Private ReadOnly Forms As My.MyProject.MyForms = My.MyProject.Forms

    ''' <summary>日報作成: survey 調査A and boring B-1 added through frmSelect, 新規作成 for 2026-12-01.</summary>
    Private Function CreateReport() As FrmEdit
        ' CreateReport follows the user's path: 日報作成 hides FrmMain and opens frmSelect. There a
        ' survey is added, then a boring and its date, before 日報 opens FrmEdit.
        Ui.NewFolders()
        Dim main = Forms.FrmMain
        main.Show()
        main.BtnCreate.PerformClick()
        Assert.False(main.Visible)

        ' Button1 opens frmSelectTest. Its OK stores the new survey's index and name and closes
        ' the form, and its FormClosing shows frmSelect again.
        Forms.frmSelect.Button1.PerformClick()
        Ui.OnInputBox("調査A")
        Forms.frmSelectTest.btnAddTest.PerformClick()
        Forms.frmSelectTest.btnOK.PerformClick()
        Assert.Equal("調査A", Forms.frmSelect.txtTestName.Text)

        Ui.OnInputBox("B-1")
        Forms.frmSelect.btnAddBoring.PerformClick()
        Ui.OnForm(Of FrmSelectDate)(Sub(d)
                                        ' FrmSelectDate's OK stores the picked value without its
                                        ' time part in DatDtpVal and closes with OK.
                                        d.DtpDate.Value = New Date(2026, 12, 1)
                                        d.BtnOK.PerformClick()
                                    End Sub)
        Forms.frmSelect.btnReport.PerformClick()
        Ui.Pump()
        Return Forms.FrmEdit
    End Function

    ' 日報作成: FrmEdit's 保存; then 日報編集 reopens it.
    <Fact>
    Public Sub CreateSaveAndReopenReport()
        Dim edit = CreateReport()
        Dim main = Forms.FrmMain
        ' TxtDate uses FrmSelectDate's yyyy年MM月dd日 form, and the CSV below is named with yyyyMMdd
        ' of the same day.
        Assert.Equal("2026年12月01日", edit.TxtDate.Text)
        edit.BtnSave.PerformClick()
        Assert.Contains("データを保存しました。", Ui.Messages)

        Dim boring = Path.Combine(FrmMain.DataPath, "調査A", "B-1")
        ' One 保存 writes the day's CSV, the boring XML in both its 0300 and 0400 DTD forms, and one
        ' CSV per kind under DateCsv.
        Assert.True(File.Exists(Path.Combine(boring, "20261201.csv")))
        Assert.Contains("作業前孔内水位　泥水／清水,", File.ReadAllText(Path.Combine(boring, "20261201.csv"), Text.Encoding.GetEncoding("Shift_JIS")))
        Assert.Contains("BED0300.DTD", File.ReadAllText(Path.Combine(boring, "Report", "B-1.xml")))
        Assert.Contains("BED0400.DTD", File.ReadAllText(Path.Combine(boring, "Report", "B-1_v4.xml")))
        For Each name In {"SPT", "sample", "test1", "test2", "test3p", "test3s", "test4", "ObserveDigStatus", "DigStatus"}
            Assert.True(File.Exists(Path.Combine(boring, "DateCsv", name & ".csv")), name)
        Next

        Ui.Answer(DialogResult.No)
        edit.BtnClose.PerformClick()
        ' After FrmEdit closes, FrmMain must be shown again.
        Assert.True(main.Visible)

        ' 日報編集 restores the saved survey and lists the saved date.
        main.BtnEdit.PerformClick()
        ' The survey name is expected to come back from My.Settings.SelectedTestName, which
        ' frmSelectTest's OK saved.
        Assert.Equal("調査A", Forms.frmSelect.txtTestName.Text)
        Assert.Equal("2026年12月01日", Forms.frmSelect.lbxDate.SelectedItem)
        Forms.frmSelect.btnReport.PerformClick()
        Ui.Pump()
        Assert.Equal("B-1", Forms.FrmEdit.TxtBoringName.Text)
        ' SelectedCsvPath must point at the CSV saved above, so the reopened editor edits that
        ' same day.
        Assert.Equal(Path.Combine(boring, "20261201.csv"), FrmMain.SelectedCsvPath)
    End Sub

    ' エクセル日報作成 right after ボーリング名追加 makes the boring's workbook.
    <Fact>
    Public Sub AddedBoringGetsItsExcelReport()
        Dim edit = CreateReport()
        WithExcelMake(Sub()
            Ui.Answer(DialogResult.OK)
            edit.BtnCreateExcel.PerformClick()
            Forms.FrmSelectFormat.BtnMakeExcel.PerformClick()
        End Sub)
        Assert.Empty(Ui.Errors)
        ' The boring had only just been added, yet its workbook must appear under Report as
        ' B-1_20261201.xls.
        Assert.True(File.Exists(Path.Combine(FrmMain.DataPath, "調査A", "B-1", "Report", "B-1_20261201.xls")))
    End Sub

    ' ボーリング名変更 takes the boring's XML along, so 日報編集 shows its header values.
    <Fact>
    Public Sub RenamedBoringKeepsItsHeader()
        Dim edit = CreateReport()
        ' Koujimei is set only in memory, so it can reach the reopened editor only if closing with
        ' the Yes answer saves the XML.
        edit.CXml.SurveyBaseData.Koujimei = "工事A"
        Ui.Answer(DialogResult.Yes)
        edit.BtnClose.PerformClick()

        Forms.FrmMain.BtnEdit.PerformClick()
        Ui.OnInputBox("B-1改")
        Forms.frmSelect.btnEditBoring.PerformClick()
        Assert.Equal("B-1改", Forms.frmSelect.lbxDirBoring.SelectedItem)
        Forms.frmSelect.btnReport.PerformClick()
        Ui.Pump()
        Assert.Equal("工事A", Forms.FrmEdit.CXml.SurveyBaseData.Koujimei)
        ' The 0400 XML is expected under the new boring's folder and name.
        Assert.True(File.Exists(Path.Combine(FrmMain.DataPath, "調査A", "B-1改", "Report", "B-1改_v4.xml")))
    End Sub
End Class

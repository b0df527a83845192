Imports DailyReport

Public Class MainJobTests
    Private ReadOnly Forms As My.MyProject.MyForms = My.MyProject.Forms

    ' 日報作成: survey and boring added, a date chosen, FrmEdit's 保存; then 日報編集 reopens it.
    <Fact>
    Public Sub CreateSaveAndReopenReport()
        Ui.NewFolders()
        Dim main = Forms.FrmMain
        main.Show()
        main.BtnCreate.PerformClick()
        Assert.False(main.Visible)

        Forms.frmSelect.Button1.PerformClick()
        Ui.OnInputBox("調査A")
        Forms.frmSelectTest.btnAddTest.PerformClick()
        Forms.frmSelectTest.btnOK.PerformClick()
        Assert.Equal("調査A", Forms.frmSelect.txtTestName.Text)

        Ui.OnInputBox("B-1")
        Forms.frmSelect.btnAddBoring.PerformClick()
        Ui.OnForm(Of FrmSelectDate)(Sub(d)
                                        d.DtpDate.Value = New Date(2026, 12, 1)
                                        d.BtnOK.PerformClick()
                                    End Sub)
        Forms.frmSelect.btnReport.PerformClick()
        Ui.Pump()

        Dim edit = Forms.FrmEdit
        Assert.Equal("2026年12月01日", edit.TxtDate.Text)
        edit.BtnSave.PerformClick()
        Assert.Contains("データを保存しました。", Ui.Messages)

        Dim boring = Path.Combine(FrmMain.DataPath, "調査A", "B-1")
        Assert.True(File.Exists(Path.Combine(boring, "20261201.csv")))
        Assert.Contains("BED0300.DTD", File.ReadAllText(Path.Combine(boring, "Report", "B-1.xml")))
        Assert.Contains("BED0400.DTD", File.ReadAllText(Path.Combine(boring, "Report", "B-1_v4.xml")))
        For Each name In {"SPT", "sample", "test1", "test2", "test3p", "test3s", "test4", "ObserveDigStatus", "DigStatus"}
            Assert.True(File.Exists(Path.Combine(boring, "DateCsv", name & ".csv")), name)
        Next

        Ui.Answer(DialogResult.No)
        edit.BtnClose.PerformClick()
        Assert.True(main.Visible)

        ' 日報編集 restores the saved survey and lists the saved date.
        main.BtnEdit.PerformClick()
        Assert.Equal("調査A", Forms.frmSelect.txtTestName.Text)
        Assert.Equal("2026年12月01日", Forms.frmSelect.lbxDate.SelectedItem)
        Forms.frmSelect.btnReport.PerformClick()
        Ui.Pump()
        Assert.Equal("B-1", Forms.FrmEdit.TxtBoringName.Text)
        Assert.Equal(Path.Combine(boring, "20261201.csv"), FrmMain.SelectedCsvPath)
    End Sub
End Class

Imports DailyReport

''' <summary>Opens FrmEdit on a new report of survey S1, boring B-1, 2026-12-01.</summary>
Friend Module Editors
    Public ReadOnly Property Forms As My.MyProject.MyForms
        Get
            Return My.MyProject.Forms
        End Get
    End Property

    Public Function BoringFolder() As String
        Return Path.Combine(FrmMain.DataPath, "S1", "B-1")
    End Function

    ''' <param name="ver210">a saved Report\B-1.xml of DTD 2.10 is loaded</param>
    Public Function OpenEdit(Optional ver210 As Boolean = False) As FrmEdit
        Ui.NewFolders()
        Dim boring = BoringFolder()
        Directory.CreateDirectory(Path.Combine(boring, "Report"))
        If ver210 Then
            Dim xml As New BoringXMLClass("", "") With {.DTD = DTDVesion.VER210}
            Assert.True(xml.Save(Path.Combine(boring, "Report", "B-1.xml"), ""))
        End If
        FrmMain.FlgSelect = 0
        FrmMain.SelectedTestName = "S1"
        FrmMain.SelectedBoringName = "B-1"
        FrmMain.SelectedFolderPath = boring
        FrmMain.SelectedCsvPath = Path.Combine(boring, "20261201.csv")
        FrmMain.DatReportEditing = New Date(2026, 12, 1)
        Forms.FrmEdit.Show()
        Return Forms.FrmEdit
    End Function

    ''' <summary>Opens 土質区分・観察記事 on a new report, and from its first memo cell the phrase list
    ''' 観察記事(土質) (Fr_refer).</summary>
    Public Function OpenSoilPhraseList() As Fr_doshitu
        OpenEdit().BtnDoshitu.PerformClick()
        Dim f = Forms.Fr_doshitu
        f.TabControl1.SelectedTab = DirectCast(f.memo_dgv.Parent, TabPage)
        f.memo_dgv.CurrentCell = f.memo_dgv(4, 0)
        f.BtnDoshituMemo.PerformClick()
        Ui.Pump()
        Return f
    End Function

    ''' <summary>Runs the action with the 標準書式 template in DataPath, and its .set file and
    ''' ExcelMake.exe beside the running exe, where FrmSelectFormat looks for them.</summary>
    Public Sub WithExcelMake(act As Action)
        Dim exeDir = Path.GetDirectoryName(GetType(FrmEdit).Assembly.Location)
        File.Copy(Path.Combine(exeDir, "Data", "標準書式.xls"), Path.Combine(FrmMain.DataPath, "標準書式.xls"))
        Dim placed As New List(Of String)
        For Each name In {"標準書式.set", "ExcelMake.exe"}
            Dim target = Path.Combine(Application.StartupPath, name)
            If Not File.Exists(target) Then
                File.Copy(Path.Combine(exeDir, name), target)
                placed.Add(target)
            End If
        Next
        Environment.SetEnvironmentVariable("MONO_PATH", exeDir)
        Try
            act()
        Finally
            For Each file In placed
                IO.File.Delete(file)
            Next
        End Try
    End Sub
End Module

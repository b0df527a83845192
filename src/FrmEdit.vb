' Provides the daily-report editing window for one selected boring, loading its header CSV, survey
' XML and per-test date CSVs and saving them back together. On load, SetPaths derives every file
' location from the folder and boring chosen in FrmMain, and only then are the files read, so
' paths must be set before any read. The navigation buttons hide this form while a sub-form is
' open, and VisibleChanged refreshes the name boxes when it reappears. SaveFiles writes the header
' CSV, both XML versions and all date CSVs, and is reached from the Save button, from the close
' prompt and before Excel creation.
Namespace DailyReport
Public Class FrmEdit
    Private _CCsv As ClsHeaderCsv

    Private _CXml As BoringXMLClass

    Private _CDateCsv As ClsDateCsv

    ''' <summary>
    ''' Set by SetPaths to the Report subfolder plus the boring name with an .xml extension, and
    ''' reused by SaveFiles to build the _v4 file name beside it.
    ''' </summary>
    Private _xmlPath As String

    ''' <summary>
    ''' DateCsv subfolder of the selected folder; it is not created on load, only when saving.
    ''' </summary>
    Private _dateCsvDirectory As String

    Public Property CCsv() As ClsHeaderCsv
        Get
            Return _CCsv
        End Get
        Set(value As ClsHeaderCsv)
            _CCsv = value
        End Set
    End Property

    Public Property CXml() As BoringXMLClass
        Get
            Return _CXml
        End Get
        Set(value As BoringXMLClass)
            _CXml = value
        End Set
    End Property

    Public Property CDateCsv() As ClsDateCsv
        Get
            Return _CDateCsv
        End Get
        Set(value As ClsDateCsv)
            _CDateCsv = value
        End Set
    End Property

    ''' <summary>
    ''' Each navigation button follows the same pattern: show another form and hide this one rather
    ''' than close it, so the loaded objects and the FormClosing prompt stay intact until the user
    ''' returns.
    ''' </summary>
    Private Sub BtnEditHeader_Click(sender As Object, e As EventArgs) Handles BtnEditHeader.Click
        frmEditHeader.Show()
        Me.Visible = False
    End Sub

    Private Sub BtnDoshitu_Click(sender As Object, e As EventArgs) Handles BtnDoshitu.Click
        Fr_doshitu.Show()
        Me.Visible = False
    End Sub

    Private Sub BtnTest_Click(sender As Object, e As EventArgs) Handles BtnTest.Click
        Fr_test.Show()
        Me.Visible = False
    End Sub

    Private Sub BtnSample_Click(sender As Object, e As EventArgs) Handles BtnSample.Click
        fr_sample.Show()
        Me.Visible = False
    End Sub

    Private Sub BtnNdata_Click(sender As Object, e As EventArgs) Handles BtnNdata.Click
        fr_Ndata.Show()
        Me.Visible = False
    End Sub


    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        SaveFiles()
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    Private Sub FrmEdit_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Both objects are created before SetPaths, which assigns their path properties.
        CCsv = New ClsHeaderCsv()

        CDateCsv = New ClsDateCsv()
        '暫定
        CXml = New BoringXMLClass("", "") With {.DTD = DTDVesion.VER300}

        SetPaths()

        ' With FlgSelect 1 the existing header CSV is read; with 0 the header is instead seeded
        ' later by GetLatestCsvData.
        If FrmMain.FlgSelect = 1 Then
            CCsv.ReadCSV()
        End If

        If System.IO.File.Exists(_xmlPath) = True Then
            CXml.LoadXml(_xmlPath)
        Else
            CXml.SurveyBaseData.Tyousamei = FrmMain.SelectedTestName
            CXml.SurveyBaseData.BoringName = FrmMain.SelectedBoringName
        End If

        ReadDateCsv()

        ' Runs after the XML and date CSVs are loaded and touches only CCsv, so the header values
        ' it sets are the ones later written by SaveFiles.
        If FrmMain.FlgSelect = 0 Then
            GetLatestCsvData()
        End If

        TxtTestName.Text = CXml.SurveyBaseData.Tyousamei
        TxtBoringName.Text = CXml.SurveyBaseData.BoringName
        TxtDate.Text = FrmMain.DatReportEditing.ToString("yyyy年MM月dd日")
        My.Settings.SelectedTestName = FrmMain.SelectedTestName
    End Sub

    Private Sub GetLatestCsvData()
        ' Picks the CSV with the greatest file name under the default string ordering, e.g. of
        ' "a1.csv" and "a2.csv" it reads "a2.csv"; an empty folder leaves CCsv unchanged.
        Dim files = System.IO.Directory.GetFiles(FrmMain.SelectedFolderPath, "*.csv")
        If files.Any() Then
            Dim strLastFileName = files.OrderBy(Function(x) System.IO.Path.GetFileNameWithoutExtension(x)).Last()
            Using sr As New System.IO.StreamReader(strLastFileName, System.Text.Encoding.GetEncoding("Shift_JIS"))
                While Not sr.EndOfStream
                    Dim line As String = sr.ReadLine()

                    ' Lines without a comma are skipped, which also guarantees strData(1) exists
                    ' below.
                    If line.Contains(",") Then
                        Dim strData As String() = Split(line, ",")

                        Dim strName As String = strData(0)
                        ' Only the first two fields are used, so a value containing a comma is cut
                        ' at it; unknown labels are ignored and a repeated label keeps its last
                        ' value.
                        Select Case strName
                            Case "助手"
                                CCsv.Assistant = strData(1)

                            Case "予定深度"
                                CCsv.DepthPlan = strData(1)

                            Case "ケーシング径"
                                CCsv.CasDiam = strData(1)

                            Case "孔径"
                                CCsv.HoleDiam = strData(1)

                            Case "自然水位"
                                CCsv.WaterLevelNat = strData(1)

                            Case "自然水位測定時掘進長"
                                CCsv.DepthWlNat = strData(1)

                            Case "自然水位測定時ケーシング深度"
                                CCsv.CasWlNat = strData(1)

                            Case "試料採取"
                                CCsv.Sample = strData(1)

                            Case "掘進方向"
                                CCsv.Direction = strData(1)

                            Case "傾斜角度"
                                CCsv.InclinationAngle = strData(1)

                            Case "足場仮設作業"
                                CCsv.Scaffold = strData(1)

                            Case "モノレール仮設作業 累計"
                                CCsv.MonorailTotal = strData(1)

                            Case "ケーシング 直径1"
                                CCsv.CasingDiameter1 = strData(1)

                            Case "ケーシング 直径2"
                                CCsv.CasingDiameter2 = strData(1)

                            Case "ケーシング 直径3"
                                CCsv.CasingDiameter3 = strData(1)

                            Case "ケーシング 開始深度1"
                                CCsv.CasingStart1 = strData(1)

                            Case "ケーシング 開始深度2"
                                CCsv.CasingStart2 = strData(1)

                            Case "ケーシング 開始深度3"
                                CCsv.CasingStart3 = strData(1)

                            Case "ケーシング 終了深度1"
                                CCsv.CasingEnd1 = strData(1)

                            Case "ケーシング 終了深度2"
                                CCsv.CasingEnd2 = strData(1)

                            Case "ケーシング 終了深度3"
                                CCsv.CasingEnd3 = strData(1)

                            Case "変更月日"
                                CCsv.DepthAlterDay = strData(1)

                            Case "変更深度"
                                CCsv.DepthAlter = strData(1)

                            Case "コンプレッサー"
                                CCsv.Compressor = strData(1)

                        End Select
                    End If
                End While

            End Using
        End If

    End Sub

    ''' <summary>
    ''' Creates the Report folder when missing so the XML can be saved there later, and gives
    ''' CDateCsv one fixed file name per test kind inside the DateCsv folder.
    ''' </summary>
    Private Sub SetPaths()

        CCsv.CsvPath = FrmMain.SelectedCsvPath

        'フォルダのアドレスを変数に入れる
        Dim strReportFolderPath As String = System.IO.Path.Combine(FrmMain.SelectedFolderPath, "Report")

        If Not System.IO.Directory.Exists(strReportFolderPath) Then
            ' フォルダが存在しない場合は新規作成 
            System.IO.Directory.CreateDirectory(strReportFolderPath)
        End If

        _xmlPath = System.IO.Path.Combine(strReportFolderPath, $"{FrmMain.SelectedBoringName}.xml")

        _dateCsvDirectory = System.IO.Path.Combine(FrmMain.SelectedFolderPath, "DateCsv")

        CDateCsv.NCsvPath = System.IO.Path.Combine(_dateCsvDirectory, "SPT.csv")
        CDateCsv.SampleCsvPath = System.IO.Path.Combine(_dateCsvDirectory, "sample.csv")
        CDateCsv.Test1CsvPath = System.IO.Path.Combine(_dateCsvDirectory, "test1.csv")
        CDateCsv.Test2CsvPath = System.IO.Path.Combine(_dateCsvDirectory, "test2.csv")
        CDateCsv.Test3pCsvPath = System.IO.Path.Combine(_dateCsvDirectory, "test3p.csv")
        CDateCsv.Test3sCsvPath = System.IO.Path.Combine(_dateCsvDirectory, "test3s.csv")
        CDateCsv.Test4CsvPath = System.IO.Path.Combine(_dateCsvDirectory, "test4.csv")

        CDateCsv.PathObserveDigStatus = System.IO.Path.Combine(_dateCsvDirectory, "ObserveDigStatus.csv")
        CDateCsv.PathDigStatus = System.IO.Path.Combine(_dateCsvDirectory, "DigStatus.csv")
    End Sub

    ''' <summary>
    ''' Each Read call uses the path SetPaths assigned, so this must run after SetPaths.
    ''' </summary>
    Private Sub ReadDateCsv()

        'CSVの読み込みを行う
        CDateCsv.ReadNCsv()
        CDateCsv.ReadSampleCsv()
        CDateCsv.ReadTest1Csv()
        CDateCsv.ReadTest2Csv()
        CDateCsv.ReadTest3pCsv()
        CDateCsv.ReadTest3sCsv()
        CDateCsv.ReadTest4Csv()
        CDateCsv.ReadObserveDigStatus()
        CDateCsv.ReadDigStatus()

    End Sub

    ''' <summary>
    ''' Also raised by BtnClose; Yes saves and returns to the main form, No returns without saving,
    ''' and Cancel or dismissing the box keeps this form open.
    ''' </summary>
    Private Sub FrmEdit_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim vbans As DialogResult = MessageBox.Show("変更を保存しますか？", "日報編集画面", MessageBoxButtons.YesNoCancel)

        If vbans = DialogResult.Yes Then
            SaveFiles()
            FrmMain.Visible = True
        ElseIf vbans = DialogResult.No Then
            FrmMain.Visible = True
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub SaveFiles()
        ' The header CSV is written before and independently of the XML result.
        CCsv.WriteCSV()
        Dim errormess As String = ""
        ' errormess is shared by both XML saves, so the message shown at the end comes from
        ' whichever save failed.
        Dim saved As Boolean = CXml.Save(_xmlPath, errormess)

        ' For a path like Report\B-1.xml this yields Report\B-1_v4.xml in the same folder.
        Dim strXml4Path As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(_xmlPath), $"{System.IO.Path.GetFileNameWithoutExtension(_xmlPath)}_v4.xml")
        Dim cBoringXmlClassV4 As New BoringXmlClassV4(CXml)

        ' The version 4 file, built from CXml, is written only if the first XML save succeeded.
        If saved Then saved = cBoringXmlClassV4.Save(strXml4Path, errormess)

        If Not System.IO.Directory.Exists(_dateCsvDirectory) Then
            System.IO.Directory.CreateDirectory(_dateCsvDirectory)
        End If

        ' The date CSVs are written whether or not the XML saves succeeded.
        CDateCsv.WriteNCsv()
        CDateCsv.WriteSampleCsv()
        CDateCsv.WriteTest1Csv()
        CDateCsv.WriteTest2Csv()
        CDateCsv.WriteTest3pCsv()
        CDateCsv.WriteTest3sCsv()
        CDateCsv.WriteTest4Csv()
        CDateCsv.WriteObserveDigStatus()
        CDateCsv.WriteDigStatus()

        ' The success text appears only when both XML saves returned True; otherwise the collected
        ' error message is shown.
        MessageBox.Show(If(saved, "データを保存しました。", errormess), "日報編集画面", MessageBoxButtons.OK)
    End Sub


    Private Sub FrmEdit_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Sub-forms hide this form rather than close it, so the names are re-read from CXml each
        ' time it is shown again.
        If Me.Visible = True Then
            TxtTestName.Text = CXml.SurveyBaseData.Tyousamei
            TxtBoringName.Text = CXml.SurveyBaseData.BoringName
        End If

    End Sub

    Private Sub BtnCreateExcel_Click(sender As Object, e As EventArgs) Handles BtnCreateExcel.Click

        ' Creation requires at least one .xls format file in the data folder; with the standard
        ' GetFiles pattern rules this also matches .xlsx names.
        If System.IO.Directory.GetFiles(FrmMain.DataPath, "*.xls").Any Then
            ' Any answer other than Cancel, including OK, saves before moving on, so the format
            ' form works from the files just written.
            If MessageBox.Show($"エクセル日報を作成するにはデータを保存する必要があります。{vbCrLf}{vbCrLf}データを保存しますか？",
                                "エクセル日報作成", MessageBoxButtons.OKCancel) <> DialogResult.Cancel Then
                SaveFiles()

                FrmSelectFormat.Show()
                Me.Visible = False
            End If
        Else
            MessageBox.Show("エクセル日報の作成に必要な書式設定ファイルが存在しません。", "エクセル日報作成", MessageBoxButtons.OK)
        End If

    End Sub

    Private Sub BtnWorkProcessOpinion_Click(sender As Object, e As EventArgs) Handles BtnWorkProcessOpinion.Click
        FrmWorkProcessOpinion.Show()
        Me.Visible = False
    End Sub

    Private Sub BtnDigState_Click(sender As Object, e As EventArgs) Handles BtnDigState.Click
        FrmDigState.Show()
        Me.Visible = False
    End Sub
End Class
End Namespace

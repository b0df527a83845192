' Lists the .xls templates in the data folder. When the user presses the make button, it fills an
' OutFile object from the edit form's CSV and XML data. It then writes that object to a .out file
' using the template's .set file from the application folder. Finally it runs ExcelMake.exe behind
' a modal progress dialog, passing the template, the target workbook and the .out file. Closing
' this form, by any route, makes the edit form visible again.
Imports System.Windows.Forms
Imports System.IO

Namespace DailyReport
Public Class FrmSelectFormat
	
	''' <summary>
	''' A new instance is created on each make-button press, so SetOutFileData must run before Write
	''' to fill it.
	''' </summary>
	Private _outFile As OutFile
	
	Private Sub SelectFormat_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
		'データフォルダ(例:C:\Data)に入っている *.xls を一覧表示
		Dim files() As String = IO.Directory.GetFiles(FrmMain.DataPath, "*.xls")
		' GetFiles with a three-letter extension pattern also returns longer extensions such as
		' .xlsx, so the exact, case-insensitive check keeps only true .xls files.
		For Each file As String In files
			If String.Equals(Path.GetExtension(file), ".xls", StringComparison.OrdinalIgnoreCase) Then
				Me.lbxFormat.Items.Add(Path.GetFileNameWithoutExtension(file))
			End If
		Next
		' Preselecting the first entry keeps SelectedItem non-null for the file names built in the
		' make handler.
		If Me.lbxFormat.Items.Count > 0 Then
			Me.lbxFormat.SelectedIndex = 0
		End If
	End Sub
	
	Private Sub BtnMakeExcel_Click(sender As System.Object, e As System.EventArgs) Handles BtnMakeExcel.Click
		Dim csvFolder As String = Path.Combine(FrmMain.SelectedFolderPath, "ReportCsv")
		If IO.Directory.Exists(csvFolder) = False Then
			IO.Directory.CreateDirectory(csvFolder)
		End If
		' With no templates listed, pressing the button only ensures the ReportCsv folder exists
		' and does nothing else.
		If Me.lbxFormat.Items.Count > 0 Then
			_outFile = New OutFile
			SetOutFileData()
			Me.Cursor = Cursors.WaitCursor
			' The form stays disabled with a wait cursor until the progress dialog closes, which
			' blocks a second press mid-run.
			Me.Enabled = False
			' The template name and the CSV base name are joined with no separator: template
			' "Daily" and CSV "B1.csv" give "DailyB1.out" in ReportCsv.
			Dim outFileName As String = String.Format("{0}{1}.out", Me.lbxFormat.SelectedItem, Path.GetFileNameWithoutExtension(FrmMain.SelectedCsvPath))
			Dim outFilePath As String = Path.Combine(csvFolder, outFileName)
			Dim setFilePath As String = Path.Combine(Application.StartupPath, String.Format("{0}.set", Me.lbxFormat.SelectedItem))
			Dim alData As IEnumerable(Of String) = _outFile.ReadSettingFile(setFilePath)
			_outFile.Write(outFilePath, alData)
			' Boring name "No1" and CSV "B1.csv" give "No1_B1.xls", placed in the Report subfolder
			' of the selected folder.
			Dim excelFileName As String = String.Format("{0}_{1}.xls", FrmMain.SelectedBoringName, Path.GetFileNameWithoutExtension(FrmMain.SelectedCsvPath))
			Dim excelFilePath As String = Path.Combine(FrmMain.SelectedFolderPath, "Report", excelFileName)
			Dim sourceFilePath As String = Path.Combine(FrmMain.DataPath, String.Format("{0}.xls", Me.lbxFormat.SelectedItem))
			
			' The argument is a literal "0" followed by the template, workbook and .out paths, all
			' joined by "/".
			Dim para As String = String.Format("0/{0}/{1}/{2}", sourceFilePath, excelFilePath, outFilePath)
			Dim exePath As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "ExcelMake.exe")
			Dim alert As New frmMakingExcel(exePath, para)
			' ShowDialog blocks until the dialog closes; DoEvents then flushes pending messages
			' before the cursor and form are restored.
			alert.ShowDialog()
			alert.Dispose()
			Application.DoEvents()
			Me.Cursor = Cursors.Default
			Me.Enabled = True
		End If
	End Sub
	
	''' <summary>
	''' Every header value is blanked first, so fields left unset below never keep text from another
	''' source.
	''' </summary>
	Private Sub SetOutFileData()
		'全てのデータをクリア。
		For Each hv As OutFile.HeaderAndValue In _outFile.HeaderList
			hv.Value = ""
		Next
		'タイトルデータ設定
		SetTitleData()
		
		'岩石・色調・所見データ設定
		_outFile.RockList = FrmEdit.CXml.GansekiData
		_outFile.ColorList = FrmEdit.CXml.Shikityoudata
		_outFile.MemoList = FrmEdit.CXml.Observationdata
		
		'試料データ設定
		_outFile.SampleList.Clear()
		' Each sampling record becomes one entry holding upper depth, lower depth and sample
		' number; the test date is always left empty.
		For Each sample As SamplingStructure In FrmEdit.CXml.Samplingdata
			Dim strcUpLowDSNo As OutFile.StrcUpLowDateNo
			strcUpLowDSNo.UpperDepth = sample.Upper_Depth
			strcUpLowDSNo.LowerDepth = sample.Lower_Depth
			strcUpLowDSNo.TestDate = ""
			strcUpLowDSNo.SampleNo = sample.SamplingNum
			_outFile.SampleList.Add(strcUpLowDSNo)
		Next
		'室内試験
		_outFile.HorizonTestList = FrmEdit.CXml.HorizontalTestdata
		_outFile.HydroTestList = FrmEdit.CXml.HydraulicTestdata
		_outFile.PWaveTestList = FrmEdit.CXml.PWaveTestdata
		_outFile.SWaveTestList = FrmEdit.CXml.SWaveTestdata
		_outFile.OtherTestList = FrmEdit.CXml.AnotherTestdata
		
		'N値
		_outFile.NDataList = FrmEdit.CXml.StandardPenetrationdata
		
		'作業概要
		_outFile.ReportDateString = FrmMain.DatReportEditing.ToString("yyyy年MM月dd日")
		' The opinion text takes priority; the work-progress text is used only when the opinion is
		' null or empty.
		_outFile.WorkProgress = If(String.IsNullOrEmpty(FrmEdit.CCsv.Opinion), FrmEdit.CCsv.WorkProgress, FrmEdit.CCsv.Opinion)
		_outFile.CaptainCountToday = FrmEdit.CCsv.CaptainCountToday
		_outFile.CaptainCountTotal = FrmEdit.CCsv.CaptainCountTotal
		_outFile.AssistantCountToday = FrmEdit.CCsv.AssistantCountToday
		_outFile.AssistantCountTotal = FrmEdit.CCsv.AssistantCountTotal
		_outFile.WorkerCountToday = FrmEdit.CCsv.WorkerCountToday
		_outFile.WorkerCountTotal = FrmEdit.CCsv.WorkerCountTotal
		_outFile.Direction.Value = FrmEdit.CCsv.Direction
		_outFile.InclinationAngle.Value = FrmEdit.CCsv.InclinationAngle
		_outFile.Compressor.Value = FrmEdit.CCsv.Compressor
		_outFile.DepthAlterDay.Value = FrmEdit.CCsv.DepthAlterDay
		_outFile.DepthAlter.Value = FrmEdit.CCsv.DepthAlter
	End Sub
	
	Private Sub SetTitleData()
		_outFile.Assistant.Value = FrmEdit.CCsv.Assistant
		_outFile.Captain.Value = FrmEdit.CCsv.Captain
		_outFile.Engine.Value = FrmEdit.CCsv.Engine
		_outFile.Machine.Value = FrmEdit.CCsv.Machine
		_outFile.MudOrPureAft.Value = FrmEdit.CCsv.MudOrPureAft
		_outFile.MudOrPureBef.Value = FrmEdit.CCsv.MudOrPureBef
		_outFile.Pomp.Value = FrmEdit.CCsv.Pomp
		_outFile.Sample.Value = FrmEdit.CCsv.Sample
		_outFile.TimeEndWork.Value = FrmEdit.CCsv.TimeEndWork
		_outFile.TimeStartWork.Value = FrmEdit.CCsv.TimeStartWork
		_outFile.TimeWlAft.Value = FrmEdit.CCsv.TimeWlAft
		_outFile.TimeWlBef.Value = FrmEdit.CCsv.TimeWlBef
		_outFile.Weather.Value = FrmEdit.CCsv.Weather
		_outFile.BoredToday.Value = FrmEdit.CCsv.BoredToday
		_outFile.BoredTotal.Value = FrmEdit.CCsv.BoredTotal
		_outFile.CasDiam.Value = FrmEdit.CCsv.CasDiam
		_outFile.CasLenToday.Value = FrmEdit.CCsv.CasLenToday
		_outFile.CasLenTotal.Value = FrmEdit.CCsv.CasLenTotal
		_outFile.CasWlNat.Value = FrmEdit.CCsv.CasWlNat
		_outFile.DepthPlan.Value = FrmEdit.CCsv.DepthPlan
		_outFile.DepthWlNat.Value = FrmEdit.CCsv.DepthWlNat
		_outFile.HoleDiam.Value = FrmEdit.CCsv.HoleDiam
		_outFile.Altitude.Value = FrmEdit.CXml.BoringBaseData.Altitude '地表面標高
		' Each water level is turned into ground-level notation by AddGL before being stored.
		AddGL( FrmEdit.CCsv.WaterLevelNat, _outFile.WaterLevelNat)  '湧水位置　無水
		AddGL( FrmEdit.CCsv.WaterLevelBef, _outFile.WaterLevelBef)  '湧水位置　作業前
		AddGL( FrmEdit.CCsv.WaterLevelAft, _outFile.WaterLevelAft)  '湧水位置　終了時
		' The range is blank only when both times are empty; with start "8:00" and no end it
		' becomes "8:00～".
		If String.IsNullOrEmpty(FrmEdit.CCsv.TimeStartWork) AndAlso String.IsNullOrEmpty(FrmEdit.CCsv.TimeEndWork) Then
			_outFile.WorkingTime.Value = ""
		Else
			_outFile.WorkingTime.Value = String.Format("{0}～{1}", FrmEdit.CCsv.TimeStartWork, FrmEdit.CCsv.TimeEndWork)
		End If
		_outFile.ReportDate.Value = FrmMain.DatReportEditing.ToString("yyyy年MM月dd日")
		_outFile.TestName.Value = FrmEdit.CXml.SurveyBaseData.Tyousamei
		_outFile.TestLocation.Value = FrmEdit.CXml.SurveyData.Address
		_outFile.BoringNum.Value = FrmEdit.CXml.SurveyBaseData.BoringName
		_outFile.ReportNo.Value =FrmEdit.CCsv.ReportNo
	End Sub
	
	
	Private Sub BtnReturn_Click(sender As System.Object, e As System.EventArgs) Handles BtnReturn.Click
		Me.Close
		
	End Sub
	
	Private Sub frmSelectFormat_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		FrmEdit.Visible = True
	End Sub
	
	''' <summary>
	''' A numeric level of zero or more gets a "GL-" prefix, so "2.5" becomes "GL-2.5". A negative
	''' level loses every minus sign and gets "GL+", so "-1.2" becomes "GL+1.2". Text that does not
	''' parse as a number, including an empty string, is copied unchanged.
	''' </summary>
	Public Sub AddGL(ByRef strWaterLevel As String, ByRef hv As OutFile.HeaderAndValue)
		Dim d As Double
		If  Double.TryParse(strWaterLevel, d) Then
			hv.Value = If(d >= 0, String.Format("GL-{0}", strWaterLevel), String.Format("GL+{0}", strWaterLevel.Replace("-","")))
		Else
			hv.Value = strWaterLevel
		End If
	End Sub
	
End Class
End Namespace

' Edits the work-progress and opinion section of a daily report held in FrmEdit.CCsv. On load the
' form copies that shared record into its text boxes, radio buttons and four test rows. On closing
' it normalises and validates the input, writes everything back to the same record, and makes
' FrmEdit visible again. Test rows have no fixed meaning: each row's combo box picks one of four
' test kinds. ReadTest therefore packs the stored tests into rows in order, and SaveData clears
' every test field before writing each row to the field its combo names. The total button adds
' today's crew counts to the totals in the newest earlier report file.
Option Strict Off
Imports System.IO
Namespace DailyReport
Public Class FrmWorkProcessOpinion
    ''' <summary>
    ''' These four texts are both the combo box items and the keys that SaveTest matches to choose
    ''' which record fields a row is written to, so a changed text must stay identical in both
    ''' places.
    ''' </summary>
    Const TestBoreHole As String = "ボアホールスキャナー"
    Const TestLugeon As String = "ルジオンテスト"
    Const TestElastometer As String = "エラストメーター"
    Const TestSpringWater As String = "湧水圧測定"

    ''' <summary>
    ''' The three arrays are parallel: index i holds the combo, start box and end box of test row i
    ''' (0 to 3).
    ''' </summary>
    Dim _testComboboxes() As ComboBox
    Dim _testStartMeters() As TextBox
    Dim _testEndMeters() As TextBox
    ''' <summary>
    ''' Next free test row while ReadData fills rows; ReadTest advances it after each test it
    ''' places.
    ''' </summary>
    Dim _currentTestIndex As Integer

    ''' <summary>
    ''' The arrays must be built before ReadData runs, because ReadTest writes to the rows through
    ''' them.
    ''' </summary>
    Private Sub FrmWorkProgress_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _testComboboxes = {CmbTest1, CmbTest2, CmbTest3, CmbTest4}
        _testStartMeters = {TxtTest1Start, TxtTest2Start, TxtTest3Start, TxtTest4Start}
        _testEndMeters = {TxtTest1End, TxtTest2End, TxtTest3End, TxtTest4End}

        ' The leading empty item lets a row hold no test; such a row is skipped by the duplicate
        ' check and matches no case in SaveTest.
        Dim items() As String = {"", TestBoreHole, TestLugeon, TestElastometer, TestSpringWater}
        For Each cmb In _testComboboxes
            ' Each combo gets its own copy of the array, because combo boxes bound to the same
            ' list share one binding position and would all show the same selection.
            cmb.DataSource = items.Clone()
        Next

        ReadData()
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing is the only path that saves, whether it comes from BtnClose or the window's close
    ''' box.
    ''' </summary>
    Private Sub FrmWorkProgress_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Invalid input cancels the close, so the form stays open and nothing is written to the
        ' record.
        If Not IsCorrectInputData() Then
            e.Cancel = True
            Exit Sub
        End If
        ' Saving happens after validation, so the record receives the trimmed, half-width text
        ' produced by IsCorrectInputData.
        SaveData()
        FrmEdit.Visible = True
    End Sub

    ''' <summary>
    ''' 入力値の確認
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function IsCorrectInputData() As Boolean
        ' Trimming and half-width conversion run before the numeric checks, so surrounding spaces
        ' or full-width digits do not fail them.
        TrimAllTextBox()
        ConvertHankaku()
        ' The checks stop at the first failing box, so at most one message is shown per attempt.
        If Not IsDoubleInputData() Then
            Return False
        End If
        ' For example, if rows 1 and 3 both select ルジオンテスト, saving is refused, because SaveTest
        ' would let the later row overwrite the earlier one.
        If IsDuplicatedTest() Then
            MessageBox.Show("試験項目が重複しています")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Only direct children of the form whose type is exactly TextBox are trimmed; the RichTextBox
    ''' opinion and boxes inside container controls are left as they are.
    ''' </summary>
    Private Sub TrimAllTextBox()
        For Each ctrl As Control In Me.Controls
            If ctrl.GetType() Is GetType(TextBox) Then
                ctrl.Text = ctrl.Text.Trim()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Every box converted here is also checked by IsDoubleInputData, so the conversion must run
    ''' first for full-width digits to pass.
    ''' </summary>
    Private Sub ConvertHankaku()
        TxtMonorail.Text = Utility.ToHankakuNumber(TxtMonorail.Text)
        TxtMonorailTotal.Text = Utility.ToHankakuNumber(TxtMonorailTotal.Text)

        TxtCasingDiameter1.Text = Utility.ToHankakuNumber(TxtCasingDiameter1.Text)
        TxtCasingDiameter2.Text = Utility.ToHankakuNumber(TxtCasingDiameter2.Text)
        TxtCasingDiameter3.Text = Utility.ToHankakuNumber(TxtCasingDiameter3.Text)
        TxtCasingStart1.Text = Utility.ToHankakuNumber(TxtCasingStart1.Text)
        TxtCasingStart2.Text = Utility.ToHankakuNumber(TxtCasingStart2.Text)
        TxtCasingStart3.Text = Utility.ToHankakuNumber(TxtCasingStart3.Text)
        TxtCasingEnd1.Text = Utility.ToHankakuNumber(TxtCasingEnd1.Text)
        TxtCasingEnd2.Text = Utility.ToHankakuNumber(TxtCasingEnd2.Text)
        TxtCasingEnd3.Text = Utility.ToHankakuNumber(TxtCasingEnd3.Text)

        TxtCementationStart.Text = Utility.ToHankakuNumber(TxtCementationStart.Text)
        TxtCementationEnd.Text = Utility.ToHankakuNumber(TxtCementationEnd.Text)

        TxtTest1Start.Text = Utility.ToHankakuNumber(TxtTest1Start.Text)
        TxtTest1End.Text = Utility.ToHankakuNumber(TxtTest1End.Text)
        TxtTest2Start.Text = Utility.ToHankakuNumber(TxtTest2Start.Text)
        TxtTest2End.Text = Utility.ToHankakuNumber(TxtTest2End.Text)
        TxtTest3Start.Text = Utility.ToHankakuNumber(TxtTest3Start.Text)
        TxtTest3End.Text = Utility.ToHankakuNumber(TxtTest3End.Text)
        TxtTest4Start.Text = Utility.ToHankakuNumber(TxtTest4Start.Text)
        TxtTest4End.Text = Utility.ToHankakuNumber(TxtTest4End.Text)

        TxtCaptainToday.Text = Utility.ToHankakuNumber(TxtCaptainToday.Text)
        TxtCaptainTotal.Text = Utility.ToHankakuNumber(TxtCaptainTotal.Text)
        TxtAssistantToday.Text = Utility.ToHankakuNumber(TxtAssistantToday.Text)
        TxtAssistantTotal.Text = Utility.ToHankakuNumber(TxtAssistantTotal.Text)
        TxtWorkerToday.Text = Utility.ToHankakuNumber(TxtWorkerToday.Text)
        TxtWorkerTotal.Text = Utility.ToHankakuNumber(TxtWorkerTotal.Text)
    End Sub

    ''' <summary>
    ''' Each call passes a box and the IsDouble check to Utility.ValidateAndShowMessage, and returns
    ''' False as soon as one call reports failure.
    ''' </summary>
    Private Function IsDoubleInputData() As Boolean
        If Not Utility.ValidateAndShowMessage(TxtMonorail, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtMonorailTotal, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtCasingDiameter1, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtCasingDiameter2, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtCasingDiameter3, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtCasingStart1, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtCasingStart2, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtCasingStart3, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtCasingEnd1, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtCasingEnd2, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtCasingEnd3, AddressOf Utility.IsDouble) Then Return False

        If Not Utility.ValidateAndShowMessage(TxtCementationStart, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtCementationEnd, AddressOf Utility.IsDouble) Then Return False

        If Not Utility.ValidateAndShowMessage(TxtTest1Start, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtTest1End, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtTest2Start, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtTest2End, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtTest3Start, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtTest3End, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtTest4Start, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtTest4End, AddressOf Utility.IsDouble) Then Return False

        If Not Utility.ValidateAndShowMessage(TxtCaptainToday, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtCaptainTotal, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtAssistantToday, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtAssistantTotal, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtWorkerToday, AddressOf Utility.IsDouble) Then Return False
        If Not Utility.ValidateAndShowMessage(TxtWorkerTotal, AddressOf Utility.IsDouble) Then Return False

        Return True
    End Function

    ''' <summary>
    ''' データの重複がないか
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function IsDuplicatedTest() As Boolean
        ' Rows whose combo shows the empty item are ignored, so several unused rows never count as
        ' duplicates.
        Dim enabledCombobox = _testComboboxes.Where(Function(x) x.Text <> "")
        Dim group = enabledCombobox.GroupBy(Function(x) x.Text)
        ' A group with more than one combo means the same test text was chosen in two or more
        ' rows.
        Return group.Any(Function(x) x.Count() > 1)
    End Function


    ''' <summary>
    ''' データの読み込み
    ''' </summary>
    Private Sub ReadData()
        ' Only the two stored texts select a radio button; any other value, such as an empty one,
        ' leaves both unchecked.
        If FrmEdit.CCsv.Scaffold = "平坦" Then
            RdoFlat.Checked = True
        ElseIf FrmEdit.CCsv.Scaffold = "傾斜" Then
            RdoSlope.Checked = True
        Else
            RdoFlat.Checked = False
            RdoSlope.Checked = False
        End If
        TxtMonorail.Text = FrmEdit.CCsv.Monorail
        TxtMonorailTotal.Text = FrmEdit.CCsv.MonorailTotal
        TxtCasingDiameter1.Text = FrmEdit.CCsv.CasingDiameter1
        TxtCasingDiameter2.Text = FrmEdit.CCsv.CasingDiameter2
        TxtCasingDiameter3.Text = FrmEdit.CCsv.CasingDiameter3
        TxtCasingStart1.Text = FrmEdit.CCsv.CasingStart1
        TxtCasingStart2.Text = FrmEdit.CCsv.CasingStart2
        TxtCasingStart3.Text = FrmEdit.CCsv.CasingStart3
        TxtCasingEnd1.Text = FrmEdit.CCsv.CasingEnd1
        TxtCasingEnd2.Text = FrmEdit.CCsv.CasingEnd2
        TxtCasingEnd3.Text = FrmEdit.CCsv.CasingEnd3
        TxtCementationStart.Text = FrmEdit.CCsv.CementationStart
        TxtCementationEnd.Text = FrmEdit.CCsv.CementationEnd
        ' Tests fill rows in the fixed order below, skipping those with no meters. For example, if
        ' only the Lugeon and spring-water fields hold values, Lugeon goes to row 1 and spring
        ' water to row 2.
        _currentTestIndex = 0
        ReadTest(TestBoreHole, FrmEdit.CCsv.BoreholeStart, FrmEdit.CCsv.BoreholeEnd)
        ReadTest(TestLugeon, FrmEdit.CCsv.LugeonStart, FrmEdit.CCsv.LugeonEnd)
        ReadTest(TestElastometer, FrmEdit.CCsv.ElastmeterStart, FrmEdit.CCsv.ElastmeterEnd)
        ReadTest(TestSpringWater, FrmEdit.CCsv.SpringWaterStart, FrmEdit.CCsv.SpringWaterEnd)

        ' An empty Opinion falls back to the WorkProgress text. Stored text uses the two
        ' characters \n for line breaks, and they are turned back into real line feeds for the
        ' RichTextBox.
        If Not String.IsNullOrEmpty(FrmEdit.CCsv.Opinion) Then
            RtxtOpinion.Text = FrmEdit.CCsv.Opinion.Replace("\n", vbLf)
        Else
            RtxtOpinion.Text = FrmEdit.CCsv.WorkProgress.Replace("\n", vbLf)
        End If

        TxtCaptainToday.Text = FrmEdit.CCsv.CaptainCountToday
        TxtCaptainTotal.Text = FrmEdit.CCsv.CaptainCountTotal
        TxtAssistantToday.Text = FrmEdit.CCsv.AssistantCountToday
        TxtAssistantTotal.Text = FrmEdit.CCsv.AssistantCountTotal
        TxtWorkerToday.Text = FrmEdit.CCsv.WorkerCountToday
        TxtWorkerTotal.Text = FrmEdit.CCsv.WorkerCountTotal
    End Sub

    ''' <summary>
    ''' Places one stored test into the next free row. With four tests and four rows, the index can
    ''' reach at most 3 before its last increment.
    ''' </summary>
    Private Sub ReadTest(text As String, startMeter As String, endMeter As String)
        ' A test counts as present if either its start or its end meter is non-empty.
        If Not String.IsNullOrEmpty(startMeter) OrElse Not String.IsNullOrEmpty(endMeter) Then
            _testComboboxes(_currentTestIndex).Text = text
            _testStartMeters(_currentTestIndex).Text = startMeter
            _testEndMeters(_currentTestIndex).Text = endMeter
            ' The row index only advances when a test was placed, so absent tests leave no blank
            ' row in between.
            _currentTestIndex += 1
        End If
    End Sub

    ''' <summary>
    ''' データの入力
    ''' </summary>
    Private Sub SaveData()
        ' After BtnClear unchecks both buttons, the scaffold is saved as an empty string.
        If RdoFlat.Checked Then
            FrmEdit.CCsv.Scaffold = "平坦"
        ElseIf RdoSlope.Checked Then
            FrmEdit.CCsv.Scaffold = "傾斜"
        Else
            FrmEdit.CCsv.Scaffold = ""
        End If
        FrmEdit.CCsv.Monorail = TxtMonorail.Text
        FrmEdit.CCsv.MonorailTotal = TxtMonorailTotal.Text
        FrmEdit.CCsv.CasingDiameter1 = TxtCasingDiameter1.Text
        FrmEdit.CCsv.CasingDiameter2 = TxtCasingDiameter2.Text
        FrmEdit.CCsv.CasingDiameter3 = TxtCasingDiameter3.Text
        FrmEdit.CCsv.CasingStart1 = TxtCasingStart1.Text
        FrmEdit.CCsv.CasingStart2 = TxtCasingStart2.Text
        FrmEdit.CCsv.CasingStart3 = TxtCasingStart3.Text
        FrmEdit.CCsv.CasingEnd1 = TxtCasingEnd1.Text
        FrmEdit.CCsv.CasingEnd2 = TxtCasingEnd2.Text
        FrmEdit.CCsv.CasingEnd3 = TxtCasingEnd3.Text
        FrmEdit.CCsv.CementationStart = TxtCementationStart.Text
        FrmEdit.CCsv.CementationEnd = TxtCementationEnd.Text

        ' All test fields are cleared first, so a test no longer chosen in any row is removed from
        ' the record rather than keeping its old meters.
        DeleteAllTest()
        ' Each row writes to the fields its combo names; a row with the empty item matches no case
        ' and writes nothing.
        For i = 0 To 3
            SaveTest(_testComboboxes(i).Text, _testStartMeters(i).Text, _testEndMeters(i).Text)
        Next

        ' Line feeds become the two characters \n, which reverses the replacement in ReadData and
        ' keeps the stored opinion on one line.
        FrmEdit.CCsv.Opinion = RtxtOpinion.Text.Replace(vbLf, "\n")

        FrmEdit.CCsv.CaptainCountToday = TxtCaptainToday.Text
        FrmEdit.CCsv.CaptainCountTotal = TxtCaptainTotal.Text
        FrmEdit.CCsv.AssistantCountToday = TxtAssistantToday.Text
        FrmEdit.CCsv.AssistantCountTotal = TxtAssistantTotal.Text
        FrmEdit.CCsv.WorkerCountToday = TxtWorkerToday.Text
        FrmEdit.CCsv.WorkerCountTotal = TxtWorkerTotal.Text
    End Sub

    ''' <summary>
    ''' Writes one row's meters to the record fields of the test its text names; any text not among
    ''' the four constants is ignored.
    ''' </summary>
    Private Sub SaveTest(text As String, startMeter As String, endMeter As String)
        Select Case text
            Case TestBoreHole
                FrmEdit.CCsv.BoreholeStart = startMeter
                FrmEdit.CCsv.BoreholeEnd = endMeter
            Case TestLugeon
                FrmEdit.CCsv.LugeonStart = startMeter
                FrmEdit.CCsv.LugeonEnd = endMeter
            Case TestElastometer
                FrmEdit.CCsv.ElastmeterStart = startMeter
                FrmEdit.CCsv.ElastmeterEnd = endMeter
            Case TestSpringWater
                FrmEdit.CCsv.SpringWaterStart = startMeter
                FrmEdit.CCsv.SpringWaterEnd = endMeter
        End Select
    End Sub

    ''' <summary>
    ''' Clears the start and end fields of all four test kinds before SaveData writes the rows back.
    ''' </summary>
    Private Sub DeleteAllTest()
        FrmEdit.CCsv.BoreholeStart = ""
        FrmEdit.CCsv.BoreholeEnd = ""
        FrmEdit.CCsv.LugeonStart = ""
        FrmEdit.CCsv.LugeonEnd = ""
        FrmEdit.CCsv.ElastmeterStart = ""
        FrmEdit.CCsv.ElastmeterEnd = ""
        FrmEdit.CCsv.SpringWaterStart = ""
        FrmEdit.CCsv.SpringWaterEnd = ""
    End Sub

    ''' <summary>
    ''' エンターでタブ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmWorkProgress_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter in a text box moves focus to the next control, or to the previous one when Shift
        ' is held.
        If e.KeyCode = Keys.Enter AndAlso Me.ActiveControl.GetType Is GetType(TextBox) Then
            Dim CompareObj As System.Type
            CompareObj = Me.ActiveControl.GetType
            Do
                ' Focus keeps moving, wrapping around, until it lands on another TextBox, so
                ' combos, buttons and radio buttons are passed over.
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            Loop Until (Me.ActiveControl.GetType Is CompareObj)
        End If
    End Sub

    ''' <summary>
    ''' エンター音無効
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmWorkProgress_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marking Enter as handled stops the default beep after KeyDown has already moved the
        ' focus.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub

    Private Sub BtnClear_Click(sender As Object, e As EventArgs) Handles BtnClear.Click
        ' Lets the user return the scaffold choice to neither option, which radio buttons alone
        ' cannot do once one is checked.
        RdoFlat.Checked = False
        RdoSlope.Checked = False
    End Sub

    ''' <summary>
    ''' When each numeric box loses focus, its text is reformatted through Utility.ToFixed with 2 as
    ''' the digit count; the handlers below do the same for the other meter boxes.
    ''' </summary>
    Private Sub TxtMonorail_Validated(sender As Object, e As EventArgs) Handles TxtMonorail.Validated
        TxtMonorail.Text = Utility.ToFixed(TxtMonorail.Text, 2)
    End Sub

    Private Sub TxtMonorailTotal_Validated(sender As Object, e As EventArgs) Handles TxtMonorailTotal.Validated
        TxtMonorailTotal.Text = Utility.ToFixed(TxtMonorailTotal.Text, 2)
    End Sub

    Private Sub TxtCasingStart1_Validated(sender As Object, e As EventArgs) Handles TxtCasingStart1.Validated
        TxtCasingStart1.Text = Utility.ToFixed(TxtCasingStart1.Text, 2)
    End Sub

    Private Sub TxtCasingEnd1_Validated(sender As Object, e As EventArgs) Handles TxtCasingEnd1.Validated
        TxtCasingEnd1.Text = Utility.ToFixed(TxtCasingEnd1.Text, 2)
    End Sub

    Private Sub TxtCasingStart2_Validated(sender As Object, e As EventArgs) Handles TxtCasingStart2.Validated
        TxtCasingStart2.Text = Utility.ToFixed(TxtCasingStart2.Text, 2)
    End Sub

    Private Sub TxtCasingEnd2_Validated(sender As Object, e As EventArgs) Handles TxtCasingEnd2.Validated
        TxtCasingEnd2.Text = Utility.ToFixed(TxtCasingEnd2.Text, 2)
    End Sub

    Private Sub TxtCasingStart3_Validated(sender As Object, e As EventArgs) Handles TxtCasingStart3.Validated
        TxtCasingStart3.Text = Utility.ToFixed(TxtCasingStart3.Text, 2)
    End Sub

    Private Sub TxtCasingEnd3_Validated(sender As Object, e As EventArgs) Handles TxtCasingEnd3.Validated
        TxtCasingEnd3.Text = Utility.ToFixed(TxtCasingEnd3.Text, 2)
    End Sub

    Private Sub TxtCementationStart_Validated(sender As Object, e As EventArgs) Handles TxtCementationStart.Validated
        TxtCementationStart.Text = Utility.ToFixed(TxtCementationStart.Text, 2)
    End Sub

    Private Sub TxtCementationEnd_Validated(sender As Object, e As EventArgs) Handles TxtCementationEnd.Validated
        TxtCementationEnd.Text = Utility.ToFixed(TxtCementationEnd.Text, 2)
    End Sub

    Private Sub TxtBoreholeStart_Validated(sender As Object, e As EventArgs) Handles TxtTest1Start.Validated
        TxtTest1Start.Text = Utility.ToFixed(TxtTest1Start.Text, 2)
    End Sub

    Private Sub TxtBoreholeEnd_Validated(sender As Object, e As EventArgs) Handles TxtTest1End.Validated
        TxtTest1End.Text = Utility.ToFixed(TxtTest1End.Text, 2)
    End Sub

    Private Sub TxtLugeonStart_Validated(sender As Object, e As EventArgs) Handles TxtTest2Start.Validated
        TxtTest2Start.Text = Utility.ToFixed(TxtTest2Start.Text, 2)
    End Sub

    Private Sub TxtLugeonEnd_Validated(sender As Object, e As EventArgs) Handles TxtTest2End.Validated
        TxtTest2End.Text = Utility.ToFixed(TxtTest2End.Text, 2)
    End Sub

    Private Sub TxtElastmeterStart_Validated(sender As Object, e As EventArgs) Handles TxtTest3Start.Validated
        TxtTest3Start.Text = Utility.ToFixed(TxtTest3Start.Text, 2)
    End Sub

    Private Sub TxtElastmeterEnd_Validated(sender As Object, e As EventArgs) Handles TxtTest3End.Validated
        TxtTest3End.Text = Utility.ToFixed(TxtTest3End.Text, 2)
    End Sub

    Private Sub TxtSpringWaterStart_Validated(sender As Object, e As EventArgs) Handles TxtTest4Start.Validated
        TxtTest4Start.Text = Utility.ToFixed(TxtTest4Start.Text, 2)
    End Sub

    Private Sub TxtSpringWaterEnd_Validated(sender As Object, e As EventArgs) Handles TxtTest4End.Validated
        TxtTest4End.Text = Utility.ToFixed(TxtTest4End.Text, 2)
    End Sub

    ''' <summary>
    ''' Each total is the previous report's total plus today's count. For example, a stored 累計機長人数
    ''' of 12 and a captain count of 3 today gives 15.
    ''' </summary>
    Private Sub BtnCalcTotal_Click(sender As Object, e As EventArgs) Handles BtnCalcTotal.Click
        ' This may be Nothing when no earlier report exists, in which case GetItemValue returns 0
        ' and each total becomes today's count alone.
        Dim filePath = GetPreviousDayFilePath()

        Dim captainTotal As Double = GetItemValue(filePath, "累計機長人数")
        Dim assistantTotal As Double = GetItemValue(filePath, "累計助手人数")
        Dim workerTotal As Double = GetItemValue(filePath, "累計作業員数")

        Dim captainToday As Double
        Double.TryParse(TxtCaptainToday.Text, captainToday)
        captainTotal += captainToday
        ' A total of 0 is shown as an empty box instead of "0"; today's counts that fail to parse
        ' are treated as 0.
        TxtCaptainTotal.Text = If(captainTotal = 0, "", captainTotal.ToString())

        Dim assistantToday As Double
        Double.TryParse(TxtAssistantToday.Text, assistantToday)
        assistantTotal += assistantToday
        TxtAssistantTotal.Text = If(assistantTotal = 0, "", assistantTotal.ToString())

        Dim workerToday As Double
        Double.TryParse(TxtWorkerToday.Text, workerToday)
        workerTotal += workerToday
        TxtWorkerTotal.Text = If(workerTotal = 0, "", workerTotal.ToString())
    End Sub

    ''' <summary>
    ''' Returns the number in the second column of the first line whose first column equals item, or
    ''' 0 when there is no file, no such line, or no number.
    ''' </summary>
    Private Function GetItemValue(filePath As String, item As String) As Double
        If String.IsNullOrEmpty(filePath) Then Return 0

        ' Report files are read as Shift_JIS text, one item per line in the form name,value.
        Using reader As New StreamReader(filePath, System.Text.Encoding.GetEncoding("Shift_JIS"))
            While Not reader.EndOfStream
                Dim read = reader.ReadLine()
                Dim data = read.Split(","c)
                If data(0) = item Then
                    Dim value As Double
                    ' A failed parse leaves value at 0, so an empty or non-numeric entry counts as
                    ' 0.
                    Double.TryParse(data(1), value)
                    Return value
                End If
            End While
        End Using

        Return 0
    End Function

    ''' <summary>
    ''' Report files are expected to be named by date as yyyyMMdd.csv in FrmMain.SelectedFolderPath.
    ''' </summary>
    Private Function GetPreviousDayFilePath() As String
        ' The date of the report being edited becomes an integer in yyyyMMdd form, so date order
        ' matches numeric order.
        Dim currentDate = Integer.Parse(FrmMain.DatReportEditing.ToString("yyyyMMdd"))
        Dim files() As String = Directory.GetFiles(FrmMain.SelectedFolderPath, "*.csv")
        ' Names are sorted newest first, and the first one whose numeric value is below the
        ' current date is taken, which gives the latest report before the one being edited.
        Dim previousPath = files.OrderByDescending(Function(p) Path.GetFileNameWithoutExtension(p)).FirstOrDefault(Function(p) Integer.Parse(Path.GetFileNameWithoutExtension(p)) < currentDate)

        ' Returns Nothing when no earlier-dated file exists in the folder.
        Return previousPath
    End Function

End Class
End Namespace

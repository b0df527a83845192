' Edits the header of one day's boring report. On load it fills two tab pages from the shared
' frmEdit.CXml and frmEdit.CCsv objects. Closing the form runs validation first, and saves only if
' nothing failed. Validation normalizes the text boxes and then checks them; the first bad field
' shows a message, gets the focus and sets _hasError, and the close is cancelled. Saving writes
' the boxes back to both objects and merges today's earthwork and water-level records into the
' date-ordered XML lists.
Namespace DailyReport
Public Class frmEditHeader
    ''' <summary>
    ''' Set by any validation helper that rejects a field. ValidateInputData resets it at the start
    ''' of each pass, and FormClosing reads it to decide between saving and cancelling.
    ''' </summary>
    Dim _hasError As Boolean
    ''' <summary>
    ''' EarthworkCode values for the before-work and after-work water-level records. They are used
    ''' both to build new records and to find existing ones for the same day.
    ''' </summary>
    Const BeforeCode = "1"
    Const AfterCode = "3"

    ''' <summary>
    ''' Empties every text box on both tabs and unchecks all radio buttons, so none of the choice
    ''' groups has a selection afterwards.
    ''' </summary>
    Private Sub BtnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ClearAllText(TabPage1)
        ClearAllText(TabPage2)

        rdoMudBef.Checked = False
        rdoPureBef.Checked = False
        rdoNonBef.Checked = False
        rdoMudAft.Checked = False
        rdoPureAft.Checked = False
        rdoNonAft.Checked = False
        rdoAllCore.Checked = False
        rdoNonCore.Checked = False
        rdoDirectionVertical.Checked = False
        rdoDirectionIncline.Checked = False
    End Sub

    ''' <summary>
    ''' Clears text boxes that sit directly on the page or one level down inside a GroupBox. Boxes
    ''' nested deeper than that keep their text.
    ''' </summary>
    Private Sub ClearAllText(ByRef targetPage As TabPage)
        Dim ctrl As Object
        For Each ctrl In targetPage.Controls
            ' TypeOf also matches classes derived from TextBox, unlike the exact-type test in
            ' TrimAllTextBox.
            If TypeOf ctrl Is TextBox Then
                ctrl.Text = ""
            ElseIf TypeOf ctrl Is GroupBox Then
                Dim txtBox As TextBox
                For Each txtBox In DirectCast(ctrl, GroupBox).Controls.OfType(Of TextBox)
                    txtBox.Text = ""
                Next
            End If
        Next ctrl
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub FrmEditHeader_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReadData()
    End Sub

    ''' <summary>
    ''' Runs for the Close button and for any other way the form closes. If a check fails, the close
    ''' is cancelled and the user stays on the focused bad field. On success the data is saved and
    ''' frmEdit is shown again.
    ''' </summary>
    Private Sub FrmEditHeader_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ValidateInputData()
        If Not _hasError Then
            SaveData()
            frmEdit.Visible = True
        Else
            ' Leaves the form open. The failing helper has already shown its message and focused
            ' the field.
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Shows the report date and fills the boxes. The XML readers fill the survey, site and
    ''' equipment fields; the CSV readers fill the daily values.
    ''' </summary>
    Private Sub ReadData()
        lblDate.Text = frmMain.DatReportEditing.ToString("yyyy年MM月dd日")

        ReadHeader1XmlData()
        ReadHeader2XmlData()
        ReadHeader1CsvData()
        ReadHeader2CsvData()
    End Sub

#Region "Read XML Data"
    Private Sub ReadHeader1XmlData()
        txtTestName.Text = frmEdit.CXml.SurveyBaseData.Tyousamei
        txtTestLocation.Text = frmEdit.CXml.SurveyData.Address
        txtBoringNum.Text = frmEdit.CXml.SurveyBaseData.BoringName
        txtAltitude.Text = frmEdit.CXml.BoringBaseData.Altitude
    End Sub

    Private Sub ReadHeader2XmlData()
        txtCaptain.Text = frmEdit.CXml.SurvayCompanyData.Sekinin   'Leader
        txtMachine.Text = frmEdit.CXml.TestBoringData.Name         'TestBoring
        txtEngine.Text = frmEdit.CXml.EngineData.Name              'Engine
        txtPomp.Text = frmEdit.CXml.PumpData.Name                  'Pump
    End Sub
#End Region

#Region "Read CSV Data"
    ''' <summary>
    ''' Copies the daily boring figures from the CSV object. A time stored as "HH:MM" is split into
    ''' its hour and minute boxes. A time without ":" is skipped, so those boxes keep whatever they
    ''' already held.
    ''' </summary>
    Private Sub ReadHeader1CsvData()
        txtHoleDiam.Text = frmEdit.CCsv.HoleDiam
        txtDepthPlan.Text = frmEdit.CCsv.DepthPlan
        txtBoredToday.Text = frmEdit.CCsv.BoredToday
        txtBoredTotal.Text = frmEdit.CCsv.BoredTotal
        txtCasDiam.Text = frmEdit.CCsv.CasDiam
        txtCasLenToday.Text = frmEdit.CCsv.CasLenToday
        txtCasLenTotal.Text = frmEdit.CCsv.CasLenTotal
        txtWaterLevelNat.Text = frmEdit.CCsv.WaterLevelNat
        txtWaterLevelBef.Text = frmEdit.CCsv.WaterLevelBef
        txtWaterLevelAft.Text = frmEdit.CCsv.WaterLevelAft
        txtDepthWlNat.Text = frmEdit.CCsv.DepthWlNat
        txtCasWlNat.Text = frmEdit.CCsv.CasWlNat

        '時刻
        If (frmEdit.CCsv.TimeWlBef.Contains(":")) Then
            ' For "08:30" this puts "08" in the hour box and "30" in the minute box. Anything
            ' after a second colon is ignored.
            Dim arrTemp() As String = Split(frmEdit.CCsv.TimeWlBef, ":")
            txtHourWlBef.Text = arrTemp(0)
            txtMinuteWlBef.Text = arrTemp(1)
        End If

        ' Each radio is compared with its own stored word. A value matching none of the three
        ' leaves the whole group unchecked.
        rdoMudBef.Checked = (frmEdit.CCsv.MudOrPureBef = "泥水")
        rdoPureBef.Checked = (frmEdit.CCsv.MudOrPureBef = "清水")
        rdoNonBef.Checked = (frmEdit.CCsv.MudOrPureBef = "無水")


        '時刻
        If (frmEdit.CCsv.TimeWlAft.Contains(":")) Then
            Dim arrTemp() As String = Split(frmEdit.CCsv.TimeWlAft, ":")
            txtHourWlAft.Text = arrTemp(0)
            txtMinuteWlAft.Text = arrTemp(1)
        End If

        rdoMudAft.Checked = (frmEdit.CCsv.MudOrPureAft = "泥水")
        rdoPureAft.Checked = (frmEdit.CCsv.MudOrPureAft = "清水")
        rdoNonAft.Checked = (frmEdit.CCsv.MudOrPureAft = "無水")
    End Sub

    ''' <summary>
    ''' Fills the second tab from the CSV object, splitting the start and end work times the same
    ''' way as the water-level times.
    ''' </summary>
    Private Sub ReadHeader2CsvData()
        txtWeather.Text = frmEdit.CCsv.Weather
        txtAssistant.Text = frmEdit.CCsv.Assistant

        '時刻
        If (frmEdit.CCsv.TimeStartWork.Contains(":")) Then
            Dim arrTemp() As String = Split(frmEdit.CCsv.TimeStartWork, ":")
            txtHourStartWork.Text = arrTemp(0)
            txtMinStartWork.Text = arrTemp(1)
        End If

        '時刻
        If (frmEdit.CCsv.TimeEndWork.Contains(":")) Then
            Dim arrTemp() As String = Split(frmEdit.CCsv.TimeEndWork, ":")
            txtHourEndWork.Text = arrTemp(0)
            txtMinEndWork.Text = arrTemp(1)
        End If

        ' Sample type and drilling direction map to radios by exact text match, so an unknown or
        ' empty value leaves both radios unchecked.
        rdoAllCore.Checked = (frmEdit.CCsv.Sample = "オールコア")
        rdoNonCore.Checked = (frmEdit.CCsv.Sample = "ノンコア")

        txtReportNo.Text = frmEdit.CCsv.ReportNo
        rdoDirectionVertical.Checked = (frmEdit.CCsv.Direction = "垂直")
        rdoDirectionIncline.Checked = (frmEdit.CCsv.Direction = "傾斜")
        ' The angle is only loaded for an inclined hole, which keeps the vertical case from
        ' showing a stale angle.
        If frmEdit.CCsv.Direction = "傾斜" Then
            txtInclinationAngle.Text = frmEdit.CCsv.InclinationAngle
        End If
        txtCompressor.Text = frmEdit.CCsv.Compressor
        txtDepthAlterDay.Text = frmEdit.CCsv.DepthAlterDay
        txtDepthAlter.Text = frmEdit.CCsv.DepthAlter
    End Sub
#End Region

#Region "Validate input data"
    ''' <summary>
    ''' Order matters: trim, convert to half-width digits, pad minutes, then check. The checks and
    ''' the later formatting both rely on the cleaned text. Decimal formatting runs only after every
    ''' check passes, so a rejected value is left as the user typed it, apart from the cleanup.
    ''' </summary>
    Private Sub ValidateInputData()
        ' Reset here, because a failed earlier close attempt would otherwise still block saving.
        _hasError = False

        TrimAllTextBox()

        'テキストボックスの値を半角へ変換
        ConvertToHankaku()

        '表示の際に分をゼロフィルする

        txtMinuteWlBef.Text = FuncEditHeader.ToZeroFill(txtMinuteWlBef.Text, 2)
        ' The minute boxes go through FuncEditHeader.ToZeroFill with width 2 before IsMinute
        ' checks them. The check therefore sees the padded text, and so does the save step.
        txtMinuteWlAft.Text = FuncEditHeader.ToZeroFill(txtMinuteWlAft.Text, 2)
        txtMinStartWork.Text = FuncEditHeader.ToZeroFill(txtMinStartWork.Text, 2)
        txtMinEndWork.Text = FuncEditHeader.ToZeroFill(txtMinEndWork.Text, 2)

        ' On failure a helper has already set _hasError and moved the focus, so the method just
        ' stops here.
        If Not IsCorrectInputData() Then
            Return
        End If

        ' Length and depth fields are rewritten by Utility.ToFixed with 2 decimals. They have
        ' already passed the check that allows at most two decimals.
        txtDepthPlan.Text = Utility.ToFixed(txtDepthPlan.Text, 2)
        txtBoredToday.Text = Utility.ToFixed(txtBoredToday.Text, 2)
        txtBoredTotal.Text = Utility.ToFixed(txtBoredTotal.Text, 2)
        txtDepthWlNat.Text = Utility.ToFixed(txtDepthWlNat.Text, 2)
        txtCasLenToday.Text = Utility.ToFixed(txtCasLenToday.Text, 2)
        txtCasLenTotal.Text = Utility.ToFixed(txtCasLenTotal.Text, 2)
        txtCasWlNat.Text = Utility.ToFixed(txtCasWlNat.Text, 2)
        txtDepthAlter.Text = Utility.ToFixed(txtDepthAlter.Text, 2)
        ' Altitude and water levels are not fixed to two decimals. They go through
        ' FuncEditHeader.AddZeroIntegerPart instead.
        txtAltitude.Text = FuncEditHeader.AddZeroIntegerPart(txtAltitude.Text)
        txtWaterLevelNat.Text = FuncEditHeader.AddZeroIntegerPart(txtWaterLevelNat.Text)
        txtWaterLevelBef.Text = FuncEditHeader.AddZeroIntegerPart(txtWaterLevelBef.Text)
        txtWaterLevelAft.Text = FuncEditHeader.AddZeroIntegerPart(txtWaterLevelAft.Text)
    End Sub
    ''' <summary>
    ''' Trims text boxes on every tab page and inside their group boxes, one level deep.
    ''' </summary>
    Private Sub TrimAllTextBox()
        For Each page As TabPage In TabControl1.TabPages
            For Each ctrl As Control In page.Controls
                ' The exact-type comparison skips classes derived from TextBox or GroupBox.
                If ctrl.GetType Is GetType(TextBox) Then
                    ctrl.Text = ctrl.Text.Trim
                ElseIf ctrl.GetType Is GetType(GroupBox) Then
                    For Each ctrl2 As Control In ctrl.Controls
                        If ctrl2.GetType Is GetType(TextBox) Then
                            ctrl2.Text = ctrl2.Text.Trim
                        End If
                    Next
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Converts the numeric and time boxes with Utility.ToHankakuNumber, so full-width input
    ''' reaches the parsers as half-width digits. Free-text boxes such as names and weather are left
    ''' alone.
    ''' </summary>
    Private Sub ConvertToHankaku()
        txtAltitude.Text = Utility.ToHankakuNumber(txtAltitude.Text)
        txtHoleDiam.Text = Utility.ToHankakuNumber(txtHoleDiam.Text)            '孔径
        txtDepthPlan.Text = Utility.ToHankakuNumber(txtDepthPlan.Text)          '予定深度
        txtBoredToday.Text = Utility.ToHankakuNumber(txtBoredToday.Text)        '本日掘進長
        txtBoredTotal.Text = Utility.ToHankakuNumber(txtBoredTotal.Text)        '累計掘進長
        txtCasDiam.Text = Utility.ToHankakuNumber(txtCasDiam.Text)              'ケーシング径
        txtCasLenToday.Text = Utility.ToHankakuNumber(txtCasLenToday.Text)      '本日ケーシング長
        txtCasLenTotal.Text = Utility.ToHankakuNumber(txtCasLenTotal.Text)      '累計ケーシング長
        txtWaterLevelNat.Text = Utility.ToHankakuNumber(txtWaterLevelNat.Text)  '水位（自然水位）
        txtDepthWlNat.Text = Utility.ToHankakuNumber(txtDepthWlNat.Text)        '孔内水位測定時掘進長
        txtCasWlNat.Text = Utility.ToHankakuNumber(txtCasWlNat.Text)            '孔内水位測定時ケーシング深度
        txtWaterLevelBef.Text = Utility.ToHankakuNumber(txtWaterLevelBef.Text)  '孔内水位（作業前：水位）
        txtHourWlBef.Text = Utility.ToHankakuNumber(txtHourWlBef.Text)          '孔内水位（作業前：時刻）
        txtMinuteWlBef.Text = Utility.ToHankakuNumber(txtMinuteWlBef.Text)      '孔内水位（作業前：分刻）
        txtWaterLevelAft.Text = Utility.ToHankakuNumber(txtWaterLevelAft.Text)  '孔内水位（作業後：水位）
        txtHourWlAft.Text = Utility.ToHankakuNumber(txtHourWlAft.Text)          '孔内水位（作業後：時刻）
        txtMinuteWlAft.Text = Utility.ToHankakuNumber(txtMinuteWlAft.Text)      '孔内水位（作業後：分刻）

        txtHourStartWork.Text = Utility.ToHankakuNumber(txtHourStartWork.Text)  '作業時間（始業時刻）
        txtMinStartWork.Text = Utility.ToHankakuNumber(txtMinStartWork.Text)
        txtHourEndWork.Text = Utility.ToHankakuNumber(txtHourEndWork.Text)      '作業時間（終業時刻）
        txtMinEndWork.Text = Utility.ToHankakuNumber(txtMinEndWork.Text)

        txtInclinationAngle.Text = Utility.ToHankakuNumber(txtInclinationAngle.Text)    '傾斜角
        txtDepthAlter.Text = Utility.ToHankakuNumber(txtDepthAlter.Text)
    End Sub

    ''' <summary>
    ''' Checks fields in a fixed order and returns False at the first failure, so at most one
    ''' message appears per close attempt. An empty box passes every check, so all fields are
    ''' optional. The order is: value checks, then hour and minute pairing, then whole-number
    ''' diameters, then at most two decimals on lengths.
    ''' </summary>
    Private Function IsCorrectInputData()
        If Not IsCheckedIfNotCorrectShowMessage(txtAltitude, AddressOf Utility.IsDouble) Then
            Return False
        End If

        If Not IsCheckedIfNotCorrectShowMessage(txtHoleDiam, AddressOf Utility.IsPlus) Then
            Return False
        End If

        If Not IsCheckedIfNotCorrectShowMessage(txtDepthPlan, AddressOf Utility.IsPlus) Then
            Return False
        End If

        If Not IsCheckedIfNotCorrectShowMessage(txtBoredToday, AddressOf Utility.IsPlus) Then
            Return False
        End If

        If Not IsCheckedIfNotCorrectShowMessage(txtCasDiam, AddressOf Utility.IsPlus) Then
            Return False
        End If

        If Not IsCheckedIfNotCorrectShowMessage(txtCasLenToday, AddressOf Utility.IsPlus) Then
            Return False
        End If

        If Not IsCheckedIfNotCorrectShowMessage(txtCasLenTotal, AddressOf Utility.IsPlus) Then
            Return False
        End If

        If Not IsCheckedIfNotCorrectShowMessage(txtDepthWlNat, AddressOf Utility.IsDouble) Then
            Return False
        End If

        If Not IsCheckedIfNotCorrectShowMessage(txtCasWlNat, AddressOf Utility.IsPlus) Then
            Return False
        End If

        ' The angle is only checked when the inclined direction is chosen. With vertical or no
        ' direction, any text in the box is ignored here.
        If rdoDirectionIncline.Checked Then
            If Not IsCheckedIfNotCorrectShowMessage(txtInclinationAngle, AddressOf Utility.IsDouble) Then
                Return False
            End If
        End If

        If Not IsCheckedIfNotCorrectShowMessage(txtDepthAlter, AddressOf Utility.IsDouble) Then
            Return False
        End If

        If Not IsCheckedIfNotCorrectShowMessage(txtHourWlBef, AddressOf FuncEditHeader.IsHour) Then
            Return False
        End If

        If Not IsCheckedIfNotCorrectShowMessage(txtHourWlAft, AddressOf FuncEditHeader.IsHour) Then
            Return False
        End If

        If Not IsCheckedIfNotCorrectShowMessage(txtHourStartWork, AddressOf FuncEditHeader.IsHour) Then
            Return False
        End If

        If Not IsCheckedIfNotCorrectShowMessage(txtHourEndWork, AddressOf FuncEditHeader.IsHour) Then
            Return False
        End If

        If Not IsCheckedIfNotCorrectShowMessage(txtMinuteWlBef, AddressOf FuncEditHeader.IsMinute) Then
            Return False
        End If

        If Not IsCheckedIfNotCorrectShowMessage(txtMinuteWlAft, AddressOf FuncEditHeader.IsMinute) Then
            Return False
        End If

        If Not IsCheckedIfNotCorrectShowMessage(txtMinStartWork, AddressOf FuncEditHeader.IsMinute) Then
            Return False
        End If

        If Not IsCheckedIfNotCorrectShowMessage(txtMinEndWork, AddressOf FuncEditHeader.IsMinute) Then
            Return False
        End If

        ' A time must have both parts or neither. For example, hour "9" with an empty minute is
        ' rejected and the minute box gets the focus.
        If Not IsInputedBothIfNotCorrectShowMessage(txtHourWlBef, txtMinuteWlBef) Then
            Return False
        End If

        If Not IsInputedBothIfNotCorrectShowMessage(txtHourWlAft, txtMinuteWlAft) Then
            Return False
        End If

        If Not IsInputedBothIfNotCorrectShowMessage(txtHourStartWork, txtMinStartWork) Then
            Return False
        End If

        If Not IsInputedBothIfNotCorrectShowMessage(txtHourEndWork, txtMinEndWork) Then
            Return False
        End If

        ' Hole and casing diameters must be whole numbers when given.
        If Not IsIntegerIfNotCorrectShowMessage(txtHoleDiam, "孔径") Then
            Return False
        End If

        If Not IsIntegerIfNotCorrectShowMessage(txtCasDiam, "ケーシング径") Then
            Return False
        End If

        ' Each of these lengths may have at most two decimals, so "12.345" is rejected while
        ' "12.34" passes.
        If Not IsBeforeSecondDecimalIfNotCorrectShowMessage(txtDepthPlan, "予定深度") Then
            Return False
        End If

        If Not IsBeforeSecondDecimalIfNotCorrectShowMessage(txtBoredToday, "本日掘進長") Then
            Return False
        End If

        If Not IsBeforeSecondDecimalIfNotCorrectShowMessage(txtBoredTotal, "累計掘進長") Then
            Return False
        End If

        If Not IsBeforeSecondDecimalIfNotCorrectShowMessage(txtDepthWlNat, "自然水位測定時掘進長") Then
            Return False
        End If

        If Not IsBeforeSecondDecimalIfNotCorrectShowMessage(txtCasLenToday, "本日ケーシング長") Then
            Return False
        End If

        If Not IsBeforeSecondDecimalIfNotCorrectShowMessage(txtCasLenTotal, "累計ケーシング長") Then
            Return False
        End If


        If Not IsBeforeSecondDecimalIfNotCorrectShowMessage(txtCasWlNat, "自然水位測定時ケーシング深度") Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Empty text passes. Otherwise FuncEditHeader.IsBeforeSecondDecimal decides; on failure it
    ''' shows a message naming the item, focuses the box and sets _hasError.
    ''' </summary>
    Private Function IsBeforeSecondDecimalIfNotCorrectShowMessage(ByRef tb As TextBox, ByRef ItemName As String)
        If String.IsNullOrEmpty(tb.Text) Then
            Return True
        ElseIf Not FuncEditHeader.IsBeforeSecondDecimal(tb.Text) Then
            MessageBox.Show(String.Format("小数第3位以降は入力できません{0}{1}項目： {2}", vbCrLf, vbCrLf, ItemName),
                            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            FocusOn(tb)
            _hasError = True
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Same pattern as the decimal check, using FuncEditHeader.IsInteger and a message that asks
    ''' for a whole number.
    ''' </summary>
    Private Function IsIntegerIfNotCorrectShowMessage(ByRef tb As TextBox, ItemName As String) As Boolean
        If String.IsNullOrEmpty(tb.Text) Then
            Return True
        ElseIf Not FuncEditHeader.IsInteger(tb.Text) Then
            MessageBox.Show(String.Format("整数値を入力してください{0}{1}項目： {2}", vbCrLf, vbCrLf, ItemName),
                            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            FocusOn(tb)
            _hasError = True
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Passes when both boxes are empty or both are filled. The focus goes to whichever box of the
    ''' pair is empty.
    ''' </summary>
    Private Function IsInputedBothIfNotCorrectShowMessage(ByRef tbHour As TextBox, ByRef tbMinute As TextBox) As Boolean
        If (String.IsNullOrEmpty(tbHour.Text) AndAlso Not String.IsNullOrEmpty(tbMinute.Text)) Then
            MessageBox.Show("入力値が正しくありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            FocusOn(tbHour)
            _hasError = True
            Return False
        ElseIf (Not String.IsNullOrEmpty(tbHour.Text) AndAlso String.IsNullOrEmpty(tbMinute.Text)) Then
            MessageBox.Show("入力値が正しくありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            FocusOn(tbMinute)
            _hasError = True
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' General check that takes a predicate (a Utility or FuncEditHeader function). Empty text
    ''' passes without calling the predicate.
    ''' </summary>
    Private Function IsCheckedIfNotCorrectShowMessage(ByRef tb As TextBox, ByRef func As Func(Of String, Boolean)) As Boolean
        If String.IsNullOrEmpty(tb.Text) Then
            Return True
        ElseIf Not func(tb.Text) Then
            MessageBox.Show("入力値が正しくありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            FocusOn(tb)
            _hasError = True
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The error box may be on a tab that is not showing. Contains also finds boxes nested inside
    ''' group boxes, so the owning tab is selected before the box is focused and its text selected.
    ''' </summary>
    Private Sub FocusOn(ByRef targetBox As TextBox)
        For Each page As TabPage In TabControl1.TabPages
            If page.Contains(targetBox) Then
                TabControl1.SelectedTab = page
                targetBox.Focus()
                targetBox.SelectAll()
                Exit For
            End If
        Next
    End Sub
#End Region

#Region "Save data"
    ''' <summary>
    ''' Writes the validated boxes back. XML data is saved first; after that the CSV object is
    ''' filled field by field. The direction branch also updates the XML angle.
    ''' </summary>
    Private Sub SaveData()
        ' SaveXmlData also writes the captain, machine, engine and pump names. The CSV block below
        ' writes the same boxes a second time.
        SaveXmlData()

#Region "Save CSV Data"
        With frmEdit.CCsv
            .HoleDiam = txtHoleDiam.Text
            .DepthPlan = txtDepthPlan.Text
            .BoredToday = txtBoredToday.Text
            .BoredTotal = txtBoredTotal.Text
            .CasDiam = txtCasDiam.Text
            .CasLenToday = txtCasLenToday.Text
            .CasLenTotal = txtCasLenTotal.Text
            .WaterLevelNat = txtWaterLevelNat.Text
            .WaterLevelBef = txtWaterLevelBef.Text
            .WaterLevelAft = txtWaterLevelAft.Text
            .DepthWlNat = txtDepthWlNat.Text
            .CasWlNat = txtCasWlNat.Text

            '時刻
            Dim temp As String = ""
            Dim minutes_Integer As Integer
            ' An empty or non-numeric minute gives no minutes, so the saved time carries only the
            ' hour part. A numeric minute is formatted to two digits, so "5" becomes "05".
            If Integer.TryParse(txtMinuteWlBef.Text, minutes_Integer) Then
                temp = minutes_Integer.ToString("00")
            End If
            .TimeWlBef = txtHourWlBef.Text & ":" & temp
            ' When both the hour and the minute are empty, the joined text is just ":", and it is
            ' stored as empty instead.
            If .TimeWlBef = ":" Then .TimeWlBef = ""

            ' The checked radio decides the stored word. With none checked, an empty string is
            ' stored.
            If rdoMudBef.Checked = True Then
                .MudOrPureBef = "泥水"
            ElseIf rdoPureBef.Checked = True Then
                .MudOrPureBef = "清水"
            ElseIf rdoNonBef.Checked = True Then
                .MudOrPureBef = "無水"
            Else
                .MudOrPureBef = ""
            End If

            '時刻
            temp = ""
            If Integer.TryParse(txtMinuteWlAft.Text, minutes_Integer) Then
                temp = minutes_Integer.ToString("00")
            End If
            .TimeWlAft = txtHourWlAft.Text & ":" & temp
            If .TimeWlAft = ":" Then .TimeWlAft = ""

            If rdoMudAft.Checked = True Then
                .MudOrPureAft = "泥水"
            ElseIf rdoPureAft.Checked = True Then
                .MudOrPureAft = "清水"
            ElseIf rdoNonAft.Checked = True Then
                .MudOrPureAft = "無水"
            Else
                .MudOrPureAft = ""
            End If
            .DepthAlterDay = txtDepthAlterDay.Text
            .DepthAlter = txtDepthAlter.Text

            .Weather = txtWeather.Text
            .Captain = txtCaptain.Text
            .Assistant = txtAssistant.Text

            '時刻
            temp = ""
            If Integer.TryParse(txtMinStartWork.Text, minutes_Integer) Then
                temp = minutes_Integer.ToString("00")
            End If
            .TimeStartWork = txtHourStartWork.Text & ":" & temp
            If .TimeStartWork = ":" Then .TimeStartWork = ""

            '時刻
            temp = ""
            If Integer.TryParse(txtMinEndWork.Text, minutes_Integer) Then
                temp = minutes_Integer.ToString("00")
            End If
            .TimeEndWork = txtHourEndWork.Text & ":" & temp
            If .TimeEndWork = ":" Then .TimeEndWork = ""

            .Machine = txtMachine.Text
            .Engine = txtEngine.Text
            .Pomp = txtPomp.Text
            If rdoAllCore.Checked = True Then
                .Sample = "オールコア"
            ElseIf rdoNonCore.Checked = True Then
                .Sample = "ノンコア"
            Else
                .Sample = ""
            End If
            .ReportNo = txtReportNo.Text
            ' Vertical clears the CSV angle and sets the XML angle to "0". Inclined copies the box
            ' to both. With no direction chosen, the CSV angle is cleared and the XML angle is
            ' left unchanged.
            If rdoDirectionVertical.Checked = True Then
                .Direction = "垂直"
                .InclinationAngle = ""
                frmEdit.CXml.BoringBaseData.Angle = "0"
            ElseIf rdoDirectionIncline.Checked = True Then
                .Direction = "傾斜"
                .InclinationAngle = txtInclinationAngle.Text
                frmEdit.CXml.BoringBaseData.Angle = txtInclinationAngle.Text
            Else
                .Direction = ""
                .InclinationAngle = ""
            End If

            .Compressor = txtCompressor.Text
        End With

#End Region
    End Sub

#Region "Save XML data"
    ''' <summary>
    ''' Copies the header names and altitude into the XML object. It then merges one earthwork
    ''' record and the day's two water-level records, keyed by the report date written as
    ''' yyyy-MM-dd.
    ''' </summary>
    Private Sub SaveXmlData()
        With frmEdit.CXml
            .SurveyBaseData.Tyousamei = txtTestName.Text                  '調査名
            .SurveyData.Address = txtTestLocation.Text                    '調査場所
            .SurveyBaseData.BoringName = txtBoringNum.Text                '孔番号
            .BoringBaseData.Altitude = txtAltitude.Text                   '地盤高
            .SurvayCompanyData.Sekinin = txtCaptain.Text                  '機長
            .TestBoringData.Name = txtMachine.Text                        '試錐機
            .EngineData.Name = txtEngine.Text                             'エンジン
            .PumpData.Name = txtPomp.Text                                 'ポンプ

            ' This format must match the "yyyy-MM-dd" pattern that the merge methods use to parse
            ' stored Day values.
            Dim currentDate As String = frmMain.DatReportEditing.ToString("yyyy-MM-dd")
            SaveXmlEarthworkData(currentDate)
            SaveXmlWaterLevelData(currentDate)
        End With
    End Sub

    ''' <summary>
    ''' Keeps Earthworkdata in date order with one record for the report date. A matching date is
    ''' replaced in place; otherwise the record goes before the first later date, or at the end.
    ''' Example: days 05-01 and 05-03 with editing date 05-02 give an insert at index 1. Editing
    ''' date 05-04 reaches the last index and is appended.
    ''' </summary>
    Private Sub SaveXmlEarthworkData(ByVal currentDate As String)
        '削孔（掘進）と、ケーシングの値を格納するデータ型の変数を用意する
        Dim earthwork As EarthworkStructure = New EarthworkStructure()
        earthwork.Day = currentDate
        earthwork.Depth = txtBoredTotal.Text
        earthwork.Lower_Depth = txtCasLenTotal.Text

        'データが１件もない場合
        If Not frmEdit.CXml.Earthworkdata.Any() Then
            ' An empty list can't be scanned for a position, so the record is simply added.
            frmEdit.CXml.Earthworkdata.Add(earthwork)   '挿入（末尾に追加）
        Else

            '①上から順に、日付の古いほう、編集している日付、日付の新しいほうに見る
            For i As Integer = 0 To frmEdit.CXml.Earthworkdata.Count - 1
                Dim dateValue As DateTime
                ' Entries whose Day does not parse are skipped rather than compared, but the
                ' end-of-list append check below still runs for them.
                If DateTime.TryParseExact(frmEdit.CXml.Earthworkdata(i).Day,
                                            "yyyy-MM-dd",
                                            System.Globalization.CultureInfo.CurrentCulture,
                                            System.Globalization.DateTimeStyles.None, dateValue) Then
                    '一致　→　差し替え
                    If frmMain.DatReportEditing = dateValue Then
                        ' Replacing at the same index keeps the list order. Exit For stops the
                        ' end-of-list check from adding a duplicate.
                        frmEdit.CXml.Earthworkdata.RemoveAt(i)
                        frmEdit.CXml.Earthworkdata.Insert(i, earthwork)
                        Exit For
                        '編集している日付が新しい　→　挿入
                    ElseIf frmMain.DatReportEditing < dateValue Then
                        ' This is the first stored date later than the report date, so inserting
                        ' here keeps the list sorted.
                        frmEdit.CXml.Earthworkdata.Insert(i, earthwork)     '挿入
                        Exit For
                    End If
                End If

                ' The last index was reached without a match or a later date, so the report date
                ' is the newest and goes at the end. The For bound was fixed at the start, so the
                ' items inserted above never change which index counts as last.
                If i = frmEdit.CXml.Earthworkdata.Count - 1 Then
                    frmEdit.CXml.Earthworkdata.Add(earthwork)       '挿入（末尾に追加）
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Keeps one before-work and one after-work record for the report date. Existing ones are
    ''' replaced in place; missing ones are inserted, before record first, ahead of the first
    ''' later-dated entry. Example: days 05-01, 05-01, 05-03, 05-03 with editing date 05-02 give an
    ''' insertion position of 2, so the before record lands at 2 and the after record at 3.
    ''' </summary>
    Private Sub SaveXmlWaterLevelData(ByVal currentDate As String)
        '孔内水位を取得する
        If Not frmEdit.CXml.WaterLeveldataExists Then
            ' When WaterLeveldataExists is False, whatever the list holds is discarded, so the
            ' day's records are added to an empty list.
            frmEdit.CXml.WaterLeveldata.Clear()
        End If

        Dim WaterLevelBefData As WaterLevelStructure
        Dim WaterLevelAftData As WaterLevelStructure

        'データが１件もない場合
        If Not frmEdit.CXml.WaterLeveldata.Any() Then
            ' With an empty list there is no order to keep, so before is added first and after
            ' follows it.
            WaterLevelBefData = CreateWaterLevelStructure(currentDate, txtWaterLevelBef.Text, True)
            frmEdit.CXml.WaterLeveldata.Add(WaterLevelBefData)

            WaterLevelAftData = CreateWaterLevelStructure(currentDate, txtWaterLevelAft.Text, False)
            frmEdit.CXml.WaterLeveldata.Add(WaterLevelAftData)
        Else
            Dim hasUpdateBef As Boolean = False
            Dim hasUpdateAft As Boolean = False
            '作業前水位と作業後水位

            For i As Integer = 0 To frmEdit.CXml.WaterLeveldata.Count - 1
                ' Day is compared as a string here, while FindInsertionPosition parses it, so only
                ' a Day written exactly as yyyy-MM-dd counts as a match.
                If frmEdit.CXml.WaterLeveldata(i).Day = currentDate Then
                    If frmEdit.CXml.WaterLeveldata(i).EarthworkCode = BeforeCode Then
                        frmEdit.CXml.WaterLeveldata(i) = CreateWaterLevelStructure(currentDate, txtWaterLevelBef.Text, True)
                        hasUpdateBef = True
                    ElseIf frmEdit.CXml.WaterLeveldata(i).EarthworkCode = AfterCode Then
                        frmEdit.CXml.WaterLeveldata(i) = CreateWaterLevelStructure(currentDate, txtWaterLevelAft.Text, False)
                        hasUpdateAft = True
                    End If
                End If
            Next

            ' The insertion position is computed once and shared by both missing records.
            If Not hasUpdateBef OrElse
               Not hasUpdateAft Then
                Dim insertPosition As Integer = FindInsertionPosition()

                If Not hasUpdateBef Then
                    Dim tempBef As WaterLevelStructure = CreateWaterLevelStructure(currentDate, txtWaterLevelBef.Text, True)

                    If insertPosition = -1 Then '-1の場合はデータ間に入る場所が見つからず、末尾に追加する
                        frmEdit.CXml.WaterLeveldata.Add(tempBef)
                    Else
                        frmEdit.CXml.WaterLeveldata.Insert(insertPosition, tempBef)
                        ' Moves the position past the new before record, so the after record is
                        ' inserted right behind it.
                        insertPosition += 1
                    End If
                End If

                If Not hasUpdateAft Then
                    Dim tempAft As WaterLevelStructure = CreateWaterLevelStructure(currentDate, txtWaterLevelAft.Text, False)

                    If insertPosition = -1 Then '-1の場合はデータ間に入る場所が見つからず、末尾に追加する
                        frmEdit.CXml.WaterLeveldata.Add(tempAft)
                    Else
                        frmEdit.CXml.WaterLeveldata.Insert(insertPosition, tempAft)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a water-level record for the report date. The flag picks the before or after
    ''' EarthworkCode and the matching radio group. The last checked radio of the group sets
    ''' WaterLevelCode; with none checked, the field keeps the new structure's default.
    ''' </summary>
    Private Function CreateWaterLevelStructure(ByVal currentDate As String, ByVal waterLevel As String, ByVal isBeforeData As Boolean) As WaterLevelStructure
        Dim tempWaterLevelData As New WaterLevelStructure

        tempWaterLevelData.Day = currentDate
        tempWaterLevelData.EarthworkCode = If(isBeforeData, BeforeCode, AfterCode)
        tempWaterLevelData.WaterLevel = waterLevel

        If If(isBeforeData, rdoMudBef.Checked, rdoMudAft.Checked) = True Then
            tempWaterLevelData.WaterLevelCode = "29"
        End If

        If If(isBeforeData, rdoPureBef.Checked, rdoPureAft.Checked) = True Then
            tempWaterLevelData.WaterLevelCode = "19"
        End If

        If If(isBeforeData, rdoNonBef.Checked, rdoNonAft.Checked) = True Then
            tempWaterLevelData.WaterLevelCode = "91"
        End If

        Return tempWaterLevelData
    End Function

    ''' <summary>
    ''' Returns the index of the first entry whose parsed Day is later than the report date, or -1
    ''' when there is none. Entries that fail to parse are skipped.
    ''' </summary>
    Private Function FindInsertionPosition() As Integer
        For i As Integer = 0 To frmEdit.CXml.WaterLeveldata.Count - 1
            Dim dateValue As DateTime
            If DateTime.TryParseExact(frmEdit.CXml.WaterLeveldata(i).Day,
                                      "yyyy-MM-dd",
                                      System.Globalization.CultureInfo.CurrentCulture,
                                      System.Globalization.DateTimeStyles.None, dateValue) Then
                If frmMain.DatReportEditing < dateValue Then
                    Return i
                End If
            End If
        Next

        Return -1
    End Function

#End Region

#End Region

    ''' <summary>
    ''' Enter moves between text boxes, and Shift+Enter moves backwards. The loop keeps stepping
    ''' with wrap-around until another TextBox is active, so radios and buttons are passed over. The
    ''' move only happens when a TextBox is active to begin with.
    ''' </summary>
    Private Sub FrmEditHeader_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        '押されたキーがEnterキーかを調べる
        If e.KeyCode = Keys.Enter AndAlso
            Me.ActiveControl.GetType Is GetType(TextBox) Then
            '選択項目の移動
            Do
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            Loop While Me.ActiveControl.GetType IsNot GetType(TextBox)
        End If
    End Sub

    ''' <summary>
    ''' Marking the Enter character handled stops it from being processed further once KeyDown has
    ''' already moved the focus.
    ''' </summary>
    Private Sub FrmEditHeader_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        '警告音を消す
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Clicking this box opens a date picker instead of relying on typed text.
    ''' </summary>
    Private Sub TxtDepthAlterDay_Click(sender As Object, e As EventArgs) Handles txtDepthAlterDay.Click
        EditDate()
    End Sub

    ''' <summary>
    ''' Parses the current text as month/day with the current culture. The picker then starts on
    ''' that day in the report's year, or on the report date when the text is empty or unparseable.
    ''' The picker's clear button only shows when there is text to clear.
    ''' </summary>
    Private Sub EditDate()
        Dim selectDateForm As FrmSelectDate = New FrmSelectDate
        Dim dateValue As DateTime
        Dim result As Boolean = DateTime.TryParseExact(txtDepthAlterDay.Text,
                                             "M/d",
                                             System.Globalization.CultureInfo.CurrentCulture,
                                             System.Globalization.DateTimeStyles.None, dateValue)

        ' Example: with text "3/15" and a report date in 2020, the picker starts on 15 March 2020.
        ' A day that does not exist in that year, such as "2/29" in a non-leap year, would throw
        ' an exception in the DateTime constructor.
        selectDateForm.DatDtpVal = If(result, New DateTime(frmMain.DatReportEditing.Year, dateValue.Month, dateValue.Day), frmMain.DatReportEditing)
        selectDateForm.btnClear.Visible = Not String.IsNullOrEmpty(txtDepthAlterDay.Text)
        selectDateForm.ShowDialog()

        ' Only an OK result replaces the text, with the picker's GetDateMD value. Any other result
        ' leaves the box unchanged.
        If selectDateForm.DialogResult = DialogResult.OK Then
            txtDepthAlterDay.Text = selectDateForm.GetDateMD
        End If
    End Sub

End Class
End Namespace

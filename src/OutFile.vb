' Builds a Shift_JIS text export of one day's drilling report, writing only the sections whose
' marker lines appear in a settings file. Callers fill the header fields, the list fields,
' ReportDateString and the crew-count properties. They may call ReadSettingFile, which switches to
' the rock layout when the file is 岩盤用書式.set, and then call Write with the setting lines. Write
' first derives a depth window from the total and today's bored lengths, and then each section
' builder yields comma-separated lines. Log data is clipped to that window, while samples, in-situ
' tests and penetration tests are filtered by matching the report date. Several builders also read
' lists and values held on FrmEdit, which must be loaded before Write runs.
Imports System.IO

Namespace DailyReport
Public Class OutFile
    ''' <summary>
    ''' One encoding serves both ReadSettingFile and Write, so the settings file is read as
    ''' Shift_JIS and the output is written as Shift_JIS.
    ''' </summary>
    Private _encSjis As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
    ''' <summary>
    ''' Together with _lowerDepth this forms the depth window that CalcUpperLower sets on each Write
    ''' and that the layer, colour, memo and dig-state builders clip against.
    ''' </summary>
    Private _upperDepth As Double
    Private _lowerDepth As Double
    ''' <summary>
    ''' Set only by ReadSettingFile and never reset to False, so once a rock settings file has been
    ''' read by this instance, every later Write uses the rock layout.
    ''' </summary>
    Private _isRockReport As Boolean = False

    ''' <summary>
    ''' Because this is a Structure, adding a field to HeaderList or to the dictionary copies it,
    ''' and changes made to the field afterwards are not seen by the copy.
    ''' </summary>
    Public Structure HeaderAndValue
        Public Header As String
        Public Value As String
    End Structure

    ''' <summary>
    ''' All members are strings and are matched as text against FrmEdit.CDateCsv.ListSampleCsv, so
    ''' depth formatting must agree exactly; for example, 7.0 does not equal 7.00.
    ''' </summary>
    Public Structure StrcUpLowDateNo
        Public UpperDepth As String
        Public LowerDepth As String
        Public TestDate As String
        Public SampleNo As String
    End Structure

#Region "元"

    ''' <summary>
    ''' 作業進捗
    ''' </summary>
    Public Property WorkProgress As String = ""
    ''' <summary>
    ''' 機長作業進捗（本日）
    ''' </summary>
    Public Property CaptainCountToday As String = ""
    ''' <summary>
    ''' 機長作業進捗（累計）
    ''' </summary>
    Public Property CaptainCountTotal As String = ""
    ''' <summary>
    ''' 助手作業進捗（本日）
    ''' </summary>
    Public Property AssistantCountToday As String = ""
    ''' <summary>
    ''' 助手作業進捗（累計）
    ''' </summary>
    Public Property AssistantCountTotal As String = ""
    ''' <summary>
    ''' 作業員作業進捗（本日）
    ''' </summary>
    Public Property WorkerCountToday As String = ""
    ''' <summary>
    ''' 作業員作業進捗（累計）
    ''' </summary>
    Public Property WorkerCountTotal As String = ""

#Region "表題部"

    ''' <summary>
    ''' Rebuilt from copies of the fields on every Write, so each field's Value must be assigned
    ''' before Write; changing a field later leaves this list unchanged.
    ''' </summary>
    Public HeaderList As New List(Of HeaderAndValue)

    Public TestName As HeaderAndValue
    Public TestLocation As HeaderAndValue
    Public BoringNum As HeaderAndValue
    Public Altitude As HeaderAndValue
    Public HoleDiam As HeaderAndValue
    Public DepthPlan As HeaderAndValue
    Public BoredToday As HeaderAndValue
    Public BoredTotal As HeaderAndValue
    Public CasDiam As HeaderAndValue
    Public CasLenToday As HeaderAndValue
    Public CasLenTotal As HeaderAndValue
    Public WaterLevelNat As HeaderAndValue
    Public WaterLevelBef As HeaderAndValue
    Public WaterLevelAft As HeaderAndValue
    Public DepthWlNat As HeaderAndValue
    Public CasWlNat As HeaderAndValue
    Public TimeWlBef As HeaderAndValue
    Public MudOrPureBef As HeaderAndValue
    Public TimeWlAft As HeaderAndValue
    Public MudOrPureAft As HeaderAndValue
    Public Weather As HeaderAndValue
    Public Captain As HeaderAndValue
    Public Assistant As HeaderAndValue
    Public TimeStartWork As HeaderAndValue
    Public TimeEndWork As HeaderAndValue
    Public Machine As HeaderAndValue
    Public Engine As HeaderAndValue
    Public Pomp As HeaderAndValue
    Public Sample As HeaderAndValue
    Public WorkingTime As HeaderAndValue
    Public ReportNo As HeaderAndValue
    Public ReportDate As HeaderAndValue
    Public Direction As HeaderAndValue
    Public InclinationAngle As HeaderAndValue
    Public Compressor As HeaderAndValue
    Public DepthAlterDay As HeaderAndValue
    Public DepthAlter As HeaderAndValue
#End Region

    '表題部の名前を設定
    Private Sub SetHeaderName()
        ' Overwrites any Header a caller set, so these labels are the only keys CreateTitleData
        ' can match. They must stay distinct, or ToDictionary in CreateWritingLines throws on a
        ' duplicate key.
        TestName.Header = "調査名"
        TestLocation.Header = "調査地"
        BoringNum.Header = "孔番"
        Altitude.Header = "地盤高"
        HoleDiam.Header = "孔径"
        DepthPlan.Header = "予定深度"
        BoredToday.Header = "本日掘進長"
        BoredTotal.Header = "累計掘進長"
        CasDiam.Header = "ケーシング径"
        CasLenToday.Header = "本日ケーシング長"
        CasLenTotal.Header = "累計ケーシング長"
        WaterLevelNat.Header = "自然水位"
        WaterLevelBef.Header = "作業前水位"
        WaterLevelAft.Header = "作業後水位"
        DepthWlNat.Header = "掘進長"
        CasWlNat.Header = "ケーシング深度"
        TimeWlBef.Header = "作業前水位測定時間"
        MudOrPureBef.Header = "作業前水位泥水・清水"
        TimeWlAft.Header = "作業後水位測定時間"
        MudOrPureAft.Header = "作業後水位泥水・清水"
        Weather.Header = "天候"
        Captain.Header = "機長"
        Assistant.Header = "助手"
        Machine.Header = "試錐機"
        Engine.Header = "エンジン"
        Pomp.Header = "ポンプ"
        Sample.Header = "試料採取"
        WorkingTime.Header = "作業時間"
        ReportNo.Header = "日報No"
        ReportDate.Header = "実施月日"
        Direction.Header = "掘進方向"
        InclinationAngle.Header = "掘進角度"
        Compressor.Header = "コンプレッサー"
        DepthAlterDay.Header = "変更月日"
        DepthAlter.Header = "変更深度"
    End Sub

    '表題部を追加
    Private Sub AddHeaderList()
        ' Cleared first so that repeated Write calls on one instance do not pile up duplicate
        ' entries, which would also make ToDictionary throw.
        HeaderList.Clear()
        HeaderList.Add(TestName)
        HeaderList.Add(TestLocation)
        HeaderList.Add(BoringNum)
        HeaderList.Add(Altitude)
        HeaderList.Add(HoleDiam)
        HeaderList.Add(DepthPlan)
        HeaderList.Add(BoredToday)
        HeaderList.Add(BoredTotal)
        HeaderList.Add(CasDiam)
        HeaderList.Add(CasLenToday)
        HeaderList.Add(CasLenTotal)
        HeaderList.Add(WaterLevelNat)
        HeaderList.Add(WaterLevelBef)
        HeaderList.Add(WaterLevelAft)
        HeaderList.Add(DepthWlNat)
        HeaderList.Add(CasWlNat)
        HeaderList.Add(TimeWlBef)
        HeaderList.Add(MudOrPureBef)
        HeaderList.Add(TimeWlAft)
        HeaderList.Add(MudOrPureAft)
        HeaderList.Add(Weather)
        HeaderList.Add(Captain)
        HeaderList.Add(Assistant)
        HeaderList.Add(Machine)
        HeaderList.Add(Engine)
        HeaderList.Add(Pomp)
        HeaderList.Add(Sample)
        HeaderList.Add(WorkingTime)
        HeaderList.Add(ReportNo)
        HeaderList.Add(ReportDate)
        HeaderList.Add(Direction)
        HeaderList.Add(InclinationAngle)
        HeaderList.Add(Compressor)
        HeaderList.Add(DepthAlterDay)
        HeaderList.Add(DepthAlter)
    End Sub
    ''' <summary>
    ''' The preparation steps must run in this order. CalcUpperLower must run before any section
    ''' builder reads the window, and SetHeaderName must run before AddHeaderList, because
    ''' AddHeaderList stores copies and would otherwise copy fields that have no labels.
    ''' </summary>
    Public Sub Write(filePath As String, settingLines As IEnumerable(Of String))
        CalcUpperLower()    '書き込まれる上端、下端の深度を計算
        SetHeaderName()     '表題部のラベル名称を設定
        AddHeaderList()     '表題部リストに追加
        ' The result is a fully built list, so every source is read and any exception surfaces
        ' before the file is opened; an existing file is truncated only after building has
        ' succeeded.
        Dim writingLines As IEnumerable(Of String) = CreateWritingLines(settingLines)
        ' The False argument overwrites the file rather than appending to it.
        Using strm As StreamWriter = New StreamWriter(filePath, False, _encSjis)
            For Each writeLine As String In writingLines
                strm.WriteLine(writeLine)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Sections come out in this fixed order whatever order their markers have in the settings
    ''' file, each preceded by its marker line. A marker must equal a whole setting line exactly, so
    ''' surrounding spaces make the section disappear. Each AddRange drains its iterator at once, so
    ''' all lists and FrmEdit data are read here.
    ''' </summary>
    Private Function CreateWritingLines(settingLines As IEnumerable(Of String)) As IEnumerable(Of String)

        Dim lines As New List(Of String)

        '表題
        If settingLines.Contains("<表題部>") Then
            lines.Add("<表題部>")
            ' Keyed by label so that CreateTitleData can look up each setting line directly
            ' instead of scanning HeaderList.
            Dim dictionary As Dictionary(Of String, HeaderAndValue) = HeaderList.ToDictionary(Function(x) x.Header, Function(x) x)
            lines.AddRange(CreateTitleData(settingLines, dictionary))
        End If

        'ボーリング柱状図
        If settingLines.Contains("<地層区分>") Then
            lines.Add("<地層区分>")
            lines.AddRange(CreateGeologicData)
        End If

        If settingLines.Contains("<色調>") Then
            lines.Add("<色調>")
            lines.AddRange(CreateColorData)
        End If

        If settingLines.Contains("<観察記事>") Then
            lines.Add("<観察記事>")
            lines.AddRange(CreateMemoData)
        End If

        If settingLines.Contains("<試料採取>") Then
            lines.Add("<試料採取>")
            lines.AddRange(CreateSampleData)
        End If

        If settingLines.Contains("<原位置試験>") Then
            lines.Add("<原位置試験>")
            lines.AddRange(CreateTestData)
        End If

        If settingLines.Contains("<標準貫入試験>") Then
            lines.Add("<標準貫入試験>")
            lines.AddRange(CreateNData)
        End If

        If settingLines.Contains("<作業状況>") Then
            lines.Add("<作業状況>")
            lines.AddRange(CreateWorkProgress)
        End If

        If settingLines.Contains("<掘進状況>") Then
            lines.Add("<掘進状況>")
            lines.AddRange(CreateDigState)
        End If

        Return lines

    End Function

    '設定ファイルを読み込む（岩盤用書式の場合は岩盤用として出力する）
    Public Function ReadSettingFile(filePath As String) As IEnumerable(Of String)
        ' Only the file name is compared, and it must match exactly, so a rock format file saved
        ' under any other name produces the standard layout.
        If Path.GetFileName(filePath) = "岩盤用書式.set" Then
            _isRockReport = True
        End If
        ' File.ReadLines is lazy, so lines are read only when enumerated, and CreateWritingLines
        ' enumerates the result again for each Contains test and for the title pass.
        Return File.ReadLines(filePath, _encSjis)
    End Function

#Region "ボーリング柱状図"

    ''' <summary>
    ''' 地層区分書き込み用データ
    ''' </summary>
    Public RockList As List(Of GansekiStructure)

    ''' <summary>
    ''' 色調書き込み用データ
    ''' </summary>
    Public ColorList As List(Of ShikityouStructure)

    ''' <summary>
    ''' 観察記事書き込み用データ
    ''' </summary>
    Public MemoList As List(Of ObservationStructure)

    ''' <summary>
    ''' 標準貫入書き込み用データ
    ''' </summary>
    Public NDataList As List(Of StandardPenetrationStructure)

    ''' <summary>
    ''' 試料採取書き込み用データ
    ''' </summary>
    Public SampleList As New List(Of StrcUpLowDateNo)


    ''' <summary>
    ''' 孔内載荷試験
    ''' </summary>
    Public HorizonTestList As List(Of HorizontalTestStructure)


    ''' <summary>
    ''' 原位置透水試験（ルジオン試験）
    ''' </summary>
    Public HydroTestList As List(Of HydraulicTestStructure)


    ''' <summary>
    ''' P波試験
    ''' </summary>
    Public PWaveTestList As List(Of PWaveTestStructure)


    ''' <summary>
    ''' S波試験
    ''' </summary>
    Public SWaveTestList As List(Of SWaveTestStructure)


    ''' <summary>
    ''' その他の試験
    ''' </summary>
    Public OtherTestList As List(Of AnotherTestStructure)

#End Region

    ''' <summary>
    ''' A text key compared with = against the test dates in the FrmEdit.CDateCsv lists and against
    ''' each penetration entry's Remark. It must be formatted the same way as those values, or no
    ''' sample, test or penetration row is written.
    ''' </summary>
    Public Property ReportDateString As String

#End Region

    '作業中の日付と書き込み対象の日付が同じであるかを返す
#Region "日付の一致"
    '試料採取
    Private Function IsMatchedListSampleCsv(sample As StrcUpLowDateNo) As Boolean
        ' Linear scan in which a sample counts only when both of its depths and the report date
        ' equal an entry's fields as strings.
        For Each val As ClsDateCsv.StrcUpLowDate In FrmEdit.CDateCsv.ListSampleCsv
            If sample.UpperDepth = val.UpperDepth AndAlso sample.LowerDepth = val.LowerDepth AndAlso Me.ReportDateString = val.TestDate Then Return True
        Next
        Return False
    End Function

    '孔内載荷試験
    Private Function IsMatchedListTest1Csv(horizonTest As HorizontalTestStructure) As Boolean
        ' A horizontal load test has a single depth, so only the entry's UpperDepth is compared
        ' and its LowerDepth is ignored.
        For Each val As ClsDateCsv.StrcUpLowDate In FrmEdit.CDateCsv.ListTest1Csv
            If horizonTest.Depth = val.UpperDepth AndAlso Me.ReportDateString = val.TestDate Then Return True
        Next
        Return False
    End Function
    '透水試験（ルジオン試験）
    Private Function IsMatchedListTest2Csv(hydroTest As HydraulicTestStructure) As Boolean
        ' Same three-way text match as the sample check, made against ListTest2Csv.
        For Each val As ClsDateCsv.StrcUpLowDate In FrmEdit.CDateCsv.ListTest2Csv
            If hydroTest.Upper_Depth = val.UpperDepth AndAlso hydroTest.Lower_Depth = val.LowerDepth AndAlso Me.ReportDateString = val.TestDate Then Return True
        Next
        Return False
    End Function
    'P波試験調査日報
    Private Function IsMatchedListTest3pCsv(pWaveTest As PWaveTestStructure) As Boolean
        For Each val As ClsDateCsv.StrcUpLowDate In FrmEdit.CDateCsv.ListTest3pCsv
            If pWaveTest.Upper_Depth = val.UpperDepth AndAlso pWaveTest.Lower_Depth = val.LowerDepth AndAlso Me.ReportDateString = val.TestDate Then Return True
        Next
        Return False
    End Function
    'S波試験調査日報
    Private Function IsMatchedListTest3sCsv(sWaveTest As SWaveTestStructure) As Boolean
        For Each val As ClsDateCsv.StrcUpLowDate In FrmEdit.CDateCsv.ListTest3sCsv
            If sWaveTest.Upper_Depth = val.UpperDepth AndAlso sWaveTest.Lower_Depth = val.LowerDepth AndAlso Me.ReportDateString = val.TestDate Then Return True
        Next
        Return False
    End Function
    'その他試験調査日報
    Private Function IsMatchedListTest4Csv(otherTest As AnotherTestStructure) As Boolean
        ' ListTest4Csv holds a different element type, StrcUpLowTestDate, but is matched on the
        ' same upper depth, lower depth and date fields.
        For Each val As ClsDateCsv.StrcUpLowTestDate In FrmEdit.CDateCsv.ListTest4Csv
            If otherTest.Upper_Depth = val.UpperDepth AndAlso otherTest.Lower_Depth = val.LowerDepth AndAlso Me.ReportDateString = val.TestDate Then Return True
        Next
        Return False
    End Function
#End Region

    '書き込み対象となる上端、下端の深度を計算
    Private Sub CalcUpperLower()
        ' Sets _lowerDepth to the cumulative bored length and _upperDepth to the cumulative length
        ' minus today's, rounded to two places with halves away from zero; for a total of 25.50
        ' and 5.30 today, the window is 20.20 to 25.50. TryParse writes 0 on failure and AndAlso
        ' stops early, so if the total fails, _lowerDepth becomes 0 and _upperDepth keeps its
        ' previous value, and if only today's length fails, the window runs from 0 to the total.
        If Double.TryParse(Me.BoredTotal.Value, _lowerDepth) AndAlso Double.TryParse(Me.BoredToday.Value, _upperDepth) Then
            _upperDepth = Math.Round(_lowerDepth - _upperDepth, 2, MidpointRounding.AwayFromZero)
        End If
    End Sub

#Region "表題部を設定"
    '表題部
    Private Iterator Function CreateTitleData(settingLines As IEnumerable(Of String), dictionary As IDictionary(Of String, HeaderAndValue)) As IEnumerable(Of String)
        ' Walks the setting lines rather than HeaderList, so title rows come out in settings-file
        ' order and a label listed twice is written twice. Marker lines and unknown labels are
        ' skipped because they are not dictionary keys.
        For Each line As String In settingLines
            If String.IsNullOrEmpty(line) Then Continue For
            ' Only the text before the first comma is the label; anything after it in the setting
            ' line is ignored.
            Dim headerName As String = line.Split(","c)(0)
            If Not dictionary.ContainsKey(headerName) Then Continue For
            Dim val As HeaderAndValue = dictionary(headerName)
            ' The combined label and value row is always written first, and the split rows below
            ' are extras.
            Yield $"{val.Header},{val.Value}"
            ' For 実施月日, three more rows carry the year, month and day when Date.TryParse accepts
            ' the value under the current culture; otherwise only the combined row appears.
            If val.Header = "実施月日" Then
                Dim date_ As Date
                If Not Date.TryParse(val.Value, date_) Then Continue For
                Yield $"実施年,{date_.Year}"
                Yield $"実施月,{date_.Month}"
                Yield $"実施日,{date_.Day}"
            ElseIf val.Header = "作業時間" Then
                ' Splits on the full-width wave dash, so 8:00～17:00 gives 開始作業時間,8:00 and
                ' 終了作業時間,17:00. Without the dash no split rows are written, and any third part is
                ' dropped.
                Dim timeArray As String() = val.Value.Split("～"c)
                If timeArray.Length < 2 Then Continue For
                Yield $"開始作業時間,{timeArray(0).Trim}"
                Yield $"終了作業時間,{timeArray(1).Trim}"
            End If
        Next
    End Function
#End Region

#Region "地層区分"
    ''' <summary>
    ''' Each layer's Depth is its lower boundary. With the window 20.20 to 25.50, a layer ending at
    ''' 18.00 is skipped, one ending at 22.00 is written as 22.00, and one ending at 30.00 is
    ''' written at 25.5, because the clipped depth uses default Double formatting rather than two
    ''' decimals. Layers whose depth does not parse are skipped.
    ''' </summary>
    Private Iterator Function CreateGeologicData() As IEnumerable(Of String)
        '下端深度,岩石土名,区分数,岩石土名1,岩石土記号1,岩石土コード1,岩石土名2,岩石土記号2,岩石土コード2
        Yield ("下端深度,岩石土名,区分数,岩石土名1,岩石土記号1,岩石土コード1,岩石土名2,岩石土記号2,岩石土コード2")

        Dim lowerDepth As Double
        For Each rock As GansekiStructure In RockList
            If Double.TryParse(rock.Depth, lowerDepth) Then
                ' A boundary exactly at the window top belongs to earlier work and is skipped,
                ' while one exactly at the bottom is written as stored.
                If lowerDepth <= _upperDepth Then
                    '書き込み範囲より上端側なら書き込まない
                ElseIf _upperDepth < lowerDepth AndAlso lowerDepth <= _lowerDepth Then
                    '書き込み範囲内なら書き込む
                    Yield ($"{rock.Depth},{rock.Name}{GetCode(rock)}")
                ElseIf _lowerDepth < lowerDepth Then
                    '下端深度を書き込み範囲としてデータを作る
                    Yield ($"{_lowerDepth},{rock.Name}{GetCode(rock)}")
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns the columns that follow the layer name: the number of codes in the first group, then
    ''' for each code its name part, an empty symbol column, and the first non-empty value of Rock,
    ''' RockFace, Meta_Rock and Meta_RockFace (empty if all are empty). Only Groups(0) is read.
    ''' </summary>
    Private Function GetCode(rock As GansekiStructure) As String
        Dim sb As New System.Text.StringBuilder
        sb.Append($",{rock.Groups(0).Codes.Count}")
        Dim stArray() As String
        ' For a 互層 name, the parts are the names joined by ・ once 互層 is removed, so 砂岩・泥岩互層 gives
        ' 砂岩 and 泥岩; a plain name supplies one part. The name must yield at least as many parts as
        ' there are codes, or the indexing below throws.
        If rock.Name.Contains("互層") Then
            Dim srcStr As String = rock.Name.Replace("互層", "")
            stArray = srcStr.Split("・"c)
        Else
            stArray = {rock.Name}
        End If

        For cIndex As Integer = 0 To rock.Groups(0).Codes.Count - 1
            sb.Append(",")
            sb.Append(stArray(cIndex))
            sb.Append(",,")
            If Not String.IsNullOrEmpty(rock.Groups(0).Codes(cIndex).Rock) Then
                sb.Append(rock.Groups(0).Codes(cIndex).Rock)
            ElseIf Not String.IsNullOrEmpty(rock.Groups(0).Codes(cIndex).RockFace) Then
                sb.Append(rock.Groups(0).Codes(cIndex).RockFace)
            ElseIf Not String.IsNullOrEmpty(rock.Groups(0).Codes(cIndex).Meta_Rock) Then
                sb.Append(rock.Groups(0).Codes(cIndex).Meta_Rock)
            ElseIf Not String.IsNullOrEmpty(rock.Groups(0).Codes(cIndex).Meta_RockFace) Then
                sb.Append(rock.Groups(0).Codes(cIndex).Meta_RockFace)
            End If
        Next
        Return sb.ToString
    End Function
#End Region

#Region "色調"
    ''' <summary>
    ''' Applies the same window rule as CreateGeologicData to colour boundaries: a boundary at or
    ''' above the top is skipped, one inside is written as stored, and one deeper is written at
    ''' _lowerDepth.
    ''' </summary>
    Private Iterator Function CreateColorData() As IEnumerable(Of String)
        '下端深度,色調
        '20.20,色調（暗灰色）
        '30.30,色調（暗灰色）

        Yield ("下端深度,色調")

        Dim lowerDepth As Double
        For Each color As ShikityouStructure In Me.ColorList
            If Double.TryParse(color.Depth, lowerDepth) Then
                If lowerDepth <= _upperDepth Then
                    '書き込み範囲より上端側なら書き込まない
                ElseIf _upperDepth < lowerDepth AndAlso lowerDepth <= _lowerDepth Then
                    '書き込み範囲内なら書き込む
                    Yield ($"{color.Depth},{color.Name}")
                ElseIf _lowerDepth < lowerDepth Then
                    '下端深度を書き込み範囲としてデータを作る
                    Yield ($"{_lowerDepth},{color.Name}")
                End If
            End If
        Next
    End Function
#End Region

#Region "観察記事・掘進状況"
    '観察記事・掘進状況
    Private Iterator Function CreateMemoData() As IEnumerable(Of String)
        '上端深度,下端深度,観察記事
        Yield If(_isRockReport, $"{"上端深度,下端深度,観察記事"},掘進状況", "上端深度,下端深度,観察記事")

        ' The rock layout adds a 掘進状況 column taken from FrmEdit.CDateCsv.ListObserveDigStatus at
        ' the same index as the memo, so that list must line up with MemoList and be at least as
        ' long.
        Dim lower_depth As Double
        Dim upper_depth As Double
        ' i advances for every memo, including skipped and unparsable ones, so the index stays
        ' aligned with ListObserveDigStatus.
        Dim i As Integer = 0
        For Each observation As ObservationStructure In Me.MemoList
            If Double.TryParse(observation.Lower_depth, lower_depth) AndAlso Double.TryParse(observation.Upper_depth, upper_depth) Then
                ' Memos are intervals, so the test is overlap: a memo is skipped when it ends at
                ' or above the window top or starts at or deeper than the window bottom.
                ' Overlapping memos are clipped, with clipped ends formatted to two decimals; for
                ' the window 20.20 to 25.50, 18.00 to 22.00 becomes 20.20,22.00, 18.00 to 30.00
                ' becomes 20.20,25.50, and 24.00 to 30.00 becomes 24.00,25.50.
                If lower_depth <= _upperDepth OrElse _lowerDepth <= upper_depth Then
                    '書き込み対象より上側にある場合はスキップ
                    '書き込み対象より下側の場合もスキップ
                ElseIf upper_depth <= _upperDepth AndAlso _upperDepth <= lower_depth AndAlso lower_depth <= _lowerDepth Then
                    '上端が書き込み対象の上端を越えている場合
                    Dim str As String = $"{_upperDepth.ToString("0.00")},{observation.Lower_depth},{observation.Record}"
                    Yield If(_isRockReport, $"{str},{FrmEdit.CDateCsv.ListObserveDigStatus.Item(i).Memo}", str)

                ElseIf upper_depth <= _upperDepth AndAlso _lowerDepth <= lower_depth Then

                    '書き込む必要のある深度を越えている場合
                    Dim str As String = $"{_upperDepth.ToString("0.00")},{_lowerDepth.ToString("0.00")},{observation.Record}"
                    Yield If(_isRockReport, $"{str},{FrmEdit.CDateCsv.ListObserveDigStatus.Item(i).Memo}", str)

                ElseIf _upperDepth <= upper_depth AndAlso upper_depth <= _lowerDepth AndAlso lower_depth <= _lowerDepth Then
                    '書き込み対象の範囲の場合
                    Dim str As String = $"{observation.Upper_depth},{observation.Lower_depth},{observation.Record}"
                    ' When the memo lies entirely inside the window, both depths are copied as the
                    ' original strings and keep their stored formatting.
                    Yield If(_isRockReport, $"{str},{FrmEdit.CDateCsv.ListObserveDigStatus.Item(i).Memo}", str)

                ElseIf _upperDepth <= upper_depth AndAlso upper_depth <= _lowerDepth AndAlso _lowerDepth <= lower_depth Then
                    '下端が書き込み対象の下端を越えている場合
                    Dim str As String = $"{observation.Upper_depth},{_lowerDepth.ToString("0.00")},{observation.Record}"
                    Yield If(_isRockReport, $"{str},{FrmEdit.CDateCsv.ListObserveDigStatus.Item(i).Memo}", str)
                End If
            End If
            i += 1
        Next
    End Function
#End Region

#Region "CDateCsv.試料採取（真下以外）"
    ''' <summary>
    ''' No depth window applies here; a sample is written only when its depths and ReportDateString
    ''' match an entry in FrmEdit.CDateCsv.ListSampleCsv, and rows follow SampleList order.
    ''' </summary>
    Private Iterator Function CreateSampleData() As IEnumerable(Of String)
        '上端深度,下端深度,試料番号
        '7.00,7.30,１
        Yield ("上端深度,下端深度,試料番号")
        For Each sampleNo As StrcUpLowDateNo In SampleList
            If Me.IsMatchedListSampleCsv(sampleNo) Then
                Yield ($"{sampleNo.UpperDepth},{sampleNo.LowerDepth},{sampleNo.SampleNo}")
            End If
        Next
    End Function
#End Region

#Region "原位置試験（カスタムCSVのみ）"

    ''' <summary>
    ''' Rows are grouped by test kind in a fixed order (load, permeability, P-wave, S-wave, other),
    ''' and each is filtered by date match rather than by depth window, so the output is not sorted
    ''' by depth.
    ''' </summary>
    Private Iterator Function CreateTestData() As IEnumerable(Of String)

        '（上端深度,下端深度,試験名）X nセット
        '7.00,10.0,孔内水平載荷試験
        '7.00,10.0,透水試験
        '7.00,10.0,P波試験

        '孔内載荷試験
        For Each horizonTest As HorizontalTestStructure In HorizonTestList
            If Me.IsMatchedListTest1Csv(horizonTest) Then
                ' A load test has one depth, which is written as both the upper and the lower
                ' depth.
                Yield ($"{horizonTest.Depth},{horizonTest.Depth},孔内水平載荷試験")
            End If
        Next

        '透水試験（ルジオン試験）
        For Each hydroTest As HydraulicTestStructure In HydroTestList
            If Me.IsMatchedListTest2Csv(hydroTest) Then
                Yield ($"{hydroTest.Upper_Depth},{hydroTest.Lower_Depth},透水試験")
            End If
        Next

        'P波試験
        For Each pWaveTest As PWaveTestStructure In PWaveTestList
            If Me.IsMatchedListTest3pCsv(pWaveTest) Then
                Yield ($"{pWaveTest.Upper_Depth},{pWaveTest.Lower_Depth},P波試験")
            End If
        Next

        'S波試験
        For Each sWaveTest As SWaveTestStructure In SWaveTestList
            If Me.IsMatchedListTest3sCsv(sWaveTest) Then
                Yield ($"{sWaveTest.Upper_Depth},{sWaveTest.Lower_Depth},S波試験")
            End If
        Next

        'その他の試験
        For Each otherTest As AnotherTestStructure In OtherTestList
            If Me.IsMatchedListTest4Csv(otherTest) Then
                ' Other tests carry their own name in the third column instead of a fixed label.
                Yield ($"{otherTest.Upper_Depth},{otherTest.Lower_Depth},{otherTest.TestName}")
            End If
        Next

        Yield ("上端深度,下端深度,試験名")

    End Function

#End Region

#Region "標準貫入試験"
    ''' <summary>
    ''' Penetration entries are chosen by comparing Remark with ReportDateString as text, not by
    ''' depth. Blow counts, penetrations and the two totals are copied as stored and are not
    ''' computed here.
    ''' </summary>
    Private Iterator Function CreateNData() As IEnumerable(Of String)
        '開始深度,10cm打撃数(回）,20cm打撃数(回）,30cm打撃数(回）,10cm貫入量(cm),
        '          20cm貫入量(cm),30cm貫入量(cm),合計打撃数(回),合計貫入量(cm)
        '9.00,20,50,50,7.5,10,12.0,70,22.5
        Yield ("開始深度,10cm打撃数(回）,20cm打撃数(回）,30cm打撃数(回）,10cm貫入量(cm),20cm貫入量(cm),30cm貫入量(cm),合計打撃数(回),合計貫入量(cm)")

        Dim s As String
        For Each sp As StandardPenetrationStructure In Me.NDataList
            If sp.Remark = ReportDateString Then
                s = $"{sp.Depth},{sp.Hit0_10},{sp.Hit10_20},{sp.Hit20_30},{sp.Pene0_10},{sp.Pene10_20},"
                s += $"{sp.Pene20_30},{sp.Hit},{sp.Pene}"
                Yield (s)
            End If
        Next
    End Function
#End Region

#Region "作業状況"

    ''' <summary>
    ''' The statement row and the three crew rows, each giving today's count and then the cumulative
    ''' count, are always written. The rock layout appends values read from FrmEdit.CCsv, so that
    ''' object must be loaded before Write in that mode.
    ''' </summary>
    Private Iterator Function CreateWorkProgress() As IEnumerable(Of String)

        '文章,作業状況
        Yield ($"文章,{Me.WorkProgress}")
        '本日出面,累計出面
        Yield ("出面,本日（人）,累計（人）")
        Yield ($"機長作業状況,{Me.CaptainCountToday},{Me.CaptainCountTotal}")
        Yield ($"助手作業状況,{Me.AssistantCountToday},{Me.AssistantCountTotal}")
        Yield ($"作業員作業状況,{Me.WorkerCountToday},{Me.WorkerCountTotal}")
        If _isRockReport Then
            '岩盤用の場合
            Yield ($"足場仮設作業,{FrmEdit.CCsv.Scaffold}")

            'モノレール
            Yield ($"モノレール仮設作業,{FrmEdit.CCsv.Monorail}")
            Yield ($"モノレール仮設作業累計,{FrmEdit.CCsv.MonorailTotal}")

            'ケーシング
            Yield ($"ケーシング直径1,{FrmEdit.CCsv.CasingDiameter1}")
            Yield ($"ケーシング直径2,{FrmEdit.CCsv.CasingDiameter2}")
            Yield ($"ケーシング直径3,{FrmEdit.CCsv.CasingDiameter3}")
            Yield ($"ケーシング開始深度1,{FrmEdit.CCsv.CasingStart1}")
            Yield ($"ケーシング開始深度2,{FrmEdit.CCsv.CasingStart2}")
            Yield ($"ケーシング開始深度3,{FrmEdit.CCsv.CasingStart3}")
            Yield ($"ケーシング終了深度1,{FrmEdit.CCsv.CasingEnd1}")
            Yield ($"ケーシング終了深度2,{FrmEdit.CCsv.CasingEnd2}")
            Yield ($"ケーシング終了深度3,{FrmEdit.CCsv.CasingEnd3}")

            '各作業の開始、終了
            Yield ($"セメンテーション開始,{FrmEdit.CCsv.CementationStart}")
            Yield ($"セメンテーション終了,{FrmEdit.CCsv.CementationEnd}")
            Yield ($"ボアホールスキャナー開始,{FrmEdit.CCsv.BoreholeStart}")
            Yield ($"ボアホールスキャナー終了,{FrmEdit.CCsv.BoreholeEnd}")
            Yield ($"ルジオンテスト開始,{FrmEdit.CCsv.LugeonStart}")
            Yield ($"ルジオンテスト終了,{FrmEdit.CCsv.LugeonEnd}")
            Yield ($"エラストメーター開始,{FrmEdit.CCsv.ElastmeterStart}")
            Yield ($"エラストメーター終了,{FrmEdit.CCsv.ElastmeterEnd}")
            Yield ($"湧水圧測定開始,{FrmEdit.CCsv.SpringWaterStart}")
            Yield ($"湧水圧測定終了,{FrmEdit.CCsv.SpringWaterEnd}")

            '所見等
            Yield ($"所見等,{FrmEdit.CCsv.Opinion}")

            '掘進時間本日,雑作業時間本日,掘進長本日
            Yield ($"掘進時間本日,{FrmEdit.CCsv.DigHourToday}")
            Yield ($"雑作業時間本日,{FrmEdit.CCsv.OtherHourToday}")
            Yield ($"掘進長本日,{FrmEdit.CCsv.DigLengthToday}")

            '掘進時間累計,雑作業時間累計,掘進長累計
            Yield ($"掘進時間累計,{FrmEdit.CCsv.DigHourTotal}")
            Yield ($"雑作業時間累計,{FrmEdit.CCsv.OtherHourTotal}")
            Yield ($"掘進長累計,{FrmEdit.CCsv.DigLengthTotal}")
        End If
    End Function
#End Region

#Region "掘進状況（Ro用）"
    ''' <summary>
    ''' Rows come from FrmEdit.CDateCsv.ListDigStatus rather than a field of this class and use the
    ''' same overlap and clipping rules as CreateMemoData; for example, a run from 19.00 to 21.00 in
    ''' the window 20.20 to 25.50 is written as 20.20,21.00. The other columns are copied unchanged,
    ''' so times and lengths describe the whole run even when its depths were clipped.
    ''' </summary>
    Private Iterator Function CreateDigState() As IEnumerable(Of String)
        '上端深度(m),下端深度(m),掘進時間(自),掘進時間(至),掘進時間(分),進行長(m),累計進行長(m),採取コア長(m),
        '最大コア長(m),採取率(%),孔径(mm),CT/ビット種別,給圧(kN),回転数(rpm),送水圧エアー圧(kN/m2),
        '送水量エアー量(l/分),漏水量排泡濃度(l/分),湧水量(l/分)
        Yield ("上端深度(m),下端深度(m),掘進時間(自),掘進時間(至),掘進時間(分),進行長(m),累計進行長(m),採取コア長(m),最大コア長(m),採取率(%),孔径(mm),CT/ビット種別,給圧(kN),回転数(rpm),送水圧エアー圧(kN/m2),送水量エアー量(l/分),漏水量排泡濃度(l/分),湧水量(l/分)")

        Dim s As String
        Dim startDepth As Double
        Dim endDepth As Double
        Dim upper As String
        Dim lower As String
        For Each digState As StrcDigStatus In FrmEdit.CDateCsv.ListDigStatus
            If Double.TryParse(digState.DepthEnd, endDepth) AndAlso Double.TryParse(digState.DepthStart, startDepth) Then
                ' Reset for each run so that, if none of the clipping branches matches, the row
                ' gets empty depth columns instead of the previous run's values.
                upper = ""
                lower = ""
                If endDepth <= _upperDepth Then
                    '書き込み範囲より上端側なら書き込まない
                ElseIf _lowerDepth <= startDepth Then
                    '書き込み範囲より下端側なら書き込まない
                Else
                    If startDepth <= _upperDepth AndAlso _upperDepth <= endDepth AndAlso endDepth <= _lowerDepth Then
                        upper = _upperDepth.ToString("0.00")
                        lower = digState.DepthEnd
                    ElseIf startDepth <= _upperDepth AndAlso _lowerDepth <= endDepth Then
                        upper = _upperDepth.ToString("0.00")
                        lower = _lowerDepth.ToString("0.00")
                    ElseIf _upperDepth <= startDepth AndAlso startDepth <= _lowerDepth AndAlso endDepth <= _lowerDepth Then
                        upper = digState.DepthStart
                        lower = digState.DepthEnd
                    ElseIf _upperDepth <= startDepth AndAlso startDepth <= _lowerDepth AndAlso _lowerDepth <= endDepth Then
                        upper = digState.DepthStart
                        lower = _lowerDepth.ToString("0.00")
                    End If
                    ' Eighteen columns in the order of the heading line above; keep the two in
                    ' step when adding a field.
                    s = $"{upper},{lower},{digState.TimeStart},{digState.TimeEnd},{digState.TimeTotal},{digState.Length},"
                    s += $"{digState.LengthTotal},{digState.CoreLength},{digState.CoreMax},{digState.Rate},{digState.Diameter},{digState.BitType},"
                    s += $"{digState.Pressure},{digState.Rpm},{digState.WaterPressure},{digState.WaterAmount},{digState.Leak},{digState.SpringWater}"
                    Yield (s)
                End If
            End If
        Next
    End Function
#End Region

End Class
End Namespace

' Holds the header values of one daily report as strings and saves them to a Shift_JIS text file
' at CsvPath, one value per line in the form title,value. WriteCSV writes the properties in a
' fixed sequence. ReadCSV reads them back in the same sequence through ReadOneLine, which drops
' the title and keeps everything after the first comma. Titles are ignored on reading, so each
' value is matched to its property only by its line position, and both methods must list the
' properties in the same order. CsvPath must be set before either call, and no value is parsed or
' validated.
Namespace DailyReport
Public Class ClsHeaderCsv
    '----------------------------------------------------------------------------------------------------------------------
    ' Public Properties
    '----------------------------------------------------------------------------------------------------------------------
    Public Property CsvPath As String
    ''' <summary>
    ''' Every value property starts as an empty string. A new instance therefore writes each line as
    ''' a title followed by a bare comma. A property that ReadCSV does not overwrite keeps this ""
    ''' or whatever was assigned before.
    ''' </summary>
    Public Property HoleDiam As String = ""                    '孔径
    Public Property DepthPlan As String = ""                   '予定深度
    Public Property BoredToday As String = ""                  '掘進長本日
    Public Property BoredTotal As String = ""                  '掘進長累計
    Public Property CasDiam As String = ""                     'ケーシング径
    Public Property CasLenToday As String = ""                 'ケーシング長本日
    Public Property CasLenTotal As String = ""                 'ケーシング長累計
    Public Property WaterLevelNat As String = ""                    '自然水位
    Public Property WaterLevelBef As String = ""               '作業前孔内水位
    Public Property WaterLevelAft As String = ""               '作業後孔内水位
    Public Property DepthWlNat As String = ""         '自然水位測定時深度
    Public Property CasWlNat As String = ""            '自然水位測定時ｹｰｼﾝｸﾞ
    ''' <summary>
    ''' These four pair with WaterLevelBef and WaterLevelAft. WriteCSV labels them as the
    ''' measurement time and the muddy or clear water state of the before-work and after-work water
    ''' levels.
    ''' </summary>
    Public Property TimeWlBef As String = ""
    Public Property MudOrPureBef As String = ""
    Public Property TimeWlAft As String = ""
    Public Property MudOrPureAft As String = ""
    Public Property Weather As String = ""                      '天候
    Public Property Captain As String = ""                       '機長
    Public Property Assistant As String = ""                     '助手
    Public Property TimeStartWork As String = ""                     '作業開始時刻
    Public Property TimeEndWork As String = ""                      '作業終了時刻
    Public Property Machine As String = ""                          '試錐機
    Public Property Engine As String = ""                    'エンジン
    Public Property Pomp As String = ""                             'ポンプ
    Public Property Sample As String = ""                           '試料採取
    Public Property ReportNo As String = ""                     '日報No．
    Public Property WorkProgress As String = ""                     '作業状況
    Public Property CaptainCountToday As String = ""                   '本日機長数
    Public Property CaptainCountTotal As String = ""                   '累計機長数
    Public Property AssistantCountToday As String = ""                     '本日助手数
    Public Property AssistantCountTotal As String = ""                     '累計助手数
    Public Property WorkerCountToday As String = ""                     '本日作業員数
    Public Property WorkerCountTotal As String = ""                     '累計作業員数
    Public Property Direction As String = ""                 '掘進方向
    Public Property InclinationAngle As String = ""                '傾斜角度
    Public Property Compressor As String = ""                       'コンプレッサー
    Public Property DepthAlterDay As String = ""                '変更月日
    Public Property DepthAlter As String = ""                       '変更深度
    Public Property Scaffold As String = ""                      '足場仮設作業
    Public Property Monorail As String = ""                     'モノレール仮設作業
    Public Property MonorailTotal As String = ""                     'モノレール仮設作業 累計
    Public Property CasingDiameter1 As String = ""                     'ケーシング 直径1
    Public Property CasingDiameter2 As String = ""                     'ケーシング 直径2
    Public Property CasingDiameter3 As String = ""                     'ケーシング 直径3
    Public Property CasingStart1 As String = ""                     'ケーシング 開始深度1
    Public Property CasingStart2 As String = ""                     'ケーシング 開始深度2
    Public Property CasingStart3 As String = ""                     'ケーシング 開始深度3
    Public Property CasingEnd1 As String = ""                     'ケーシング 終了深度1
    Public Property CasingEnd2 As String = ""                     'ケーシング 終了深度2
    Public Property CasingEnd3 As String = ""                     'ケーシング 終了深度3
    Public Property CementationStart As String = ""                '　セメンテーション 開始
    Public Property CementationEnd As String = ""                  '　セメンテーション 終了
    Public Property BoreholeStart As String = ""                   'ボアホールスキャナー 開始
    Public Property BoreholeEnd As String = ""                     'ボアホールスキャナー 終了
    Public Property LugeonStart As String = ""                     'ルジオンテスト 開始
    Public Property LugeonEnd As String = ""                       'ルジオンテスト 終了
    Public Property ElastmeterStart As String = ""               'エラストメーター 開始
    Public Property ElastmeterEnd As String = ""                'エラストメーター 終了
    Public Property SpringWaterStart As String = ""                 '湧水圧測定 開始
    Public Property SpringWaterEnd As String = ""                    '湧水圧測定 終了
    Public Property Opinion As String = ""                             '所見等

    ''' <summary>
    ''' These six hour and length figures come last in both ReadCSV and WriteCSV. A new property
    ''' must be added at the same position in both methods, or every value after it loads into the
    ''' wrong property.
    ''' </summary>
    Public Property DigHourToday As String = ""           '掘進時間_本日
    Public Property OtherHourToday As String = ""         '雑作業時間_本日
    Public Property DigLengthToday As String = ""           '掘進長_本日
    Public Property DigHourTotal As String = ""           '掘進時間_累計
    Public Property OtherHourTotal As String = ""         '雑作業時間_累計
    Public Property DigLengthTotal As String = ""           '掘進長_累計

    '----------------------------------------------------------------------------------------------------------------------
    ' Public Functions of reading and writing
    '----------------------------------------------------------------------------------------------------------------------
    ' Read csv as specified format
    Public Sub ReadCSV()
        ' Shift_JIS is used for both reading and writing so the Japanese titles and values
        ' round-trip. A file saved in another encoding would load with garbled non-ASCII text.
        Dim csvEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Using sr As System.IO.StreamReader = New System.IO.StreamReader(CsvPath, csvEncoding)
            ' Each call consumes exactly one line and assigns it to the next property, so this
            ' sequence is the file format. It must match WriteCSV line for line, and inserting or
            ' removing a call shifts every later value onto the wrong property.
            ReadOneLine(sr, Me.HoleDiam)
            ReadOneLine(sr, Me.DepthPlan)
            ReadOneLine(sr, Me.BoredToday)
            ReadOneLine(sr, Me.BoredTotal)
            ReadOneLine(sr, Me.CasDiam)
            ReadOneLine(sr, Me.CasLenToday)
            ReadOneLine(sr, Me.CasLenTotal)
            ReadOneLine(sr, Me.WaterLevelNat)
            ReadOneLine(sr, Me.WaterLevelBef)
            ReadOneLine(sr, Me.WaterLevelAft)
            ReadOneLine(sr, Me.DepthWlNat)
            ReadOneLine(sr, Me.CasWlNat)
            ReadOneLine(sr, Me.TimeWlBef)
            ReadOneLine(sr, Me.MudOrPureBef)
            ReadOneLine(sr, Me.TimeWlAft)
            ReadOneLine(sr, Me.MudOrPureAft)
            ReadOneLine(sr, Me.Weather)
            ReadOneLine(sr, Me.Captain)
            ReadOneLine(sr, Me.Assistant)
            ReadOneLine(sr, Me.TimeStartWork)
            ReadOneLine(sr, Me.TimeEndWork)
            ReadOneLine(sr, Me.Machine)
            ReadOneLine(sr, Me.Engine)
            ReadOneLine(sr, Me.Pomp)
            ReadOneLine(sr, Me.Sample)
            ReadOneLine(sr, Me.ReportNo)
            ReadOneLine(sr, Me.WorkProgress)
            ReadOneLine(sr, Me.CaptainCountToday)
            ReadOneLine(sr, Me.CaptainCountTotal)
            ReadOneLine(sr, Me.AssistantCountToday)
            ReadOneLine(sr, Me.AssistantCountTotal)
            ReadOneLine(sr, Me.WorkerCountToday)
            ReadOneLine(sr, Me.WorkerCountTotal)
            ReadOneLine(sr, Me.Direction)
            ReadOneLine(sr, Me.InclinationAngle)
            ReadOneLine(sr, Me.Compressor)
            ReadOneLine(sr, Me.DepthAlterDay)
            ReadOneLine(sr, Me.DepthAlter)
            ReadOneLine(sr, Me.Scaffold)
            ReadOneLine(sr, Me.Monorail)
            ReadOneLine(sr, Me.MonorailTotal)
            ReadOneLine(sr, Me.CasingDiameter1)
            ReadOneLine(sr, Me.CasingDiameter2)
            ReadOneLine(sr, Me.CasingDiameter3)
            ReadOneLine(sr, Me.CasingStart1)
            ReadOneLine(sr, Me.CasingStart2)
            ReadOneLine(sr, Me.CasingStart3)
            ReadOneLine(sr, Me.CasingEnd1)
            ReadOneLine(sr, Me.CasingEnd2)
            ReadOneLine(sr, Me.CasingEnd3)
            ReadOneLine(sr, Me.CementationStart)
            ReadOneLine(sr, Me.CementationEnd)
            ReadOneLine(sr, Me.BoreholeStart)
            ReadOneLine(sr, Me.BoreholeEnd)
            ReadOneLine(sr, Me.LugeonStart)
            ReadOneLine(sr, Me.LugeonEnd)
            ReadOneLine(sr, Me.ElastmeterStart)
            ReadOneLine(sr, Me.ElastmeterEnd)
            ReadOneLine(sr, Me.SpringWaterStart)
            ReadOneLine(sr, Me.SpringWaterEnd)
            ReadOneLine(sr, Me.Opinion)

            ' If the file ends after the Opinion line, ReadOneLine's end-of-stream branch sets
            ' these remaining properties to "" instead of throwing.
            ReadOneLine(sr, Me.DigHourToday)
            ReadOneLine(sr, Me.OtherHourToday)
            ReadOneLine(sr, Me.DigLengthToday)
            ReadOneLine(sr, Me.DigHourTotal)

            ReadOneLine(sr, Me.OtherHourTotal)
            ReadOneLine(sr, Me.DigLengthTotal)


        End Using

    End Sub

    ' Read a line
    Private Sub ReadOneLine(ByRef sr As System.IO.StreamReader, ByRef itemValue As String)
        ' Properties are passed to itemValue ByRef, and VB copies the result back into the
        ' property when the call returns, which is how each ReadCSV line sets its property. For
        ' example, the line "所見等,rain, then sun" splits into {"所見等", "rain", " then sun"}. The
        ' title is dropped and the rest is rejoined to "rain, then sun".
        Dim oneLine As String
        Dim ar As New System.Collections.ArrayList
        ' EndOfStream is checked first because ReadLine returns Nothing past the end, and calling
        ' Contains on Nothing would throw.
        If sr.EndOfStream = False Then
            oneLine = sr.ReadLine()
            ' A line with no comma, including an empty line, leaves itemValue unchanged. The
            ' property then keeps the value it held before ReadCSV rather than becoming "".
            If oneLine.Contains(",") = True Then
                ' The line is split at every comma. ar(0) is the title written by WriteCSV and is
                ' never compared with anything, so a line whose title text differs still loads by
                ' position.
                ar.AddRange(Split(oneLine, ","))
                'Item title is ar(0)
                itemValue = ar(1)
                ' A value that itself contained commas was split into extra pieces. This loop
                ' glues pieces 2 onward back on with the commas Split removed, so the value
                ' "a,b,c" survives a write and read unchanged.
                If ar.Count >= 3 Then
                    For idx As Integer = 2 To ar.Count - 1
                        itemValue &= "," & ar(idx)
                    Next
                End If
            End If
        Else
            ' Past the end of the file the property is cleared to "", unlike the no-comma case,
            ' which keeps the old value.
            itemValue = ""
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the whole file from the current property values. The False argument truncates any
    ''' existing file instead of appending to it.
    ''' </summary>
    Public Sub WriteCSV()
        Dim csvEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        ' The writer is created before the Using block. Using sw still disposes it, which flushes
        ' the buffered lines to disk at End Using.
        Dim sw As New System.IO.StreamWriter(CsvPath, False, csvEncoding)

        Using sw
            ' Each line is a title, a comma, and the raw value with no quoting. A comma inside a
            ' value is restored by ReadOneLine's rejoin, but a line break inside a value would
            ' spread it across lines and shift every later field on reading. Some titles differ
            ' from the property comments, such as 本日掘進長 versus 掘進長本日; this is harmless because
            ' reading ignores titles.
            sw.WriteLine("孔径," & HoleDiam)
            sw.WriteLine("予定深度," & DepthPlan)
            sw.WriteLine("本日掘進長," & BoredToday)
            sw.WriteLine("累計掘進長," & BoredTotal)
            sw.WriteLine("ケーシング径," & CasDiam)
            sw.WriteLine("本日ケーシング長," & CasLenToday)
            sw.WriteLine("累計ケーシング長," & CasLenTotal)
            sw.WriteLine("自然水位," & WaterLevelNat)
            sw.WriteLine("作業前孔内水位," & WaterLevelBef)
            sw.WriteLine("作業後孔内水位," & WaterLevelAft)
            sw.WriteLine("自然水位測定時掘進長," & DepthWlNat)
            sw.WriteLine("自然水位測定時ケーシング深度," & CasWlNat)
            sw.WriteLine("作業前孔内水位測定時刻," & TimeWlBef)
            sw.WriteLine("作業前孔内水位　泥水／清水," & MudOrPureBef)
            sw.WriteLine("作業後孔内水位測定時刻," & TimeWlAft)
            sw.WriteLine("作業後孔内水位　泥水／清水," & MudOrPureAft)
            sw.WriteLine("天候," & Weather)
            sw.WriteLine("機長," & Captain)
            sw.WriteLine("助手," & Assistant)
            sw.WriteLine("作業開始時刻," & TimeStartWork)
            sw.WriteLine("作業終了時刻," & TimeEndWork)
            sw.WriteLine("試錐機," & Machine)
            sw.WriteLine("エンジン," & Engine)
            sw.WriteLine("ポンプ," & Pomp)
            sw.WriteLine("試料採取," & Sample)
            sw.WriteLine("日報No.," & ReportNo)
            sw.WriteLine("作業状況," & WorkProgress)
            sw.WriteLine("本日機長人数," & CaptainCountToday)
            sw.WriteLine("累計機長人数," & CaptainCountTotal)
            sw.WriteLine("本日助手人数," & AssistantCountToday)
            sw.WriteLine("累計助手人数," & AssistantCountTotal)
            sw.WriteLine("本日作業員数," & WorkerCountToday)
            sw.WriteLine("累計作業員数," & WorkerCountTotal)
            sw.WriteLine("掘進方向," & Direction)
            sw.WriteLine("傾斜角度," & InclinationAngle)
            sw.WriteLine("コンプレッサー," & Compressor)
            sw.WriteLine("変更月日," & DepthAlterDay)
            sw.WriteLine("変更深度," & DepthAlter)
            sw.WriteLine("足場仮設作業," & Scaffold)
            sw.WriteLine("モノレール仮設作業," & Monorail)
            sw.WriteLine("モノレール仮設作業 累計," & MonorailTotal)
            ' The three casing slots are written grouped by kind: all diameters, then all start
            ' depths, then all end depths, rather than slot by slot. ReadCSV follows the same
            ' grouping.
            sw.WriteLine("ケーシング 直径1," & CasingDiameter1)
            sw.WriteLine("ケーシング 直径2," & CasingDiameter2)
            sw.WriteLine("ケーシング 直径3," & CasingDiameter3)
            sw.WriteLine("ケーシング 開始深度1," & CasingStart1)
            sw.WriteLine("ケーシング 開始深度2," & CasingStart2)
            sw.WriteLine("ケーシング 開始深度3," & CasingStart3)
            sw.WriteLine("ケーシング 終了深度1," & CasingEnd1)
            sw.WriteLine("ケーシング 終了深度2," & CasingEnd2)
            sw.WriteLine("ケーシング 終了深度3," & CasingEnd3)
            sw.WriteLine("セメンテーション 開始," & CementationStart)
            sw.WriteLine("セメンテーション 終了," & CementationEnd)
            sw.WriteLine("ボアホールスキャナー 開始," & BoreholeStart)
            sw.WriteLine("ボアホールスキャナー 終了," & BoreholeEnd)
            sw.WriteLine("ルジオンテスト 開始," & LugeonStart)
            sw.WriteLine("ルジオンテスト 終了," & LugeonEnd)
            sw.WriteLine("エラストメーター 開始," & ElastmeterStart)
            sw.WriteLine("エラストメーター 終了," & ElastmeterEnd)
            sw.WriteLine("湧水圧測定 開始," & SpringWaterStart)
            sw.WriteLine("湧水圧測定 終了," & SpringWaterEnd)
            sw.WriteLine("所見等," & Opinion)


            ' These six lines must stay last and in this order to match the tail of ReadCSV.
            sw.WriteLine("掘進時間_本日," & DigHourToday)
            sw.WriteLine("雑作業時間_本日," & OtherHourToday)
            sw.WriteLine("掘進長_本日," & DigLengthToday)
            sw.WriteLine("掘進時間_累計," & DigHourTotal)
            sw.WriteLine("雑作業時間_累計," & OtherHourTotal)
            sw.WriteLine("掘進長_累計," & DigLengthTotal)

        End Using
    End Sub

End Class
End Namespace

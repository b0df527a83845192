' Reads and writes a set of comma-separated text files in Shift_JIS, one file per kind of record,
' and keeps each file's rows in memory as lists of string-field structures. Each file has its own
' path property and its own list, filled by its Read method and saved back by its Write method. A
' caller sets a path first, then calls Read, edits the list, and calls Write. The seven depth/date
' files share a line reader, ReadOneLine, and the scratch fields _flgEOS and _tmpList. The two dig
' status files are split inline instead.
Namespace DailyReport
''' <summary>
''' 各CSVの日付、深度等情報を保持するクラス
''' </summary>
Public Class ClsDateCsv

    ''' <summary>
    ''' One row of the N file: depth first, then date. Fields keep the raw text as read and are
    ''' never parsed.
    ''' </summary>
    Public Structure StrcUpDate
        Public UpperDepth As String
        Public TestDate As String
    End Structure
    ''' <summary>
    ''' Row layout shared by the Sample, Test1, Test2, Test3p and Test3s files, in file order: upper
    ''' depth, lower depth, date.
    ''' </summary>
    Public Structure StrcUpLowDate
        Public UpperDepth As String
        Public LowerDepth As String
        Public TestDate As String
    End Structure
    ''' <summary>
    ''' Row layout used only by the Test4 file, in file order: upper depth, lower depth, test name,
    ''' date.
    ''' </summary>
    Public Structure StrcUpLowTestDate
        Public UpperDepth As String
        Public LowerDepth As String
        Public TestName As String
        Public TestDate As String
    End Structure

    ''' <summary>
    ''' Each path is both the source for its Read method and the target for its Write method, so a
    ''' read-edit-write cycle overwrites the file it came from.
    ''' </summary>
    Private _NCsvPath As String
    Private _SampleCsvPath As String
    Private _Test1CsvPath As String
    Private _Test2CsvPath As String
    Private _Test3pCsvPath As String
    Private _Test3sCsvPath As String
    Private _Test4CsvPath As String
    Private _PathObserveDigStatus As String     '観察された掘進の状況のパスを保持するための変数
    Private _PathDigStatus As String            '掘進の状況のパスを保持するための変数

    ''' <summary>
    ''' Each ArrayList holds boxed copies of one structure type. The Write methods convert every
    ''' element back to that type, so an element of any other type makes the write throw
    ''' InvalidCastException.
    ''' </summary>
    Private _ListNCsv As ArrayList
    Private _ListSampleCsv As ArrayList
    Private _ListTest1Csv As ArrayList
    Private _ListTest2Csv As ArrayList
    Private _ListTest3pCsv As ArrayList
    Private _ListTest3sCsv As ArrayList
    Private _ListTest4Csv As ArrayList

    Private _ListObserveDigStatus As Generic.List(Of StrcObserveDigStatus)
    Private _ListDigStatus As Generic.List(Of StrcDigStatus)

    ''' <summary>
    ''' Every read and write uses this one encoding, so text saved by a Write method reads back the
    ''' same through the matching Read method.
    ''' </summary>
    Private _enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
    ''' <summary>
    ''' Scratch state shared by the seven CSV read methods. Each method sets _flgEOS to False before
    ''' its first read, so values left over from an earlier call have no effect.
    ''' </summary>
    Private _flgEOS As Boolean
    Private _tmpList As ArrayList

    ''' <summary>
    ''' Nの深度、日付を記憶する配列へのアクセスキー
    ''' </summary>
    Public Property NCsvPath() As String
        Get
            Return _NCsvPath
        End Get
        Set(ByVal value As String)
            _NCsvPath = value
        End Set
    End Property
    ''' <summary>
    ''' Sampleの上深度、下深度、日付を記憶する配列へのアクセスキー
    ''' </summary>
    Public Property SampleCsvPath() As String
        Get
            Return _SampleCsvPath
        End Get
        Set(ByVal value As String)
            _SampleCsvPath = value
        End Set
    End Property
    ''' <summary>
    ''' Tset1の上深度、下深度、日付を記憶する配列へのアクセスキー
    ''' </summary>
    Public Property Test1CsvPath() As String
        Get
            Return _Test1CsvPath
        End Get
        Set(ByVal value As String)
            _Test1CsvPath = value
        End Set
    End Property
    ''' <summary>
    ''' Tset2の上深度、下深度、日付を記憶する配列へのアクセスキー
    ''' </summary>
    Public Property Test2CsvPath() As String
        Get
            Return _Test2CsvPath
        End Get
        Set(ByVal value As String)
            _Test2CsvPath = value
        End Set
    End Property
    ''' <summary>
    ''' Tset3Pの上深度、下深度、日付を記憶する配列へのアクセスキー
    ''' </summary>
    Public Property Test3pCsvPath() As String
        Get
            Return _Test3pCsvPath
        End Get
        Set(ByVal value As String)
            _Test3pCsvPath = value
        End Set
    End Property
    ''' <summary>
    ''' Tset3Sの上深度、下深度、日付を記憶する配列へのアクセスキー
    ''' </summary>
    Public Property Test3sCsvPath() As String
        Get
            Return _Test3sCsvPath
        End Get
        Set(ByVal value As String)
            _Test3sCsvPath = value
        End Set
    End Property
    ''' <summary>
    ''' Tset4の上深度、下深度、試験名、日付を記憶する配列へのアクセスキー
    ''' </summary>
    Public Property Test4CsvPath() As String
        Get
            Return _Test4CsvPath
        End Get
        Set(ByVal value As String)
            _Test4CsvPath = value
        End Set
    End Property
    ''' <summary>
    ''' 観察された掘進の状況のパスを指定、取得するためのプロパティ
    ''' </summary>
    Property PathObserveDigStatus() As String
        Get
            Return _PathObserveDigStatus
        End Get
        Set(ByVal value As String)
            _PathObserveDigStatus = value
        End Set
    End Property
    ''' <summary>
    ''' 掘進の状況のパスを指定、取得するためのプロパティ
    ''' </summary>
    Property PathDigStatus() As String
        Get
            Return _PathDigStatus
        End Get
        Set(ByVal value As String)
            _PathDigStatus = value
        End Set
    End Property
    ''' <summary>
    ''' NCsvの内容を取得するためのプロパティです。
    ''' </summary>
    Public Property ListNCsv() As ArrayList
        Get
            Return _ListNCsv
        End Get
        Set(ByVal value As ArrayList)
            ' Each list setter replaces the reference. Later reads clear and refill the new list.
            ' Assigning Nothing makes the next Read or Write throw when it touches the list.
            _ListNCsv = value
        End Set
    End Property
    ''' <summary>
    ''' SampleCsvの内容を取得するためのプロパティです。
    ''' </summary>
    Public Property ListSampleCsv() As ArrayList
        Get
            Return _ListSampleCsv
        End Get
        Set(ByVal value As ArrayList)
            _ListSampleCsv = value
        End Set
    End Property
    ''' <summary>
    ''' Test1Csvの内容を取得するためのプロパティです。
    ''' </summary>
    Public Property ListTest1Csv() As ArrayList
        Get
            Return _ListTest1Csv
        End Get
        Set(ByVal value As ArrayList)
            _ListTest1Csv = value
        End Set
    End Property
    ''' <summary>
    ''' Test2Csvの内容を取得するためのプロパティです。
    ''' </summary>
    Public Property ListTest2Csv() As ArrayList
        Get
            Return _ListTest2Csv
        End Get
        Set(ByVal value As ArrayList)
            _ListTest2Csv = value
        End Set
    End Property
    ''' <summary>
    ''' Test3pCsvの内容を取得するためのプロパティです。
    ''' </summary>
    Public Property ListTest3pCsv() As ArrayList
        Get
            Return _ListTest3pCsv
        End Get
        Set(ByVal value As ArrayList)
            _ListTest3pCsv = value
        End Set
    End Property
    ''' <summary>
    ''' Test3sCsvの内容を取得するためのプロパティです。
    ''' </summary>
    Public Property ListTest3sCsv() As ArrayList
        Get
            Return _ListTest3sCsv
        End Get
        Set(ByVal value As ArrayList)
            _ListTest3sCsv = value
        End Set
    End Property
    ''' <summary>
    ''' Test4Csvの内容を取得するためのプロパティです。
    ''' </summary>
    Public Property ListTest4Csv() As ArrayList
        Get
            Return _ListTest4Csv
        End Get
        Set(ByVal value As ArrayList)
            _ListTest4Csv = value
        End Set
    End Property
    ''' <summary>
    ''' 観察された掘進の状況の内容を取得するためのプロパティ
    ''' </summary>
    Property ListObserveDigStatus() As Generic.List(Of StrcObserveDigStatus)
        Get
            Return _ListObserveDigStatus
        End Get
        Set(ByVal value As Generic.List(Of StrcObserveDigStatus))
            _ListObserveDigStatus = value
        End Set
    End Property
    ''' <summary>
    ''' 掘進の状況の内容を取得するためのプロパティ
    ''' </summary>
    Property ListDigStatus() As Generic.List(Of StrcDigStatus)
        Get
            Return _ListDigStatus
        End Get
        Set(ByVal value As Generic.List(Of StrcDigStatus))
            _ListDigStatus = value
        End Set
    End Property

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        ' All nine lists start empty, so the Read methods' Clear and the Write methods' Count work
        ' before any file has been read.
        ListNCsv = New ArrayList
        ListSampleCsv = New ArrayList
        ListTest1Csv = New ArrayList
        ListTest2Csv = New ArrayList
        ListTest3pCsv = New ArrayList
        ListTest3sCsv = New ArrayList
        ListTest4Csv = New ArrayList
        ListObserveDigStatus = New Generic.List(Of StrcObserveDigStatus)
        ListDigStatus = New Generic.List(Of StrcDigStatus)
    End Sub
    ''' <summary>
    ''' NCsvを読み込むメソッド
    ''' </summary>
    Public Sub ReadNCsv()

        ' Does nothing when the file is missing, and then the list keeps its current entries.
        ' Otherwise each line is split by ReadOneLine and becomes one entry, in file order.
        Dim sw As IO.StreamReader
        Dim wrcStrcUpDate As New StrcUpDate

        If IO.File.Exists(NCsvPath) Then
            ' The Try starts right after the reader opens, so the Finally closes the file even
            ' when a short line makes an index throw partway through.
            sw = New IO.StreamReader(NCsvPath, _enc)
            Try
            ' The list is cleared only once the file is open, so a read replaces the old contents.
            ' An exception partway leaves only the rows read so far.
            Call ListNCsv.Clear()
            _flgEOS = False
            ' Priming read. The loop tests the flag before using _tmpList, so the final sentinel
            ' list holding "" is never stored. For an empty file, the first call sets the flag and
            ' the list stays empty.
            _tmpList = ReadOneLine(sw, _flgEOS)
            While _flgEOS = False
                ' Each line needs at least two fields, and extra fields are ignored. For example,
                ' "3.0,x,y" gives UpperDepth "3.0" and TestDate "x". A line "3.0" or a blank line
                ' gives a one-element list, so index 1 throws ArgumentOutOfRangeException.
                wrcStrcUpDate.UpperDepth = CType(_tmpList(0), String)
                wrcStrcUpDate.TestDate = CType(_tmpList(1), String)
                ' The structure is a value type, so Add stores a boxed copy. Overwriting the
                ' fields on the next pass leaves earlier entries unchanged.
                Call ListNCsv.Add(wrcStrcUpDate)
                _tmpList = ReadOneLine(sw, _flgEOS)
            End While
            Finally
                sw.Close()
            End Try
        End If

    End Sub
    ''' <summary>
    ''' SampleCsvを読み込むメソッド
    ''' </summary>
    Public Sub ReadSampleCsv()

        Dim sw As IO.StreamReader
        Dim wrcStrcUpLowDate As New StrcUpLowDate

        ' Same pattern as ReadNCsv, but each line needs at least three fields.
        If IO.File.Exists(SampleCsvPath) Then
            sw = New IO.StreamReader(SampleCsvPath, _enc)
            Try
            Call ListSampleCsv.Clear()
            _flgEOS = False
            _tmpList = ReadOneLine(sw, _flgEOS)
            While _flgEOS = False
                ' For example, "3.0,5.5,x" gives UpperDepth "3.0", LowerDepth "5.5" and TestDate
                ' "x". A line with only two fields throws at index 2.
                wrcStrcUpLowDate.UpperDepth = CType(_tmpList(0), String)
                wrcStrcUpLowDate.LowerDepth = CType(_tmpList(1), String)
                wrcStrcUpLowDate.TestDate = CType(_tmpList(2), String)
                Call ListSampleCsv.Add(wrcStrcUpLowDate)
                _tmpList = ReadOneLine(sw, _flgEOS)
            End While
            Finally
                sw.Close()
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Test1Csvを読み込むメソッド
    ''' </summary>
    Public Sub ReadTest1Csv()

        Dim sw As IO.StreamReader
        Dim wrcStrcUpLowDate As New StrcUpLowDate

        ' Same three-field reading as ReadSampleCsv, applied to the Test1 path and list.
        If IO.File.Exists(Test1CsvPath) Then
            sw = New IO.StreamReader(Test1CsvPath, _enc)
            Try
            Call ListTest1Csv.Clear()
            _flgEOS = False
            _tmpList = ReadOneLine(sw, _flgEOS)
            While _flgEOS = False
                wrcStrcUpLowDate.UpperDepth = CType(_tmpList(0), String)
                wrcStrcUpLowDate.LowerDepth = CType(_tmpList(1), String)
                wrcStrcUpLowDate.TestDate = CType(_tmpList(2), String)
                Call ListTest1Csv.Add(wrcStrcUpLowDate)
                _tmpList = ReadOneLine(sw, _flgEOS)
            End While
            Finally
                sw.Close()
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Test2Csvを読み込むメソッド
    ''' </summary>
    Public Sub ReadTest2Csv()

        Dim sw As IO.StreamReader
        Dim wrcStrcUpLowDate As New StrcUpLowDate

        ' Same three-field reading as ReadSampleCsv, applied to the Test2 path and list.
        If IO.File.Exists(Test2CsvPath) Then
            sw = New IO.StreamReader(Test2CsvPath, _enc)
            Try
            Call ListTest2Csv.Clear()
            _flgEOS = False
            _tmpList = ReadOneLine(sw, _flgEOS)
            While _flgEOS = False
                wrcStrcUpLowDate.UpperDepth = CType(_tmpList(0), String)
                wrcStrcUpLowDate.LowerDepth = CType(_tmpList(1), String)
                wrcStrcUpLowDate.TestDate = CType(_tmpList(2), String)
                Call ListTest2Csv.Add(wrcStrcUpLowDate)
                _tmpList = ReadOneLine(sw, _flgEOS)
            End While
            Finally
                sw.Close()
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Test3pCsvを読み込むメソッド
    ''' </summary>
    Public Sub ReadTest3pCsv()

        Dim sw As IO.StreamReader
        Dim wrcStrcUpLowDate As New StrcUpLowDate

        ' Same three-field reading as ReadSampleCsv, applied to the Test3p path and list.
        If IO.File.Exists(Test3pCsvPath) Then
            sw = New IO.StreamReader(Test3pCsvPath, _enc)
            Try
            Call ListTest3pCsv.Clear()
            _flgEOS = False
            _tmpList = ReadOneLine(sw, _flgEOS)
            While _flgEOS = False
                wrcStrcUpLowDate.UpperDepth = CType(_tmpList(0), String)
                wrcStrcUpLowDate.LowerDepth = CType(_tmpList(1), String)
                wrcStrcUpLowDate.TestDate = CType(_tmpList(2), String)
                Call ListTest3pCsv.Add(wrcStrcUpLowDate)
                _tmpList = ReadOneLine(sw, _flgEOS)
            End While
            Finally
                sw.Close()
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Test3sCsvを読み込むメソッド
    ''' </summary>
    Public Sub ReadTest3sCsv()

        Dim sw As IO.StreamReader
        Dim wrcStrcUpLowDate As New StrcUpLowDate

        ' Same three-field reading as ReadSampleCsv, applied to the Test3s path and list.
        If IO.File.Exists(Test3sCsvPath) Then
            sw = New IO.StreamReader(Test3sCsvPath, _enc)
            Try
            Call ListTest3sCsv.Clear()
            _flgEOS = False
            _tmpList = ReadOneLine(sw, _flgEOS)
            While _flgEOS = False
                wrcStrcUpLowDate.UpperDepth = CType(_tmpList(0), String)
                wrcStrcUpLowDate.LowerDepth = CType(_tmpList(1), String)
                wrcStrcUpLowDate.TestDate = CType(_tmpList(2), String)
                Call ListTest3sCsv.Add(wrcStrcUpLowDate)
                _tmpList = ReadOneLine(sw, _flgEOS)
            End While
            Finally
                sw.Close()
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Test4Csvを読み込むメソッド
    ''' </summary>
    Public Sub ReadTest4Csv()

        Dim sw As IO.StreamReader
        Dim wrcStrcUpLowTestDate As New StrcUpLowTestDate

        ' Test4 lines need at least four fields. The test name is third and the date fourth,
        ' matching WriteTest4Csv.
        If IO.File.Exists(Test4CsvPath) Then
            sw = New IO.StreamReader(Test4CsvPath, _enc)
            Try
            Call ListTest4Csv.Clear()
            _flgEOS = False
            _tmpList = ReadOneLine(sw, _flgEOS)
            While _flgEOS = False
                ' For example, "3.0,5.5,abc,x" gives UpperDepth "3.0", LowerDepth "5.5", TestName
                ' "abc" and TestDate "x".
                wrcStrcUpLowTestDate.UpperDepth = CType(_tmpList(0), String)
                wrcStrcUpLowTestDate.LowerDepth = CType(_tmpList(1), String)
                wrcStrcUpLowTestDate.TestName = CType(_tmpList(2), String)
                wrcStrcUpLowTestDate.TestDate = CType(_tmpList(3), String)
                Call ListTest4Csv.Add(wrcStrcUpLowTestDate)
                _tmpList = ReadOneLine(sw, _flgEOS)
            End While
            Finally
                sw.Close()
            End Try
        End If

    End Sub
    'メソッド名	ReadOneLine
    'メソッドの機能	1行分読み込む
    'パラメータ  sr As System.IO.StreamReader カレントの読み込み位置にあるテキスト ファイルをストリームとして使用します。
    'Boolean flgEOS As Boolean	終端行読み込みフラグ
    'System.Collections.ArrayList	分割された文字列格納配列
    Private Function ReadOneLine(ByRef sr As IO.StreamReader, ByRef flgEOS As Boolean) As ArrayList

        ' Returns the fields of the next line. At end of stream it sets flgEOS to True and returns
        ' a one-element list holding "", so callers always get a non-empty list and decide by the
        ' flag alone.
        Dim tmp As String
        Dim wrkList As New ArrayList

        ' EndOfStream is checked before ReadLine, so ReadLine here always has a line to return.
        If sr.EndOfStream = False Then
            tmp = sr.ReadLine
            ' A line with no comma, including an empty line, becomes a single-element list.
            If tmp.Contains(",") Then
                ' Splitting is plain. Quotes are not treated specially, so a comma inside quotes
                ' still starts a new field.
                wrkList.AddRange(Split(tmp, ","))
            Else
                wrkList.Add(tmp)
            End If
        Else
            ' The flag is only ever set here, never cleared. Each caller resets it before its
            ' first call.
            flgEOS = True
            wrkList.Add("")
        End If

        Return wrkList

    End Function
    ''' <summary>
    ''' Nの深度、日付をパスに書き込むメソッド
    ''' </summary>
    Public Sub WriteNCsv()
        ' Opens with append False, so the file is created or truncated. It writes one comma-joined
        ' line per entry, and an empty list yields an empty file. Unlike the Read methods there is
        ' no existence check, so the path must be set.
        Dim sw As New IO.StreamWriter(NCsvPath, False, _enc)
        For i = 0 To ListNCsv.Count - 1
            ' Values must not contain commas. No quoting is applied, so a comma in a value becomes
            ' an extra field and shifts the columns when the file is read back.
            Dim wrcStrcUpDate As StrcUpDate = ListNCsv(i)
            sw.WriteLine(wrcStrcUpDate.UpperDepth & "," & wrcStrcUpDate.TestDate)
        Next
        sw.Close()
    End Sub
    ''' <summary>
    ''' Sampleの上深度、下深度、日付をパスに書き込むメソッド
    ''' </summary>
    Public Sub WriteSampleCsv()
        ' Writes Sample entries as upper, lower, date: the order ReadSampleCsv expects.
        Dim sw As New IO.StreamWriter(SampleCsvPath, False, _enc)
        For i = 0 To ListSampleCsv.Count - 1
            Dim wrcStrcUpLowDate As StrcUpLowDate = ListSampleCsv(i)
            sw.WriteLine(wrcStrcUpLowDate.UpperDepth & "," & wrcStrcUpLowDate.LowerDepth & "," & wrcStrcUpLowDate.TestDate)
        Next
        sw.Close()
    End Sub
    ''' <summary>
    ''' Test1の上深度、下深度、日付をパスに書き込むメソッド
    ''' </summary>
    Public Sub WriteTest1Csv()
        ' Same three-field output as WriteSampleCsv, for the Test1 path and list.
        Dim sw As New IO.StreamWriter(Test1CsvPath, False, _enc)
        For i = 0 To ListTest1Csv.Count - 1
            Dim wrcStrcUpLowDate As StrcUpLowDate = ListTest1Csv(i)
            sw.WriteLine(wrcStrcUpLowDate.UpperDepth & "," & wrcStrcUpLowDate.LowerDepth & "," & wrcStrcUpLowDate.TestDate)
        Next
        sw.Close()
    End Sub
    ''' <summary>
    ''' Test2の上深度、下深度、日付をパスに書き込むメソッド
    ''' </summary>
    Public Sub WriteTest2Csv()
        ' Same three-field output as WriteSampleCsv, for the Test2 path and list.
        Dim sw As New IO.StreamWriter(Test2CsvPath, False, _enc)
        For i = 0 To ListTest2Csv.Count - 1
            Dim wrcStrcUpLowDate As StrcUpLowDate = ListTest2Csv(i)
            sw.WriteLine(wrcStrcUpLowDate.UpperDepth & "," & wrcStrcUpLowDate.LowerDepth & "," & wrcStrcUpLowDate.TestDate)
        Next
        sw.Close()
    End Sub
    ''' <summary>
    ''' Test3pの上深度、下深度、日付をパスに書き込むメソッド
    ''' </summary>
    Public Sub WriteTest3pCsv()
        ' Same three-field output as WriteSampleCsv, for the Test3p path and list.
        Dim sw As New IO.StreamWriter(Test3pCsvPath, False, _enc)
        For i = 0 To ListTest3pCsv.Count - 1
            Dim wrcStrcUpLowDate As StrcUpLowDate = ListTest3pCsv(i)
            sw.WriteLine(wrcStrcUpLowDate.UpperDepth & "," & wrcStrcUpLowDate.LowerDepth & "," & wrcStrcUpLowDate.TestDate)
        Next
        sw.Close()
    End Sub
    ''' <summary>
    ''' Test3sの上深度、下深度、日付をパスに書き込むメソッド
    ''' </summary>
    Public Sub WriteTest3sCsv()
        ' Same three-field output as WriteSampleCsv, for the Test3s path and list.
        Dim sw As New IO.StreamWriter(Test3sCsvPath, False, _enc)
        For i = 0 To ListTest3sCsv.Count - 1
            Dim wrcStrcUpLowDate As StrcUpLowDate = ListTest3sCsv(i)
            sw.WriteLine(wrcStrcUpLowDate.UpperDepth & "," & wrcStrcUpLowDate.LowerDepth & "," & wrcStrcUpLowDate.TestDate)
        Next
        sw.Close()
    End Sub
    ''' <summary>
    ''' Test4の上深度、下深度、試験名、日付をパスに書き込むメソッド
    ''' </summary>
    Public Sub WriteTest4Csv()
        ' Writes four fields with the test name before the date, matching ReadTest4Csv.
        Dim sw As New IO.StreamWriter(Test4CsvPath, False, _enc)
        For i = 0 To ListTest4Csv.Count - 1
            Dim wrcStrcUpLowTestDate As StrcUpLowTestDate = ListTest4Csv(i)
            sw.WriteLine(wrcStrcUpLowTestDate.UpperDepth & "," & wrcStrcUpLowTestDate.LowerDepth & "," & wrcStrcUpLowTestDate.TestName & "," & wrcStrcUpLowTestDate.TestDate)
        Next
        sw.Close()
    End Sub
    ''' <summary>
    ''' 観察された掘進の状況を取得するためのメソッドです。
    ''' </summary>
    Public Sub ReadObserveDigStatus()

        ' A missing file leaves the list unchanged. Using closes the reader even when a line
        ' throws, and Peek greater than -1 means characters remain to be read.
        If IO.File.Exists(PathObserveDigStatus) Then
            Using sr As New IO.StreamReader(PathObserveDigStatus, _enc)
                ListObserveDigStatus.Clear()
                While sr.Peek > -1
                    ' Each line needs at least three fields, and extras are ignored. With fewer
                    ' fields the array index throws IndexOutOfRangeException, and rows already
                    ' added stay in the list.
                    Dim tmpData() As String = sr.ReadLine.Split(","c)
                    ' A new structure per line, so each stored entry is independent.
                    Dim tmpStrc As New StrcObserveDigStatus
                    With tmpStrc
                        .UpperDepth = tmpData(0)
                        .LowerDepth = tmpData(1)
                        .Memo = tmpData(2)
                    End With
                    ListObserveDigStatus.Add(tmpStrc)
                End While
            End Using
        End If
    End Sub
    ''' <summary>
    ''' 観察された掘進の状況を格納するためのメソッドです。
    ''' </summary>
    Public Sub WriteObserveDigStatus()
        ' Truncates or creates the file and writes upper depth, lower depth and memo per entry,
        ' the order ReadObserveDigStatus reads back. Using closes the writer even on an exception.
        Using sr As New IO.StreamWriter(PathObserveDigStatus, False, _enc)
            For i = 0 To ListObserveDigStatus.Count - 1
                sr.WriteLine(ListObserveDigStatus(i).UpperDepth & "," & ListObserveDigStatus(i).LowerDepth & "," & ListObserveDigStatus(i).Memo)
            Next
        End Using
    End Sub
    ''' <summary>
    ''' 掘進の状況を取得するためのメソッドです。
    ''' </summary>
    Public Sub ReadDigStatus()

        ' Same pattern as ReadObserveDigStatus, but each line needs at least 18 fields, indexes 0
        ' through 17. Anything shorter throws at the first missing index.
        If IO.File.Exists(PathDigStatus) Then
            Using sr As New IO.StreamReader(PathDigStatus, _enc)
                ListDigStatus.Clear()
                While sr.Peek > -1
                    Dim tmpData() As String = sr.ReadLine.Split(","c)
                    Dim tmpStrc As New StrcDigStatus
                    With tmpStrc
                        ' The index-to-field mapping must stay in step with the join order in
                        ' WriteDigStatus, or values land in the wrong fields after a round trip.
                        .DepthStart = tmpData(0)
                        .DepthEnd = tmpData(1)
                        .TimeStart = tmpData(2)
                        .TimeEnd = tmpData(3)
                        .TimeTotal = tmpData(4)
                        .Length = tmpData(5)
                        .LengthTotal = tmpData(6)
                        .CoreLength = tmpData(7)
                        .CoreMax = tmpData(8)
                        .Rate = tmpData(9)
                        .Diameter = tmpData(10)
                        .BitType = tmpData(11)
                        .Pressure = tmpData(12)
                        .Rpm = tmpData(13)
                        .WaterPressure = tmpData(14)
                        .WaterAmount = tmpData(15)
                        .Leak = tmpData(16)
                        .SpringWater = tmpData(17)
                    End With
                    ListDigStatus.Add(tmpStrc)
                End While
            End Using
        End If
    End Sub
    ''' <summary>
    ''' 掘進の状況を格納するためのメソッドです。
    ''' </summary>
    Public Sub WriteDigStatus()
        ' Writes 18 values joined by 17 commas per entry, in the same order ReadDigStatus assigns
        ' them. Values containing commas would shift the columns on reading.
        Using sr As New IO.StreamWriter(PathDigStatus, False, _enc)
            For i = 0 To ListDigStatus.Count - 1
                sr.WriteLine(ListDigStatus(i).DepthStart & "," & _
                             ListDigStatus(i).DepthEnd & "," & _
                             ListDigStatus(i).TimeStart & "," & _
                             ListDigStatus(i).TimeEnd & "," & _
                             ListDigStatus(i).TimeTotal & "," & _
                             ListDigStatus(i).Length & "," & _
                             ListDigStatus(i).LengthTotal & "," & _
                             ListDigStatus(i).CoreLength & "," & _
                             ListDigStatus(i).CoreMax & "," & _
                             ListDigStatus(i).Rate & "," & _
                             ListDigStatus(i).Diameter & "," & _
                             ListDigStatus(i).BitType & "," & _
                             ListDigStatus(i).Pressure & "," & _
                             ListDigStatus(i).Rpm & "," & _
                             ListDigStatus(i).WaterPressure & "," & _
                             ListDigStatus(i).WaterAmount & "," & _
                             ListDigStatus(i).Leak & "," & _
                             ListDigStatus(i).SpringWater)
            Next
        End Using
    End Sub
End Class
End Namespace

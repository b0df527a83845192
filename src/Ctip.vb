' Helpers for checking text typed into forms and grids, reading Shift_JIS setting files, splitting
' lines into fields and rounding. The number checks share a convention: empty or Nothing text is
' accepted and returns 0, and a failed check returns 1, while Datecheck reports -1 for bad and 1
' for good. GetCodeData relies on GetCommaData to pull the code and comment out of each line, and
' the grid validators in DGVAction call the check functions once per cell.
Namespace DailyReport
Module Ctip

    ''' <summary>
    ''' 新規作成した場合にtextboxtextが空白または変換が可能な場合は[検査数]値がmin～maxに格納されて得ない場合[好きな値]が出力される
    ''' </summary>
    ''' <param name="tbtext"></param>　'textboxtext
    ''' <param name="min"></param> ' 範囲設定の最小値を格納
    ''' <param name="max"></param> ' 範囲設定の最大値を格納
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RangeCheck(tbtext As String, ByVal min As Integer, ByVal max As Integer) As Integer

        ' Nothing and an empty string both compare equal to vbNullString here. Text that is not an
        ' integer also falls through to 0, so only a parseable number outside min..max gives 1;
        ' with min 1 and max 10, "12" gives 1 while "abc" gives 0.
        If tbtext <> vbNullString Then
            Dim num As Integer
            If Int32.TryParse(tbtext, num) Then
                If (num >= min And num <= max) Then
                    Return 0
                End If
                Return 1
            End If
        End If
        Return 0
    End Function

    ''' <summary>
    ''' textboxtextが空白、または整数に変換可能で桁数が一致する場合は0、それ以外は1を返す
    ''' </summary>
    ''' <param name="tbtext"></param>　'textboxtext
    ''' <param name="len"></param> ' 必要な桁数（-1の場合は桁数を検査しない）
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IntegerCheck(tbtext As String, len As Integer) As Integer

        ' Empty or Nothing passes. A len of -1 skips the length test; otherwise the raw text
        ' length must equal len, so with len 4 "0123" gives 0 and "123" gives 1, and any sign
        ' TryParse accepts counts toward the length.
        If tbtext = vbNullString Then
            Return 0
        End If

        Dim num As Integer
        If Not Int32.TryParse(tbtext, num) Then _
        Return 1

        If len = -1 Then _
        Return 0

        If len <> tbtext.Length Then _
        Return 1

        Return 0
    End Function


    Public Function DoubleCheck(tbtext As String) As Integer

        ' Empty passes; otherwise the text must parse as a Double under the current culture.
        If tbtext = vbNullString Then
            Return 0
        End If

        Dim num As Double
        If Double.TryParse(tbtext, num) Then
            Return 0
        Else
            Return 1
        End If

    End Function

    ''' <summary>
    ''' ファイル情報読込のため必ずコメントづきのコードは行単位で格納
    ''' </summary>
    ''' <param name="filepath">ファイルパス</param>
    ''' <param name="codes">コード格納先</param>
    ''' <param name="comments">コメント格納先</param>
    ''' <returns></returns>
    ''' <remarks>"コード,コメント"の形式を維持</remarks>
    Public Function GetCodeData(filepath As String, _
                            ByRef codes As List(Of String), _
                            ByRef comments As List(Of String)) As Boolean

        ' Only lines with at least two comma fields are kept: field 0 goes to codes and field 1 to
        ' comments, later fields are ignored, so both lists stay index-aligned. On any failure the
        ' message is shown and False returned, and lines added before the failure stay in the
        ' lists.
        Try
            Dim line As String

            'テキストファイル読み込み
            Using sr As New IO.StreamReader(filepath, System.Text.Encoding.GetEncoding("Shift_JIS"))
                While sr.Peek() >= 0

                    line = sr.ReadLine()

                    Dim code As String = ""
                    Dim comment As String = ""

                    If GetCommaData(line, 0, code) AndAlso GetCommaData(line, 1, comment) Then
                        codes.Add(code)
                        comments.Add(comment)
                    End If

                End While

            End Using

        Catch ex As Exception
            MessageBox.Show("設定ファイル""" & filepath & """を読み込むことが出来ませんでした。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Return True

    End Function

    Public Function GetLineData(filepath As String, _
                            ByRef Lines As List(Of String)) As Boolean

        Try
            Dim line As String

            'テキストファイル読み込み
            Using sr As New IO.StreamReader(filepath, System.Text.Encoding.GetEncoding("Shift_JIS"))
                ' Every line is added as read, blank ones included.
                While sr.Peek() >= 0

                    line = sr.ReadLine()

                    Lines.Add(line)

                End While

            End Using

        Catch ex As Exception
            MessageBox.Show("設定ファイル""" & filepath & """を読み込むことが出来ませんでした。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Return True

    End Function

    Public Function GetCommaData(line As String, i As Integer, ByRef getStr As String) As Boolean

        ' Fields count from 0; with "A01,note", i 1 gives "note" and True, while i 2 gives "" and
        ' False.
        Dim datas() As String = Split(line, ",")
        If i <= datas.Length - 1 Then
            getStr = datas(i)
            Return True
        Else
            getStr = ""
            Return False
        End If
    End Function

    Public Function GetSpaceData(line As String, i As Integer, ByRef getStr As String) As Boolean

        ' Each single space separates, so "a  b" yields "a", "" and "b", and i 1 returns the empty
        ' field.
        Dim datas() As String = Split(line, " ")
        If i <= datas.Length - 1 Then
            getStr = datas(i)
            Return True
        Else
            getStr = ""
            Return False
        End If
    End Function

    Public Function Roundfunc(number As Double, ByVal i As Integer) As Double
        ' Going through Decimal rounds the value as written in decimal digits: 1.005 to 2 places
        ' gives 1.01, and 2.5 to 0 places gives 3.
        Return CDbl(Math.Round(CDec(number), i, MidpointRounding.AwayFromZero))
    End Function

    ''' <summary>
    ''' "2016/01/01"、"2016-01-01"、"2016年01月01日"の形式のみ正しい日付形式とする
    ''' </summary>
    ''' <param name="datestr"></param>
    ''' <returns></returns>
    ''' <remarks>上記形式で入力された場合のみ正常値(1)を返す</remarks>
    Public Function Datecheck(ByVal datestr As String) As Integer

        ' Returns 0 for empty or Nothing, 1 for a date in an accepted form and -1 otherwise.
        If datestr = "" Then
            Return 0
        End If

        Dim stest() As String = datestr.Split("-"c)
        Dim t As DateTime

        ' A dash split is tried first, then a slash split; three parts are rejoined with slashes
        ' for DateTime.TryParse, so "2016-01-01" and "2016/01/01" both parse, while mixed
        ' separators such as "2016-01/01" never give three parts.
        If stest.Length <> 3 Then
            stest = datestr.Split("/"c)
        End If

        If stest.Length = 3 Then
            If DateTime.TryParse(stest(0) & "/" & stest(1) & "/" & stest(2), t) Then
                Return 1
            Else
                Return -1
            End If
        Else
            ' Splitting on the three kanji must give four parts with an empty last one, meaning
            ' the text ends with the day marker: "2016年01月01日" becomes "2016", "01", "01" and "".
            stest = datestr.Split(New Char() {"年"c, "月"c, "日"c})
            If stest.Length = 4 AndAlso stest(3) = "" Then
                If DateTime.TryParse(stest(0) & "/" & stest(1) & "/" & stest(2), t) Then
                    Return 1
                Else
                    Return -1
                End If
            Else
                Return -1
            End If
        End If

    End Function

End Module
End Namespace

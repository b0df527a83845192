' Helpers for a daily digging report: they check time strings, read the day's miscellaneous work
' hours from a Shift_JIS CSV file, and compute digging lengths, their total and the hours left in
' the working day. Lengths come back as two-decimal strings, or Nothing when inputs are missing or
' not numeric, and ToHour turns HH:mm text into decimal hours for CalcOtherHourToday.
Imports System.Text.RegularExpressions
Imports System.IO

Namespace DailyReport
Public Class FuncDigState
    ''' <summary>
    ''' True when the text starts with a one or two digit hour, a colon and a one or two digit
    ''' minute, e.g. "8:05" or "17:30 end"; only the start is anchored, so trailing text is not
    ''' checked.
    ''' </summary>
    Public Shared Function HasTimeOnly(dateTimeString As String) As Boolean
        If String.IsNullOrEmpty(dateTimeString) Then
            Return False
        End If
        Return Regex.IsMatch(dateTimeString, "^[0-2]?[0-9]:[0-5]?[0-9]")
    End Function

    ''' <summary>
    ''' ファイルから雑作業時間(本日)の値を返す
    ''' </summary>
    ''' <param name="filePath">文字コードはShift_JIS</param>
    Public Shared Function GetOtherHourFromFile(filePath As String) As Double
        Using reader As New StreamReader(filePath, System.Text.Encoding.GetEncoding("Shift_JIS"))
            ' Each line is read as key,value; the first line whose first field equals the key
            ' wins, a value that does not parse yields 0, and a file without the key also yields
            ' 0.
            Do While reader.EndOfStream = False
                Dim values As String() = reader.ReadLine.Split(","c)
                If values(0) = "雑作業時間_本日" Then
                    Dim workingValue As Double = 0
                    Double.TryParse(values(1), workingValue)
                    Return workingValue
                End If
            Loop
        End Using
        Return 0
    End Function

    ''' <summary>
    ''' 掘削長を返す
    ''' </summary>
    Public Shared Function CalcDiggingLength(depthStart As String, depthEnd As String) As String
        If String.IsNullOrEmpty(depthStart) OrElse String.IsNullOrEmpty(depthEnd) Then
            Return Nothing
        End If
        If Not Utility.IsDouble(depthStart) OrElse Not Utility.IsDouble(depthEnd) Then
            Return Nothing
        End If

        ' Length is end depth minus start depth, e.g. "1.25" and "3.5" give "2.25"; a start deeper
        ' than the end gives a negative length.
        Dim WorkingStartHour As Double = System.Double.Parse(depthStart)
        Dim WorkingEndHour As Double = System.Double.Parse(depthEnd)
        Return Ctip.Roundfunc(WorkingEndHour - WorkingStartHour, 2).ToString("0.00")
    End Function

    ''' <summary>
    ''' 合計掘削長を返す
    ''' </summary>
    Public Shared Function CalcTotalDiggingLength(lengths As IEnumerable(Of String)) As String
        ' An empty sequence gives Nothing, while a sequence of only blank or non-numeric entries
        ' gives "0.00" because those entries are skipped.
        If Not lengths.Any Then
            Return Nothing
        End If

        Dim total As Double = 0
        For Each l As String In lengths
            If String.IsNullOrEmpty(l) OrElse Not Utility.IsDouble(l) Then
                Continue For
            End If

            Dim helper As Double = Double.Parse(l)
            total += helper
        Next
        Return Ctip.Roundfunc(total, 2).ToString("0.00")
    End Function

    ''' <summary>
    ''' 本日のその他の時間(HH:mm)を算出する
    ''' </summary>
    ''' <param name="diggingTime">掘削時間(HH:mm)</param>
    Public Shared Function CalcOtherHourToday(workingStartTime As String, workingEndTime As String, diggingTime As String) As String
        If String.IsNullOrEmpty(workingStartTime) OrElse String.IsNullOrEmpty(workingEndTime) Then
            Return Nothing
        End If

        Dim DigTime As Double = 0
        ' The digging time is read as a plain number of hours, and text that does not parse counts
        ' as zero.
        Double.TryParse(diggingTime, DigTime)
        Dim WorkingStartHour As Double = ToHour(workingStartTime)

        ' E.g. start "8:00", end "17:30" and digging "6" give 17.5 - 8 - 6 = "3.50".
        Return Ctip.Roundfunc(ToHour(workingEndTime) - WorkingStartHour - DigTime, 2).ToString("0.00")
    End Function

    ''' <summary>
    ''' HH:mmの形式からHHの数値に変換する
    ''' </summary>
    ''' <param name="hhmm">HH:mmの文字列</param>
    Public Shared Function ToHour(hhmm As String) As Double
        If String.IsNullOrEmpty(hhmm) Then
            Throw New ArgumentNullException("hhmm", String.Format("{0}がnullまたは空です", NameOf(hhmm)))
        End If
        Dim splitData = hhmm.Split(":"c)
        ' Only the first two colon-separated parts are used and parts that do not parse count as
        ' 0, so "8:30" gives 8 + 30/60 = 8.5.
        Dim houur = splitData(0)
        Dim minut = splitData(1)
        Dim houurVal As Double = 0
        Dim minutVal As Double = 0
        Double.TryParse(houur, houurVal)
        Double.TryParse(minut, minutVal)

        Return houurVal + minutVal / 60.0
    End Function
End Class
End Namespace

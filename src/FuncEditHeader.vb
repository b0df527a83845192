''ヘッダー編集のロジッククラス
Namespace DailyReport
Public Class FuncEditHeader

    ''' <summary>
    ''' 整数値を指定桁数でゼロ埋めする
    ''' </summary>
    ''' <param name="text"></param>
    ''' <param name="digit"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ToZeroFill(ByVal text As String, Optional ByVal digit As Integer = 2) As String
        ' Null or empty text is returned as it is, so a blank field stays blank.
        If String.IsNullOrEmpty(text) Then
            Return text
        End If

        Dim value As Integer
        ' Text that is not an integer, such as "1.5" or "ab", is returned unchanged.
        If Not Integer.TryParse(text, value) Then
            Return text
        End If

        Dim builder As New Text.StringBuilder()
        ' The format holds one "0" per digit, so digit 2 gives "00" and "7" becomes "07", while
        ' "-5" becomes "-05". Longer values are not cut, so "123" stays "123". A negative digit
        ' makes StringBuilder.Append throw ArgumentOutOfRangeException.
        builder.Append("0"c, digit)
        Return value.ToString(builder.ToString())
    End Function

    ''' <summary>
    ''' 時として正しい値か否か返す
    ''' </summary>
    ''' <param name="text"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function IsHour(ByVal text As String) As Boolean
        ' An empty value counts as valid, so a blank hour field passes.
        If String.IsNullOrEmpty(text) Then
            Return True
        End If

        If Not Utility.IsDouble(text) Then
            Return False
        End If

        Dim value As Integer
        ' Integer.TryParse rejects fractional text such as "9.5", so only whole numbers reach the
        ' range check.
        If Not Integer.TryParse(text, value) Then
            Return False
        End If
        ' Valid hours run from 0 to 23 inclusive, so "24" returns False.
        Return 0 <= value AndAlso value < 24
    End Function

    ''' <summary>
    ''' 分として正しい値か否か返す
    ''' </summary>
    ''' <param name="text"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function IsMinute(ByVal text As String) As Boolean
        If String.IsNullOrEmpty(text) Then
            Return True
        End If

        If Not Utility.IsDouble(text) Then
            Return False
        End If

        Dim value As Integer
        If Not Integer.TryParse(text, value) Then
            Return False
        End If
        ' Valid minutes run from 0 to 59 inclusive, so "60" returns False.
        Return 0 <= value AndAlso value < 60
    End Function

    ''' <summary>
    ''' 整数か否か返す
    ''' </summary>
    ''' <param name="text"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function IsInteger(ByVal text As String) As Boolean
        Dim value As Integer
        ' Null or empty text returns False here, because TryParse fails on it.
        Return Integer.TryParse(text, value)
    End Function

    ''' <summary>
    ''' 小数点以下が2桁以内か否か返す
    ''' </summary>
    ''' <param name="text"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function IsBeforeSecondDecimal(ByVal text As String) As Boolean
        If String.IsNullOrEmpty(text) Then
            Return True
        End If

        If Not Utility.IsDouble(text) Then
            Return False
        End If

        ' Text with no decimal point has zero decimal places.
        If Not text.Contains(".") Then
            Return True
        End If

        ' This counts the characters after the first dot. "1.25" gives "25", length 2, which
        ' returns True. "1.234" gives length 3, which returns False.
        Return Split(text, ".")(1).Length <= 2
    End Function

    ''' <summary>
    ''' 整数部が省略されている場合に0を補う
    ''' </summary>
    ''' <param name="text"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function AddZeroIntegerPart(ByVal text As String) As String
        If String.IsNullOrEmpty(text) Then
            Return text
        End If

        If Not Utility.IsDouble(text) Then
            Return text
        End If

        If text.StartsWith(".") Then
            ' A missing integer part gets a leading zero, so ".5" becomes "0.5".
            Return text.Replace(".", "0.")
        End If

        ' A negative value gets a zero after the sign, so "-.5" becomes "-0.5". The check above
        ' cannot catch this case, because the text starts with "-" and not ".".
        If text.StartsWith("-.") Then
            Return text.Replace("-.", "-0.")
        End If

        Return text
    End Function
End Class
End Namespace

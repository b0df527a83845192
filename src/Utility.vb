' Shared helpers that parse, check and reformat numeric text typed into text boxes and grid rows.
' Empty or null text counts as valid in IsDouble and IsPlus, and it passes through ToHankakuNumber
' and ToFixed unchanged. The unit converters instead return an empty string for any unparsable
' input. ValidateAndShowMessage pairs a check such as IsDouble or IsPlus with a text box: on
' failure it shows an error dialog and selects the box's text.
Namespace DailyReport
Public Class Utility
    ' 数値チェック用関数===============================
    Public Shared Function ToHankakuNumber(ByVal text As String) As String
        If (String.IsNullOrEmpty(text)) Then
            Return text
        End If

        ' Full-width characters are narrowed, but the narrowed text is returned only if it parses
        ' as a Double; otherwise the original text is kept, so non-numeric input is never altered.
        Dim normalizedText As String = StrConv(text, VbStrConv.Narrow)

        Dim d As Double
        If (Double.TryParse(normalizedText, d)) Then
            Return normalizedText
        Else
            Return text
        End If
    End Function

    Public Shared Function IsDouble(ByVal text As String) As Boolean
        If (String.IsNullOrEmpty(text)) Then
            Return True
        End If

        Dim d As Double
        Return Double.TryParse(text, d)
    End Function

    Public Shared Function IsPlus(ByVal text As String) As Boolean
        If (String.IsNullOrEmpty(text)) Then
            Return True
        End If

        If (Not IsDouble(text)) Then
            Return False
        End If

        ' IsDouble has already confirmed the text parses, so Parse cannot throw here; zero counts
        ' as valid.
        Return Double.Parse(text) >= 0
    End Function

    ' ToFixed=========================================
    Public Shared Function ToFixed(ByVal text As String, Optional ByVal digit As Integer = 2) As String
        If (String.IsNullOrEmpty(text)) Then Return text
        If (IsDouble(text) = False) Then Return text

        Dim d As Double = Double.Parse(text)

        Dim format As New System.Text.StringBuilder("0.")
        ' The format gets exactly digit decimal places, so the default digit 2 gives "0.00" and
        ' trailing zeros are kept.
        format.Append("0"c, digit)

        Return Ctip.Roundfunc(d, digit).ToString(format.ToString())
    End Function

    ' エラーメッセージの表示とフォーカス移動
    Public Shared Sub ShowMessageAndFocus(ByRef tb As TextBox)
        MessageBox.Show("入力値が正しくありません", "エラー", _
            MessageBoxButtons.OK, MessageBoxIcon.Hand)
        tb.Focus()
        tb.SelectAll()
    End Sub

    ' メートルをセンチメートルに変換する
    Public Shared Function ToCentimeter(ByVal meter As String, Optional ByVal format As String = "0") As String
        Dim d As Double
        If (Not Double.TryParse(meter, d)) Then Return ""

        ' For example, "1.25" becomes 125 and prints as "125" with the default format "0".
        d *= 100
        Return d.ToString(format)
    End Function

    ' センチメートルをメートルに変換する
    Public Shared Function ToMeter(ByVal centimeter As String, Optional ByVal format As String = "0") As String
        Dim d As Double
        If (Not Double.TryParse(centimeter, d)) Then Return ""

        d /= 100
        Return d.ToString(format)
    End Function

    ' kN/m^2をMPaに変換する
    Public Shared Function ToMegaPascal(ByVal kiloNewton As String) As String
        Dim d As Double
        If (Not Double.TryParse(kiloNewton, d)) Then Return ""

        ' For example, "2500" becomes 2.5 and is always printed with one decimal, as "2.5".
        d /= 1000
        Return d.ToString("0.0")
    End Function

    ' テキストボックスの内容を解析してその結果によりエラーメッセージを表示する
    Public Shared Function ValidateAndShowMessage(ByVal textBox As TextBox, ByVal func As Func(Of String, Boolean)) As Boolean
        If (Not func.Invoke(textBox.Text)) Then
            ShowMessageAndFocus(textBox)
            Return False
        End If

        Return True
    End Function

    ' 行のセル全てが空である場合True
    Public Shared Function IsEmptyRow(ByVal row As DataGridViewRow) As Boolean
        For Each cell As DataGridViewCell In row.Cells
            ' Both Nothing and empty values count as empty, and the first non-empty cell ends the
            ' scan with False.
            If (String.IsNullOrEmpty(CStr(cell.Value))) Then Continue For
            Return False
        Next

        Return True
    End Function

End Class
End Namespace

' Dialog for picking a date and handing it back in several formats. OK stores the picker's date
' and Cancel leaves the field unchanged. クリア also closes with OK, so callers must check the field
' itself, not only DialogResult.
Namespace DailyReport
Public Class FrmSelectDate
    ''' <summary>
    ''' The date the picker opens at. After OK it holds the chosen date; after クリア it is Nothing.
    ''' </summary>
    Public DatDtpVal As Date

    Private Sub FrmSelectDate_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' For a Date, Nothing is the default 0001-01-01, so an unset field leaves the picker at
        ' its own starting date.
        If DatDtpVal <> Nothing Then Me.DtpDate.Value = DatDtpVal
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        ' .Date drops any time of day, so the formats below see midnight.
        DatDtpVal = Me.DtpDate.Value.Date
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub BtnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        DatDtpVal = Nothing
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Public Function DatSelectedDate() As Date
        Return DatDtpVal.Date
    End Function

    Public Function StrSelectedDate() As String
        If DatDtpVal = Nothing Then Return ""
        Return DatDtpVal.ToString("yyyy年MM月dd日")
    End Function

    Public Function StrCsvName() As String
        ' No Nothing check here: a cleared field gives "00010101.csv".
        Return DatDtpVal.ToString("yyyyMMdd") & ".csv"
    End Function

    Public Function GetDateMD() As String
        If DatDtpVal = Nothing Then Return ""
        Return DatDtpVal.ToString("M/d")
    End Function
End Class
End Namespace

' Dialog for editing one date and time: the constructor stores the starting value, Load shows it
' in a spin-style picker, and after ShowDialog the caller reads the result through GetTime. OK
' copies the picker value, Delete clears it to Nothing while still returning OK, and Cancel keeps
' the starting value.
Namespace DailyReport
Public Class FrmSelectDateTime
    Private _dateTime As DateTime

    Public Sub New(ByVal dateTime As DateTime)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        Me._dateTime = dateTime
    End Sub

    Private Sub FrmSelectDateTime_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.DtpTime.Format = DateTimePickerFormat.Custom
        Me.DtpTime.CustomFormat = "yyyy/MM/dd HH:mm"
        Me.DtpTime.ShowUpDown = True
        Me.DtpTime.Value = Me._dateTime
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        Me._dateTime = Me.DtpTime.Value
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        Me._dateTime = Nothing
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Public Function GetTime() As String
        ' Nothing for a DateTime is DateTime.MinValue, so a cleared value yields an empty string.
        If Not Me._dateTime = Nothing Then
            Return Me._dateTime.ToString("yyyy/MM/dd HH:mm")
        End If

        Return ""
    End Function

    Private Sub DtpTime_KeyDown(sender As Object, e As KeyEventArgs) Handles DtpTime.KeyDown
        If e.KeyCode = Keys.Enter Then
            BtnOK.PerformClick()
        End If
    End Sub
End Class
End Namespace

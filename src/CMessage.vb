' Tallies six kinds of input-error counts and turns them into a confirmation prompt. Callers set
' each counter through its property, Count gives their sum, and SaveConfirme shows an OK/Cancel
' dialog that lists only the kinds with a nonzero count.
Namespace DailyReport
Public Class CMessage

    ''' <summary>
    ''' Each counter holds how many cells failed one kind of check; the kinds are the same ones
    ''' SaveConfirme can print, in the same order.
    ''' </summary>
    Private _NumCount As Integer
    Private _DepCount As Integer
    Private _CodeCount As Integer
    Private _Range900Count As Integer
    Private _DateCount As Integer
    Private _SameCodeCount As Integer

    Public Property NumCount() As Integer
        Get
            Return _NumCount
        End Get
        Set(ByVal value As Integer)
            _NumCount = value
        End Set
    End Property

    Public Property DepCount() As Integer
        Get
            Return _DepCount
        End Get
        Set(ByVal value As Integer)
            _DepCount = value
        End Set
    End Property

    Public Property CodeCount() As Integer
        Get
            Return _CodeCount
        End Get
        Set(ByVal value As Integer)
            _CodeCount = value
        End Set
    End Property

    Public Property Range900Count() As Integer
        Get
            Return _Range900Count
        End Get
        Set(ByVal value As Integer)
            _Range900Count = value
        End Set
    End Property

    Public Property DateCount() As Integer
        Get
            Return _DateCount
        End Get
        Set(ByVal value As Integer)
            _DateCount = value
        End Set
    End Property

    Public Property SameCodeCount() As Integer
        Get
            Return _SameCodeCount
        End Get
        Set(ByVal value As Integer)
            _SameCodeCount = value
        End Set
    End Property

    Sub New()

        NumCount = 0
        DepCount = 0
        CodeCount = 0
        Range900Count = 0
        DateCount = 0
        SameCodeCount = 0

    End Sub



    ''' <summary>
    ''' エラーの個数を返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function Count() As Integer
        ' Plain total of the six counters; for example NumCount 2 and DateCount 1 give 3, and 0
        ' means nothing was recorded.
        Return NumCount + DepCount + CodeCount + Range900Count + DateCount + SameCodeCount
    End Function

    Function SaveConfirme() As DialogResult
        ' The body starts with a heading line and a blank line, then gets one line per nonzero
        ' counter, so with only DepCount 3 set it holds just the depth-conflict line showing 3.
        Dim str As String = "下記のエラーがあります。" & vbLf & vbLf
        If NumCount <> 0 Then str &= "数値入力エラー： " & CStr(NumCount) & vbLf
        If DepCount <> 0 Then str &= "入力深度の矛盾： " & CStr(DepCount) & vbLf
        If CodeCount <> 0 Then str &= "未登録コードの入力： " & CStr(CodeCount) & vbLf
        If Range900Count <> 0 Then str &= "判定表コード範囲エラー(901～999)： " & CStr(Range900Count) & vbLf
        If DateCount <> 0 Then str &= "日付形式エラー： " & CStr(DateCount) & vbLf
        If SameCodeCount <> 0 Then str &= "判定表コードの重複： " & CStr(SameCodeCount) & vbLf

        str &= vbLf & "このまま適用してもよろしいですか？"
        ' The caller gets OK or Cancel and decides from that whether to go on; nothing here
        ' changes the counters.
        Return MessageBox.Show(str, "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
    End Function

End Class
End Namespace

Namespace DailyReport
''' <summary>
''' 観察・検尺用地層状態
''' </summary>
Public Structure StrcObserveDigStatus
    ''' <summary>
    ''' Depths are held as text, so a blank depth stays distinct from zero.
    ''' </summary>
    Public UpperDepth As String         ' 上深度
    Public LowerDepth As String         ' 下深度
    Public Memo As String               ' 備考
End Structure
End Namespace

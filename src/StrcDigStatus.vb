Namespace DailyReport
''' <summary>
''' All fields are strings, so blank input stays distinct from zero and callers must check the text
''' before parsing it.
''' </summary>
Public Structure StrcDigStatus
    Public DepthStart As String         ' 深度-開始
    Public DepthEnd As String           ' 深度-終了
    Public TimeStart As String          ' 時刻-開始
    Public TimeEnd As String            ' 時刻-終了
    Public TimeTotal As String          ' 時刻-計
    Public Length As String             ' 長さ-計
    Public LengthTotal As String        ' 掘進延長-累計
    Public CoreLength As String         ' コア長-計
    Public CoreMax As String            ' 最大コア長-計
    Public Rate As String               ' コア採取率／ＲＱＤ
    Public Diameter As String           ' 孔径
    Public BitType As String            ' ビット型式
    Public Pressure As String           ' 推力
    Public Rpm As String                ' 回転数
    Public WaterPressure As String      ' 水圧
    Public WaterAmount As String        ' 給水量
    Public Leak As String               ' 逸水量
    Public SpringWater As String        ' 湧水量
End Structure
End Namespace

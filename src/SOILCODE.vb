' Groups a soil entry's name, symbol, code, kind and a changeability flag into one value type
' filled by a single constructor.
Namespace DailyReport
Public Structure SOILCODE
    Public Name As String
    Public Symbol As String
    Public Code As String
    Public Kind As String
    Public CanChange As Boolean

    Public Sub New(name As String, symbol As String, code As String, kind As String, canChange As Boolean)
        Me.Name = name
        Me.Symbol = symbol
        Me.Code = code
        Me.Kind = kind
        Me.CanChange = canChange
    End Sub
End Structure
End Namespace

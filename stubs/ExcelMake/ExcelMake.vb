' Stand-in for ExcelMake.exe, the outside program that turns a day's data file into an Excel
' daily report (frmMakingExcel runs it). It takes one argument, "0/<template.xls>/<target.xls>/<data.out>",
' copies the template to the target and writes the data file's sections and rows, one cell per
' comma field, into the workbook's sheet "データ" (made when the template has none), then saves it.
' A bad argument or a missing file ends with a message and a non-zero exit code.
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Module ExcelMake
    Public Const DataSheetName As String = "データ"

    Function Main(args As String()) As Integer
        Dim template As String = Nothing, target As String = Nothing, data As String = Nothing
        If Not ParseArgument(String.Join(" ", args), template, target, data) Then
            Console.Error.WriteLine("ExcelMake: 引数は 0/<書式.xls>/<出力.xls>/<データ.out> です。")
            Return 1
        End If
        For Each file In {template, data}
            If Not IO.File.Exists(file) Then
                Console.Error.WriteLine($"ExcelMake: ファイルがありません: {file}")
                Return 2
            End If
        Next
        Try
            IO.File.Copy(template, target, True)
            Dim book As IWorkbook
            Using stream As New FileStream(target, FileMode.Open, FileAccess.Read)
                book = New HSSFWorkbook(stream)
            End Using
            Dim sheet As ISheet = If(book.GetSheet(DataSheetName), book.CreateSheet(DataSheetName))
            Dim rowIndex As Integer = 0
            For Each line In IO.File.ReadAllLines(data, Text.Encoding.GetEncoding("Shift_JIS"))
                Dim row As IRow = If(sheet.GetRow(rowIndex), sheet.CreateRow(rowIndex))
                Dim fields = line.Split(","c)
                For col As Integer = 0 To fields.Length - 1
                    row.CreateCell(col).SetCellValue(fields(col))
                Next
                rowIndex += 1
            Next
            Using stream As New FileStream(target, FileMode.Create, FileAccess.Write)
                book.Write(stream)
            End Using
        Catch ex As Exception
            Console.Error.WriteLine($"ExcelMake: {ex.Message}")
            Return 3
        End Try
        Return 0
    End Function

    ' The paths themselves may hold "/", so each part is cut at the end of its extension:
    ' the template and the target end in .xls, the data file in .out.
    Function ParseArgument(argument As String, ByRef template As String, ByRef target As String, ByRef data As String) As Boolean
        If Not argument.StartsWith("0/") Then Return False
        Dim rest As String = argument.Substring(2)
        Dim cut As Integer = rest.IndexOf(".xls/", StringComparison.OrdinalIgnoreCase)
        If cut < 0 Then Return False
        template = rest.Substring(0, cut + 4)
        rest = rest.Substring(cut + 5)
        cut = rest.IndexOf(".xls/", StringComparison.OrdinalIgnoreCase)
        If cut < 0 Then Return False
        target = rest.Substring(0, cut + 4)
        data = rest.Substring(cut + 5)
        Return data.EndsWith(".out", StringComparison.OrdinalIgnoreCase) AndAlso template <> "" AndAlso target <> ""
    End Function
End Module

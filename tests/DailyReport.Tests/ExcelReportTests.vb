Imports DailyReport
Imports NPOI.HSSF.UserModel

Public Class ExcelReportTests
    ''' <summary>
    ''' Rock builds one stratum: its bottom depth, its name with an empty symbol, and one group "1"
    ''' holding a single rock code.
    ''' </summary>
    Private Shared Function Rock(depth As String, name As String, code As String) As GansekiStructure
        Dim codes As New List(Of GansekiCodeStructure) From {New GansekiCodeStructure With {.Rock = code}}
        Return New GansekiStructure With {.Depth = depth, .Name = name, .Kigou = "",
            .Groups = New List(Of GroupStructure) From {New GroupStructure With {.GroupCode = "1", .Codes = codes}}}
    End Function

    ' エクセル日報作成: the day's .out file (title rows, sections clipped to the day) and the workbook
    ' that ExcelMake.exe makes from it.
    <Fact>
    Public Sub MakesOutFileAndWorkbookForTheDay()
        Dim edit = OpenEdit()
        ' WithExcelMake puts the template, its .set file and ExcelMake.exe where FrmSelectFormat
        ' looks for them, and deletes the program files it copied once the test ends.
        WithExcelMake(Sub()
            edit.CCsv.BoredToday = "3.00"
            edit.CCsv.BoredTotal = "5.00"
            edit.CCsv.Weather = "晴れ"
            ' 5.00 m bored in total with 3.00 m today gives a day from 2.00 to 5.00 m. So the 砂
            ' layer ending at 2.00 is dropped, 粘土 keeps 4.00, and 礫 is cut to the total depth,
            ' written as "5".
            edit.CXml.GansekiData.AddRange({Rock("2.00", "砂", "102000000"), Rock("4.00", "粘土", "104000000"), Rock("6.00", "礫", "101000000")})
            ' Each section gets one item dated this day and one dated 2026年11月30日. Only the 12月01日
            ' items may reach the .out file, which checks the clipping to the day; sampling dates
            ' come from CDateCsv by matching depths, and SPT dates come from Remark.
            edit.CXml.Samplingdata.Add(New SamplingStructure With {.Upper_Depth = "3.00", .Lower_Depth = "3.45", .SamplingNum = "1", .Code = "201"})
            edit.CXml.Samplingdata.Add(New SamplingStructure With {.Upper_Depth = "1.00", .Lower_Depth = "1.45", .SamplingNum = "0", .Code = "201"})
            edit.CDateCsv.ListSampleCsv.Add(New ClsDateCsv.StrcUpLowDate With {.UpperDepth = "3.00", .LowerDepth = "3.45", .TestDate = "2026年12月01日"})
            edit.CDateCsv.ListSampleCsv.Add(New ClsDateCsv.StrcUpLowDate With {.UpperDepth = "1.00", .LowerDepth = "1.45", .TestDate = "2026年11月30日"})
            edit.CXml.StandardPenetrationdata.Add(New StandardPenetrationStructure With {.Depth = "3.00", .Hit = "15", .Pene = "30", .Remark = "2026年12月01日"})
            edit.CXml.StandardPenetrationdata.Add(New StandardPenetrationStructure With {.Depth = "1.00", .Hit = "4", .Pene = "30", .Remark = "2026年11月30日"})

            Ui.Answer(DialogResult.OK)
            edit.BtnCreateExcel.PerformClick()
            Dim format = Forms.FrmSelectFormat
            ' WithExcelMake copied just this one template into the fresh DataPath, so it is the
            ' one expected to be selected.
            Assert.Equal("標準書式", format.lbxFormat.SelectedItem)
            format.BtnMakeExcel.PerformClick()
            Assert.Empty(Ui.Errors)

            Dim boring = BoringFolder()
            ' The .out file is named template name plus yyyyMMdd under ReportCsv, and it is read
            ' as Shift_JIS, as ExcelMake reads it.
            Dim lines = File.ReadAllLines(Path.Combine(boring, "ReportCsv", "標準書式20261201.out"), Text.Encoding.GetEncoding("Shift_JIS"))
            Assert.Equal({"<表題部>", "調査名,S1"}, lines.Take(2))
            Assert.Contains("天候,晴れ", lines)
            Assert.Contains("実施日,1", lines)
            ' A section starts at its <name> line; Skip(2) passes that line and the one after it,
            ' and TakeWhile stops at the next line starting with "<".
            Dim rocks = lines.SkipWhile(Function(l) l <> "<地層区分>").Skip(2).TakeWhile(Function(l) Not l.StartsWith("<")).ToArray()
            Assert.Equal({"4.00,粘土,1,粘土,,104000000", "5,礫,1,礫,,101000000"}, rocks)
            Dim samples = lines.SkipWhile(Function(l) l <> "<試料採取>").Skip(2).TakeWhile(Function(l) Not l.StartsWith("<")).ToArray()
            ' Of the two samples only the one dated this day remains, with its upper depth, lower
            ' depth and number 1.
            Assert.Equal({"3.00,3.45,1"}, samples)
            Dim spt = lines.SkipWhile(Function(l) l <> "<標準貫入試験>").Skip(2).TakeWhile(Function(l) Not l.StartsWith("<")).ToArray()
            Assert.Equal({"3.00,,,,,,,15,30"}, spt)

            Dim book As HSSFWorkbook
            ' Each .out line must equal the same-index row of the データ sheet cell by cell, one cell
            ' per comma field as ExcelMake writes them.
            Using stream = File.OpenRead(Path.Combine(boring, "Report", "B-1_20261201.xls"))
                book = New HSSFWorkbook(stream)
            End Using
            Dim sheet = book.GetSheet("データ")
            For i = 0 To lines.Length - 1
                Dim fields = lines(i).Split(","c)
                For col = 0 To fields.Length - 1
                    Assert.Equal(fields(col), sheet.GetRow(i).GetCell(col).StringCellValue)
                Next
            Next
        End Sub)
    End Sub
End Class

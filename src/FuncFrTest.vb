''スーパー原位置土層情報のロジッククラス
Namespace DailyReport
Public Class FuncFrTest
    ''' <summary>
    ''' This format keeps two mantissa decimals and a two-digit signed exponent, so 0.000123
    ''' displays as "1.23E-04".
    ''' </summary>
    Public Shared ReadOnly HydraulicFormat As String = "0.00E+00"
    ''' <summary>
    ''' This is the default value a caller passes to SetHeader.
    ''' </summary>
    Public Shared ReadOnly HeaderHeight As Integer = 40
    Public Shared ReadOnly UnitKn = "kN/m2"
    Public Shared ReadOnly UnitKg = "kg/cm2"
    ''' <summary>
    ''' The label and the unit are separated by a line break, so they appear on two lines in the
    ''' header.
    ''' </summary>
    Public Shared ReadOnly HeaderUpperDepth As Object = String.Format("上端深度{0}（m）", vbNewLine)
    Public Shared ReadOnly HeaderLowerDepth As Object = String.Format("下端深度{0}（m）", vbNewLine)

    ''' <summary>
    ''' データグリッドに記載されている行のうちで最大の行index(データ登録されている最後の行)を返す
    ''' </summary>
    ''' <param name="dataGird">データグリッド</param>
    ''' <returns>インデックス</returns>
    ''' <remarks></remarks>
    Public Shared Function GetLastRowIndex(ByVal dataGird As DataGridViewEx) As Integer
        ' The result is -1 when the grid has no rows or every row is empty. The loop visits every
        ' row instead of stopping at the first empty one, so empty rows inside the data do not
        ' shorten the result.
        Dim index As Integer = -1
        For i As Integer = 0 To dataGird.RowCount - 1
            If Not Utility.IsEmptyRow(dataGird.Rows(i)) Then
                index = i
            End If
        Next
        Return index
    End Function

    ''' <summary>
    ''' ヘッダーの設定
    ''' </summary>
    ''' <param name="dataGrid">データグリッド</param>
    ''' <param name="headerHeight">ヘッダーの高さ（行頭にひけるようにpublicで定義）</param>
    ''' <remarks></remarks>
    Public Shared Sub SetHeader(ByRef dataGrid As DataGridView, ByRef headerHeight As Integer)
        ' The header font is size 10 and keeps the family and style of the grid's own font.
        dataGrid.ColumnHeadersDefaultCellStyle.Font = New Drawing.Font(dataGrid.Font.FontFamily, 10, dataGrid.Font.Style)
        ' Resizing is turned off so that the height set on the next line is kept.
        dataGrid.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        dataGrid.ColumnHeadersHeight = headerHeight
        dataGrid.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        ' The row header width is fixed at 60 and cannot be resized.
        dataGrid.RowHeadersWidth = 60
        dataGrid.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        dataGrid.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    ''' <summary>
    ''' ファイル読込
    ''' </summary>
    ''' <param name="dataGrid">データグリッド</param>
    ''' <param name="fileName">対象ファイル名</param>
    ''' <remarks></remarks>
    Public Shared Sub ReadFile(ByVal dataGrid As DataGridView, ByVal fileName As String)
        '現在実行中の実行可能ファイルのパスを取得
        Dim exeName = System.Reflection.Assembly.GetExecutingAssembly().Location
        'exeNameからディレクトリパス部を取得する
        Dim exePath = System.IO.Path.GetDirectoryName(exeName)

        'その後test階層を定義 ファイルが変わったらここを全部書き換えること
        Dim dataStr = System.IO.Path.Combine(exePath, "code", "test", fileName)

        '行数カウント
        Dim lineCount As Integer

        '専用ファイルの読み込み
        Using sr As New System.IO.StreamReader(dataStr, System.Text.Encoding.GetEncoding("Shift_JIS"))
            ' The file is read from the code\test folder beside the executable, using Shift_JIS.
            ' Each line adds one grid row and fills its first two columns. lineCount starts at 0
            ' and is the row index written to.
            Do Until sr.EndOfStream
                '行を追加
                dataGrid.Rows.Add()

                'ファイルの一行を読み込む
                Dim line As String = sr.ReadLine()
                ' Fields after the second are ignored. A line with no comma yields one field, so
                ' data(1) raises IndexOutOfRangeException.
                Dim data As String() = line.Split(","c)

                'データグリッドにデータを追加
                dataGrid(0, lineCount).Value = data(0)
                dataGrid(1, lineCount).Value = data(1)

                lineCount += 1

            Loop
        End Using

    End Sub

    ''' <summary>
    ''' 指数表記の文字列を仮数部、E文字列、指数部に分割する
    ''' </summary>
    ''' <param name="exp">指数部へ変換する文字列</param>
    ''' <returns>仮数部,"E+",指数部</returns>
    ''' <remarks></remarks>
    Public Shared Function SplitExpParts(exp As String) As IEnumerable(Of String)
        ' Blank input gives three null parts, so a caller can still assign all three cells.
        If String.IsNullOrWhiteSpace(exp) Then
            Return New String() {vbNullString, vbNullString, vbNullString}
        End If

        '正指数
        Dim values As String() = Split(exp, "E+")
        ' "E+" is tried first, so "7.5E+16" splits into "7.5", "E+" and "16".
        If values.Length = 2 Then
            Return New String() {values(0), "E+", values(1)}
        End If

        '負指数
        values = Split(exp, "E-")
        ' A negative exponent splits the same way, so "1.2E-05" becomes "1.2", "E-" and "05".
        If values.Count = 2 Then
            Return New String() {values(0), "E-", values(1)}
        End If

        ' Text with no uppercase "E+" or "E-", such as "12.5", is returned whole as the mantissa,
        ' with the other two parts Nothing.
        Return New String() {exp, Nothing, Nothing}
    End Function

    ''' <summary>
    ''' 指数表記で分割された文字列を結合する
    ''' </summary>
    ''' <param name="mantissa"></param>
    ''' <param name="strE"></param>
    ''' <param name="exponent"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function CombineExpParts(mantissa As String, strE As String, exponent As String) As String
        Dim builder As New Text.StringBuilder()

        ' Empty parts are skipped, so a mantissa without an exponent is returned alone and still
        ' parses as a plain number.
        If Not String.IsNullOrEmpty(mantissa) Then
            builder.Append(mantissa)
        End If
        If Not String.IsNullOrEmpty(strE) Then
            builder.Append(strE)
        End If
        If Not String.IsNullOrEmpty(exponent) Then
            builder.Append(exponent)
        End If

        Return builder.ToString()
    End Function

    ''' <summary>
    ''' データグリッドに指数表記特有の処理をする
    ''' +指数での単位換算
    ''' 伝達関数算出に用いる
    ''' </summary>
    ''' <param name="mantissaCell">仮数部の文字列： ex."7.5"</param>
    ''' <param name="strECell">E文字列： ex."E+"</param>
    ''' <param name="exponentCell">指数部文字列： ex."16"</param>
    ''' <param name="coef">係数</param>
    ''' <remarks></remarks>
    Public Shared Sub TimesCoef(ByVal mantissaCell As DataGridViewCell, _
                                ByVal strECell As DataGridViewCell, _
                                ByVal exponentCell As DataGridViewCell,
                                ByVal coef As Double _
                                )
        ' When the mantissa cell is empty, all three cells are left untouched.
        If String.IsNullOrEmpty(mantissaCell.Value) Then
            Return
        End If


        'numericにする
        Dim numericParam As Double
        ' The three cells are joined, for example "7.5", "E+" and "16" into "7.5E+16", and then
        ' parsed. Text that does not parse leaves the cells unchanged.
        If Not Double.TryParse(CombineExpParts(
                               mantissaCell.Value,
                               strECell.Value,
                               exponentCell.Value), numericParam) Then
            Return
        End If

        '係数を掛ける
        numericParam *= coef

        '結果を表示
        Dim subStrings = SplitExpParts(numericParam.ToString("#.#########E+00"))
        ' The format keeps up to nine mantissa decimals and always writes the exponent sign. For
        ' example, 7.5E+16 times 0.1 gives "7.5E+15", which splits back into the three cells. A
        ' result below 1 yields "E-" and takes the second branch of SplitExpParts.
        mantissaCell.Value = subStrings(0)
        strECell.Value = subStrings(1)
        exponentCell.Value = subStrings(2)

    End Sub

    ''' <summary>
    ''' 保存時に現在選択されているセルを指定された桁数で丸める
    ''' </summary>
    ''' <param name="dataGrid"></param>
    ''' <param name="digit"></param>
    ''' <remarks></remarks>
    Public Shared Sub RoundCurrentCell(ByVal dataGrid As DataGridView, ByVal digit As Integer)
        ' A negative digit is rejected before the cell is read or changed.
        If (digit < 0) Then
            Throw New ArgumentOutOfRangeException("digit", String.Format("{0}にマイナスは指定できません", NameOf(digit)))
        End If

        '対象値
        Dim targetStr As String = dataGrid.CurrentCell.Value
        '対象値がNULL or 空白 の場合、エラーを解除
        If String.IsNullOrEmpty(targetStr) Then
            ' An empty cell only has its error cleared, and its value stays empty.
            dataGrid.CurrentCell.ErrorText = Nothing
            Return
        End If

        Dim targetNum As Double
        '対象値がdouble値に変換できない場合エラー
        If Not Double.TryParse(targetStr, targetNum) Then
            ' Text that does not parse gets an error message, and the typed value is kept for
            ' correction.
            dataGrid.CurrentCell.ErrorText = "数値を入力してください"
            Return
        End If

        ' Digit 0 gives the format "0", an integer display. Digit 2 gives "0.00", which pads
        ' zeros, so a rounded 3.1 shows as "3.10".
        Dim base = If(digit = 0, "0", "0.")
        Dim builder As New Text.StringBuilder(base)
        builder.Append("0", digit)
        '指定桁数で丸めて表示
        dataGrid.CurrentCell.Value = Ctip.Roundfunc(targetNum, digit).ToString(builder.ToString)
        dataGrid.CurrentCell.ErrorText = ""
    End Sub

    ''' <summary>
    ''' 指定桁の整数のみを入力可能にする（小数点以下を含まない数値の入力検証）
    ''' </summary>
    ''' <param name="dataGrid"></param>
    ''' <param name="digit"></param>
    ''' <remarks></remarks>
    Public Shared Sub ValidateIntegerCurrentCell(ByVal dataGrid As DataGridView, _
                                                 ByVal digit As Integer)
        '対象値
        Dim targetStr As String = dataGrid.CurrentCell.Value
        '対象値がNULL or 空白 の場合、エラーを解除
        If String.IsNullOrEmpty(targetStr) Then
            dataGrid.CurrentCell.ErrorText = Nothing
            Return
        End If

        Dim targetNum As Integer
        If Not Integer.TryParse(targetStr, targetNum) Then
            ' Integer.TryParse also rejects decimal text such as "1.5", so decimals get this
            ' error.
            dataGrid.CurrentCell.ErrorText = "数値を入力してください"
            Return
        End If

        '桁数が指定されていない場合パス
        If digit = 0 Then
            ' A digit of 0 means any integer is accepted, with no length check.
            dataGrid.CurrentCell.ErrorText = Nothing
            Return
        End If

        '整数部の桁数が指定の桁数と等しいかチェック
        '桁数は呼び出し元で指定する。
        If targetStr.Length = digit Then
            ' The length is measured on the raw text. With digit 4, "0123" passes and "123" fails,
            ' and a sign counts as a character, so "-123" also passes.
            dataGrid.CurrentCell.ErrorText = Nothing
        Else
            dataGrid.CurrentCell.ErrorText = String.Format("{0}桁で整数を入力してください", digit)
        End If
    End Sub

    ''' <summary>
    ''' 指定された桁から外れた値が入力されているらしき値を持つセルの数を返す
    ''' </summary>
    ''' <param name="dataGrid"></param>
    ''' <param name="columnIndex"></param>
    ''' <param name="digit"></param>
    ''' <returns>例外値の数</returns>
    ''' <remarks></remarks>
    Public Shared Function CountCellsNonSpecifiedDigit(ByVal dataGrid As DataGridView, _
                                                       ByVal columnIndex As Integer, _
                                                       ByVal digit As Integer) As Integer
        '編集中のセルを確定させる
        dataGrid.CommitEdit(DataGridViewDataErrorContexts.Commit)

        ' The counter starts at 0 and grows by one for each failing cell in the column.
        Dim outOfBoundsNum As Integer

        For r As Integer = 0 To dataGrid.RowCount - 1
            '桁以下を含めて指定桁の数値が入力されていない場合
            If Not IsSpecifiedDigit(dataGrid(columnIndex, r).Value, digit) Then
                ' Each failing cell gets its own error text, so the user can see which rows to
                ' fix.
                dataGrid(columnIndex, r).ErrorText = String.Format("{0}桁の数値を入力してください", digit)
                outOfBoundsNum += 1
            Else
                '正しい値が入力されている場合
                dataGrid(columnIndex, r).ErrorText = Nothing
            End If
        Next

        Return outOfBoundsNum
    End Function

    ''' <summary>
    ''' 指定された桁数の数値が入力されているか否か返す
    ''' </summary>
    ''' <param name="text"></param>
    ''' <param name="digit"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function IsSpecifiedDigit(ByVal text As String, ByVal digit As Integer) As Boolean
        ' An empty cell is treated as valid, so blank rows are not counted.
        If String.IsNullOrEmpty(text) Then
            Return True
        End If

        If Not Utility.IsDouble(text) Then
            Return False
        End If

        ' A digit of 0 or less turns off the length check. Otherwise the whole text, including any
        ' point, must have exactly digit characters. With digit 3, "1.5" passes and "15" fails.
        Return digit <= 0 OrElse text.Length = digit

    End Function

    ''' <summary>
    ''' 上端深度より小さい値が入力されているセルの数を返す（errortextが入っているセルは除く）
    ''' </summary>
    ''' <param name="dataGrid"></param>
    ''' <param name="columnIndex"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CountCellsNonOrderd(ByVal dataGrid As DataGridView, _
                                               ByVal columnIndex As Integer) As Integer
        Dim num As Integer
        For r As Integer = 0 To dataGrid.RowCount - 1
            '行に値があったらかつ値がエラーでない場合
            If Not String.IsNullOrEmpty(dataGrid(columnIndex, r).Value) _
               AndAlso String.IsNullOrEmpty(dataGrid(columnIndex, r).ErrorText) Then
                Dim thisCellValue As Double
                ' Cells that reach this point are non-empty and have no error text. If parsing
                ' still fails, the value stays 0.
                Double.TryParse(dataGrid(columnIndex, r).Value, thisCellValue)
                ' The value is compared with the nearest earlier non-empty, error-free value in
                ' the same column. For example, with 1.0, a blank, then 0.5, the row holding 0.5
                ' is compared with 1.0.
                Dim upperDepth = GetUpperDepth(dataGrid, columnIndex, r)
                ' Only a strictly smaller value is counted, so equal consecutive depths pass.
                If thisCellValue < upperDepth Then
                    num += 1
                End If
            End If
        Next

        Return num
    End Function

    ''' <summary>
    ''' 上端深度をgetする
    ''' </summary>
    ''' <param name="dataGrid"></param>
    ''' <param name="columnIndex"></param>
    ''' <param name="currentRowIndex"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetUpperDepth(ByVal dataGrid As DataGridView, _
                                          ByVal columnIndex As Integer, _
                                          ByVal currentRowIndex As Integer) As Double
        ' The search walks upward from the row above. The first row has no earlier row, so its
        ' bound comes from the default below.
        For r As Integer = currentRowIndex - 1 To 0 Step -1
            If Not String.IsNullOrEmpty(dataGrid(columnIndex, r).Value) _
               AndAlso String.IsNullOrEmpty(dataGrid(columnIndex, r).ErrorText) Then
                Dim thisCellValue As Double
                Double.TryParse(dataGrid(columnIndex, r).Value, thisCellValue)
                Return thisCellValue
            End If
        Next

        ' The default bound is 0, so a negative value with no valid value above it is counted.
        Return 0
    End Function
End Class

End Namespace

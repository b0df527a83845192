' Handles the rock (bedrock) part of this form in two grid layouts and converts between them and
' the shared list _v3Gansekis. In the normal grid, column 0 holds depth, column 1 the group code,
' column 2 the name and column 3 the joined symbol; from column 4 onward come blocks of four code
' cells (rock face, rock, metamorphic rock face, metamorphic rock). In the classic grid, column 0
' holds depth, followed by at most two triples of name, symbol and code. The display methods write
' _v3Gansekis into a grid, and the ReGet methods rebuild _v3Gansekis from a grid. All name and
' code lookups go through the _v3Codes master list.
Option Strict Off
Option Explicit On

Imports System.Linq
Imports System.Text

Namespace DailyReport
Partial Public Class Fr_doshitu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 手入力された岩石名から岩盤データセルを自動入力する
    ''' </summary>
    ''' <param name="name">入力された岩石名称</param>
    ''' <param name="rowIndex">置き換える行</param>
    ''' <param name="overwrite">テキストボックスに入力された場合は true、マクロの入力の場合は値がある場合置き換えない false</param>
    Private Sub ManualInputGansekiNameToAutoSet(ByVal name As String, ByVal rowIndex As Integer, ByVal overwrite As Boolean)
        ' 岩盤名から自動的に岩盤・変成岩データの設定をする
        ' 既存データがある場合は上書きしない
        ' 変成岩岩相・変成岩岩石の順になるので、手動で入力されたときは岩石名からデータ設定
        ' マクロで入力されたときは、値を調べて 岩相・岩石・変成岩岩相、変成岩岩石の順に入れ込む
        If Not overwrite Then
            ' 置き換えがNGの場合に、すでにデータがある時、変換処理は行わない
            For i As Integer = 3 To ganseki_dgv.Columns.Count - 1
                ' Any non-empty cell from the symbol column onward counts as existing data, so
                ' macro input never replaces a row that already has values.
                If Not String.IsNullOrEmpty(ganseki_dgv(i, rowIndex).Value) Then
                    Exit Sub
                End If
            Next
        End If
        ' Clears the symbol and code cells first, so codes from a previous name never stay next to
        ' the new ones.
        For i As Integer = 3 To ganseki_dgv.Columns.Count - 1
            ganseki_dgv(i, rowIndex).Value = ""
        Next
        ' マスタ検索	
        Dim gansekiNameArray As New List(Of String)
        ' Group code "1" or an empty group code means a single rock, so the whole name is one
        ' lookup key; any other group code means the name lists several rocks.
        If Not String.IsNullOrEmpty(ganseki_dgv(1, rowIndex).Value) AndAlso ganseki_dgv(1, rowIndex).Value <> "1" Then
            ' StringSplitOptions.None keeps empty pieces, so two separators in a row still use up
            ' a code block with no match.
            gansekiNameArray.AddRange(name.Split(_alternationSeparators, StringSplitOptions.None))
            Dim k As Integer = gansekiNameArray.Count

            ''岩相互層
            ''岩石名称からコードを取得する場合に、
            ''最終行の「互層」を種類名として抽出する
            If ganseki_dgv(1, rowIndex).Value = "2" Then
                ' For group "2", only the last piece carries the "互層" suffix. Removing it lets
                ' that piece match a master name, for example "A・B互層" split into "A" and "B互層",
                ' with "B" then used as the key.
                gansekiNameArray(k - 1) = gansekiNameArray(k - 1).Replace("互層", "")
            End If
        Else
            ' Adds the name unchanged, including any separators it contains.
            gansekiNameArray.Add(name)
        End If
        '追加行数分を追加
        If GetCodeColumnCount() < gansekiNameArray.Count Then
            ' Adds enough four-column blocks for every piece. For example, three pieces and one
            ' existing block leads to two AddCodeColumn calls.
            Dim addGroupCodeColumnCount = GetCodeColumnCount()
            For j As Integer = 1 To gansekiNameArray.Count - addGroupCodeColumnCount
                AddCodeColumn()
            Next
        End If
        ' Collects the symbols of matched pieces joined by "_", in piece order. The result goes
        ' into column 3.
        Dim sb As New StringBuilder("")
        'データセットしていく
        For j As Integer = 0 To gansekiNameArray.Count - 1 'j：入力された岩盤名称（岩石)数 

            ' A piece with no master match leaves its block empty and adds no symbol, but the
            ' following pieces keep their own block positions.
            Dim target As Integer = GetSoilCodeIndex(gansekiNameArray(j))
            If target <> -1 Then
                Dim index As Integer = 0
                If _v3Codes(target).Kind = "岩相" Then
                    ' Block j starts at column 4*(1+j), and the kind picks the offset within it.
                    ' For example, piece j=1 of kind 岩石 goes to column 4*2+1 = 9.
                    index = 4 * (1 + j) + 0
                ElseIf _v3Codes(target).Kind = "岩石" Then
                    index = 4 * (1 + j) + 1
                ElseIf _v3Codes(target).Kind = "変成岩岩相" Then
                    index = 4 * (1 + j) + 2
                ElseIf _v3Codes(target).Kind = "変成岩岩石" Then
                    index = 4 * (1 + j) + 3
                End If
                ganseki_dgv(index, rowIndex).Value = _v3Codes(target).Code
                ' The separator is added only between two non-empty symbols, so a match with an
                ' empty symbol does not produce "__".
                If sb.ToString() <> "" AndAlso _v3Codes(target).Symbol <> "" Then
                    sb.Append("_")
                End If
                sb.Append(_v3Codes(target).Symbol)

            End If

        Next
        ' Written after the loop, so column 3 ends up empty when no piece matched.
        ganseki_dgv(3, rowIndex).Value = sb.ToString()
    End Sub

    ''' <summary>
    ''' Does a linear search of _v3Codes by name and returns the first index that matches, or -1.
    ''' Besides the exact name, it also tries the name with "混じり" written as "混り" and the reverse,
    ''' so either spelling finds the same master entry.
    ''' </summary>
    Private Function GetSoilCodeIndex(ByVal name As Object) As Integer
        For i = 0 To _v3Codes.Count - 1
            ' The parameter is typed Object, so Replace is resolved at run time, and callers must
            ' pass a string.
            If _v3Codes(i).Name = name OrElse _v3Codes(i).Name = name.Replace("混じり", "混り") OrElse _v3Codes(i).Name = name.Replace("混り", "混じり") Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' 手入力された岩石名から岩盤データセルを自動入力する
    ''' </summary>
    Private Sub ManualInputGansekiNameToAutoSet_Classic(ByVal name As String, ByVal ci As Integer, ByVal ri As Integer)
        ' On no match, the classic row keeps whatever symbol and code it already had.
        Dim rock_index = GetSoilCodeIndex(name)
        If rock_index <> -1 Then
            ' The symbol and code cells sit right after the name cell, at ci+1 and ci+2 of the
            ' same triple.
            ganseki_classic_dgv.Item(ci + 1, ri).Value = _v3Codes(rock_index).Symbol
            ganseki_classic_dgv.Item(ci + 2, ri).Value = _v3Codes(rock_index).Code
        End If
    End Sub

    ''' <summary>
    ''' コード全体から名称、記号、種類名を探して返す
    ''' </summary>
    Private Sub GetCodeData(ByVal code As String,
        ByRef symbol As String, ByRef name As String, ByRef kind As String)

        ' Clears all three outputs first, so an unknown code gives empty strings rather than
        ' values from an earlier call.
        name = ""
        symbol = ""
        kind = ""
        ' The first entry with an equal code wins. Note the ByRef order (symbol, name, kind),
        ' which the callers follow.
        For i = 0 To _v3Codes.Count - 1
            If _v3Codes(i).Code = code Then
                name = _v3Codes(i).Name
                symbol = _v3Codes(i).Symbol
                kind = _v3Codes(i).Kind
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' 標準画面への表示
    ''' </summary>
    Private Sub Ver300NormalDisplay()
        ' Clearing the rows and the current cell before resizing stops a stale selection from
        ' pointing into rows that were removed.
        ganseki_dgv.Rows.Clear()
        ganseki_dgv.CurrentCell = Nothing
        ' Leaves ten blank rows after the data for new input.
        ganseki_dgv.RowCount = _v3Gansekis.Count + 10

        MetaDisplayChange(DisplayMetaRock_CheckBox.Checked)

        If _v3Gansekis.Count <> 0 Then
            '岩種類最大数
            Dim maxRockCount As Integer = 1
            ' Only the first group of each row is shown. Its code count decides how many
            ' four-column blocks are needed, with at least one block.
            For ri = 0 To _v3Gansekis.Count - 1
                If _v3Gansekis(ri).Groups.Count > 0 AndAlso _v3Gansekis(ri).Groups(0).Codes.Count > maxRockCount Then
                    maxRockCount = _v3Gansekis(ri).Groups(0).Codes.Count
                End If
            Next

            ' Blocks are only ever added here, never removed, so extra blocks from earlier input
            ' remain.
            If GetCodeColumnCount() < maxRockCount Then
                Dim addGroupCodeColumnCount = GetCodeColumnCount()
                For r As Integer = 1 To maxRockCount - addGroupCodeColumnCount
                    AddCodeColumn()
                Next
            End If

            For ri = 0 To _v3Gansekis.Count - 1
                ganseki_dgv.Item(0, ri).Value = _v3Gansekis(ri).Depth
                'データがある場合のみ値を入れる
                If _v3Gansekis(ri).Groups.Count > 0 Then
                    ' Rows whose first group has an empty group code skip the group table check.
                    If _v3Gansekis(ri).Groups(0).GroupCode <> Nothing Then
                        Dim groupExisted As Boolean = True
                        Dim groupCode As String = _v3Gansekis(ri).Groups(0).GroupCode
                        ' The flag is cleared when a row with this id already exists, so the block
                        ' below runs only for a missing code.
                        If _gansekiGroupTable.Rows.Cast(Of DataRow).Any(Function(x) x(ColumnId) = groupCode) Then
                            groupExisted = False
                        End If
                        '無い場合追加
                        If groupExisted Then
                            ' Adds a group table row whose id and display name are both the raw
                            ' code, so every group code shown in column 1 has a matching table
                            ' row.
                            Dim newRow As DataRow = _gansekiGroupTable.NewRow()
                            newRow(ColumnId) = _v3Gansekis(ri).Groups(0).GroupCode
                            newRow(ColumnName) = _v3Gansekis(ri).Groups(0).GroupCode
                            _gansekiGroupTable.Rows.Add(newRow)
                        End If
                    End If
                    ' Rows without any group get an empty string in column 1 rather than being
                    ' left unset.
                    ganseki_dgv.Item(1, ri).Value = _v3Gansekis(ri).Groups(0).GroupCode
                Else
                    ganseki_dgv.Item(1, ri).Value = ""
                End If
                ganseki_dgv.Item(2, ri).Value = _v3Gansekis(ri).Name
                ganseki_dgv.Item(3, ri).Value = _v3Gansekis(ri).Kigou

                If _v3Gansekis(ri).Groups.Count > 0 Then
                    ' Code i of the first group fills the block starting at column 4+4*i,
                    ' mirroring the layout that ManualInputGansekiNameToAutoSet writes.
                    Dim ic As Integer = 4

                    For ci = 0 To _v3Gansekis(ri).Groups(0).Codes.Count - 1
                        ganseki_dgv.Item(ic + 0, ri).Value = _v3Gansekis(ri).Groups(0).Codes(ci).RockFace
                        ganseki_dgv.Item(ic + 1, ri).Value = _v3Gansekis(ri).Groups(0).Codes(ci).Rock
                        ganseki_dgv.Item(ic + 2, ri).Value = _v3Gansekis(ri).Groups(0).Codes(ci).Meta_RockFace
                        ganseki_dgv.Item(ic + 3, ri).Value = _v3Gansekis(ri).Groups(0).Codes(ci).Meta_Rock
                        ic += 4
                    Next
                End If
            Next
            ganseki_dgv.CurrentCell = Nothing
        End If
    End Sub

    ''' <summary>
    ''' クラシック画面に表示できるデータならば1を、できない場合-1をかえす
    ''' </summary>
    Private Function ClassicDisplayHantei() As Integer
        ' Returns 1 only when every row fits the classic layout: at most one group, group code
        ' other than "3", at most two codes, and at most one of the four fields set in each code.
        ' Rows with no group, and an empty list, pass.
        For ri As Integer = 0 To _v3Gansekis.Count - 1
            Dim roow As GansekiStructure = _v3Gansekis(ri)
            '複数グループは許さない
            If roow.Groups.Count > 1 Then
                Return -1
            ElseIf roow.Groups.Count = 1 Then
                If roow.Groups(0).GroupCode = "3" Then
                    Return -1
                ElseIf roow.Groups(0).Codes.Count > 2 Then
                    Return -1
                Else
                    ' cellMax is the largest number of filled fields in any one code of the row. A
                    ' value of 2 or more cannot be shown as a single name/symbol/code triple.
                    Dim cellMax = 0

                    For ci = 0 To roow.Groups(0).Codes.Count - 1
                        Dim n = 0
                        If roow.Groups(0).Codes(ci).Rock <> "" Then
                            n += 1
                        End If
                        If roow.Groups(0).Codes(ci).RockFace <> "" Then
                            n += 1
                        End If
                        If roow.Groups(0).Codes(ci).Meta_Rock <> "" Then
                            n += 1
                        End If
                        If roow.Groups(0).Codes(ci).Meta_RockFace <> "" Then
                            n += 1
                        End If
                        If cellMax < n Then
                            cellMax = n
                        End If
                    Next

                    If cellMax > 1 Then
                        Return -1
                    End If
                End If
            End If

        Next
        ' Reached only when no row failed a check.
        Return 1
    End Function

    ''' <summary>
    ''' クラシック画面にデータ表示
    ''' </summary>
    Private Sub Ver300ClassicDisplay()
        ' Clears the rows and resizes before any data is written. The empty-list case still leaves
        ' the ten blank rows for entry.
        ganseki_classic_dgv.Rows.Clear()
        ganseki_classic_dgv.RowCount = _v3Gansekis.Count + 10

        ganseki_classic_dgv.CurrentCell = Nothing
        If _v3Gansekis.Count = 0 Then
            Return
        End If
        For ri = 0 To _v3Gansekis.Count - 1

            ganseki_classic_dgv.Item(0, ri).Value = _v3Gansekis(ri).Depth
            'データがある場合のみ値を入れる
            If _v3Gansekis(ri).Groups.Count > 0 Then
                Dim InputGroupCodeCellCount As Integer = 0
                ' Caps the loop at two codes. A count of 0 gives -1, so the loop does not run; 1
                ' gives index 0; 2 or more gives index 1, so codes after the second are not shown.
                Dim MaxGroupCodeCellCount As Integer = Math.Min(1, _v3Gansekis(ri).Groups(0).Codes.Count - 1)
                For ci = 0 To MaxGroupCodeCellCount
                    Dim targetCode As String = ""
                    Dim targetCodeCount As Integer = 0
                    ' Counts the filled fields. targetCode keeps the last filled one, but it is
                    ' used only when exactly one is filled.
                    If _v3Gansekis(ri).Groups(0).Codes(ci).RockFace <> "" Then
                        targetCode = _v3Gansekis(ri).Groups(0).Codes(ci).RockFace
                        targetCodeCount += 1
                    End If
                    If _v3Gansekis(ri).Groups(0).Codes(ci).Rock <> "" Then
                        targetCode = _v3Gansekis(ri).Groups(0).Codes(ci).Rock
                        targetCodeCount += 1
                    End If
                    If _v3Gansekis(ri).Groups(0).Codes(ci).Meta_RockFace <> "" Then
                        targetCode = _v3Gansekis(ri).Groups(0).Codes(ci).Meta_RockFace
                        targetCodeCount += 1
                    End If
                    If _v3Gansekis(ri).Groups(0).Codes(ci).Meta_Rock <> "" Then
                        targetCode = _v3Gansekis(ri).Groups(0).Codes(ci).Meta_Rock
                        targetCodeCount += 1
                    End If
                    ' A code with two or more filled fields is skipped, and its triple stays
                    ' empty.
                    If targetCodeCount = 1 Then
                        Dim name As String = ""
                        Dim symbol As String = ""
                        Dim kind As String = ""
                        GetCodeData(targetCode, symbol, name, kind)
                        ' Code ci goes into the triple starting at column 1+3*ci: columns 1–3 for
                        ' the first code and 4–6 for the second.
                        ganseki_classic_dgv.Item(1 + ci * 3, ri).Value = name
                        ganseki_classic_dgv.Item(2 + ci * 3, ri).Value = symbol
                        ganseki_classic_dgv.Item(3 + ci * 3, ri).Value = targetCode
                        ' Counts only triples whose code was found in _v3Codes. A triple written
                        ' with an unknown code still leaves the count at 0 and triggers the
                        ' fallback below.
                        If name <> "" Then InputGroupCodeCellCount += 1
                    End If
                Next
                ' When no block could be placed, or no code was found in the tables, the row's
                ' stored name and symbol go into the first triple so they stay visible.
                If InputGroupCodeCellCount = 0 Then
                    ganseki_classic_dgv.Item(1, ri).Value = _v3Gansekis(ri).Name
                    ganseki_classic_dgv.Item(2, ri).Value = _v3Gansekis(ri).Kigou
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' 標準画面の物を構造体に再格納する
    ''' </summary>
    Private Sub NormalData_ReGet()

        ' _v3Gansekis is rebuilt from scratch, so the normal grid becomes the only source of the
        ' row data.
        _v3Gansekis.Clear()
        Dim displayEndIndex As Integer = -1
        ' Finds the last row with any input. Trailing blank rows are dropped, but blank rows
        ' between filled rows are kept as empty entries so depths stay in position.
        For i As Integer = 0 To ganseki_dgv.RowCount - 1
            If HasInputCell(ganseki_dgv.Rows(i)) Then
                displayEndIndex = i
            End If
        Next
        For i As Integer = 0 To displayEndIndex
            Dim gansekiStruct As New GansekiStructure
            gansekiStruct.initial()
            gansekiStruct.Depth = ganseki_dgv.Item(0, i).Value
            gansekiStruct.Name = ganseki_dgv.Item(2, i).Value
            gansekiStruct.Kigou = ganseki_dgv.Item(3, i).Value

            Dim gsGroupStructure As New GroupStructure
            gsGroupStructure.initial()
            gsGroupStructure.GroupCode = ganseki_dgv.Item(1, i).Value

            ' Steps through the four-column blocks from column 4. It expects the columns after
            ' index 3 to come in whole blocks of four, as AddCodeColumn lays them out for the
            ' display methods.
            For j As Integer = 4 To ganseki_dgv.Columns.Count - 1 Step 4
                ' A block with at least one filled cell becomes a code entry. Empty blocks are
                ' skipped, so a gap between blocks closes up when the data is stored.
                If Not ganseki_dgv.Item(j, i).Value = "" _
                    OrElse Not ganseki_dgv.Item(j + 1, i).Value = "" _
                    OrElse Not ganseki_dgv.Item(j + 2, i).Value = "" _
                    OrElse Not ganseki_dgv.Item(j + 3, i).Value = "" Then
                    Dim gscStruct As New GansekiCodeStructure
                    gscStruct.initial()
                    gscStruct.RockFace = ganseki_dgv.Item(j, i).Value
                    gscStruct.Rock = ganseki_dgv.Item(j + 1, i).Value
                    gscStruct.Meta_RockFace = ganseki_dgv.Item(j + 2, i).Value
                    gscStruct.Meta_Rock = ganseki_dgv.Item(j + 3, i).Value
                    gsGroupStructure.Codes.Add(gscStruct)
                End If
            Next
            ' Every stored row gets exactly one group, even when its group code and code list are
            ' empty.
            gansekiStruct.Groups.Add(gsGroupStructure)
            _v3Gansekis.Add(gansekiStruct)
        Next
    End Sub

    ''' <summary>
    ''' クラシック画面の物を構造体に再格納する
    ''' </summary>
    Private Sub ClassicData_ReGet()
        _v3Gansekis.Clear()

        Dim displayEndIndex As Integer = -1
        For i As Integer = 0 To ganseki_classic_dgv.RowCount - 1
            ' Only columns 0 to 6 count as input: depth and the two triples.
            If HasInputCell(ganseki_classic_dgv.Rows(i), Enumerable.Range(0, 7)) Then
                displayEndIndex = i
            End If
        Next
        For i As Integer = 0 To displayEndIndex
            Dim gansekiStruct As New GansekiStructure
            gansekiStruct.initial()
            gansekiStruct.Depth = ganseki_classic_dgv.Item(0, i).Value
            ' Two names are joined with "・" and given the "互層" suffix. For example, "A" and "B"
            ' give "A・B互層", which ManualInputGansekiNameToAutoSet can split again for group "2".
            If Not String.IsNullOrEmpty(ganseki_classic_dgv.Item(1, i).Value) AndAlso Not String.IsNullOrEmpty(ganseki_classic_dgv.Item(4, i).Value) Then
                gansekiStruct.Name = String.Format("{0}・{1}互層", ganseki_classic_dgv.Item(1, i).Value, ganseki_classic_dgv.Item(4, i).Value)
            ElseIf Not String.IsNullOrEmpty(ganseki_classic_dgv.Item(1, i).Value) Then
                gansekiStruct.Name = ganseki_classic_dgv.Item(1, i).Value
            ElseIf Not String.IsNullOrEmpty(ganseki_classic_dgv.Item(4, i).Value) Then
                gansekiStruct.Name = ganseki_classic_dgv.Item(4, i).Value
            Else
                gansekiStruct.Name = ""
            End If
            ' Symbols are joined with "_", the same separator the normal grid uses in column 3.
            ' For example, "X" and "Y" give "X_Y".
            If Not String.IsNullOrEmpty(ganseki_classic_dgv.Item(2, i).Value) AndAlso Not String.IsNullOrEmpty(ganseki_classic_dgv.Item(5, i).Value) Then
                gansekiStruct.Kigou = String.Format("{0}_{1}", ganseki_classic_dgv.Item(2, i).Value, ganseki_classic_dgv.Item(5, i).Value)
            ElseIf Not String.IsNullOrEmpty(ganseki_classic_dgv.Item(2, i).Value) Then
                gansekiStruct.Kigou = ganseki_classic_dgv.Item(2, i).Value
            ElseIf Not String.IsNullOrEmpty(ganseki_classic_dgv.Item(5, i).Value) Then
                gansekiStruct.Kigou = ganseki_classic_dgv.Item(5, i).Value
            Else
                gansekiStruct.Kigou = ""
            End If

            Dim gsGroupStructure As New GroupStructure
            gsGroupStructure.initial()

            Dim rc As Integer = 0
            'グループセル設定
            If Not String.IsNullOrEmpty(ganseki_classic_dgv.Item(1, i).Value) _
                OrElse Not String.IsNullOrEmpty(ganseki_classic_dgv.Item(2, i).Value) _
                OrElse Not String.IsNullOrEmpty(ganseki_classic_dgv.Item(3, i).Value) Then
                ' The group code is the number of triples that have any filled cell. Two triples
                ' give "2", the alternating-layer case; none gives an empty code.
                rc += 1
            End If
            If Not String.IsNullOrEmpty(ganseki_classic_dgv.Item(4, i).Value) _
                OrElse Not String.IsNullOrEmpty(ganseki_classic_dgv.Item(5, i).Value) _
                OrElse Not String.IsNullOrEmpty(ganseki_classic_dgv.Item(6, i).Value) Then
                rc += 1
            End If
            If rc <> 0 Then
                gsGroupStructure.GroupCode = rc.ToString
            Else
                gsGroupStructure.GroupCode = ""
            End If

            Dim name As String = ""
            Dim symbol As String = ""
            Dim kind As String = ""
            ' Each code cell becomes one code entry whose field is chosen by the master kind, so
            ' data entered here passes the one-field check in ClassicDisplayHantei.
            If Not String.IsNullOrEmpty(ganseki_classic_dgv.Item(3, i).Value) Then
                Dim gscStruct1 As New GansekiCodeStructure
                gscStruct1.initial()
                GetCodeData(ganseki_classic_dgv.Item(3, i).Value, symbol, name, kind)
                If kind = "岩相" Then
                    gscStruct1.RockFace = ganseki_classic_dgv.Item(3, i).Value
                ElseIf kind = "岩石" Then
                    gscStruct1.Rock = ganseki_classic_dgv.Item(3, i).Value
                ElseIf kind = "変成岩岩相" Then
                    gscStruct1.Meta_RockFace = ganseki_classic_dgv.Item(3, i).Value
                ElseIf kind = "変成岩岩石" Then
                    gscStruct1.Meta_Rock = ganseki_classic_dgv.Item(3, i).Value
                Else
                    ' A code not found in _v3Codes has an empty kind and is stored as a rock code.
                    gscStruct1.Rock = ganseki_classic_dgv.Item(3, i).Value
                End If
                gsGroupStructure.Codes.Add(gscStruct1)
            End If
            ' The second triple is processed the same way and always follows the first, so the
            ' order of codes is kept.
            If ganseki_classic_dgv.Item(6, i).Value <> "" Then
                Dim gscStruct2 As New GansekiCodeStructure
                gscStruct2.initial()
                GetCodeData(ganseki_classic_dgv.Item(6, i).Value, symbol, name, kind)

                If kind = "岩相" Then
                    gscStruct2.RockFace = ganseki_classic_dgv.Item(6, i).Value
                ElseIf kind = "岩石" Then
                    gscStruct2.Rock = ganseki_classic_dgv.Item(6, i).Value
                ElseIf kind = "変成岩岩相" Then
                    gscStruct2.Meta_RockFace = ganseki_classic_dgv.Item(6, i).Value
                ElseIf kind = "変成岩岩石" Then
                    gscStruct2.Meta_Rock = ganseki_classic_dgv.Item(6, i).Value
                Else
                    gscStruct2.Rock = ganseki_classic_dgv.Item(6, i).Value
                End If
                gsGroupStructure.Codes.Add(gscStruct2)
            End If

            gansekiStruct.Groups.Add(gsGroupStructure)
            _v3Gansekis.Add(gansekiStruct)
        Next

    End Sub

    ''' <summary>
    ''' メニューバー「観察記事」クリック
    ''' 掘進の状況(observation)テキストボックス表示 
    ''' </summary>
    Private Sub BtnDigProgressMemo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnDigProgressMemo.Click
        ' Each memo button does nothing unless a cell in memo_dgv is selected.
        If IsNothing(memo_dgv.CurrentCell) Then
            Exit Sub
        End If
        ' The label text tells the shared Fr_refer instance which memo data to open, and the
        ' window title shows which memo it is.
        My.Forms.Fr_refer.LblDataName.Text = "DigProgressUser"
        My.Forms.Fr_refer.Text = "掘進状況"
        My.Forms.Fr_refer.Show()
    End Sub

    ''' <summary>
    ''' メニューバー「観察記事（土質)」クリック
    ''' テキストボックス表示 
    ''' </summary>
    ''' <remarks>
    ''' DataGridView記事欄ダブルクリック実行時と処理が同じのため
    ''' その処理を融合する形で実装
    ''' </remarks>
    Private Sub BtnDoshituMemo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnDoshituMemo.Click
        If IsNothing(memo_dgv.CurrentCell) Then
            Exit Sub
        End If
        My.Forms.Fr_refer.LblDataName.Text = "MemoUser"
        My.Forms.Fr_refer.Text = "観察記事(土質)"
        My.Forms.Fr_refer.Show()
    End Sub

    ''' <summary>
    ''' メニューバー「観察記事（岩盤)」クリック
    ''' テキストボックス表示 
    ''' </summary>
    ''' <remarks>
    ''' DataGridView記事欄ダブルクリック実行時と処理が同じのため
    ''' その処理を融合する形で実装
    ''' </remarks>
    Private Sub BtnGanbanMemo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnGanbanMemo.Click
        If IsNothing(memo_dgv.CurrentCell) Then
            Exit Sub
        End If
        My.Forms.Fr_refer.LblDataName.Text = "MemoGanbanUser"
        My.Forms.Fr_refer.Text = "観察記事(岩盤)"
        My.Forms.Fr_refer.Show()
    End Sub

End Class
End Namespace

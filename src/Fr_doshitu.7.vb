' Handles the soil and rock code parts of the form: picking a code from lookup grids, listing and
' editing user-defined codes, managing the repeating groups of code columns in ganseki_dgv, and
' switching between the normal and classic grid layouts. Every lookup goes through the shared list
' _v3Codes, matching on Name and sometimes on Kind, so entries added or removed here change what
' later lookups find. Grid cells show entries as "name (symbol)", and GetNameOnly strips that
' suffix again before any lookup. Code picks are routed through InputCommon, which writes into
' ganseki_dgv or ganseki_classic_dgv depending on the selected tab, at that grid's current cell.
' The edit handlers share _tbEditing: a KeyPress filter attached when editing starts is removed in
' the matching end-edit handler.
Namespace DailyReport
Partial Public Class Fr_doshitu
    Inherits System.Windows.Forms.Form

    '小数点２桁以降切り捨て
    Private Sub Column_round(ByVal dgv As DataGridView, ByVal columnIndex As Integer)
        ' Walks every row of the given column. Numeric text is rewritten as a rounded string,
        ' non-numeric text is left in place but flagged with an error text, and blank or Nothing
        ' cells have any earlier error text cleared.
        For r As Integer = 0 To dgv.RowCount - 1
            Dim v As Object = dgv(columnIndex, r).Value

            If String.IsNullOrEmpty(v) = False Then
                Dim d As Double

                If Double.TryParse(v, d) = True Then
                    ' The "F" format uses the culture's default count of decimals, so the stored
                    ' text is fixed-point, e.g. a rounded 3.1 is written as "3.10" under a
                    ' two-decimal culture.
                    dgv(columnIndex, r).Value = Ctip.Roundfunc(d, 2).ToString("F")
                    dgv(columnIndex, r).ErrorText = ""
                Else
                    dgv(columnIndex, r).ErrorText = "数値入力が間違っています。"
                End If
            Else
                dgv(columnIndex, r).ErrorText = ""
            End If
        Next
    End Sub

    'V3 テーマ選択時
    Private Sub V3_Code_TabControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles V3_Code_TabControl.SelectedIndexChanged
        ' Clears the current cell of every theme code grid when the tab changes, so no cell on a
        ' hidden tab stays current and is picked up later.
        Me.v3_taiseki_rockface_dgv.CurrentCell = Nothing
        Me.v3_taiseki_rock_dgv.CurrentCell = Nothing
        Me.igneous_rock_dgv.CurrentCell = Nothing
        Me.igneous_rockface_dgv.CurrentCell = Nothing
        Me.metamorphic_rock_dgv.CurrentCell = Nothing
        Me.metamorphic_rockface_dgv.CurrentCell = Nothing
        Me.another_rock_dgv.CurrentCell = Nothing
        Me.another_rockface_dgv.CurrentCell = Nothing
        Me.UserCode_RockFace_DGV.CurrentCell = Nothing
        Me.UserCode_Rock_DGV.CurrentCell = Nothing

    End Sub

    '土質コード表のセルをクリックしたとき
    Private Sub V3_subcode_dgv_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles v3_subcode_dgv.CellClick
        ' All three grids share SetSoilCode, because the result depends on the current cells of
        ' all three at once.
        SetSoilCode()
    End Sub

    Private Sub V3_subcode2_dgv_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles v3_subcode2_dgv.CellClick
        SetSoilCode()
    End Sub

    Private Sub V3_soilcode_dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles v3_soilcode_dgv.CellClick
        SetSoilCode()
    End Sub

    ''' <summary>
    ''' Builds a lookup key by putting the two sub-name selections in front of the main code name.
    ''' For example, sub "A (a)", an empty second sub and main "B (b)" give the key "AB", which is
    ''' then looked up in _v3Codes.
    ''' </summary>
    Private Sub SetSoilCode()

        '副名称を連結する
        Dim subName As String = ""
        If v3_subcode_dgv.CurrentCell IsNot Nothing AndAlso String.IsNullOrEmpty(v3_subcode_dgv.CurrentCell.Value) = False Then
            subName = GetNameOnly(v3_subcode_dgv.CurrentCell.Value.ToString)
        End If
        If v3_subcode2_dgv.CurrentCell IsNot Nothing AndAlso String.IsNullOrEmpty(v3_subcode2_dgv.CurrentCell.Value) = False Then
            subName &= GetNameOnly(v3_subcode2_dgv.CurrentCell.Value.ToString)
        End If

        'ある場合は土質コードに一致する土質名を取得してテキストボックスに表示する。
        Dim selectedValue As String = ""
        If v3_soilcode_dgv.CurrentCell IsNot Nothing AndAlso String.IsNullOrEmpty(v3_soilcode_dgv.CurrentCell.Value) = False Then
            selectedValue = v3_soilcode_dgv.CurrentCell.Value.ToString
        End If

        ' A blank main selection clears all three boxes and stops there, so sub-names alone never
        ' produce a result.
        If GetNameOnly(selectedValue) = "" Then
            Select_Name_TextBox.Text = ""
            Select_Symbol_TextBox.Text = ""
            Select_Code_TextBox.Text = ""
            Exit Sub
        End If

        ' When the combined key is not in _v3Codes, FindSoilCode returns a placeholder holding the
        ' key as Name with an empty symbol and code, so the name box still shows the combined
        ' name.
        Dim n As SOILCODE = FindSoilCode(subName & GetNameOnly(selectedValue))

        Select_Name_TextBox.Text = n.Name
        Select_Symbol_TextBox.Text = n.Symbol
        Select_Code_TextBox.Text = n.Code
    End Sub

    ''' <summary>
    ''' Linear search by exact Name. Kind is ignored, and with duplicate names the first entry in
    ''' list order wins.
    ''' </summary>
    Private Function FindSoilCode(ByVal searchWord As String) As SOILCODE
        For Each item In _v3Codes
            If item.Name = searchWord Then
                Return item
            End If
        Next

        Return New SOILCODE With {.Name = searchWord, .Symbol = "", .Code = ""}
    End Function

    ''' <summary>
    ''' Strips a trailing " (…)" only when the last "(" has a space before it and the string ends
    ''' with ")". So "Clay (C)" becomes "Clay", while "Clay(C)" and "(C)" come back unchanged
    ''' because the space test or the startIndex &gt; 0 test fails.
    ''' </summary>
    Private Function GetNameOnly(ByVal str As String) As String
        Dim result As String = str
        Dim startIndex As Integer = str.LastIndexOf("(")

        If startIndex > 0 AndAlso str(startIndex - 1) = " "c AndAlso str.EndsWith(")") Then
            ' Cutting at startIndex - 1 also drops the space before the bracket.
            result = str.Substring(0, startIndex - 1)
        End If

        Return result
    End Function

    'Userが自力で構成させている独自テーマの第一岩石コードを表示/編集できるようにする
    Private Sub DisplayUserRockCode()
        ' Rebuilds the grid from scratch with only the changeable entries of kind "岩石", laid out
        ' row by row across three columns. The fifth match (colCount 4) lands at x = 1, y = 1, and
        ' a row is added only when y first reaches a new row.
        Me.UserCode_Rock_DGV.Rows.Clear()

        Dim colCount As Integer = 0
        Dim colMax As Integer = 3

        For i As Integer = 0 To _v3Codes.Count - 1
            If _v3Codes(i).CanChange AndAlso _v3Codes(i).Kind = "岩石" Then
                Dim x As Integer = colCount Mod colMax
                Dim y As Integer = colCount \ colMax

                If y > Me.UserCode_Rock_DGV.RowCount - 1 Then
                    Me.UserCode_Rock_DGV.Rows.Add()
                End If

                Me.UserCode_Rock_DGV(x, y).Value = _v3Codes(i).Name
                If String.IsNullOrEmpty(_v3Codes(i).Symbol) = False Then
                    ' The " (symbol)" suffix is written in the same form that GetNameOnly strips,
                    ' so the delete handler can recover the plain name from the cell.
                    Me.UserCode_Rock_DGV(x, y).Value += String.Format(" ({0})", _v3Codes(i).Symbol)
                End If
                colCount += 1
            End If
        Next
    End Sub

    'Userが自力で構成させている独自テーマの第一岩相コードを表示/編集できるようにする
    Private Sub DisplayUserRockFaceCode()
        ' Same layout as DisplayUserRockCode, but for changeable entries of kind "岩相".
        Me.UserCode_RockFace_DGV.Rows.Clear()

        Dim colCount As Integer = 0
        Dim colMax As Integer = 3

        For i As Integer = 0 To _v3Codes.Count - 1
            If _v3Codes(i).CanChange AndAlso _v3Codes(i).Kind = "岩相" Then
                Dim x As Integer = colCount Mod colMax
                Dim y As Integer = colCount \ colMax

                If y > Me.UserCode_RockFace_DGV.RowCount - 1 Then
                    Me.UserCode_RockFace_DGV.Rows.Add()
                End If

                Me.UserCode_RockFace_DGV(x, y).Value = _v3Codes(i).Name
                If String.IsNullOrEmpty(_v3Codes(i).Symbol) = False Then
                    Me.UserCode_RockFace_DGV(x, y).Value += String.Format(" ({0})", _v3Codes(i).Symbol)
                End If

                colCount += 1
            End If
        Next
    End Sub

    '第一岩相コードの新規追加
    Private Sub UseRockFaceCodeAdd_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseRockFaceCodeAdd_Btn.Click
        ' The dialog's text boxes are read inside the Using block, before the dialog is disposed.
        Using dt As New fr_addusercode With {.Text = "岩相コードの追加"}
        If dt.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Rejects the candidate if its name or its code matches any existing entry of any
            ' kind, not only the user-defined ones.
            If _v3Codes.Any(Function(item) item.Name = dt.Name_TB.Text OrElse item.Code = dt.Code_TB.Text) = True Then
                MessageBox.Show("追加候補の名称/コードは既に登録されています。", "確認", MessageBoxButtons.OK)
            Else
                Dim newSoilCode As New SOILCODE(dt.Name_TB.Text, dt.Symbol_TB.Text, dt.Code_TB.Text, "岩相", True)
                _v3Codes.Add(newSoilCode)
                ' The grid is rebuilt from _v3Codes rather than appended to, so its layout always
                ' follows the list order.
                DisplayUserRockFaceCode()
            End If
        End If
        End Using
    End Sub

    '第一岩石コードの新規追加
    Private Sub UseRockCodeAdd_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseRockCodeAdd_Btn.Click
        Using dt As New fr_addusercode With {.Text = "岩石コードの追加"}
        If dt.ShowDialog = Windows.Forms.DialogResult.OK Then
            If _v3Codes.Any(Function(item) item.Name = dt.Name_TB.Text OrElse item.Code = dt.Code_TB.Text) = True Then
                MessageBox.Show("追加候補の名称/コードは既に登録されています。", "確認", MessageBoxButtons.OK)
            Else
                Dim newSoilCode As New SOILCODE(dt.Name_TB.Text, dt.Symbol_TB.Text, dt.Code_TB.Text, "岩石", True)
                _v3Codes.Add(newSoilCode)
                DisplayUserRockCode()
            End If
        End If
        End Using
    End Sub

    '第一岩相コード削除
    Private Sub UseRockFaceCodeDelete_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseRockFaceCodeDelete_Btn.Click
        If Me.UserCode_RockFace_DGV.CurrentCell IsNot Nothing AndAlso String.IsNullOrEmpty(Me.UserCode_RockFace_DGV.CurrentCell.Value) = False Then
            If MessageBox.Show(String.Format("「{0}」を削除します。{1}よろしいですか？", Me.UserCode_RockFace_DGV.CurrentCell.Value.ToString, vbLf), "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The cell holds "name (symbol)", so the suffix is stripped to match the stored
                ' Name.
                Dim name As String = GetNameOnly(Me.UserCode_RockFace_DGV.CurrentCell.Value.ToString)

                ' The existence check guards RemoveSoilCode, whose First call throws when nothing
                ' matches, for example when the cell text no longer equals any stored name.
                If ExistsSoilCode(name, "岩相") = True Then
                    RemoveSoilCode(name, "岩相")
                End If

                DisplayUserRockFaceCode()
            End If
        End If
    End Sub

    '指定された名前と種別の土質コードが存在するか
    Private Function ExistsSoilCode(ByVal name As String, ByVal kind As String) As Boolean
        Return _v3Codes.Any(Function(item) item.Name = name AndAlso item.Kind = kind)
    End Function

    '指定された名前と種別の土質コードを削除する
    Private Function RemoveSoilCode(ByVal name As String, ByVal kind As String) As Boolean
        ' Only the first entry matching both name and kind is removed. Any duplicates stay in the
        ' list.
        Dim c As SOILCODE = _v3Codes.First(Function(item) item.Name = name AndAlso item.Kind = kind)
        Return _v3Codes.Remove(c)
    End Function

    '第一岩石コード削除
    Private Sub UseRockCodeDelete_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseRockCodeDelete_Btn.Click
        If Me.UserCode_Rock_DGV.CurrentCell IsNot Nothing AndAlso String.IsNullOrEmpty(Me.UserCode_Rock_DGV.CurrentCell.Value) = False Then
            If MessageBox.Show(String.Format("「{0}」を削除します。{1}よろしいですか？", Me.UserCode_Rock_DGV.CurrentCell.Value.ToString, vbLf), "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim name As String = GetNameOnly(Me.UserCode_Rock_DGV.CurrentCell.Value.ToString)

                If ExistsSoilCode(name, "岩石") = True Then
                    RemoveSoilCode(name, "岩石")
                End If

                DisplayUserRockCode()
            End If
        End If
    End Sub

#Region "岩石コード大テーマ1 (V3)"
    '大テーマ1 (V3)

    '列選択時
    Private Sub Ganseki_CellEnter(sender As Object, e As DataGridViewCellEventArgs)
        ' Column 0 turns the IME off and starts editing on a keystroke, and column 2 takes
        ' hiragana input. Column 1 keeps whatever IME mode the previous cell left.
        Select Case e.ColumnIndex
            Case 0
                ganseki_dgv.ImeMode = ImeMode.Disable
                ganseki_dgv.EditMode = DataGridViewEditMode.EditOnKeystroke

            Case 2
                ganseki_dgv.ImeMode = ImeMode.Hiragana

            Case 1
                '何もしない

            Case Else
                ganseki_dgv.ImeMode = ImeMode.Disable

        End Select
    End Sub
    '編集コントロールが表示された際の処理
    Private Sub Ganseki_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs)
        ' Only text-box editors get a key filter: column 0 gets the decimal filter and columns 4
        ' and up the integer filter. The grid can reuse its editing control, so CellEndEdit must
        ' remove the same handler or filters would stack up on each edit.
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)
            _tbEditing = DirectCast(e.Control, DataGridViewTextBoxEditingControl)

            Select Case dgv.CurrentCell.ColumnIndex
                Case 0
                    AddHandler _tbEditing.KeyPress, AddressOf Numdbl_KeyPress

                Case Is >= 4
                    AddHandler _tbEditing.KeyPress, AddressOf Numint_KeyPress
            End Select
        End If
    End Sub

    '入力時
    Private Sub Ganseki_CellValidated(sender As Object, e As DataGridViewCellEventArgs)
        'DataGridViewでセルの値を検証した後に発生します。

        Select Case ganseki_dgv.CurrentCell.ColumnIndex
            ' Picks the column from CurrentCell rather than from e, formatting column 0 to two
            ' decimals and the code columns as integers.
            Case 0
                DGVAction.FormatDouble(DirectCast(sender, DataGridView), 2)

            Case Is >= 4
                DGVAction.FormatInteger(DirectCast(sender, DataGridView), 9)

        End Select

    End Sub

    '編集モードが終了した際の処理
    Private Sub Ganseki_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs)
        ' Removes the filters added in Ganseki_EditingControlShowing for the same columns. An
        ' edited name in column 2 is passed on with its row to be matched again.
        Select Case e.ColumnIndex
            Case 0
                RemoveHandler _tbEditing.KeyPress, AddressOf Numdbl_KeyPress

            Case 2
                '変更時に更新
                If ganseki_dgv.CurrentCell IsNot Nothing AndAlso String.IsNullOrEmpty(ganseki_dgv.CurrentCell.Value) = False Then '名前が入力されている場合
                    ManualInputGansekiNameToAutoSet(ganseki_dgv.CurrentCell.Value.ToString, e.RowIndex, False)
                End If

            Case Is >= 4
                RemoveHandler _tbEditing.KeyPress, AddressOf Numint_KeyPress
        End Select
    End Sub

#End Region

#Region "追加・削除処理"
    ''' <summary>
    ''' Appends one more group of four columns numbered one above the current count. With groups 1
    ''' and 2 present, it adds V3_rockface3, V3_rock3, V3_metarockface3 and V3_metarock3, headed
    ''' "岩相3" and so on.
    ''' </summary>
    Private Sub AddCodeColumn()
        'ヘッダーがすべて(岩相X・岩石X・変成岩岩相X・変成岩岩石X)の形になっていること

        Dim columnIndex As Integer = GetCodeColumnCount() + 1

        Dim headerStrs As String() = {"岩相", "岩石", "変成岩岩相", "変成岩岩石"}
        Dim propertyStrs As String() = {"V3_rockface", "V3_rock", "V3_metarockface", "V3_metarock"}

        For i As Integer = 0 To headerStrs.Length - 1
            Dim h_str As String = headerStrs(i) & columnIndex.ToString
            Dim p_str As String = propertyStrs(i) & columnIndex.ToString

            ganseki_dgv.Columns.Add(p_str, h_str)
            ganseki_dgv.Columns(p_str).Width = 100
            ganseki_dgv.Columns(p_str).SortMode = DataGridViewColumnSortMode.NotSortable
            ganseki_dgv.Columns(p_str).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            ganseki_dgv.Columns(p_str).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Next

        ' Reapplies the checkbox state so the new metamorphic columns follow the current
        ' visibility setting.
        MetaDisplayChange(DisplayMetaRock_CheckBox.Checked)
    End Sub

    ''' <summary>
    ''' Always removes the highest-numbered group of four columns, and refuses when only one group
    ''' is left.
    ''' </summary>
    Private Sub DeleteCodeColumn()
        'ヘッダーがすべて(岩相X・岩石X・変成岩岩相X・変成岩岩石X)の形になっていること

        Dim colCount As Integer = GetCodeColumnCount()

        Dim index As String = colCount.ToString

        If colCount = 1 Then
            MessageBox.Show("残り1つの場合は削除することはできません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("岩相{0}, 岩石{1}, 変成岩岩相{2}, 変成岩岩石{3}の列を削除します。よろしいですか？", index, index, index, index), "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim propertyStrs As String() = {"V3_rockface", "V3_rock", "V3_metarockface", "V3_metarock"}

        For i As Integer = 0 To propertyStrs.Length - 1
            Dim p_str As String = propertyStrs(i) & index
            ' The columns are removed by the same names that AddCodeColumn gave them.
            ganseki_dgv.Columns.Remove(p_str)

        Next

    End Sub
    ''' <summary>
    ''' Counts groups by scanning for the headers "岩相1", "岩相2", … in column order. The counter moves
    ''' on only when it meets the next expected number, so headers 岩相1 and 岩相3 give 1, and a "岩相2"
    ''' placed before "岩相1" is not counted.
    ''' </summary>
    Private Function GetCodeColumnCount() As Integer
        'ヘッダーがすべて(岩相X・岩石X・変成岩岩相X・変成岩岩石X)の形になっていること

        Dim colCount As Integer = 1

        For i As Integer = 0 To ganseki_dgv.Columns.Count - 1
            If ganseki_dgv.Columns(i).HeaderText = "岩相" & colCount.ToString Then
                colCount += 1
            End If
        Next

        Return colCount - 1
    End Function
#End Region

#Region "情報表-コード関連"

    '変成岩Visible変更
    Private Sub MetaDisplayChange(ByVal flag As Boolean)
        'ヘッダーがすべて(岩相X・岩石X・変成岩岩相X・変成岩岩石X)の形になっていること

        For i As Integer = 0 To ganseki_dgv.Columns.Count - 1
            ' IndexOf = 0 means the header starts with the prefix, which catches every numbered
            ' metamorphic column.
            If ganseki_dgv.Columns(i).HeaderText.IndexOf("変成岩岩相") = 0 OrElse _
               ganseki_dgv.Columns(i).HeaderText.IndexOf("変成岩岩石") = 0 Then
                ganseki_dgv.Columns(i).Visible = flag
            End If
        Next
    End Sub

    '追加ボタン
    Private Sub Codeadd_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Codeadd_btn.Click
        AddCodeColumn()
    End Sub

    '削除ボタン
    Private Sub Codedelete_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Codedelete_btn.Click
        DeleteCodeColumn()
    End Sub

    Private Sub DisplayMetaRock_CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisplayMetaRock_CheckBox.CheckedChanged
        Dim visible As Boolean = DisplayMetaRock_CheckBox.Checked
        MetaDisplayChange(visible)
    End Sub

    '岩石名称表示
    Private Sub Ganseki_dgv_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles ganseki_dgv.CellMouseEnter
        ' Columns 0 to 3 are not code columns, and row -1 is the header row, so neither shows a
        ' name.
        If e.ColumnIndex < 4 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        If String.IsNullOrEmpty(ganseki_dgv(e.ColumnIndex, e.RowIndex).Value) = False Then
            If String.IsNullOrEmpty(ganseki_dgv(e.ColumnIndex, e.RowIndex).Value) = False Then
                Dim cellVal As String = ganseki_dgv(e.ColumnIndex, e.RowIndex).Value.ToString

                Dim num As String = ""
                Dim name As String = ""
                Dim symbol As String = ""

                ' GetCodeData fills num, name and symbol by reference. Only num and name are used
                ' here.
                GetCodeData(cellVal, num, name, symbol)

                ' When a number comes back, it is shown in brackets after the name.
                If String.IsNullOrEmpty(num) = False Then
                    Me.Name_TextBox.Text = String.Format("{0}({1})", name, num)
                Else
                    Me.Name_TextBox.Text = name
                End If

            Else
                Me.Name_TextBox.Text = ""
            End If
        Else
            Me.Name_TextBox.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Clears the name display once the pointer leaves the grid, since CellMouseEnter only fires on
    ''' entry.
    ''' </summary>
    Private Sub Ganseki_dgv_MouseLeave(sender As Object, e As EventArgs) Handles ganseki_dgv.MouseLeave
        Me.Name_TextBox.Text = ""
    End Sub

#End Region

#Region "コーン貫入試験前段階 クラシック"
    '大テーマ1 (classic)

    '列選択時
    Private Sub GansekiClassic_CellEnter(sender As Object, e As DataGridViewCellEventArgs)
        ' In the classic layout, columns 1 and 4 are name columns that take hiragana. Column 0
        ' turns the IME off and starts editing on a keystroke.
        Select Case e.ColumnIndex
            Case 0
                DirectCast(sender, DataGridView).ImeMode = ImeMode.Disable
                DirectCast(sender, DataGridView).EditMode = DataGridViewEditMode.EditOnKeystroke

            Case 1, 4
                DirectCast(sender, DataGridView).ImeMode = ImeMode.Hiragana

            Case Else
                DirectCast(sender, DataGridView).ImeMode = ImeMode.Disable
        End Select
    End Sub

    '編集コントロールが表示された際の処理
    Private Sub GansekiClassic_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs)
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)
            _tbEditing = DirectCast(e.Control, DataGridViewTextBoxEditingControl)

            ' In the classic layout, column 0 gets the decimal filter and columns 3 and 6 the
            ' integer filter. GansekiClassic_CellEndEdit removes them again.
            Select Case dgv.CurrentCell.ColumnIndex
                Case 0
                    AddHandler _tbEditing.KeyPress, AddressOf Numdbl_KeyPress
                Case 3, 6
                    AddHandler _tbEditing.KeyPress, AddressOf Numint_KeyPress
            End Select
        End If
    End Sub

    '入力時
    Private Sub GansekiClassic_CellValidated(sender As Object, e As DataGridViewCellEventArgs)
        'DataGridViewでセルの値を検証した後に発生します。

        Select Case DirectCast(sender, DataGridView).CurrentCell.ColumnIndex
            Case 0
                DGVAction.FormatDouble(DirectCast(sender, DataGridView), 2)
            Case 3, 6
                DGVAction.FormatInteger(DirectCast(sender, DataGridView), 9)
        End Select

    End Sub

    '編集モードが終了した際の処理
    Private Sub GansekiClassic_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs)
        Select Case e.ColumnIndex
            Case 0
                RemoveHandler _tbEditing.KeyPress, AddressOf Numdbl_KeyPress
            Case 1, 4
                Dim dgv As DataGridView = DirectCast(sender, DataGridView)

                '変更時に更新
                If String.IsNullOrEmpty(dgv.CurrentCell.Value) = False Then '名前が入力されている場合
                    ' The column index is passed on as well, since the classic grid has two name
                    ' columns.
                    ManualInputGansekiNameToAutoSet_Classic(dgv.CurrentCell.Value, e.ColumnIndex, e.RowIndex)
                End If

            Case 3, 6
                RemoveHandler _tbEditing.KeyPress, AddressOf Numint_KeyPress
        End Select
    End Sub
#End Region

    'タブ切り替え時
    Private Sub Ver3_TabControl_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles Ver3_TabControl.Selecting
        ' Selecting fires before the switch, so setting Cancel keeps the current tab. Before
        ' showing classic, ClassicDisplayHantei must return 1; any other value blocks the switch.
        ' Each direction calls the re-get routine for the tab being left before drawing the other
        ' layout.
        If e.TabPage.Name = "Classic_TP" Then
            NormalData_ReGet()

            If ClassicDisplayHantei() <> 1 Then
                MessageBox.Show("クラシックモードでは開くことができないデータが含まれています。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.Cancel = True
                Exit Sub
            End If

            Ver300ClassicDisplay()
        Else
            ClassicData_ReGet()
            Ver300NormalDisplay()
        End If
    End Sub

#Region "コード入力処理(手入力 2)"
    ''' <summary>
    ''' Writes a picked name, symbol and code into the grid of the selected tab at its current cell.
    ''' In the normal grid, the name column and the code columns are handled differently.
    ''' </summary>
    Private Sub InputCommon(ByVal name As String, ByVal symbol As String, ByVal code As String, ByVal kind As String)
        Dim col As Integer = 0
        Dim row As Integer = 0

        'v3の選択中かを表すのが、Normal_TPタブ選択中の場合
        If Ver3_TabControl.SelectedTab.Name = "Normal_TP" Then
            '選択チェック
            Try
                ' Reading CurrentCell throws when no cell is current; the Catch turns that case
                ' into a silent exit.
                col = ganseki_dgv.CurrentCell.ColumnIndex
                row = ganseki_dgv.CurrentCell.RowIndex

            Catch ex As Exception
                Exit Sub
            End Try

            ' Holding Ctrl in the name column appends instead of replacing, depending on the row's
            ' column 1 value. With "2", current "A" and pick "B" become "A・B互層", but only while no
            ' alternation separator is present yet. With "3", the result is "A・B". In every other
            ' case the name is replaced.
            If col = 2 Then '岩石・土名を入力する欄の場合

                '連続入力できるか
                Dim combiType As String = ""
                If String.IsNullOrEmpty(ganseki_dgv(1, row).Value) = False Then
                    combiType = ganseki_dgv(1, row).Value
                End If

                If My.Computer.Keyboard.CtrlKeyDown = True Then
                    If String.IsNullOrEmpty(ganseki_dgv(col, row).Value) = False Then
                        If combiType = "2" OrElse combiType = "3" Then
                            Dim current_input As String = ganseki_dgv(col, row).Value

                            Dim new_input As String = ""
                            If combiType = CType(2, Double) Then
                                Dim splitNameList As String() = current_input.Split(_alternationSeparators, StringSplitOptions.None)

                                ' A split length of 1 means no separator was found. Text that is
                                ' already combined falls through to a plain replace.
                                If splitNameList.Length = 1 Then
                                    '互層繋ぎ
                                    new_input = String.Format("{0}・{1}互層", current_input, name)

                                    ganseki_dgv.CurrentCell.Value = new_input
                                    ManualInputGansekiNameToAutoSet(new_input, row, True)
                                    Exit Sub

                                End If
                            Else '3
                                '単純に連続入力

                                new_input = String.Format("{0}・{1}", current_input, name)

                                ganseki_dgv.CurrentCell.Value = new_input
                                ManualInputGansekiNameToAutoSet(new_input, row, True)
                                Exit Sub
                            End If
                        End If

                    End If
                End If

                InputGansekiNameToAutoSet(name, col, row)

            ElseIf col >= 4 Then '岩相or岩石or変成岩岩相or変成岩岩石列(kind)

                ' A code column takes the code only when its header starts with kind. For kind
                ' "岩石", "岩石2" qualifies, but "変成岩岩石2" does not, because there the index is 3.
                If ganseki_dgv.Columns(col).HeaderText.IndexOf(kind) = 0 Then
                    ganseki_dgv.CurrentCell.Value = code
                End If

            End If
        Else
            '選択チェック
            Try
                col = ganseki_classic_dgv.CurrentCell.ColumnIndex
                row = ganseki_classic_dgv.CurrentCell.RowIndex

            Catch ex As Exception
                Exit Sub
            End Try

            ' In the classic grid, name, symbol and code go into the chosen column and the next
            ' two, and only when the header starts with "岩石・土名".
            If ganseki_classic_dgv.Columns(col).HeaderText.IndexOf("岩石・土名") = 0 Then
                ganseki_classic_dgv(col, row).Value = name
                ganseki_classic_dgv(col + 1, row).Value = symbol
                ganseki_classic_dgv(col + 2, row).Value = code
            End If
        End If
    End Sub

    Private Sub InputCode_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputCode_Button.Click
        If Select_Name_TextBox.Text <> "" Then
            ' Always passes the kind "岩石", so in the normal grid the button can fill only columns
            ' headed "岩石…".
            InputCommon(Select_Name_TextBox.Text(), Select_Symbol_TextBox.Text(), Select_Code_TextBox.Text(), "岩石")
        End If
    End Sub

#End Region

#Region "コード入力処理(自動入力)"

    ''' <summary>
    ''' Fills the row from name column ci: name at ci, symbol at ci + 1, every later column cleared,
    ''' then the code placed by kind. With ci = 2: 岩相 → 4, 岩石 → 5, 変成岩岩相 → 6, 変成岩岩石 → 7. An
    ''' unmatched name is kept as typed, with no symbol or codes.
    ''' </summary>
    Private Sub InputGansekiNameToAutoSet(ByVal name As String, ByVal ci As Integer, ByVal ri As Integer)
        Dim index As Integer = _v3Codes.FindIndex(Function(item) item.Name = name)

        If index = -1 Then
            '該当コードなし
            ganseki_dgv(ci, ri).Value = name
            ganseki_dgv(ci + 1, ri).Value = ""

            For i As Integer = ci + 2 To ganseki_dgv.Columns.Count - 1
                ganseki_dgv(i, ri).Value = ""
            Next

        Else
            '該当コードあり
            ganseki_dgv(ci, ri).Value = _v3Codes(index).Name
            ganseki_dgv(ci + 1, ri).Value = _v3Codes(index).Symbol

            ' Clearing runs to the last column, so after a pick only the first group can hold a
            ' code.
            For i As Integer = ci + 2 To ganseki_dgv.Columns.Count - 1
                ganseki_dgv(i, ri).Value = ""
            Next

            '記号種別
            Dim kindIndex As Integer = 2

            If _v3Codes(index).Kind = "岩相" Then
                kindIndex = ci + 2
            ElseIf _v3Codes(index).Kind = "岩石" Then
                kindIndex = ci + 3
            ElseIf _v3Codes(index).Kind = "変成岩岩相" Then
                kindIndex = ci + 4
            ElseIf _v3Codes(index).Kind = "変成岩岩石" Then
                kindIndex = ci + 5
            End If

            ' For any other kind, kindIndex stays 2, so the code is written into column 2.
            ganseki_dgv(kindIndex, ri).Value = _v3Codes(index).Code

        End If
    End Sub

    '一番最初の入力時の自動設定
    Private Sub InputCode_DGV_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Strips the clicked cell's suffix, looks up the plain name, and passes the entry's own
        ' kind. A code column therefore accepts it only if its header starts with that kind. Names
        ' that are not found do nothing.
        Dim name As String
        Dim dgv As DataGridView
        dgv = DirectCast(sender, DataGridView)

        If dgv.CurrentCell IsNot Nothing Then
            If String.IsNullOrEmpty(dgv.CurrentCell.Value) = False Then
                name = dgv.CurrentCell.Value

                '括弧を取り除く
                name = GetNameOnly(name)

                Dim index As Integer = _v3Codes.FindIndex(Function(item) item.Name = name)
                If index <> -1 Then
                    InputCommon(_v3Codes(index).Name, _v3Codes(index).Symbol, _v3Codes(index).Code, _v3Codes(index).Kind)
                End If
            End If
        End If
    End Sub

#End Region

End Class
End Namespace

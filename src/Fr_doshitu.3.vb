' Loads the code lists shown in the pick-up grids and manages row editing in the depth-based entry
' grids of this form. On load, the DTD version decides which tab pages stay and which CSV files
' under the executable's code\doshitu folder fill the code grids; version 3.00 codes also go into
' _v3Codes. RegisterDgvEvents attaches one shared set of handlers to every grid. A right-click on
' a row header or a depth column header records the grid in _selectedDgv and shows a popup menu.
' The menu handlers then act on that grid, and the "all tabs" items also act on the color, memo,
' outline and relative grids.
Imports System.IO
Imports System.Reflection

Namespace DailyReport
Partial Public Class Fr_doshitu
    Inherits System.Windows.Forms.Form

#Region "Private"
    ''' <summary>
    ''' Wires shared handlers to many grids at once. Only color, memo, outline and relative get the
    ''' depth column header menu. Every code pick-up grid goes to the same cell-click handler.
    ''' </summary>
    Private Sub RegisterDgvEvents()
        AddHandler doshitu_dgv.RowsAdded, AddressOf DGVAction.DataGridView_RowsAdded
        AddHandler doshitu_dgv.RowsRemoved, AddressOf DGVAction.DataGridView_RowsRemoved
        AddHandler doshitu_dgv.RowHeaderMouseClick, AddressOf DataGridView_RowHeaderMouseClick

        AddHandler ganseki_dgv.CellEnter, AddressOf Ganseki_CellEnter
        AddHandler ganseki_dgv.EditingControlShowing, AddressOf Ganseki_EditingControlShowing
        AddHandler ganseki_dgv.CellValidated, AddressOf Ganseki_CellValidated
        AddHandler ganseki_dgv.CellEndEdit, AddressOf Ganseki_CellEndEdit
        AddHandler ganseki_dgv.RowsAdded, AddressOf DGVAction.DataGridView_RowsAdded
        AddHandler ganseki_dgv.RowsRemoved, AddressOf DGVAction.DataGridView_RowsRemoved
        AddHandler ganseki_dgv.RowHeaderMouseClick, AddressOf DataGridView_RowHeaderMouseClick

        AddHandler v3_taiseki_rock_dgv.CellClick, AddressOf InputCode_DGV_CellClick
        AddHandler v3_taiseki_rockface_dgv.CellClick, AddressOf InputCode_DGV_CellClick
        AddHandler igneous_rockface_dgv.CellClick, AddressOf InputCode_DGV_CellClick
        AddHandler igneous_rock_dgv.CellClick, AddressOf InputCode_DGV_CellClick
        AddHandler metamorphic_rockface_dgv.CellClick, AddressOf InputCode_DGV_CellClick
        AddHandler metamorphic_rock_dgv.CellClick, AddressOf InputCode_DGV_CellClick
        AddHandler another_rockface_dgv.CellClick, AddressOf InputCode_DGV_CellClick
        AddHandler another_rock_dgv.CellClick, AddressOf InputCode_DGV_CellClick
        AddHandler UserCode_RockFace_DGV.CellClick, AddressOf InputCode_DGV_CellClick
        AddHandler UserCode_Rock_DGV.CellClick, AddressOf InputCode_DGV_CellClick

        AddHandler ganseki_classic_dgv.CellEnter, AddressOf GansekiClassic_CellEnter
        AddHandler ganseki_classic_dgv.EditingControlShowing, AddressOf GansekiClassic_EditingControlShowing
        AddHandler ganseki_classic_dgv.CellValidated, AddressOf GansekiClassic_CellValidated
        AddHandler ganseki_classic_dgv.CellEndEdit, AddressOf GansekiClassic_CellEndEdit
        AddHandler ganseki_classic_dgv.RowsAdded, AddressOf DGVAction.DataGridView_RowsAdded
        AddHandler ganseki_classic_dgv.RowsRemoved, AddressOf DGVAction.DataGridView_RowsRemoved
        AddHandler ganseki_classic_dgv.RowHeaderMouseClick, AddressOf DataGridView_RowHeaderMouseClick

        AddHandler color_dgv.RowsAdded, AddressOf DGVAction.DataGridView_RowsAdded
        AddHandler color_dgv.RowsRemoved, AddressOf DGVAction.DataGridView_RowsRemoved
        AddHandler color_dgv.RowHeaderMouseClick, AddressOf DataGridView_RowHeaderMouseClick
        AddHandler color_dgv.ColumnHeaderMouseClick, AddressOf Depth_ColumnHeaderMouseClick

        AddHandler memo_dgv.RowsAdded, AddressOf DGVAction.DataGridView_RowsAdded
        AddHandler memo_dgv.RowsRemoved, AddressOf DGVAction.DataGridView_RowsRemoved
        AddHandler memo_dgv.RowHeaderMouseClick, AddressOf DataGridView_RowHeaderMouseClick
        AddHandler memo_dgv.ColumnHeaderMouseClick, AddressOf Depth_ColumnHeaderMouseClick

        AddHandler outline_dgv.RowsAdded, AddressOf DGVAction.DataGridView_RowsAdded
        AddHandler outline_dgv.RowsRemoved, AddressOf DGVAction.DataGridView_RowsRemoved
        AddHandler outline_dgv.RowHeaderMouseClick, AddressOf DataGridView_RowHeaderMouseClick
        AddHandler outline_dgv.ColumnHeaderMouseClick, AddressOf Depth_ColumnHeaderMouseClick

        AddHandler relative_dgv.RowsAdded, AddressOf DGVAction.DataGridView_RowsAdded
        AddHandler relative_dgv.RowsRemoved, AddressOf DGVAction.DataGridView_RowsRemoved
        AddHandler relative_dgv.RowHeaderMouseClick, AddressOf DataGridView_RowHeaderMouseClick
        AddHandler relative_dgv.ColumnHeaderMouseClick, AddressOf Depth_ColumnHeaderMouseClick
    End Sub

    ''' <summary>
    ''' マウスメニューの「空行を挿入」をクリックしたときの動作
    ''' </summary>
    Private Sub InsertRowEvent(sender As Object, e As EventArgs)
        ' Nothing happens unless rows are selected through the row header. For example, with rows
        ' 3, 4 and 5 selected, the lowest index is 3, so three blank rows go in at index 3 and the
        ' selected rows move down to 6 to 8.
        If (_selectedDgv.SelectedRows.Count > 0) Then
            Dim ix = _selectedDgv.SelectedRows.Cast(Of DataGridViewRow).Min(Function(x) x.Index)
            _selectedDgv.Rows.Insert(ix, _selectedDgv.SelectedRows.Count)
        End If
    End Sub

    ''' <summary>
    ''' マウスメニューの「空行を削除」をクリックしたときの動作
    ''' </summary>
    Private Sub DeleteRowEvent(sender As Object, e As EventArgs)
        ' An InvalidOperationException raised while removing rows is swallowed, so the menu action
        ' ends quietly and leaves any rows not yet removed in place.
        Try
            If _selectedDgv.SelectedRows.Count > 0 Then
                For Each row As DataGridViewRow In _selectedDgv.SelectedRows
                    _selectedDgv.Rows.RemoveAt(row.Index)
                Next
            End If
        Catch ex As InvalidOperationException
        End Try
    End Sub

    ''' <summary>
    ''' マウスメニューの「空行を挿入(全てのタブ)」をクリックしたときの動作
    ''' </summary>
    Private Sub InsertRowAllListEvent(sender As Object, e As EventArgs)
        ' The all-tabs action applies only to the three main depth grids. A call from any other
        ' grid returns without changes.
        If _selectedDgv.Name <> "doshitu_dgv" AndAlso _selectedDgv.Name <> "ganseki_dgv" AndAlso _selectedDgv.Name <> "ganseki_classic_dgv" Then
            Return
        End If
        If _selectedDgv.SelectedRows.Count > 0 Then
            ' Counting down through the selected rows keeps positions still to be visited from
            ' shifting. For each row, the index is read again for every grid.
            For i = _selectedDgv.SelectedRows.Count - 1 To 0 Step -1
                ' A companion grid gets a blank row only if it already has a row at that index.
                ' Shorter grids are left alone, so they do not pick up rows beyond their end.
                If color_dgv.RowCount > _selectedDgv.SelectedRows(i).Index Then
                    color_dgv.Rows.Insert(_selectedDgv.SelectedRows(i).Index)
                End If
                If memo_dgv.RowCount > _selectedDgv.SelectedRows(i).Index Then
                    memo_dgv.Rows.Insert(_selectedDgv.SelectedRows(i).Index)
                End If
                If outline_dgv.RowCount > _selectedDgv.SelectedRows(i).Index Then
                    outline_dgv.Rows.Insert(_selectedDgv.SelectedRows(i).Index)
                End If
                If relative_dgv.RowCount > _selectedDgv.SelectedRows(i).Index Then
                    relative_dgv.Rows.Insert(_selectedDgv.SelectedRows(i).Index)
                End If
                ' The main grid is changed last. Inserting here first would push the selected row
                ' down and change the index that the companion grids use.
                _selectedDgv.Rows.Insert(_selectedDgv.SelectedRows(i).Index)
            Next
        End If
    End Sub

    ''' <summary>
    ''' マウスメニューの「空行を削除(全てのタブ)」をクリックしたときの動作
    ''' </summary>
    Private Sub DeleteRowAllListEvent(sender As Object, e As EventArgs)
        ' The same restriction to the three main depth grids applies as for the all-tabs insert.
        If _selectedDgv.Name <> "doshitu_dgv" AndAlso _selectedDgv.Name <> "ganseki_dgv" AndAlso _selectedDgv.Name <> "ganseki_classic_dgv" Then
            Return
        End If
        ' The second test keeps at least one row in the main grid. If every row is selected,
        ' nothing is deleted from any grid.
        If _selectedDgv.SelectedRows.Count > 0 AndAlso _selectedDgv.RowCount > _selectedDgv.SelectedRows.Count Then
            For i = _selectedDgv.SelectedRows.Count - 1 To 0 Step -1
                ' Each companion grid is trimmed only while its row count is above the number of
                ' selected rows. The row at the selected row's index is removed before the main
                ' grid loses that row.
                If color_dgv.RowCount > _selectedDgv.SelectedRows.Count Then
                    color_dgv.Rows.RemoveAt(_selectedDgv.SelectedRows(i).Index)
                End If
                If memo_dgv.RowCount > _selectedDgv.SelectedRows.Count Then
                    memo_dgv.Rows.RemoveAt(_selectedDgv.SelectedRows(i).Index)
                End If
                If outline_dgv.RowCount > _selectedDgv.SelectedRows.Count Then
                    outline_dgv.Rows.RemoveAt(_selectedDgv.SelectedRows(i).Index)
                End If
                If relative_dgv.RowCount > _selectedDgv.SelectedRows.Count Then
                    relative_dgv.Rows.RemoveAt(_selectedDgv.SelectedRows(i).Index)
                End If
                If _selectedDgv.RowCount > _selectedDgv.SelectedRows.Count Then
                    ' The main grid's removal comes last because it takes the row out of the
                    ' selection. Reading its index after that would point at a different row.
                    _selectedDgv.Rows.RemoveAt(_selectedDgv.SelectedRows(i).Index)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shared by the main grids and the depth grids. Only a right-click on a row header opens the
    ''' insert and delete menu.
    ''' </summary>
    Private Sub DataGridView_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
        If e.Button <> MouseButtons.Right Then
            Return
        End If
        ShowPopup(DirectCast(sender, DataGridView))
    End Sub

    ''' <summary>
    ''' Builds the row menu for the grid that was clicked. The grid is stored so that the menu
    ''' handlers act on it afterwards.
    ''' </summary>
    Private Sub ShowPopup(dgv As DataGridView)
        ' The two all-tabs items are removed first, so repeated right-clicks never add them twice.
        ' Removing them also means a grid that fails the test below shows no stale items.
        _popInsertDelete.Items.Remove(_menuAddRowAllTable)
        _popInsertDelete.Items.Remove(_menuDeleteRowAllTable)

        ' The all-tabs items appear only when the click came from a main grid and every companion
        ' grid has the same depths as the main depths. Memo's depth is compared in its column 1
        ' and the other grids in column 0.
        If (dgv.Name = "doshitu_dgv" OrElse dgv.Name = "ganseki_dgv" OrElse dgv.Name = "ganseki_classic_dgv") AndAlso HasSameLowerDepth(color_dgv, 0) AndAlso HasSameLowerDepth(memo_dgv, 1) AndAlso HasSameLowerDepth(outline_dgv, 0) AndAlso HasSameLowerDepth(relative_dgv, 0) Then
            _popInsertDelete.Items.Add(_menuAddRowAllTable)
            _popInsertDelete.Items.Add(_menuDeleteRowAllTable)
        End If

        _popInsertDelete.Show(Control.MousePosition)

        _selectedDgv = dgv
    End Sub

    Private Sub Depth_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
        If e.Button <> MouseButtons.Right Then
            Return
        End If
        Dim dgv = DirectCast(sender, DataGridView)
        ' AndAlso binds tighter than OrElse, so the menu opens for column 0 of any of these grids,
        ' or for columns 0 and 1 of the memo grid.
        If Not (dgv Is memo_dgv AndAlso e.ColumnIndex < 2 OrElse e.ColumnIndex = 0) Then
            Return
        End If

        _popDepth.Show(Control.MousePosition)

        _selectedDgv = dgv
    End Sub

    ''' <summary>
    ''' Fills the depth column of the grid picked from the column header menu with the depths from
    ''' the main entry. It then calls CopyDoshituName on that grid.
    ''' </summary>
    Private Sub CopyDepthEvent(sender As Object, e As EventArgs)
        ' The memo grid holds a depth range, with the upper depth in column 0 and the lower in
        ' column 1. Both are cleared on every row before the new values go in.
        If _selectedDgv Is memo_dgv Then
            For i = 0 To _selectedDgv.RowCount - 1
                _selectedDgv.Item(0, i).Value = ""
                _selectedDgv.Item(1, i).Value = ""
            Next

            If FrmEdit.CXml.DTD = DTDVesion.VER210 Then
                ' The memo grid is grown to the source's row count when it is shorter, and it is
                ' never shrunk. Extra rows keep their cleared values.
                If memo_dgv.RowCount < doshitu_dgv.RowCount Then
                    memo_dgv.RowCount = doshitu_dgv.RowCount
                End If
                For i = 0 To doshitu_dgv.RowCount - 1
                    If Not String.IsNullOrEmpty(doshitu_dgv.Item(0, i).Value) Then
                        ' The upper depth is the lower depth of the row above, or 0 on the first
                        ' row. For example, depths 1.5 and 3.0 give the memo rows (0, 1.5) and
                        ' (1.5, 3.0). Rows with an empty depth are skipped, but a row that follows
                        ' one still takes that empty value as its upper depth.
                        memo_dgv.Item(0, i).Value = If(i = 0, 0, doshitu_dgv.Item(0, i - 1).Value)
                        memo_dgv.Item(1, i).Value = doshitu_dgv.Item(0, i).Value
                    End If
                Next
            ElseIf FrmEdit.CXml.DTD = DTDVesion.VER300 Then
                ' Version 3.00 takes depths from _v3Gansekis rather than from a grid. No entry is
                ' skipped, so a range is written for every item.
                If memo_dgv.RowCount < _v3Gansekis.Count Then
                    memo_dgv.RowCount = _v3Gansekis.Count
                End If
                For i = 0 To _v3Gansekis.Count - 1
                    memo_dgv.Item(0, i).Value = If(i = 0, 0, _v3Gansekis(i - 1).Depth)
                    memo_dgv.Item(1, i).Value = _v3Gansekis(i).Depth
                Next
            End If

            CopyDoshituName(_selectedDgv)

            ' Returns here so that the single-column copy below does not overwrite the memo grid's
            ' two columns.
            Return
        End If

        ' Every other depth grid keeps one depth per row in column 0. That column is cleared over
        ' all existing rows, so rows beyond the source keep an empty depth.
        For i = 0 To _selectedDgv.RowCount - 1
            _selectedDgv.Item(0, i).Value = ""
        Next
        If FrmEdit.CXml.DTD = DTDVesion.VER210 Then
            If _selectedDgv.RowCount < doshitu_dgv.RowCount Then
                _selectedDgv.RowCount = doshitu_dgv.RowCount
            End If
            For i = 0 To doshitu_dgv.RowCount - 1
                _selectedDgv.Item(0, i).Value = doshitu_dgv.Item(0, i).Value
            Next
        ElseIf FrmEdit.CXml.DTD = DTDVesion.VER300 Then
            If _selectedDgv.RowCount < _v3Gansekis.Count Then
                _selectedDgv.RowCount = _v3Gansekis.Count
            End If
            For i = 0 To _v3Gansekis.Count - 1
                _selectedDgv.Item(0, i).Value = _v3Gansekis(i).Depth
            Next
        End If

        CopyDoshituName(_selectedDgv)
    End Sub

    ''' <summary>
    ''' Checks whether dgv has at least as many rows as the current main grid and whether its
    ''' targetColumnIndex column equals the main grid's column 0 row by row. Extra rows in dgv are
    ''' ignored. An empty main grid yields True, and so does a DTD other than 2.10 or 3.00.
    ''' </summary>
    Private Function HasSameLowerDepth(dgv As DataGridView, targetColumnIndex As Integer) As Boolean
        If FrmEdit.CXml.DTD = DTDVesion.VER210 Then
            If dgv.RowCount < doshitu_dgv.RowCount Then
                Return False
            End If
            For i = 0 To doshitu_dgv.RowCount - 1
                If dgv.Item(targetColumnIndex, i).Value <> doshitu_dgv.Item(0, i).Value Then
                    Return False
                End If
            Next
        ElseIf FrmEdit.CXml.DTD = DTDVesion.VER300 Then
            ' For version 3.00, the comparison is made against whichever of the two version 3
            ' grids sits on the selected tab.
            Dim targetDgv = If(Ver3_TabControl.SelectedTab Is Classic_TP, ganseki_classic_dgv, ganseki_dgv)
            If dgv.RowCount < targetDgv.RowCount Then
                Return False
            End If
            For i = 0 To targetDgv.RowCount - 1
                If dgv.Item(targetColumnIndex, i).Value <> targetDgv.Item(0, i).Value Then
                    Return False
                End If
            Next
        End If
        Return True
    End Function

#End Region

#Region "Load"
    ''' <summary>
    ''' Fills a code grid from a CSV file beside the executable and collects each line's fields into
    ''' the names, marks and codes lists. Each line must have at least three comma-separated fields.
    ''' The grid shows them as "code name (mark)".
    ''' </summary>
    Private Sub ReadAndSetDoshituGanshuCode(dgv As DataGridView, fileName As String, wrappedRowsCount As Integer, names As List(Of String), marks As List(Of String), codes As List(Of String))
        Dim filePath = Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), "code\doshitu", fileName)
        Using rs = New StreamReader(filePath, _encShiftJis)
            Dim rowIndex = 0
            Dim columnIndex = 0
            Dim k = 1
            Do While rs.EndOfStream = False
                ' Entries fill a column top to bottom and move to the next column after
                ' wrappedRowsCount rows. For example, with 11 rows the 12th entry goes to column
                ' 1, row 0.
                If rowIndex = wrappedRowsCount Then
                    rowIndex = 0
                    columnIndex += 1
                End If

                Const maxColumnCount = 4
                Dim value = rs.ReadLine.Split(New Char() {","c})
                Dim ki As Integer
                ' A line with a fourth numeric field whose value differs from the current group
                ' number k starts a new group. Writing then restarts at the top-left of the next
                ' grid picked for k, and wrappedRowsCount changes with it.
                If value.Length = maxColumnCount AndAlso Integer.TryParse(value(maxColumnCount - 1), ki) AndAlso Integer.Parse(value(maxColumnCount - 1)) <> k Then
                    k += 1
                    rowIndex = 0
                    columnIndex = 0
                    Select Case k
                        Case 2
                            dgv = taiseki_dgv
                            wrappedRowsCount = 9
                        Case 3
                            ' Group 3 keeps the nine-row wrap set for group 2.
                            dgv = kasei_dgv
                        Case 4
                            dgv = lava_dgv
                            wrappedRowsCount = 5
                        Case 5
                            dgv = hensei_dgv
                            wrappedRowsCount = 3
                        Case 6
                            dgv = vein_dgv
                            wrappedRowsCount = 3
                    End Select
                End If

                ' Rows are added only while the first column is being filled. Later columns reuse
                ' those rows, so a column longer than the first would run past the grid.
                If columnIndex = 0 AndAlso rowIndex >= dgv.RowCount Then
                    dgv.Rows.Add()
                End If
                dgv.Item(columnIndex, rowIndex).Value = $"{value(2)} {value(0)} ({value(1)})"
                names.Add(value(0))
                marks.Add(value(1))
                codes.Add(value(2))
                rowIndex += 1
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' Loads a plain list into a grid. It returns quietly when the file is absent.
    ''' </summary>
    Private Sub ReadAndSetOtherCode(dgv As DataGridView, filePath As String)
        If Not File.Exists(filePath) Then
            Return
        End If

        Using rs = New StreamReader(filePath, _encShiftJis)
            Dim rowIndex = 0
            Do While rs.EndOfStream = False
                Dim value = rs.ReadLine.Split(New Char() {","c})
                ' Comparing against RowCount - 1 adds a row before writing whenever the next index
                ' would reach the grid's last row, so that row is never filled.
                If rowIndex >= dgv.RowCount - 1 Then
                    dgv.Rows.Add()
                End If
                ' A three-field line fills three columns and a one-field line fills only the
                ' first. Any other line leaves its row empty, but it still uses up a row.
                If value.Length = 3 Then
                    dgv.Item(0, rowIndex).Value = value(0)
                    dgv.Item(1, rowIndex).Value = value(1)
                    dgv.Item(2, rowIndex).Value = value(2)
                ElseIf value.Length = 1 Then
                    dgv.Item(0, rowIndex).Value = value(0)
                End If
                rowIndex += 1
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' Fills a version 3.00 code grid in columns of maxRow entries. Each cell shows the first
    ''' field, followed by the second in parentheses when it is not empty.
    ''' </summary>
    Private Sub ReadAndSetDoshituVer300(dgv As DataGridView, fileName As String, maxRow As Integer)
        Dim filePath = Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), "code\doshitu\ver300", fileName)
        Using rs = New StreamReader(filePath, _encShiftJis)
            Dim rowIndex As Integer = 0
            Dim colIndex = 0
            Dim i = 0
            Do While rs.EndOfStream = False
                Dim values = rs.ReadLine.Split(","c)
                ' Lines with fewer than two fields are skipped and do not use up a cell position.
                If values.Length < 2 Then
                    Continue Do
                End If

                ' The running count i gives the position. For example, with maxRow 18, the 21st
                ' entry (i = 20) lands in row 2 of column 1.
                rowIndex = i Mod maxRow
                colIndex = i \ maxRow
                ' Rows are added only for column 0, and the last grid row is kept unfilled, as in
                ' ReadAndSetOtherCode.
                If colIndex = 0 AndAlso rowIndex >= dgv.RowCount - 1 Then
                    dgv.Rows.Add()
                End If

                dgv(colIndex, rowIndex).Value = values(0)
                If Not String.IsNullOrEmpty(values(1)) Then
                    dgv(colIndex, rowIndex).Value &= $" ({values(1)})"
                End If

                i += 1
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' Works like ReadAndSetDoshituVer300, but each line needs three fields. Every shown entry is
    ''' also recorded in _v3Codes under the given kind and marked as not changeable.
    ''' </summary>
    Private Sub ReadAndSetOthersVer300(dgv As DataGridView, fileName As String, maxRow As Integer, kind As String)
        Dim filePath = Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), "code\doshitu\ver300", fileName)
        Using rs = New StreamReader(filePath, _encShiftJis)
            Dim rowIndex As Integer = 0
            Dim colIndex = 0
            Dim i = 0
            Do While rs.EndOfStream = False
                Dim values = rs.ReadLine.Split(","c)
                If values.Length < 3 Then
                    Continue Do
                End If

                rowIndex = i Mod maxRow
                colIndex = i \ maxRow
                If colIndex = 0 AndAlso rowIndex >= dgv.RowCount - 1 Then
                    dgv.Rows.Add()
                End If

                dgv(colIndex, rowIndex).Value = values(0)
                If Not String.IsNullOrEmpty(values(1)) Then
                    dgv(colIndex, rowIndex).Value &= $" ({values(1)})"
                End If
                _v3Codes.Add(New SOILCODE(values(0), values(1), values(2), kind, False))

                i += 1
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' Adds codes to _v3Codes without showing them in any grid. A missing file is ignored.
    ''' </summary>
    Private Sub ReadVer300Data(filePath As String, kind As String, canChange As Boolean)
        If Not File.Exists(filePath) Then
            Return
        End If

        Using rs = New StreamReader(filePath, _encShiftJis)
            Do While rs.EndOfStream = False
                Dim value = rs.ReadLine.Split(New Char() {","c})
                ' Only lines with at least three fields and a non-empty first field become codes.
                ' Other lines are dropped.
                If value.Length >= 3 AndAlso Not String.IsNullOrEmpty(value(0)) Then
                    _v3Codes.Add(New SOILCODE(value(0), value(1), value(2), kind, canChange))
                End If
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' The relative tab is always removed. Any DTD other than 2.10 takes the version 3.00 setup,
    ''' and the common setup runs last in both cases.
    ''' </summary>
    Private Sub Fr_doshitu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TabControl1.TabPages.Remove(relative_tp)

        If FrmEdit.CXml.DTD = DTDVesion.VER210 Then
            InitializeVer210()
        Else
            InitializeVer300()
        End If

        InitializeCommoms()
    End Sub

    ''' <summary>
    ''' Keeps only the version 2.10 entry tab and fills the four version 2.10 code grids. A file's
    ''' group numbers can redirect its later entries into the other code grids.
    ''' </summary>
    Private Sub InitializeVer210()
        TabControl1.TabPages.Remove(ganseki_tp)

        _trueCellStyle.BackColor = Color.White
        _falseCellStyle.BackColor = Color.Orange

        ReadAndSetDoshituGanshuCode(dcode1_dgv, "doshitu1.csv", 11, _dcode1Names, _dcode1Marks, _dcode1Codes)
        ReadAndSetDoshituGanshuCode(dcode2_dgv, "doshitu2.csv", 10, _dcode2Names, _dcode2Marks, _dcode2Codes)
        ReadAndSetDoshituGanshuCode(dcode3_dgv, "doshitu3.csv", 15, _dcode3Names, _dcode3Marks, _dcode3Codes)
        ReadAndSetDoshituGanshuCode(mikoketu_dgv, "ganshu.csv", 8, _ganshuNames, _ganshuMarks, _ganshuCodes)

        ' After loading, selection is cleared in the second and third code grids and their
        ' top-left cell is blanked. The first entry of those files stays in the name, mark and
        ' code lists but is not shown.
        dcode2_dgv.ClearSelection()
        dcode3_dgv.ClearSelection()
        dcode2_dgv.Item(0, 0).Value = Nothing
        dcode3_dgv.Item(0, 0).Value = Nothing

        doshitu_dgv.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        ' The main grid starts with 20 rows.
        doshitu_dgv.RowCount = 20
        c_dname.HeaderText = "土質・岩種区分名"
        m_dname.HeaderText = "土質・岩種区分名"
        r_dname.HeaderText = "土質・岩種区分名"
        Me.Text = "土質岩種区分・観察記事"
    End Sub

    ''' <summary>
    ''' Keeps only the version 3.00 entry tab and fills its code grids. Built-in code files come
    ''' from the executable's folder and user-defined files from the settings folder.
    ''' </summary>
    Private Sub InitializeVer300()
        Dim ver300Dir = "code\doshitu\ver300"
        TabControl1.TabPages.Remove(doshitu_tp)

        ReadAndSetDoshituVer300(v3_subcode_dgv, "input_sub_ver300.csv", 18)
        ReadAndSetDoshituVer300(v3_subcode2_dgv, "input_sub2_ver300.csv", 18)
        ReadAndSetDoshituVer300(v3_soilcode_dgv, "input_soil_ver300.csv", 9)

        Dim soilFile = Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), ver300Dir, "soil.csv")
        ' Codes in soil.csv go only into _v3Codes, as 岩石 and not changeable. No grid shows them.
        ReadVer300Data(soilFile, "岩石", False)

        ReadAndSetOthersVer300(v3_taiseki_rock_dgv, "taiseki_rock.csv", 9, "岩石")
        ReadAndSetOthersVer300(v3_taiseki_rockface_dgv, "taiseki_rockface.csv", 9, "岩相")
        ReadAndSetOthersVer300(igneous_rock_dgv, "igneous_rock.csv", 9, "岩石")
        ReadAndSetOthersVer300(igneous_rockface_dgv, "igneous_rockface.csv", 9, "岩相")
        ReadAndSetOthersVer300(metamorphic_rock_dgv, "metamorphic_rock.csv", 9, "変成岩岩石")
        ReadAndSetOthersVer300(metamorphic_rockface_dgv, "metamorphic_rockface.csv", 9, "変成岩岩相")
        ReadAndSetOthersVer300(another_rock_dgv, "another_rock.csv", 9, "岩石")
        ReadAndSetOthersVer300(another_rockface_dgv, "another_rockface.csv", 9, "岩相")

        'ユーザー定義
        Dim userRockFaceCodePath = Path.Combine(FrmMain.SettingPath, ver300Dir, "user_rockface.csv")
        ' User codes are added to _v3Codes as changeable before they are displayed. A missing user
        ' file just leaves that grid without user codes.
        ReadVer300Data(userRockFaceCodePath, "岩相", True)
        DisplayUserRockFaceCode()

        Dim userRockCodePath = Path.Combine(FrmMain.SettingPath, ver300Dir, "user_rock.csv")
        ReadVer300Data(userRockCodePath, "岩石", True)
        DisplayUserRockCode()

        ' Clearing the current cell means no code cell starts out as current when the window
        ' opens. A grid makes its first cell current when its handle is created, which for a tab
        ' page not yet shown comes later, so the handles are created first.
        Dim codeGridHandles = {v3_subcode_dgv.Handle, v3_subcode2_dgv.Handle, v3_soilcode_dgv.Handle}
        v3_subcode_dgv.CurrentCell = Nothing
        v3_subcode2_dgv.CurrentCell = Nothing
        v3_soilcode_dgv.CurrentCell = Nothing
        c_dname.HeaderText = "岩石・土名"
        m_dname.HeaderText = "岩石・土名"
        r_dname.HeaderText = "岩石・土名"
        Me.Text = "岩石土区分・観察記事"
    End Sub

#End Region

End Class
End Namespace

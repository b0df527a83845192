' Edits two recipient lists, one shared office list and one client list for the test selected in
' frmMail, each kept in a Shift_JIS text file of "address,kind" lines where kind 0 means no
' recipient field, 1 To, 2 Cc and 3 Bcc. On load the two file paths are built, both grids are
' styled, and each file is read into its grid as an address column followed by three To/Cc/Bcc
' check box columns. The check box handlers clear the other two boxes in a row whenever one is
' checked. On closing, both grids are written back over their files and frmMail is shown again.
Imports System.IO
Imports System.Text

Namespace DailyReport
Public Class frmSetAddress
    ''' <summary>
    ''' Shift_JIS is used for both reading and writing, so a file that is loaded and saved keeps the
    ''' same encoding.
    ''' </summary>
    Private _enc As Encoding
    Private _officeTextName As String
    Private _clientTextName As String
    Private _officeTextPath As String
    Private _clientTextPath As String

    '初期化
    Private Sub FrmSetAddress_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '各宛先テキストファイル名を設定
        _officeTextName = "OfficeAddress.txt"
        _clientTextName = "ClientAddress.txt"

        'ラベルテキスト設定
        Label2.Text = "顧客宛てメールアドレス一覧（" & frmMail.SelectedTestName & "）"

        '各宛先テキストファイルパスを設定
        _officeTextPath = FrmMain.DataPath & "\" & _officeTextName
        ' The office list sits directly under FrmMain.DataPath, while the client list sits in a
        ' subfolder named after the selected test, so each test has its own client list.
        _clientTextPath = FrmMain.DataPath & "\" & frmMail.SelectedTestName & "\" & _clientTextName

        'テキストファイル読み込み時の文字コードを設定する
        _enc = Encoding.GetEncoding("Shift_JIS")

        'データグリッドビュー設定
        SetDataGridview(dgvOfficeAddress)
        ' Styling runs before either file is read, so Rows(0) here is the grid's only row, and
        ' RowTemplate sets the height of every row that ReadText adds later.
        SetDataGridview(dgvClientAddress)

        '自社宛てメールアドレステキストファイルを読み込む
        ReadText(_officeTextPath, dgvOfficeAddress)

        '顧客宛てメールアドレステキストファイルを読み込む
        ReadText(_clientTextPath, dgvClientAddress)
    End Sub

    'データグリッドビュー設定
    Private Sub SetDataGridview(ByRef dgv As DataGridView)
        With dgv
            'ヘッダー文字設定
            .Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            '行の高さを設定
            .Rows(0).Height = dgvClientAddress.ColumnHeadersHeight
            ' Both grids take their row height from the client grid's header height.
            .RowTemplate.Height = dgvClientAddress.ColumnHeadersHeight
        End With

        '複数行選択不可にする
        dgv.MultiSelect = False
    End Sub

    'メールアドレステキストファイルを読み込む
    Private Sub ReadText(ByRef textPath As String, ByRef dgv As DataGridView)
        ' A missing file leaves the grid empty without an error.
        Dim lnReader As StreamReader
        Dim line As String
        Dim mail As String
        Dim kind As Integer
        Dim dResult As Double

        'メールアドレステキストファイルが存在する場合
        If File.Exists(textPath) Then
            'テキストファイルを開く
            lnReader = New StreamReader(textPath, _enc)

            'ストリームの末尾まで繰り返す
            Do Until lnReader.EndOfStream
                '1行読み込む
                line = lnReader.ReadLine

                '行種類が付いている場合
                If line.Contains(",") Then
                    'メールアドレス
                    mail = line.Split(",")(0)

                    '行種類取得
                    If Double.TryParse(line.Split(",")(1), dResult) = True Then
                        kind = dResult
                    Else
                        kind = 0
                    End If
                Else
                    'メールアドレス
                    mail = line

                    '行種類設定
                    kind = 0
                End If

                'メールアドレスが存在する場合
                If mail <> "" Then
                    '宛先がない場合
                    If kind = 0 Then
                        ' The row values follow the column order: address, To, Cc, Bcc.
                        dgv.Rows.Add(mail, False, False, False)
                    End If

                    'Toの場合
                    If kind = 1 Then
                        dgv.Rows.Add(mail, True, False, False)
                    End If

                    'Ccの場合
                    If kind = 2 Then
                        dgv.Rows.Add(mail, False, True, False)
                    End If

                    'Bccの場合
                    If kind = 3 Then
                        dgv.Rows.Add(mail, False, False, True)
                    End If
                End If
            Loop

            'メールアドレステキストファイルを閉じる
            lnReader.Close()
        End If
    End Sub

    'メールアドレステキストファイルを更新
    Private Sub WriteText(ByRef textPath As String, ByRef dgv As DataGridView)
        ' False truncates the file, so it is fully replaced by the grid contents in grid order.
        Dim lnWriter As New StreamWriter(textPath, False, _enc)
        Dim kind As Integer
        Dim mail As String
        Dim rowToCheck As Boolean
        Dim rowCcCheck As Boolean
        Dim rowBccCheck As Boolean

        With dgv
            'データーグリッドビューの行がなくなるまで繰り返す
            For i = 0 To .Rows.Count - 1
                With .Rows(i)
                    '各列の情報を取得
                    mail = .Cells(0).Value
                    ' An empty cell has Nothing, which converts to False here. A Nothing address
                    ' also compares equal to "" in VB, so blank rows are skipped below.
                    rowToCheck = .Cells(1).Value
                    rowCcCheck = .Cells(2).Value
                    rowBccCheck = .Cells(3).Value
                End With

                'To行にチェックが入っている場合
                If rowToCheck = True And rowCcCheck = False And rowBccCheck = False Then
                    ' A kind is set only when exactly one box is checked. For example, To and Cc
                    ' both checked gives kind 0.
                    kind = 1
                ElseIf rowToCheck = False And rowCcCheck = True And rowBccCheck = False Then
                    'Cc行にチェックが入っている場合
                    kind = 2
                ElseIf rowToCheck = False And rowCcCheck = False And rowBccCheck = True Then
                    'Bcc行にチェックが入っている場合
                    kind = 3
                Else
                    '宛先がない場合
                    kind = 0
                End If

                '空欄でない場合、スペースを消す
                If mail <> "" Then
                    ' Trimming happens before the second check, so an address of only spaces
                    ' becomes "" and is not written.
                    mail = mail.Trim
                End If

                'メールアドレスが空欄でない場合、テキストファイルを更新する
                If mail <> "" Then
                    ' Writes the same "address,kind" format that ReadText parses.
                    lnWriter.WriteLine(mail & "," & kind.ToString)
                End If
            Next i
        End With

        'テキストファイルを閉じる
        lnWriter.Close()
    End Sub

    '閉じるボタンクリック時
    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Closing raises FormClosing, which saves both lists, so saving happens on every close.
        Me.Close()
    End Sub

    'フォームクローズ時
    Private Sub FrmSetAddress_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '各宛先テキストファイルを更新する
        WriteText(_officeTextPath, dgvOfficeAddress)
        ' Both files are rewritten even when nothing was changed.
        WriteText(_clientTextPath, dgvClientAddress)

        'メール送信画面を表示する
        frmMail.Visible = True
    End Sub

    '自社宛てメールアドレスリストのセルチェック時
    Private Sub DgvOfficeAddress_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvOfficeAddress.CellValueChanged
        ' Both grids share one handler, with sender passed in as the grid.
        DgvCheckedChanged(sender, e)
    End Sub

    '顧客宛てメールアドレスリストのセルチェック時
    Private Sub DgvClientAddress_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvClientAddress.CellValueChanged
        DgvCheckedChanged(sender, e)
    End Sub

    'セルチェック時
    Private Sub DgvCheckedChanged(ByRef dgv As DataGridView, ByRef e As DataGridViewCellEventArgs)
        'To、Cc、Bcc列の場合
        If 1 <= e.ColumnIndex AndAlso e.ColumnIndex <= 3 AndAlso e.RowIndex >= 0 Then
            'セルがチェックされてた場合
            If CBool(dgv(e.ColumnIndex, e.RowIndex).Value) = True Then
                '同行の他のチェックボックスのチェックを外す
                dgv(e.ColumnIndex Mod 3 + 1, e.RowIndex).Value = False
                ' The Mod arithmetic picks the other two check columns. Column 1 clears 2 and 3,
                ' column 2 clears 3 and 1, and column 3 clears 1 and 2.
                dgv((e.ColumnIndex + 1) Mod 3 + 1, e.RowIndex).Value = False
            End If

            '変更を確定
            ' Mono has no editing control for a check box cell and throws here; its check boxes
            ' show the new values without it.
            Try
                dgv.RefreshEdit()
            Catch ex As InvalidOperationException
            End Try
        End If
    End Sub

    'セルマウス押下時
    '未使用
    Private Sub CellClick(ByRef dgv As DataGridView, ByRef e As DataGridViewCellMouseEventArgs)
        ' Only the column index is tested here, with no row check.
        If 1 <= e.ColumnIndex AndAlso e.ColumnIndex <= 3 Then
            dgv.RefreshEdit()
        End If
    End Sub

    '自社宛てメールアドレスリストのセルクリック時
    Private Sub DgvOfficeAddress_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvOfficeAddress.CellContentClick
        ' Setting the value directly raises CellValueChanged, which then clears the other boxes in
        ' the row through DgvCheckedChanged.
        CellContentClick(sender, e)
    End Sub

    '顧客宛てメールアドレスリストのセルクリック時
    Private Sub DgvClientAddress_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvClientAddress.CellContentClick
        CellContentClick(sender, e)
    End Sub

    'セルクリック時
    Private Sub CellContentClick(ByRef dgv As DataGridView, ByRef e As DataGridViewCellEventArgs)
        'To、Cc、Bcc列の場合
        If 1 <= e.ColumnIndex AndAlso e.ColumnIndex <= 3 AndAlso e.RowIndex > -1 Then
            'セルがチェックされてた場合
            If CBool(dgv(e.ColumnIndex, e.RowIndex).Value) = True Then
                'チェックを外す
                dgv(e.ColumnIndex, e.RowIndex).Value = False
            Else
                'チェックを入れる
                dgv(e.ColumnIndex, e.RowIndex).Value = True
            End If
        End If
    End Sub

    '自社宛ての削除ボタン
    Private Sub BtnDelOffice_Click(sender As Object, e As System.EventArgs) Handles btnDelOffice.Click
        ' DeleteAddress acts only when the first selected cell is in the address column and is not
        ' on the last row. It asks for confirmation with the address shown, using "自社" or "顧客" to
        ' name the list.
        DeleteAddress(dgvOfficeAddress, "自社")
    End Sub

    '顧客宛ての削除ボタン
    Private Sub BtnDelClient_Click(sender As Object, e As System.EventArgs) Handles btnDelClient.Click
        DeleteAddress(dgvClientAddress, "顧客")
    End Sub

    '宛先削除
    Private Sub DeleteAddress(ByRef dgv As DataGridView, ByRef txt As String)
        '行を選択していて、最終行でない場合
        If dgv.SelectedCells(0).ColumnIndex = 0 AndAlso dgv.SelectedCells(0).RowIndex <> dgv.RowCount - 1 Then
            '削除確認メッセージボックス表示
            If MessageBox.Show(txt & "宛てメールアドレス一覧から以下のメールアドレスを削除します。" & vbNewLine & vbNewLine &
                               "   " & dgv.SelectedCells(0).Value, "メールアドレス削除", MessageBoxButtons.OKCancel) = DialogResult.OK Then
                '選択した行を削除
                dgv.Rows.RemoveAt(dgv.SelectedCells(0).RowIndex)
            End If
        End If
    End Sub
End Class
End Namespace

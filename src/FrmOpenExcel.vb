' Lets the user pick a test folder, then a boring folder under it, then an Excel workbook in that
' boring folder's Report subfolder, and opens the workbook. Test folders are the subfolders of
' FrmMain.DataPath, minus the names listed in TestFinished.txt. Selections cascade: choosing a
' test refills and preselects the boring list, and that change event refills the file list.
' Closing the form makes FrmMain visible again.
Imports System.IO

Namespace DailyReport
Public Class FrmOpenExcel
    Private _reportPath As String
    Private _reportFolderName As String = "Report"
    Private _listTestFinished As New ArrayList()

    Private Sub FrmOpenReport_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' This must run before the folder scan so that finished tests are left out of the test
        ' list.
        ReadTestFinished()
        For Each dirpath In Directory.GetDirectories(FrmMain.DataPath)
            Dim dirName As String = Path.GetFileName(dirpath)

            If _listTestFinished.Contains(dirName) = False Then
                CbxTestName.Items.Add(dirName)
            End If
        Next

        ' The test saved in settings is reselected only when it is still offered; otherwise
        ' nothing is selected and the other lists stay empty.
        If CbxTestName.Items.Contains(My.Settings.SelectedTestName) Then CbxTestName.SelectedIndex = CbxTestName.Items.IndexOf(My.Settings.SelectedTestName)
    End Sub

    Public Sub ReadTestFinished()
        Dim PathName As String = FrmMain.DataPath & "\TestFinished.txt"
        Dim encode As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

        ' When the file is missing, the list keeps whatever it already held, which is empty on
        ' first load.
        If File.Exists(PathName) Then
            ' ストリームを開く
            Dim sr As New System.IO.StreamReader(PathName, encode)
            ' リストをクリア
            _listTestFinished.Clear()
            ' ストリームの末尾まで繰り返す
            While Not sr.EndOfStream
                ' ファイルを 1 行ずつ読み込む
                _listTestFinished.Add(sr.ReadLine())
            End While
            ' ストリームを閉じる
            sr.Close()
        End If
    End Sub

    Private Sub CbxTestName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbxTestName.SelectedIndexChanged
        lbxFileName.Items.Clear()
        CbxBoringName.Items.Clear()

        For Each dir As String In Directory.GetDirectories(FrmMain.DataPath & "\" & CbxTestName.SelectedItem)
            CbxBoringName.Items.Add(Path.GetFileName(dir))
        Next

        ' Setting the index raises CbxBoringName_SelectedIndexChanged, which fills the file list;
        ' with no boring folders, the file list stays cleared.
        If CbxBoringName.Items.Count > 0 Then CbxBoringName.SelectedIndex = 0
    End Sub

    Private Sub CbxBoringName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbxBoringName.SelectedIndexChanged
        '掘削地点を選択した場合、データフォルダのパスを取得し、
        '含まれるExcelファイルを取得する
        _reportPath = FrmMain.DataPath & "\" & CbxTestName.SelectedItem & "\" & CbxBoringName.SelectedItem & "\" & _reportFolderName

        ' Creating the folder first keeps Directory.GetFiles from throwing on a missing path.
        If Directory.Exists(_reportPath) = False Then Directory.CreateDirectory(_reportPath)
        lbxFileName.Items.Clear()

        For Each file In Directory.GetFiles(_reportPath)
            Dim fileName As String = Path.GetFileName(file)
            ' EndsWith is case-sensitive here, so a name such as A.XLSX is not listed.
            If fileName.EndsWith(".xls") = True Or fileName.EndsWith(".xlsx") Then lbxFileName.Items.Add(fileName)
        Next

        '掘削地点フォルダ内にファイルが含まれていたら、
        'ファイルリストのインデックスを0に設定
        If lbxFileName.Items.Count > 0 Then lbxFileName.SelectedIndex = 0
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If lbxFileName.Items.Count > 0 Then
            'ファイルリストから選択されたファイル名を取得し、存在したら開く
            Dim openFilePath As String = FrmMain.DataPath & "\" & CbxTestName.SelectedItem & "\" & CbxBoringName.SelectedItem & "\" & _reportFolderName & "\" & DirectCast(lbxFileName.SelectedItem, String)

            ' On .NET Framework, Process.Start opens the file in the application associated with
            ' its extension.
            System.Diagnostics.Process.Start(openFilePath)
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub FrmOpenReport_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        FrmMain.Visible = True
    End Sub

    ''' <summary>
    ''' Marking the wheel event handled keeps scrolling over the combo from changing its selection
    ''' and reloading the dependent lists.
    ''' </summary>
    Private Sub CbxTestName_MouseWheel(sender As Object, e As HandledMouseEventArgs) Handles CbxTestName.MouseWheel
        e.Handled = True
    End Sub

    Private Sub CbxBoringName_MouseWheel(sender As Object, e As HandledMouseEventArgs) Handles CbxBoringName.MouseWheel
        e.Handled = True
    End Sub
End Class
End Namespace

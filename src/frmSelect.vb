' Lets the user pick a test folder and a boring folder under FrmMain.DataPath, then either pick a
' date for a new daily report CSV, an existing dated CSV to edit, or a boring for mail, depending
' on FrmMain.FlgSelect. Load collects the unfinished test folders into TestPaths, and
' VisibleChanged turns SelectedTestIndex into the boring list in boringPaths and lbxDirBoring.
' Selecting a boring fills csvPaths, dates and lbxDate in the same order, so one list index
' addresses all three. The report button copies the choice into FrmMain fields and closes with OK,
' and FormClosing then decides which form appears next.
Imports System.IO

Namespace DailyReport
Public Class frmSelect
    ''' <summary>
    ''' Full paths of the folders directly under DataPath whose names are not in TestFinished.txt;
    ''' SelectedTestIndex indexes this list, with -1 meaning no test.
    ''' </summary>
    Property TestPaths As New ArrayList
    ''' <summary>
    ''' Subfolders of the selected test folder, in the same order as lbxDirBoring items, so
    ''' lbxDirBoring.SelectedIndex can index it directly.
    ''' </summary>
    Dim boringPaths As New ArrayList

    ''' <summary>
    ''' After filtering, holds only the dated CSV paths, newest first, index for index with lbxDate
    ''' and dates.
    ''' </summary>
    Dim csvPaths As New ArrayList
    Dim dates As ArrayList  '選択箇所に対応する日時が入っている
    Property SelectedTestIndex As Integer
    ''' <summary>
    ''' Set by Load and cleared on the first visible show, so SelectedTestIndex is re-derived from
    ''' My.Settings only once per load.
    ''' </summary>
    Dim flgLoad As Boolean
    ''' <summary>
    ''' Folder names read one per line from TestFinished.txt; a test folder is hidden only on an
    ''' exact name match.
    ''' </summary>
    Dim listTestFinished As New ArrayList
    Dim formTitle As String

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Mode 0 (new report) makes the date list display-only, mode 1 (edit) lets one date be
        ' chosen; any other mode keeps the designer settings.
        If FrmMain.FlgSelect = 0 Then
            Me.Text = "調査名およびボーリング名を選択"
            Me.btnAddBoring.Visible = True
            Me.btnEditBoring.Visible = True
            Me.btnReport.Text = "新規作成"
            Me.lbxDate.SelectionMode = SelectionMode.None
            formTitle = "日報作成"
            lbxDate.TabStop = False
        ElseIf FrmMain.FlgSelect = 1 Then
            Me.Text = "日付を選択"
            Me.btnAddBoring.Visible = False
            Me.btnEditBoring.Visible = True
            Me.btnReport.Text = "日報編集"
            Me.lbxDate.SelectionMode = SelectionMode.One
            formTitle = "日報選択"
            lbxDate.TabStop = True
        End If

        ' Must run before the loop below, or finished tests would still be added to TestPaths.
        ReadTestFinished()
        TestPaths.Clear()
        For Each dirPath As String In System.IO.Directory.GetDirectories(FrmMain.DataPath)    'datapath下のフォルダ列挙
            If Not listTestFinished.Contains(System.IO.Path.GetFileName(dirPath)) Then
                TestPaths.Add(dirPath)
            End If
        Next
        FlgLoad = True

    End Sub

    ''' <summary>
    ''' Reads TestFinished.txt as Shift_JIS; when the file is missing, listTestFinished is left as
    ''' it was.
    ''' </summary>
    Sub ReadTestFinished()
        Dim filepath As String = FrmMain.DataPath + "\TestFinished.txt"
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        If File.Exists(filepath) Then
            Dim SR As System.IO.StreamReader = New System.IO.StreamReader(filepath, enc)
            listTestFinished.Clear()
            While Not SR.EndOfStream
                listTestFinished.Add(SR.ReadLine())
            End While

            SR.Close()
        End If
    End Sub

    Private Sub LbxDirBoring_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbxDirBoring.SelectedIndexChanged
        'ボーリングフォルダが選択されたとき
        lbxDate.Items.Clear()
        csvPaths.Clear()
        dates = New ArrayList
        If lbxDirBoring.SelectedIndex = -1 Then
            lbxDate.Items.Clear()
            Exit Sub
        End If

        ' boringPaths shares its order with lbxDirBoring, so the selected index picks the matching
        ' folder path.
        csvPaths.AddRange(Directory.GetFiles(CStr(boringPaths(lbxDirBoring.SelectedIndex)), "*.csv"))    '選択対象のフォルダ直下にあるcsvファイルを取得
        ' Names of the form yyyyMMdd sort in day order, so after Reverse the latest day sits at
        ' index 0.
        csvPaths.Sort()
        csvPaths.Reverse()  'ソートし逆順にする
        Dim strDate As Date

        ' Iterates over a copy because csvPaths.Remove inside the loop would otherwise break
        ' enumeration.
        For Each strPath As String In csvPaths.ToArray()
            ' Only files whose name before the first dot is exactly yyyyMMdd are listed; other CSV
            ' files are dropped from csvPaths, so that it pairs with lbxDate.
            If DateTime.TryParseExact(Split(Path.GetFileName(strPath), ".")(0), "yyyyMMdd", System.Globalization.CultureInfo.CurrentCulture, System.Globalization.DateTimeStyles.None, strDate) Then
                lbxDate.Items.Add(strDate.ToString("yyyy年MM月dd日"))
                dates.Add(strDate)
            Else
                csvPaths.Remove(strPath)
            End If
        Next
        ' In edit mode the newest date is preselected so the report button works without another
        ' click.
        If FrmMain.FlgSelect = 1 And lbxDate.Items.Count > 0 Then
            lbxDate.SelectedIndex = 0
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnReport.Click
        If FrmMain.FlgSelect = 0 Then
            If lbxDirBoring.SelectedIndex = -1 Then
                MessageBox.Show("ボーリング名を選択してください。", formTitle, MessageBoxButtons.OK)
                Exit Sub
            End If

            Dim dlgSelectDate As New FrmSelectDate
            Dim sCsvPath As String
            'ダイアログを表示し、選択された (Click されたボタンが OK) 場合のみ処理を行う
            dlgSelectDate.DatDtpVal = Date.Today
            ' The date dialog opens on today; its StrCsvName result gives the file name joined to
            ' the selected boring folder.
            If dlgSelectDate.ShowDialog() = DialogResult.OK Then
                'ファイル名を取得                
                sCsvPath = Path.Combine(CStr(boringPaths(lbxDirBoring.SelectedIndex)), dlgSelectDate.StrCsvName())
                ' csvPaths holds every dated CSV of the selected boring folder, so a match means a
                ' report for that date already exists. The comparison is an exact string match.
                If csvPaths.IndexOf(sCsvPath) >= 0 Then
                    MessageBox.Show("既に日報を作成済みです。", formTitle, MessageBoxButtons.OK)
                    dlgSelectDate.Dispose()
                    Exit Sub
                End If
                ' The choice is handed back through FrmMain fields rather than return values; the
                ' caller reads them after this form closes.
                FrmMain.DatReportEditing = dlgSelectDate.DatSelectedDate()
                FrmMain.SelectedFolderPath = CStr(boringPaths(lbxDirBoring.SelectedIndex))
                FrmMain.SelectedCsvPath = sCsvPath
                FrmMain.SelectedTestName = txtTestName.Text
                FrmMain.SelectedBoringName = CStr(lbxDirBoring.SelectedItem)
                dlgSelectDate.Dispose()
                ' DialogResult must be OK before Close, because FormClosing uses it to open
                ' FrmEdit instead of returning to FrmMain.
                Me.DialogResult = DialogResult.OK
                Me.Close()
            Else
                dlgSelectDate.Dispose()
            End If

        ElseIf FrmMain.FlgSelect = 1 Then
            If lbxDate.SelectedIndex = -1 Then
                MessageBox.Show("日付を選択してください。", formTitle, MessageBoxButtons.OK)
                Exit Sub
            End If
            FrmMain.SelectedFolderPath = CStr(boringPaths(lbxDirBoring.SelectedIndex))
            ' Relies on csvPaths and dates staying index-aligned with lbxDate, as built in
            ' LbxDirBoring_SelectedIndexChanged.
            FrmMain.SelectedCsvPath = CStr(csvPaths(lbxDate.SelectedIndex))
            FrmMain.SelectedTestName = txtTestName.Text
            FrmMain.SelectedBoringName = CStr(lbxDirBoring.SelectedItem)
            FrmMain.DatReportEditing = CDate(dates(lbxDate.SelectedIndex))
            Me.DialogResult = DialogResult.OK
            Me.Close()
        ElseIf FrmMain.FlgSelect = 2 Then
            ' Mail mode still requires a date to be selected, yet only the folder, test and boring
            ' names are passed on.
            If lbxDate.SelectedIndex = -1 Then
                MessageBox.Show("日付を選択してください。", formTitle, MessageBoxButtons.OK)
                Exit Sub
            End If
            FrmMain.SelectedFolderPath = CStr(boringPaths(lbxDirBoring.SelectedIndex))
            FrmMain.SelectedTestName = txtTestName.Text
            FrmMain.SelectedBoringName = CStr(lbxDirBoring.SelectedItem)
            Me.DialogResult = DialogResult.OK
            Me.Close()


        End If
    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Creates a new boring folder under the current test, then reloads the boring list from disk
    ''' and selects the new entry.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles btnAddBoring.Click
        'ボーリング追加ボタンクリック
        If txtTestName.Text = "" Then
            MessageBox.Show("調査名を選択してください。", formTitle, MessageBoxButtons.OK)
            Exit Sub
        End If

        Dim testname As String = txtTestName.Text
        Dim boringName As String
        boringName = InputBox("追加するボーリング名を入力してください。", formTitle, "") '名前入力
        If boringName = "" Then Exit Sub
        ' CheckCharacter and FolderExists show their own message on failure, so the callers only
        ' need to exit.
        If CheckCharacter(boringName) = False Then Exit Sub '入力値チェック
        Dim boringPath As String = FrmMain.DataPath + "\" + testname + "\" + boringName
        If FolderExists(boringPath) Then Exit Sub '同名があればスルー
        Directory.CreateDirectory(FrmMain.DataPath + "\" + testname + "\" + boringName)
        boringPaths.Clear()
        boringPaths.AddRange(Directory.GetDirectories(Path.Combine(FrmMain.DataPath, txtTestName.Text)))
        lbxDirBoring.Items.Clear()
        For Each dirPath As Object In boringPaths
            lbxDirBoring.Items.Add(Path.GetFileName(CStr(dirPath)))
        Next
        ' Selecting the new entry raises SelectedIndexChanged, which rebuilds the date list for
        ' it.
        lbxDirBoring.SetSelected(lbxDirBoring.Items.IndexOf(boringName), True)

    End Sub

    ''' <summary>
    ''' Renames the selected boring folder after validation, then reloads and reselects it under its
    ''' new name.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles btnEditBoring.Click

        If lbxDirBoring.SelectedIndex = -1 Then
            MessageBox.Show("ボーリング名を選択してください。", formTitle, MessageBoxButtons.OK)
            Exit Sub
        End If

        Dim testName As String = txtTestName.Text
        Dim boringName As String = CStr(lbxDirBoring.SelectedItem)
        Dim input As String
        input = InputBox("変更後のボーリング名を入力してください。", formTitle, boringName)
        If input = "" Then Exit Sub
        ' An unchanged name ends here before the FolderExists check, which would otherwise report
        ' the folder as existing.
        If input = lbxDirBoring.SelectedItem Then Exit Sub
        If CheckCharacter(input) = False Then Exit Sub
        Dim boringPath As String = FrmMain.DataPath + "\" + testName + "\" + input
        If FolderExists(boringPath) Then Exit Sub
        ' The rename moves the folder with all its CSV files, and renames its XML files after the new name.
        Directory.Move(FrmMain.DataPath + "\" + testName + "\" + boringName, FrmMain.DataPath + "\" + testName + "\" + input)
        ' After the move, boringPath is the new folder, so Report files still carrying the old
        ' boring name are looked up there.
        For Each xmlSuffix As String In {".xml", "_v4.xml"}
            If File.Exists(boringPath + "\Report\" + boringName + xmlSuffix) Then File.Move(boringPath + "\Report\" + boringName + xmlSuffix, boringPath + "\Report\" + input + xmlSuffix)
        Next
        boringPaths.Clear()
        boringPaths.AddRange(Directory.GetDirectories(Path.Combine(FrmMain.DataPath, txtTestName.Text)))
        lbxDirBoring.Items.Clear()
        For Each dirPath As Object In boringPaths
            lbxDirBoring.Items.Add(Path.GetFileName(CStr(dirPath)))
        Next
        lbxDirBoring.SetSelected(lbxDirBoring.Items.IndexOf(input), True)

    End Sub

    ''' <summary>
    ''' A name is valid when it is non-empty and contains none of Path.GetInvalidFileNameChars; the
    ''' argument is not changed despite ByRef.
    ''' </summary>
    Public Function CheckCharacter(ByRef Name As String) As Boolean
        'フォルダ名として使えない文字
        '0x00～0x1F, 0x22(")、 0x3C(<)、 0x3E(>)、 0x5C(\)、 0x7C(|), 0x3F(?), 0x2A(*), 0x2F(/), 0x3A(:)

        Dim invalidChars As Char() = System.IO.Path.GetInvalidFileNameChars()
        If Name <> "" And Name.IndexOfAny(invalidChars) < 0 Then
            Return True
        Else
            MessageBox.Show("フォルダ名が無効です。", formTitle)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True and warns when the path already exists as a directory, so callers never create
    ''' or rename onto it.
    ''' </summary>
    Public Function FolderExists(ByRef Name As String) As Boolean

        If Directory.Exists(Name) Then
            MessageBox.Show("そのフォルダは既に存在します。", formTitle)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Hides this form and shows frmSelectTest; making this form visible again re-runs
    ''' FrmSelect_VisibleChanged and refills the lists.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Dim frmTest As frmSelectTest = My.Forms.frmSelectTest
        frmTest.Show()
        Me.Visible = False

    End Sub

    Private Sub FrmSelect_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '日報作成・編集フォームに戻る場合
        If FrmMain.FlgSelect <= 1 Then
            If Me.DialogResult = DialogResult.OK Then
                FrmEdit.Show()
            Else
                FrmMain.Visible = True
            End If
            'メール編集フォームに戻る場合
        ElseIf FrmMain.FlgSelect = 2 Then
            frmMail.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Runs every time the form becomes visible, not just once, so the lists reflect any change
    ''' made on another form.
    ''' </summary>
    Private Sub FrmSelect_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible = False Then Exit Sub
        'ボーリングフォルダが変更された場合の処理
        lbxDate.Items.Clear()
        If Directory.GetDirectories(FrmMain.DataPath).Count > 0 Then    'データフォルダの中に掘削日フォルダが一つ以上存在した場合

            If flgLoad Then
                ' On the first show, a non-negative index is replaced by the position of
                ' My.Settings.SelectedTestName in TestPaths, or -1 when that test is absent or
                ' finished.
                If SelectedTestIndex <> -1 Then
                    If TestPaths.Contains(Path.Combine(FrmMain.DataPath, My.Settings.SelectedTestName)) Then
                        SelectedTestIndex = TestPaths.IndexOf(Path.Combine(FrmMain.DataPath, My.Settings.SelectedTestName))
                    Else
                        SelectedTestIndex = -1
                    End If
                End If

                flgLoad = False
            End If

            lbxDirBoring.Items.Clear()
            boringPaths.Clear()

            If SelectedTestIndex = -1 Then
                txtTestName.Text = "" '調査名のテキストボックスが空欄の場合

            ElseIf TestPaths.Count > 0 Then

                If SelectedTestIndex = -1 Then
                    txtTestName.Text = ""
                Else
                    txtTestName.Text = Path.GetFileName(CStr(TestPaths(SelectedTestIndex)))
                End If

                ' Only the folders directly under the selected test folder are listed as borings.
                boringPaths.AddRange(Directory.GetDirectories(CStr(TestPaths(SelectedTestIndex))))    'データフォルダの直下のフォルダ名を全て取得した並びを読み込む
            Else
                txtTestName.Text = ""
            End If

        End If


        For Each DirPath As Object In boringPaths
            lbxDirBoring.Items.Add(Path.GetFileName(CStr(DirPath)))
        Next

        If lbxDirBoring.Items.Count > 0 Then
            ' Selecting the first boring raises SelectedIndexChanged, which fills the date list.
            lbxDirBoring.SelectedIndex = 0
        End If

    End Sub

End Class
End Namespace

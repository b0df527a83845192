Namespace DailyReport
Public Class frmMail

    ''' <summary>
    ''' Full path of the Report folder for the chosen test and boring. It is set only when the
    ''' boring selection changes.
    ''' </summary>
    Private _reportPath As String
    Private _SelectedTestName As String
    ''' <summary>
    ''' Full attachment paths, rebuilt on each non-manual send. SendMail reads them in order as
    ''' attachment indexes 0, 1 and so on.
    ''' </summary>
    Private _filelist As ArrayList
    ''' <summary>
    ''' Semicolon-joined address string filled by ReadText.
    ''' </summary>
    Private _strAddresses As String
    ''' <summary>
    ''' Test folder names read line by line from TestFinished.txt. Folders whose names match an
    ''' entry exactly are left out of the test list.
    ''' </summary>
    Private _listTestFinished As New ArrayList
    Public Property SelectedTestName() As String
        Get
            Return _SelectedTestName
        End Get
        Set(value As String)
            _SelectedTestName = value
        End Set
    End Property

    Private Sub FrmMail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        rbtClient.Checked = True

        ReadTestFinished()

        Dim dirPath As String
        Dim testName As String
        For Each dirPath In System.IO.Directory.GetDirectories(FrmMain.DataPath)
            testName = System.IO.Path.GetFileName(dirPath)

            ' ArrayList.Contains compares strings exactly, so case and spacing must match the line
            ' in TestFinished.txt.
            If Not _listTestFinished.Contains(testName) Then
                cbxTestName.Items.Add(System.IO.Path.GetFileName(dirPath))
            End If
        Next

        ' Restores the last saved test. Setting SelectedIndex raises
        ' CbxTestName_SelectedIndexChanged, which fills the boring and file lists. If the saved
        ' name is not listed, nothing is selected and SelectedTestName becomes Nothing.
        If cbxTestName.Items.Contains(My.Settings.SelectedTestName) Then
            cbxTestName.SelectedIndex = cbxTestName.Items.IndexOf(My.Settings.SelectedTestName)
        End If

        SelectedTestName = cbxTestName.SelectedItem

        ' Assigning Checked raises ChkManual_CheckedChanged when the value differs, which enables
        ' or disables the file list to match.
        chkManual.Checked = My.Settings.ManualAttach
    End Sub

    '調査完了リストの読み込み
    Sub ReadTestFinished()
        Dim path As String = FrmMain.DataPath & "\TestFinished.txt"
        ' Every text file this form reads is decoded as Shift_JIS, so the list and address files
        ' must be saved in that encoding.
        Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

        ' A missing file leaves the list unchanged. Otherwise every line, blank lines included,
        ' becomes one entry.
        If System.IO.File.Exists(path) = True Then
            Dim sr As New System.IO.StreamReader(path, encoding)
            _listTestFinished.Clear()

            While (Not sr.EndOfStream)
                _listTestFinished.Add(sr.ReadLine())
            End While
            sr.Close()
        End If
    End Sub

    '終了処理
    Private Sub FrmMail_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Shows FrmMain again whenever this form closes, whichever button or route closed it.
        FrmMain.Visible = True
    End Sub

    '決定
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Close()
    End Sub

    'メールアドレス設定
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles btnSetAddress.Click
        If cbxTestName.SelectedIndex = -1 And cbxBoringName.SelectedIndex = -1 Then
            MessageBox.Show("調査名およびボーリング名を選択してください。", "メールアドレス設定", MessageBoxButtons.OK)
        Else
            frmSetAddress.Show()
            ' This form is hidden, not closed, so its selections remain while frmSetAddress is
            ' open.
            Me.Visible = False
        End If
    End Sub

    '調査名リスト
    Private Sub CbxTestName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxTestName.SelectedIndexChanged
        Dim dirPath As String

        SelectedTestName = cbxTestName.SelectedItem

        ' Both dependent lists are cleared so nothing from the previous test remains. Selecting
        ' index 0 below then fills clbxFileName for the first boring.
        cbxBoringName.Items.Clear()
        clbxFileName.Items.Clear()

        ' The selected test folder must still exist here, because GetDirectories throws for a
        ' missing path.
        For Each dirPath In System.IO.Directory.GetDirectories(FrmMain.DataPath & "\" & cbxTestName.SelectedItem)
            cbxBoringName.Items.Add(System.IO.Path.GetFileName(dirPath))
        Next

        If cbxBoringName.Items.Count > 0 Then
            cbxBoringName.SelectedIndex = 0
        End If
    End Sub

    'ボーリングリスト
    Private Sub CbxBoringName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxBoringName.SelectedIndexChanged

        Dim filepath As String
        ' Example: DataPath C:\Data, test T1 and boring B2 give C:\Data\T1\B2\Report.
        _reportPath = FrmMain.DataPath & "\" & cbxTestName.SelectedItem & "\" & cbxBoringName.SelectedItem & "\Report"

        ' The folder is created on first selection so it exists for saving reports and for the
        ' link label to open.
        If System.IO.Directory.Exists(_reportPath) = False Then
            System.IO.Directory.CreateDirectory(_reportPath)
        End If

        'ファイル選択リストへ追加
        clbxFileName.Items.Clear()
        ' Only file names are shown. Full paths are rebuilt from _reportPath when sending, so
        ' _reportPath must still point at the listed folder.
        For Each filepath In System.IO.Directory.GetFiles(_reportPath)
            clbxFileName.Items.Add(System.IO.Path.GetFileName(filepath))
        Next
    End Sub

    'メーラー起動
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If cbxTestName.SelectedIndex = -1 Or cbxBoringName.SelectedIndex = -1 Then
            MessageBox.Show("調査名およびボーリング名を選択してください。", "メール送信", MessageBoxButtons.OK)
        Else
            If chkManual.Checked = True Then
                SendMailProc()
            Else
                ' Rebuilt on every click, so only the currently checked files are attached. With
                ' nothing checked the message has no attachments.
                _filelist = New ArrayList
                Dim chk As Object
                For Each chk In clbxFileName.CheckedItems
                    _filelist.Add(_reportPath & "\" & chk)
                Next

                ' Cancel leaves _filelist built but sends nothing.
                If MessageBox.Show("メーラーを起動します。", "確認", MessageBoxButtons.OKCancel) = DialogResult.OK Then
                    SendMail()
                End If
            End If
        End If

    End Sub

    'クライアント・自社アドレス取得
    Private Sub ReadText()
        Dim path As String
        Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim officTxtName As String = "OfficeAddress.txt"
        Dim clientTxtName As String = "ClientAddress.txt"
        ' Office addresses come first, then client addresses if rbtClient is checked, all joined
        ' with a semicolon; lines a, b, c become a;b;c. Lines are taken whole, without the comma
        ' split used by ReadAddressProc and ReadAddress.
        _strAddresses = ""

        '自社アドレス読み込み
        path = FrmMain.DataPath & "\" & officTxtName
        If System.IO.File.Exists(path) = True Then
            Dim sr As New System.IO.StreamReader(path, encoding)
            While (Not sr.EndOfStream)
                If _strAddresses = "" Then
                    _strAddresses = sr.ReadLine()
                Else
                    _strAddresses = _strAddresses & ";" & sr.ReadLine()
                End If
            End While
            sr.Close()
        End If

        '顧客先アドレス読み込み
        If rbtClient.Checked = True Then
            path = FrmMain.DataPath & "\" & SelectedTestName & "\" & clientTxtName
            If System.IO.File.Exists(path) = True Then
                Dim sr As New System.IO.StreamReader(path, encoding)
                While (Not sr.EndOfStream)
                    If _strAddresses = "" Then
                        _strAddresses = sr.ReadLine()
                    Else
                        _strAddresses = _strAddresses & ";" & sr.ReadLine()
                    End If
                End While
                sr.Close()

            End If
        End If
    End Sub

    '送信イベント
    Private Sub SendMail()
        Dim connected As Boolean = False
        ' Both objects come from the MSMAPI COM library. Copying SessionID ties the message object
        ' to the session opened by SignOn.
        Dim mSess As MSMAPI.MAPISession = New MSMAPI.MAPISessionClass()
        Dim mMess As MSMAPI.MAPIMessages = New MSMAPI.MAPIMessagesClass()

        Try
            mSess.SignOn()
            ' connected becomes True only after SignOn succeeds, so Finally signs off only a
            ' session that was actually opened.
            connected = True
            mMess.SessionID = mSess.SessionID

            With mMess
                ' Compose starts a new outgoing message. The recipients and attachments set after
                ' it belong to that message.
                Call .Compose()
                ' アドレス取得
                Call SetAddress(mMess)
                '件名
                .MsgSubject = "日報送信"
                '本文
                .MsgNoteText = "（本文）"
                '添付　(添付ファイルタイプ参照無し)
                Dim cnt As Integer
                ' Each attachment is selected by AttachmentIndex before its path and name are set.
                ' For two files, index 0 takes _filelist(0) and index 1 takes _filelist(1), each
                ' shown under its bare file name.
                For cnt = 0 To _filelist.Count - 1
                    .AttachmentIndex = cnt
                    .AttachmentPathName = _filelist(cnt)
                    .AttachmentName = System.IO.Path.GetFileName(_filelist(cnt))
                Next
                ' Send(True) opens the composed message in the mail client for the user to review
                ' rather than sending it directly.
                Call .Send(True)

            End With
        Catch
            ' Any failure in signing on, composing or sending shows this same message, which tells
            ' the user to switch to manual attachment.
            MessageBox.Show("ご使用のメーラーでは本システムから添付ファイルの設定ができません。" & vbCrLf & vbCrLf &
                            "「手動でファイルを追加する」にチェックを入れてメーラーを起動してください。", "メール送信")
        Finally
            If (connected) Then
                mSess.SignOff()
            End If
        End Try
    End Sub

    '送信（メーラー起動）
    Private Sub SendMailProc()
        '宛先リストファイル名
        Dim strOfficeTextFileName As String = "OfficeAddress.txt"
        Dim strClientTextFileName As String = "ClientAddress.txt"

        'Listオブジェクト
        Dim toAddressList As New List(Of String)
        Dim ccAddressList As New List(Of String)
        Dim bccAddressList As New List(Of String)

        '宛先ファイルパス
        Dim strClientFilePath, strOfficeFilePath As String

        '顧客先（To・Cc）
        If rbtClient.Checked = True Then
            ' Client addresses are read before office ones, so client To addresses come first in
            ' the mailto list.
            strClientFilePath = FrmMain.DataPath & "\\" & SelectedTestName & "\\" & strClientTextFileName
            ReadAddressProc(strClientFilePath, toAddressList, ccAddressList, bccAddressList)
        End If

        '自社（To・Cc）
        strOfficeFilePath = FrmMain.DataPath & "\\" & strOfficeTextFileName
        ReadAddressProc(strOfficeFilePath, toAddressList, ccAddressList, bccAddressList)

        ' Only To is required. Without any To address the mailer is never started.
        If toAddressList.Count = 0 Then
            MessageBox.Show("宛先（To）を設定してください。", "メール送信")
            Exit Sub
        End If

        '件名、本文
        Dim strSubject, strBody As String
        strSubject = "日報送信"             '件名
        strBody = "（本文）"                '本文

        'mailto
        Dim strMailTo As String = "mailto:"

        ' Trace: To a and b, Cc c and no Bcc give mailto:a;b?cc=c&subject=日報送信&body=（本文）. Because
        ' To cannot be empty here, the question mark is always added.
        If toAddressList.Count > 0 Then
            strMailTo = strMailTo + CombineAdresses(toAddressList) + "?"
        End If
        If ccAddressList.Count > 0 Then
            strMailTo = strMailTo + "cc=" + CombineAdresses(ccAddressList)
        End If
        If bccAddressList.Count > 0 Then
            strMailTo = strMailTo + "&bcc=" + CombineAdresses(bccAddressList)
        End If
        strMailTo = strMailTo + "&subject=" + strSubject + "&body=" + strBody

        MessageBox.Show("メーラーを起動します。" & vbCrLf & vbCrLf &
        "手動で添付ファイルを追加してください。", "メール送信")

        ' Process.Start with a mailto: URI hands it to the default mail handler. Files cannot be
        ' attached this way, which is why the prompt above asks for manual attachment.
        System.Diagnostics.Process.Start(strMailTo)

    End Sub

    '宛先結合
    Private Function CombineAdresses(ByRef addresList As List(Of String)) As String
        ' An empty list returns an empty string. For a, b, c the loop produces a;b;c.
        Dim outAddress As String = ""
        If addresList.Count > 0 Then
            outAddress = addresList(0)
            For cnt = 1 To addresList.Count - 1
                outAddress = outAddress & ";" & addresList(cnt)
            Next
        End If
        Return outAddress
    End Function

    '宛先読み込み
    Private Sub ReadAddressProc(ByVal textPath As String,
                                ByRef toList As List(Of String),
                                ByRef ccList As List(Of String),
                                ByRef bccList As List(Of String))
        '顧客先宛先
        If System.IO.File.Exists(textPath) = True Then
            Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
            Dim sr As New System.IO.StreamReader(textPath, encoding)

            While (Not sr.EndOfStream)
                ' Each line is expected as address,type, where type 1, 2 or 3 picks To, Cc or Bcc.
                ' Lines with no comma, a non-numeric type or any other number are skipped, and
                ' fields after the second are ignored.
                Dim items() As String = sr.ReadLine().Split(",")
                Dim setType As Integer = Nothing
                If items.Length > 1 AndAlso Integer.TryParse(items(1), setType) = True Then
                    If setType = 1 Then             'To
                        toList.Add(items(0))
                    ElseIf setType = 2 Then         'Cc
                        ccList.Add(items(0))
                    ElseIf setType = 3 Then         'Bcc
                        bccList.Add(items(0))
                    End If
                End If
            End While
            sr.Close()
        End If

    End Sub

    '宛先設定
    Private Sub SetAddress(ByRef msg As MSMAPI.MAPIMessages)
        Dim path As String
        ' recipId is passed ByRef through both ReadAddress calls so recipients get consecutive
        ' indexes. For example, three accepted client lines use 0 to 2 and the office file
        ' continues at 3.
        Dim recipId As Integer = 0
        Dim officTxtName As String = "OfficeAddress.txt"
        Dim clientTxtName As String = "ClientAddress.txt"

        '顧客先アドレス読み込み
        If rbtClient.Checked = True Then
            path = FrmMain.DataPath & "\" & SelectedTestName & "\" & clientTxtName
            If System.IO.File.Exists(path) = True Then
                Call ReadAddress(msg, path, recipId)
            End If
        End If

        '自社アドレス読み込み
        path = FrmMain.DataPath & "\" & officTxtName
        If System.IO.File.Exists(path) = True Then
            Call ReadAddress(msg, path, recipId)
        End If
    End Sub

    '宛先読み込み( txt → send)
    Private Sub ReadAddress(ByRef msg As MSMAPI.MAPIMessages, ByRef path As String, ByRef rid As Integer)
        Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Using sr As New System.IO.StreamReader(path, encoding)
        While (Not sr.EndOfStream)
            Dim items() As String = sr.ReadLine().Split(",")
            Dim mailaddr As String = items(0)
            Dim addrType As Integer = Nothing
            If items.Length > 1 AndAlso Integer.TryParse(items(1), addrType) = True Then
                ' The type number is passed straight to RecipType, where MAPI treats 1, 2 and 3 as
                ' To, Cc and Bcc.
                If (1 <= addrType) And (addrType <= 3) Then
                    ' Setting RecipIndex one past the last used index adds a new recipient. rid
                    ' grows only for accepted lines, so the indexes stay contiguous.
                    msg.RecipIndex = rid
                    msg.RecipAddress = mailaddr
                    msg.RecipType = addrType
                    rid += 1
                End If
            End If
        End While
        End Using
    End Sub

    '調査コンボボックスのマウススクロール無効
    Private Sub CbxTestName_MouseWheel(sender As Object, e As HandledMouseEventArgs) Handles cbxTestName.MouseWheel
        ' Marking the wheel event handled stops scrolling from changing the test, which would
        ' reload both dependent lists.
        e.Handled = True
    End Sub

    'ボーリングコンボボックスのマウススクロール無効
    Private Sub CbxBoringName_MouseWheel(sender As Object, e As HandledMouseEventArgs) Handles cbxBoringName.MouseWheel
        ' Same as for the test box: stops the wheel from changing the boring and reloading the
        ' file list.
        e.Handled = True
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        'エクスプローラーで日報保存フォルダを開く(20171030追加)
        If (cbxTestName.SelectedIndex = -1) Or (cbxBoringName.SelectedIndex = -1) Then
            MessageBox.Show("調査名およびボーリング名を選択してください。", "メール送信", MessageBoxButtons.OK)
        Else
            Dim openfolder As String

            ' Same path as _reportPath, but rebuilt from the current selections. Nothing happens
            ' if the folder does not exist.
            openfolder = FrmMain.DataPath & "\" &
                          cbxTestName.SelectedItem & "\" &
                          cbxBoringName.SelectedItem & "\" & "Report"

            If System.IO.Directory.Exists(openfolder) = True Then
                ' Process.Start on a folder path opens it in Explorer.
                System.Diagnostics.Process.Start(openfolder)
            End If
        End If

    End Sub

    Private Sub ChkManual_CheckedChanged(sender As Object, e As EventArgs) Handles chkManual.CheckedChanged

        ' Manual mode disables the file list and unchecks every item, so no stale checks remain if
        ' it is switched off again. The choice is stored in My.Settings.ManualAttach, which the
        ' load handler reads back.
        If chkManual.Checked = True Then
            My.Settings.ManualAttach = True
            clbxFileName.Enabled = False
            Dim cnt As Integer
            For cnt = 0 To clbxFileName.Items.Count - 1
                clbxFileName.SetItemCheckState(cnt, CheckState.Unchecked)
            Next
        Else
            My.Settings.ManualAttach = False
            clbxFileName.Enabled = True
        End If

    End Sub
End Class
End Namespace

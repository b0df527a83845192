Imports DailyReport

Public Class MailTests
    Private ReadOnly Forms As My.MyProject.MyForms = My.MyProject.Forms

    ''' <summary>
    ''' NewSurvey makes survey S1 with boring B-1 and two files in its Report folder whose names
    ''' match the workbook and the XML. It also points MAPIMessages.MailPickupFolder at root\Mail,
    ''' where the tests look for .eml files.
    ''' </summary>
    Private Function NewSurvey(root As String) As String
        Dim report = Path.Combine(FrmMain.DataPath, "S1", "B-1", "Report")
        Directory.CreateDirectory(report)
        ' The contents do not matter; only the file names are looked for in the mail.
        File.WriteAllText(Path.Combine(report, "B-1_20261201.xls"), "book")
        File.WriteAllText(Path.Combine(report, "B-1.xml"), "<xml/>")
        MSMAPI.MAPIMessages.MailPickupFolder = Path.Combine(root, "Mail")
        Return report
    End Function

    ' メールアドレス設定 writes both files; automatic mode leaves one message in the mail folder.
    <Fact>
    Public Sub AutomaticSendWritesMessageWithRecipientsAndAttachments()
        Dim root = Ui.NewFolders()
        NewSurvey(root)
        Dim mail = Forms.frmMail
        mail.Show()
        ' S1 is expected at index 0, as the one survey NewSurvey made.
        mail.cbxTestName.SelectedIndex = 0
        mail.btnSetAddress.PerformClick()
        Dim setAddress = Forms.frmSetAddress
        ' A tick goes through the grid's CellValueChanged rule, as a click does.
        setAddress.dgvOfficeAddress.Rows.Add("o1@office.example", False, False, False)
        setAddress.dgvOfficeAddress.CurrentCell = setAddress.dgvOfficeAddress(1, 0)
        setAddress.dgvOfficeAddress.BeginEdit(False)
        setAddress.dgvOfficeAddress(1, 0).Value = True
        ' Grid column n stands for kind n in the address files. Kind 1 becomes To, 2 becomes Cc
        ' and 3 becomes Bcc, so o1 (column 1) is To, c2 (column 2) is Cc, and o2 (column 3) must
        ' appear only in X-Receiver.
        setAddress.dgvOfficeAddress.Rows.Add("o2@office.example", False, False, True)
        setAddress.dgvClientAddress.Rows.Add("c1@client.example", True, False, False)
        setAddress.dgvClientAddress.Rows.Add("c2@client.example", False, True, False)
        setAddress.btnClose.PerformClick()
        Assert.True(mail.Visible)

        ' With chkManual off the message is sent without the manual step, and both Report files
        ' are ticked to go as attachments.
        mail.chkManual.Checked = False
        mail.clbxFileName.SetItemChecked(0, True)
        mail.clbxFileName.SetItemChecked(1, True)
        Ui.Answer(DialogResult.OK)
        mail.Button1.PerformClick()

        ' Single fails unless exactly one .eml file exists, so this also checks that one send
        ' wrote one message.
        Dim eml = File.ReadAllText(Directory.GetFiles(Path.Combine(root, "Mail"), "*.eml").Single())
        ' The headers end at the first blank line; searching only that part keeps body and
        ' attachment text from matching the header patterns.
        Dim headers = eml.Substring(0, eml.IndexOf(vbCrLf & vbCrLf))
        Assert.Matches("(?m)^To: .*o1@office\.example", headers)
        Assert.Matches("(?m)^To: .*c1@client\.example", headers)
        Assert.Matches("(?m)^Cc: .*c2@client\.example", headers)
        Assert.DoesNotMatch("(?m)^(To|Cc): .*o2@office", headers)
        Assert.Matches("(?m)^X-Receiver: o2@office\.example", headers)
        ' The Japanese subject is encoded in the header, so it is decoded before the check.
        Assert.Contains("日報送信", DecodeSubject(headers))
        Assert.Contains("B-1_20261201.xls", eml)
        Assert.Contains("B-1.xml", eml)

        ' 自社のみ leaves the client addresses out.
        mail.rbtOffice.Checked = True
        Ui.Answer(DialogResult.OK)
        mail.Button1.PerformClick()
        ' The second message is told from the first by its text; Single again requires exactly one
        ' new file.
        Dim second = Directory.GetFiles(Path.Combine(root, "Mail"), "*.eml").Select(AddressOf File.ReadAllText).Single(Function(t) t <> eml)
        Assert.DoesNotContain("client.example", second)
        Assert.Contains("o1@office.example", second)

        ' A line without a kind, which 宛先設定 lists as no recipient, is passed over.
        File.AppendAllText(Path.Combine(FrmMain.DataPath, "OfficeAddress.txt"), "o3@office.example" & vbCrLf)
        Ui.Answer(DialogResult.OK)
        mail.Button1.PerformClick()
        ' A third file shows the send still went out although the added line has no kind.
        Assert.Equal(3, Directory.GetFiles(Path.Combine(root, "Mail"), "*.eml").Length)
    End Sub

    ' frmSetAddress reads both address files into its grids and writes them back unchanged.
    <Fact>
    Public Sub SetAddressRoundTripsBothFiles()
        Dim root = Ui.NewFolders()
        NewSurvey(root)
        Dim sjis = Text.Encoding.GetEncoding("Shift_JIS")
        Dim office = Path.Combine(FrmMain.DataPath, "OfficeAddress.txt")
        Dim client = Path.Combine(FrmMain.DataPath, "S1", "ClientAddress.txt")
        ' Each line is address,kind. Kind 0 (c@) is no recipient but must survive the round trip,
        ' as must the order of the lines.
        File.WriteAllLines(office, {"a@office.example,1", "b@office.example,3", "c@office.example,0"}, sjis)
        File.WriteAllLines(client, {"d@client.example,2", "e@client.example,1"}, sjis)
        Dim mail = Forms.frmMail
        mail.Show()
        mail.cbxTestName.SelectedIndex = 0
        mail.btnSetAddress.PerformClick()
        ' Client line d has kind 2, so column 2 of row 0 is ticked.
        Assert.Equal(True, Forms.frmSetAddress.dgvClientAddress(2, 0).Value)
        Forms.frmSetAddress.btnClose.PerformClick()
        Assert.Equal({"a@office.example,1", "b@office.example,3", "c@office.example,0"}, File.ReadAllLines(office, sjis))
        Assert.Equal({"d@client.example,2", "e@client.example,1"}, File.ReadAllLines(client, sjis))
    End Sub

    ''' <summary>
    ''' DecodeSubject reads one Q-encoded UTF-8 word of the form =?utf-8?Q?...?=: "=" plus two hex
    ''' digits is one byte, "_" is a space, and any other character is its own byte. The bytes are
    ''' then decoded as UTF-8, so "x_y" gives "x y".
    ''' </summary>
    Private Function DecodeSubject(headers As String) As String
        ' Substring(8) drops the 8 characters of "Subject:".
        Dim line = headers.Split({vbCrLf}, StringSplitOptions.None).First(Function(l) l.StartsWith("Subject:")).Substring(8).Trim()
        Dim m = Text.RegularExpressions.Regex.Match(line, "=\?utf-8\?Q\?(.*)\?=", Text.RegularExpressions.RegexOptions.IgnoreCase)
        ' A subject with no encoded word is returned as it stands.
        If Not m.Success Then Return line
        Dim bytes As New List(Of Byte)
        Dim q = m.Groups(1).Value
        Dim i = 0
        While i < q.Length
            If q(i) = "="c Then
                ' Base 16 reads the two hex digits after "=", and i then moves past all three
                ' characters.
                bytes.Add(Convert.ToByte(q.Substring(i + 1, 2), 16))
                i += 3
            Else
                bytes.Add(CByte(AscW(If(q(i) = "_"c, " "c, q(i)))))
                i += 1
            End If
        End While
        Return Text.Encoding.UTF8.GetString(bytes.ToArray())
    End Function
End Class

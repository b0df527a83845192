' Edits two address lists, office and client, each stored as a Shift_JIS text file with one
' address per line. On load both files are read into ArrayLists and shown in list boxes. The add
' and delete buttons change the ArrayList first and then rebuild the matching list box from it, so
' list box indexes line up with list positions. On closing, the mail form is made visible again
' and both files are rewritten from the lists.
Imports System
Imports System.Text
Imports System.Windows.Forms
Imports System.IO

Namespace DailyReport
Partial Public Class frmAddressList
    ''' <summary>
    ''' Set by ReadText and reused by WriteText, so the files are written in the same encoding they
    ''' were read in.
    ''' </summary>
    Private _enc As System.Text.Encoding
    Private _officeTextPath As String
    Private _clientTextPath As String
    Private _officeAddresses As New ArrayList
    Private _clientAddresses As New ArrayList

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub FrmAddressTable_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim OfficeCSV As String = "OfficeAddress.txt"
        Dim ClientCSV As String = "ClientAddress.txt"

        Label2.Text = "顧客宛てメールアドレス一覧（" + frmMail.SelectedTestName + "）"

        Me._officeTextPath = FrmMain.DataPath & "\" & OfficeCSV
        ' The client file lives in a subfolder named after the test chosen in the mail form, while
        ' the office file sits directly under the data folder.
        Me._clientTextPath = FrmMain.DataPath & "\" & frmMail.SelectedTestName + "\" & ClientCSV

        ReadText()

        If lbxOfficeAddress.Items.Count >= 1 Then
            lbxOfficeAddress.SelectedIndex = 0
        End If

        If lbxClientAddress.Items.Count >= 1 Then
            lbxClientAddress.SelectedIndex = 0
        End If
    End Sub

    Private Sub ReadText()
        Dim sr As StreamReader
        Dim lineText As String

        Me._enc = System.Text.Encoding.GetEncoding("Shift_JIS")

        ' A missing file just leaves its list and list box empty, and WriteText writes the file
        ' out on close.
        If System.IO.File.Exists(Me._officeTextPath) Then
            sr = New StreamReader(Me._officeTextPath, Me._enc)
            While sr.EndOfStream = False
                lineText = sr.ReadLine()
                Me._officeAddresses.Add(lineText)
            End While
            sr.Close()

            For Each AADD As Object In Me._officeAddresses
                lbxOfficeAddress.Items.Add(AADD)
            Next
        End If

        If System.IO.File.Exists(Me._clientTextPath) Then
            sr = New StreamReader(Me._clientTextPath, Me._enc)
            While sr.EndOfStream = False
                lineText = sr.ReadLine()
                Me._clientAddresses.Add(lineText)
            End While
            sr.Close()

            For Each AADD As Object In Me._clientAddresses
                lbxClientAddress.Items.Add(AADD)
            Next
        End If
    End Sub

    Private Sub BtnAddOffice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddOffice.Click
        Dim addAddress As String = InputBox("追加するメールアドレスを入力してください。", "メールアドレス追加")

        ' InputBox returns an empty string on cancel or blank input, so nothing is added then; the
        ' duplicate check compares whole strings exactly, so an address differing only in case
        ' counts as new.
        If Not addAddress = "" Then
            If Me._officeAddresses.Contains(addAddress) Then
                MessageBox.Show("登録済みのメールアドレスです。" & vbCrLf & vbCrLf & addAddress, "メールアドレス追加", MessageBoxButtons.OK)
                Return
            Else
                Me._officeAddresses.Add(addAddress)
                UpdateLbxOfficeAddress()
            End If
        End If
    End Sub

    Private Sub BtnAddClient_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddClient.Click
        Dim addAddress As String = InputBox("追加するメールアドレスを入力してください。", "メールアドレス追加")

        If Not addAddress = "" Then
            If Me._clientAddresses.Contains(addAddress) Then
                MessageBox.Show("登録済みのメールアドレスです。" & vbCrLf & vbCrLf & addAddress, "メールアドレス追加", MessageBoxButtons.OK)
                Return
            Else
                Me._clientAddresses.Add(addAddress)
                UpdateLbxClientAddress()
            End If
        End If
    End Sub

    Private Sub BtnDelOffice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelOffice.Click
        If lbxOfficeAddress.Items.Count = 0 Then
            Return
        End If

        ' Removal goes by the list box's selected index, which matches the ArrayList position
        ' because the list box is rebuilt from that list in the same order.
        Dim result As DialogResult = MessageBox.Show("次のメールアドレスを削除しますか？" & vbCrLf & vbCrLf & lbxOfficeAddress.SelectedItem, "メールアドレス削除", MessageBoxButtons.OKCancel)

        If result = DialogResult.OK Then
            Me._officeAddresses.RemoveAt(lbxOfficeAddress.SelectedIndex)
            UpdateLbxOfficeAddress()
        End If
    End Sub

    Private Sub BtnDelClient_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelClient.Click
        If lbxClientAddress.Items.Count = 0 Then
            Return
        End If

        ' The client list follows the same rule: the selected index is the position in the client
        ' ArrayList.
        Dim result As DialogResult = MessageBox.Show("次のメールアドレスを削除しますか？" & vbCrLf & vbCrLf & lbxClientAddress.SelectedItem, "メールアドレス削除", MessageBoxButtons.OKCancel)

        If result = DialogResult.OK Then
            Me._clientAddresses.RemoveAt(lbxClientAddress.SelectedIndex)
            UpdateLbxClientAddress()
        End If
    End Sub

    Private Sub UpdateLbxOfficeAddress()
        ' The list box is cleared and refilled rather than patched, and the first entry is
        ' reselected so the delete button has a selection to act on while entries exist.
        lbxOfficeAddress.Items.Clear()

        For Each AADD As Object In Me._officeAddresses
            lbxOfficeAddress.Items.Add(AADD)
        Next

        If lbxOfficeAddress.Items.Count > 0 Then
            lbxOfficeAddress.SelectedIndex = 0
        End If
    End Sub

    Private Sub UpdateLbxClientAddress()
        lbxClientAddress.Items.Clear()

        For Each AADD As Object In Me._clientAddresses
            lbxClientAddress.Items.Add(AADD)
        Next

        If lbxClientAddress.Items.Count > 0 Then
            lbxClientAddress.SelectedIndex = 0
        End If
    End Sub

    Private Sub BtnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub FrmAddressList_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing by the button or by the window frame both pass through here, so the lists are
        ' saved on each close.
        frmMail.Visible = True

        WriteText()
    End Sub

    Private Sub WriteText()
        ' Passing False overwrites each file with the current list, so deletions are persisted; an
        ' empty list leaves an empty file.
        Dim sw As New StreamWriter(Me._officeTextPath, False, Me._enc)

        For Each addText As String In Me._officeAddresses
            sw.WriteLine(addText)
        Next
        sw.Close()

        Dim sw2 As New StreamWriter(Me._clientTextPath, False, Me._enc)

        For Each addText As String In Me._clientAddresses
            sw2.WriteLine(addText)
        Next
        sw2.Close()
    End Sub
End Class
End Namespace

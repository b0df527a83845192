' Defines the data records of the report and the application's main menu form. Each structure
' groups string fields for one part of the report: coordinates, local definition, property survey,
' orderer, standards, survey period and survey base. Each has initial(), which clears every field,
' and DataExits(), which says whether any field holds text. FrmMain creates the Data and Setting
' folders when it loads. Its buttons open another form and then hide the menu, and two of them
' first set the shared FlgSelect mode. Shared fields keep paths and selections at class level, so
' any form can read them.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Collections.Generic
Namespace DailyReport
''' <summary>
''' In every structure here, DataExits() joins all the fields and returns True only when the joined
''' text is not empty. For example, with Keido_do = "35" and every other field empty, the join is
''' "35", its length is 2, and the result is True. VB's &amp; operator treats Nothing as an empty
''' string, so a default structure that never ran initial() returns False rather than failing.
''' </summary>
Public Structure KeidoidoStructure
    '-------------------------------
    '緯度、経度
    '-------------------------------
    Public Keido_do As String
    Public Keido_hun As String
    Public Keido_byou As String
    Public Ido_do As String
    Public Ido_hun As String
    Public Ido_byou As String
    Public GetCode As String
    Public GetExplain As String
    Public AccuracyCode As String
    Public Sokuchikei As String
    '初期化
    Public Sub initial()
        '-------------------------------
        '緯度、経度
        '-------------------------------
        Keido_do = ""
        Keido_hun = ""
        Keido_byou = ""
        Ido_do = ""
        Ido_hun = ""
        Ido_byou = ""
        GetCode = ""
        GetExplain = ""
        AccuracyCode = ""
        Sokuchikei = ""
    End Sub
    Public Function DataExits() As Boolean
        Dim Tmp As String
        Tmp = ""
        Tmp = Tmp & Keido_do & Keido_hun & Keido_byou & Ido_do & Ido_hun & Ido_byou & GetCode & GetExplain & AccuracyCode & Sokuchikei
        If Tmp.Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
End Structure
Public Structure LocalStructure
    '-------------------------------
    '局所－役務仕様作業（電子）
    '-------------------------------
    Public Definition As String             '定義
    Public Coordinates As String            '座標
    '初期化
    Public Sub initial()
        Definition = ""
        Coordinates = ""
    End Sub
    Public Function DataExits() As Boolean
        Dim Tmp As String
        Tmp = ""
        Tmp = Tmp & Definition & Coordinates
        If Tmp.Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
End Structure
Public Structure SurveyStructure
    '-------------------------------
    '調査－物件調査
    '-------------------------------
    Public Address As String                '住所
    Public Code1 As String                  '図面コード
    Public Code2 As String                  'コードⅡ
    Public Code3 As String                  'コードⅢ
    '初期化
    Public Sub initial()
        Address = ""
        Code1 = ""
        Code2 = ""
        Code3 = ""
    End Sub
    Public Function DataExits() As Boolean
        Dim Tmp As String
        Tmp = ""
        Tmp = Tmp & Address & Code1 & Code2 & Code3
        If Tmp.Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
End Structure
Public Structure OrderStructure
    '-------------------------------
    '注文者
    '-------------------------------
    Public Name As String                   '名称
    Public Code As String                   'コード
    '初期化
    Public Sub initial()
        Name = ""
        Code = ""
    End Sub
    Public Function DataExits() As Boolean
        Dim Tmp As String
        Tmp = ""
        Tmp = Tmp & Name & Code
        If Tmp.Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
End Structure
Public Structure BaseInfoStructure
    '-------------------------------
    '規定・規格
    '-------------------------------
    Public Standards As List(Of String)                 '規定・規格
    '初期化
    Public Sub initial()
        ' Standards stays Nothing until this line creates the list. initial() must therefore run
        ' before DataExits() or before items are added, or the Count read below throws.
        Standards = New List(Of String)
    End Sub
    Public Function DataExits() As Boolean
        ''データが入っている場合
        Dim Tmp As String
        Tmp = ""
        ' An empty list skips the loop and returns False. A list that holds only empty strings
        ' also returns False.
        For Seq As Integer = 0 To Me.Standards.Count - 1
            Tmp = Tmp & Standards(Seq)
        Next
        If Tmp.Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
End Structure
Public Structure SurvayPeriodStructure
    '-------------------------------
    '調査期間
    '-------------------------------
    Public StartDay As String                       '001:開始年月日
    Public EndDay As String                         '002:終了年月日
    '初期化
    Public Sub initial()
        StartDay = ""
        EndDay = ""
    End Sub
    Public Function DataExits() As Boolean
        Dim Tmp As String
        Tmp = ""
        Tmp = Tmp & StartDay & EndDay
        If Tmp.Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
End Structure
''' <summary>
''' The boring counts are kept as text, so a value of "0" still counts as present data in
''' DataExits().
''' </summary>
Public Structure SurveyBaseStructure
    Public Koujimei As String
    Public Tyousamei As String
    Public Tyousamokuteki As String
    Public TyousaTaisyou As String
    Public BoringName As String
    Public BoringMaxNum As String
    Public BoringNum As String
    Public Sub initial()
        Koujimei = ""
        Tyousamei = ""
        Tyousamokuteki = ""
        TyousaTaisyou = ""
        BoringName = ""
        BoringMaxNum = ""
        BoringNum = ""
    End Sub
    Public Function DataExits() As Boolean
        Dim Tmp As String = ""
        Tmp = Tmp & Koujimei & Tyousamei & Tyousamokuteki & TyousaTaisyou & BoringName & BoringMaxNum & BoringNum
        If Tmp.Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
End Structure
Public Class FrmMain
    ' 0: 日報作成, 1: 日報編集 (frmSelect のモード)
    Public Shared FlgSelect As Integer
    'データフォルダ（調査フォルダ、TestFinished.txt、OfficeAddress.txt、書式.xls）
    Public Shared DataPath As String = System.IO.Path.Combine(Application.StartupPath, "Data")
    '設定フォルダ（ユーザーのコード表、定型文）
    Public Shared SettingPath As String = System.IO.Path.Combine(Application.StartupPath, "Setting")
    ''' <summary>
    ''' These shared members live for the whole run and are visible from every form, not from one
    ''' FrmMain instance.
    ''' </summary>
    Public Shared SelectedTestName As String
    Public Shared SelectedBoringName As String
    Public Shared SelectedFolderPath As String
    Public Shared SelectedCsvPath As String
    Public Shared DatReportEditing As Date

    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' CreateDirectory does nothing when the folder already exists, so this can run on every
        ' load without error.
        System.IO.Directory.CreateDirectory(DataPath)
        For Each folder As String In {"code\doshitu\ver300", "code\hyoudai\referdata", "code\sample"}
            ' CreateDirectory also builds any missing parent folders, so each nested path under
            ' Setting is created in one call.
            System.IO.Directory.CreateDirectory(SettingPath & "\" & folder)
        Next
    End Sub

    Private Sub BtnCreate_Click(sender As Object, e As EventArgs) Handles BtnCreate.Click
        FlgSelect = 0
        ' Show opens frmSelect without blocking, so this handler returns at once. The menu is
        ' hidden rather than closed, which keeps this instance available to be shown again.
        frmSelect.Show()
        Me.Visible = False
    End Sub

    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        FlgSelect = 1
        frmSelect.Show()
        Me.Visible = False
    End Sub

    Private Sub BtnOpenExcel_Click(sender As Object, e As EventArgs) Handles BtnOpenExcel.Click
        FrmOpenExcel.Show()
        Me.Visible = False
    End Sub

    Private Sub BtnMail_Click(sender As Object, e As EventArgs) Handles BtnMail.Click
        frmMail.Show()
        Me.Visible = False
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        ' Unlike the other buttons, this closes the menu form instead of hiding it.
        Me.Close()
    End Sub
End Class
End Namespace

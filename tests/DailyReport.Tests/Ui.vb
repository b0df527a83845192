Imports Xunit
Imports System.Reflection
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's modal dialogs from a test. A timer on the test's thread looks at the open
''' forms: a message box is answered with the next queued answer (else OK) and its text is kept in
''' Messages; a form that a queued handler accepts is handed to it once.
''' </summary>
Public Module Ui
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Exceptions that the forms' event handlers threw into the message loop.</summary>
    Public ReadOnly Errors As New List(Of Exception)
    Private ReadOnly _answers As New Queue(Of DialogResult)
    Private ReadOnly _handlers As New List(Of Func(Of Form, Boolean))
    Private _timer As Timer
    Private _hooked As Boolean

    ''' <summary>A fresh DataPath and SettingPath in a new temporary folder.</summary>
    Public Function NewFolders() As String
        Reset()
        Dim root As String = Path.Combine(Path.GetTempPath(), "dr-" & Guid.NewGuid().ToString("N"))
        DailyReport.FrmMain.DataPath = Path.Combine(root, "Data")
        DailyReport.FrmMain.SettingPath = Path.Combine(root, "Setting")
        Directory.CreateDirectory(DailyReport.FrmMain.DataPath)
        For Each folder In {"code/doshitu/ver300", "code/hyoudai/referdata", "code/sample"}
            Directory.CreateDirectory(Path.Combine(DailyReport.FrmMain.SettingPath, folder))
        Next
        Return root
    End Function

    Public Sub Reset()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Messages.Clear()
        Errors.Clear()
        If Not _hooked Then
            AddHandler Application.ThreadException, Sub(sender, e) Errors.Add(e.Exception)
            _hooked = True
        End If
        _answers.Clear()
        _handlers.Clear()
        If _timer IsNot Nothing Then _timer.Dispose()
        _timer = New Timer With {.Interval = 50}
        AddHandler _timer.Tick, AddressOf Tick
        _timer.Start()
    End Sub

    Public Sub Answer(result As DialogResult)
        _answers.Enqueue(result)
    End Sub

    Public Sub OnForm(Of T As Form)(act As Action(Of T))
        _handlers.Add(Function(f)
                          If Not TypeOf f Is T Then Return False
                          act(DirectCast(f, T))
                          Return True
                      End Function)
    End Sub

    ''' <summary>Types the text into the next InputBox and presses OK.</summary>
    Public Sub OnInputBox(text As String)
        _handlers.Add(Function(f)
                          If f.GetType() IsNot GetType(Form) Then Return False
                          Dim box = f.Controls.OfType(Of TextBox).FirstOrDefault()
                          If box Is Nothing Then Return False
                          box.Text = text
                          f.DialogResult = DialogResult.OK
                          Return True
                      End Function)
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse f.IsDisposed Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = If(_answers.Count > 0, _answers.Dequeue(), DialogResult.OK)
                Return
            End If
            For Each handler In _handlers.ToList()
                If handler(f) Then
                    _handlers.Remove(handler)
                    Return
                End If
            Next
        Next
    End Sub

    ''' <summary>Brings forward the tab pages that hold the control, outermost first.</summary>
    Public Sub ShowTabOf(control As Control)
        If control.Parent Is Nothing Then Return
        ShowTabOf(control.Parent)
        If Not TypeOf control Is TabPage Then Return
        ' Mono leaves the page hidden that is selected when another page is removed before the
        ' form shows; selecting another page first shows it.
        Dim tabs = DirectCast(control.Parent, TabControl)
        If tabs.SelectedTab Is control AndAlso tabs.TabCount > 1 Then tabs.SelectedIndex = If(tabs.SelectedIndex = 0, 1, 0)
        tabs.SelectedTab = DirectCast(control, TabPage)
    End Sub

    ''' <summary>Types the text into a cell and moves on to the cell to its right, as Tab does.</summary>
    Public Sub TypeCell(grid As DataGridView, column As Integer, row As Integer, text As String)
        grid.CurrentCell = grid(column, row)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        grid.CurrentCell = grid(column + 1, row)
    End Sub

    ''' <summary>Lets queued window messages run.</summary>
    Public Sub Pump()
        For i = 1 To 5
            Application.DoEvents()
        Next
    End Sub
End Module

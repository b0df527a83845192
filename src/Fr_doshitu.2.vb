' Declares lookup lists, cell styles and a group table for this form, then wires it up when it is
' built. The constructor runs InitializeComponent first, because the menu and binding steps after
' it use controls that it creates. It then builds the context menus, registers the grid events and
' binds the three-row group table to the V3_Group combo. RegisterPopupEvents fills two shared
' strips: one with insert and delete commands, and one with a depth-paste command. Two further
' items, for adding or deleting a row across all tables, are kept in fields without being placed
' in either strip here.
Imports System.Text

Namespace DailyReport
Partial Public Class Fr_doshitu
    Inherits System.Windows.Forms.Form

    Private _autoCompleteSource As New AutoCompleteStringCollection

    Private _trueCellStyle As New DataGridViewCellStyle
    Private _falseCellStyle As New DataGridViewCellStyle

    Private _dcode1Names As New List(Of String)
    Private _dcode1Marks As New List(Of String)
    Private _dcode1Codes As New List(Of String)

    Private _dcode2Names As New List(Of String)
    Private _dcode2Marks As New List(Of String)
    Private _dcode2Codes As New List(Of String)

    Private _dcode3Names As New List(Of String)
    Private _dcode3Marks As New List(Of String)
    Private _dcode3Codes As New List(Of String)

    Private _ganshuNames As New List(Of String)
    Private _ganshuMarks As New List(Of String)
    Private _ganshuCodes As New List(Of String)

    Private _doshituNames As New List(Of String)
    Private _doshituDepths As New List(Of String)

    Private _v3Codes As New List(Of SOILCODE)
    Private _v3Gansekis As New List(Of GansekiStructure)

    Private _gansekiGroupTable As New DataTable
    Private _alternationSeparators() As String = {"・", "と", ",", "、"}

    ''' <summary>
    ''' Created once per form; GetEncoding throws if the runtime cannot supply Shift_JIS.
    ''' </summary>
    Private ReadOnly _encShiftJis As Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

    Public Sub New()
        InitializeComponent()

        RegisterPopupEvents()
        RegisterDgvEvents()

        ' The same ColumnId and ColumnName constants become ValueMember and DisplayMember below,
        ' so they must stay identical.
        _gansekiGroupTable.Columns.Add(ColumnId, GetType(String))
        _gansekiGroupTable.Columns.Add(ColumnName, GetType(String))

        _gansekiGroupTable.Rows.Add("1", "単層")
        _gansekiGroupTable.Rows.Add("2", "互層")
        _gansekiGroupTable.Rows.Add("3", "混在岩")

        ' Marks the seeded rows as Unchanged rather than Added.
        _gansekiGroupTable.AcceptChanges()

        ' The combo shows the name text, and its SelectedValue is the id string "1", "2" or "3".
        V3_Group.DataSource = _gansekiGroupTable
        V3_Group.DisplayMember = ColumnName
        V3_Group.ValueMember = ColumnId
    End Sub

    Private Sub RegisterPopupEvents()

        Dim insertMenu As ToolStripMenuItem = New ToolStripMenuItem With {
            .Text = "行挿入"
        }
        AddHandler insertMenu.Click, AddressOf InsertRowEvent

        Dim deleteMenu As ToolStripMenuItem = New ToolStripMenuItem With {
            .Text = "行削除"
        }
        AddHandler deleteMenu.Click, AddressOf DeleteRowEvent

        _popInsertDelete = New ContextMenuStrip
        _popInsertDelete.Items.AddRange(New ToolStripItem() {insertMenu, deleteMenu})

        _menuAddRowAllTable = New ToolStripMenuItem With {
            .Text = "すべての表に行を追加"
        }
        AddHandler _menuAddRowAllTable.Click, AddressOf InsertRowAllListEvent

        _menuDeleteRowAllTable = New ToolStripMenuItem With {
            .Text = "すべての表から該当行を削除"
        }
        AddHandler _menuDeleteRowAllTable.Click, AddressOf DeleteRowAllListEvent

        Dim copyDepthMenu As ToolStripMenuItem = New ToolStripMenuItem With {
            .Text = "土質深度を貼り付ける"
        }
        AddHandler copyDepthMenu.Click, AddressOf CopyDepthEvent

        _popDepth = New ContextMenuStrip
        _popDepth.Items.Add(copyDepthMenu)

    End Sub

End Class
End Namespace

' Declares the state behind a Windows Forms form: buttons, DataGridView columns and one grid held
' by the designer, plus private fields for cell editing, an error flag and right-click menus.
' Every control field is Friend WithEvents, so handlers bound with Handles clauses follow the
' field when it is reassigned. The class is Partial, so all of these fields are shared state for
' every other part of Fr_doshitu. The private fields start as Nothing or False until code assigns
' them. Option Strict On rejects implicit narrowing conversions and late binding in this file.
Option Strict On

Imports ObraRen.Legacy.Framework.VisualBasic
Imports ObraRen.Legacy.VBExtension
Imports ObraRen.Windows.Forms
Imports ObraRen.Windows.Forms.Legacy
Imports ObraRen.Windows.Forms.Legacy.Spread
Imports DrawingTools

Namespace DailyReport
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Fr_doshitu
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from anywhere in the assembly. With WithEvents, handlers
    ''' declared with Handles detach from the old object and attach to the new one whenever the
    ''' field is reassigned.
    ''' </summary>
    Friend WithEvents UseRockFaceCodeAdd_Btn As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn49 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn50 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn51 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn46 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn47 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn48 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UseRockCodeAdd_Btn As System.Windows.Forms.Button
    Friend WithEvents UseRockFaceCodeDelete_Btn As System.Windows.Forms.Button
    Friend WithEvents UseRockCodeDelete_Btn As System.Windows.Forms.Button
    ''' <summary>
    ''' This is the only grid declared among these fields. The many column fields are separate
    ''' objects, and nothing shown here ties a column to a particular grid.
    ''' </summary>
    Friend WithEvents v3_subcode2_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn52 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Classic_depth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Classic_dname1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Classic_dmark1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Classic_dcode1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Classic_dname2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Classic_dmark2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Classic_dcode2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents outline As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents V3_Depth As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' V3_Group is the only combo box column here, so its cells take a value picked from an item
    ''' list instead of free text.
    ''' </summary>
    Friend WithEvents V3_Group As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents V3_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents V3_mark As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents V3_rockface As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents V3_rock As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents V3_metarockface As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents V3_metarock As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_dname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnGanbanMemo As System.Windows.Forms.Button
    Friend WithEvents BtnDoshituMemo As System.Windows.Forms.Button
    Friend WithEvents BtnDigProgressMemo As System.Windows.Forms.Button
    Friend WithEvents topdep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents downdep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents m_dname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents digProgress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents memo As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' This field is typed as the text box control that a DataGridView hosts while a text cell is
    ''' being edited. It stays Nothing until assigned, so code that reads it must allow for that.
    ''' </summary>
    Private _tbEditing As DataGridViewTextBoxEditingControl

    ' エラーチェックのフラグ
    Private _hasDoshituError As Boolean

    ' コンボボックス入力用リスト

    ' 深度ラジオボタンの True/False時のスタイル

    '岩種の一時リスト

    '岩級区分の一時リスト

    ' 岩石名、地質時代の一時リスト

    ' 深度の挿入、削除用のコンテキストメニュー
    Private _popInsertDelete As ContextMenuStrip
    ''' <summary>
    ''' A single field can remember only one grid at a time, however many grids share the
    ''' insert/delete menu. It is Nothing until assigned.
    ''' </summary>
    Private _selectedDgv As DataGridView

    ' 深度の前値用のコンテキストメニュー
    Private _popDepth As ContextMenuStrip

    ' V3コード

    Private _menuAddRowAllTable As ToolStripMenuItem
    ''' <summary>
    ''' Both menu items are declared without New, so each stays Nothing until some code assigns an
    ''' instance.
    ''' </summary>
    Private _menuDeleteRowAllTable As ToolStripMenuItem

    ' Shift-JIS

    Private Const ColumnId As String = "ID"
    ''' <summary>
    ''' Both constants are fixed at compile time. Keeping the ID and NAME literals here means a
    ''' column key can be changed with one edit.
    ''' </summary>
    Private Const ColumnName As String = "NAME"
End Class
End Namespace

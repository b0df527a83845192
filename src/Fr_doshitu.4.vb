' A soil and rock logging form whose grids are prepared in InitializeCommoms, filled by Dataset
' when the form is shown, and copied back into the FrmEdit.CXml lists when the form closes. The
' DTD version in FrmEdit.CXml.DTD decides the path. VER210 works on the soil grid doshitu_dgv.
' VER300 works on ganseki_dgv or ganseki_classic_dgv, chosen by the selected tab of
' Ver3_TabControl. Closing checks every grid, asks the user whether to save when the checks count
' problems, and rebuilds each CXml list from the grids. It then rewrites the user code CSV files
' and makes FrmEdit visible again, so nothing is stored unless the close goes through.
Namespace DailyReport
Partial Public Class Fr_doshitu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Bundled lists are read from the program's folder and user colours from FrmMain.SettingPath.
    ''' Fixed row counts are set, and the density and consistency combo items come from the first
    ''' column of their loaded grids. Header styling runs before SetHeaderTextAndWidth, so the texts
    ''' and widths set there are applied after the shared font and height.
    ''' </summary>
    Private Sub InitializeCommoms()
        ' Taken from the executing assembly's location, so the sample CSVs are found beside the
        ' program whatever the working directory is; only ColorUser.csv lives under
        ' FrmMain.SettingPath.
        Dim baseDir = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
        Dim codeDir = "code\doshitu"

        '色調
        '================================================================
        usercol_dgv.RowCount = 10
        Dim colorsampleFilePath = System.IO.Path.Combine(baseDir, codeDir, "ColorSample.csv")
        ReadAndSetOtherCode(samplecol_dgv, colorsampleFilePath)

        ' The same relative path is rewritten by FormClosing, so colours saved on one close are
        ' reloaded here the next time the form is built.
        Dim coloruserFilePath = System.IO.Path.Combine(FrmMain.SettingPath, codeDir, "ColorUser.csv")
        ReadAndSetOtherCode(usercol_dgv, coloruserFilePath)

        color_dgv.RowCount = 10
        ' Clearing the current cell leaves the grids with no focused cell when the form first
        ' appears.
        color_dgv.CurrentCell = Nothing
        samplecol_dgv.CurrentCell = Nothing
        usercol_dgv.ClearSelection()

        '記事
        '================================================================
        memo_dgv.RowCount = 10
        memo_dgv.CurrentCell = Nothing

        '限界深度
        outline_dgv.RowCount = 10
        outline_dgv.CurrentCell = Nothing

        '相対密度相対稠度
        '================================================================
        Dim densityFilePath = System.IO.Path.Combine(baseDir, codeDir, "Density.csv")
        ReadAndSetOtherCode(density_dgv, densityFilePath)

        Dim consistencyFilePath = System.IO.Path.Combine(baseDir, codeDir, "Consistency.csv")
        ReadAndSetOtherCode(consistency_dgv, consistencyFilePath)

        ' One loop fills both combos, bounded by density_dgv's row count, so consistency_dgv is
        ' read at the same row indices; the value in column 0 of each row becomes one item.
        For i = 0 To density_dgv.RowCount - 1
            densitycode.Items.Add(density_dgv(0, i).Value)
            consistencycode.Items.Add(consistency_dgv(0, i).Value)
        Next

        ' The relative density grid gets 20 rows, against 10 for the colour, memo and limit-depth
        ' grids.
        relative_dgv.RowCount = 20

        'ヘッダの設定
        For Each tp As TabPage In TabControl1.TabPages
            ' Only DataGridViewEx controls placed directly on a tab page are found here, which is
            ' why the two rock grids are styled separately below.
            For Each dgv As DataGridViewEx In tp.Controls.OfType(Of DataGridViewEx)
                SetHeaderSetting(dgv)
            Next
        Next
        '岩石の詳細画面
        SetHeaderSetting(ganseki_dgv)
        SetHeaderSetting(ganseki_classic_dgv)

        'テキスト設定
        SetHeaderTextAndWidth()

    End Sub

    ''' <summary>
    ''' Every grid passed in gets a size 11 header font in the grid's own family and style, a fixed
    ''' 40 pixel header row, a fixed 60 pixel row-header column and right-aligned row headers.
    ''' </summary>
    Private Sub SetHeaderSetting(ByRef dgv As DataGridViewEx)

        dgv.ColumnHeadersDefaultCellStyle.Font = _
            New Font(dgv.Font.FontFamily, 11, dgv.Font.Style)
        dgv.ColumnHeadersHeightSizeMode = _
            DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        ' The 40 pixel height fits the two-line header texts that SetHeaderTextAndWidth builds
        ' with vbCrLf.
        dgv.ColumnHeadersHeight = 40 '2段
        dgv.RowHeadersWidthSizeMode = _
            DataGridViewRowHeadersWidthSizeMode.DisableResizing
        dgv.RowHeadersWidth = 60 'UNITY上段
        dgv.RowHeadersDefaultCellStyle.Alignment = _
            DataGridViewContentAlignment.MiddleRight

    End Sub

    ''' <summary>
    ''' Column indices are fixed. ganseki_dgv must already have at least 8 columns and
    ''' ganseki_classic_dgv at least 7, or the column indexer throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub SetHeaderTextAndWidth()

        ' すべてのCRが来る。
        color_dgv.Columns(0).HeaderText = String.Format("下端深度{0}（m）", vbCrLf)
        usercol_dgv.Columns(0).HeaderText = "ユーザー登録色調名"
        memo_dgv.Columns(0).HeaderText = String.Format("上端深度{0}（m）", vbCrLf)
        memo_dgv.Columns(1).HeaderText = String.Format("下端深度{0}（m）", vbCrLf)

        ganseki_dgv.Columns(0).Width = 100
        ganseki_dgv.Columns(1).Width = 80
        ganseki_dgv.Columns(2).Width = 120
        ganseki_dgv.Columns(3).Width = 120
        ganseki_dgv.Columns(4).Width = 100
        ganseki_dgv.Columns(5).Width = 100
        ganseki_dgv.Columns(6).Width = 100
        ganseki_dgv.Columns(7).Width = 100

        ganseki_classic_dgv.Columns(0).Width = 100
        ganseki_classic_dgv.Columns(1).Width = 120
        ganseki_classic_dgv.Columns(2).Width = 120
        ganseki_classic_dgv.Columns(3).Width = 120
        ganseki_classic_dgv.Columns(4).Width = 120
        ganseki_classic_dgv.Columns(5).Width = 120
        ganseki_classic_dgv.Columns(6).Width = 120

        color_dgv.Columns(0).Width = 100

    End Sub

    Private Sub Fr_doshitu_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' For VER210 only, Makemarkcode is then run for columns 1 and 4 of every soil row. The
        ' same pass appears in FormClosing and Return_menu_Click.
        Dataset()

        If FrmEdit.CXml.DTD = DTDVesion.VER210 Then
            For i As Integer = 0 To doshitu_dgv.RowCount - 1
                '土質名
                Makemarkcode(1, i, False)
                Makemarkcode(4, i, False)
            Next
        End If

    End Sub

    ''' <summary>
    ''' The stages run in this order: close Fr_refer, run the per-row pass, count check failures,
    ''' confirm, check the orange cells, rebuild the CXml lists, save the user CSVs and show
    ''' FrmEdit. Each cancel exits before any list is cleared, so a cancelled close leaves
    ''' FrmEdit.CXml as it was.
    ''' </summary>
    Private Sub Fr_doshitu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


        If Fr_refer.Visible Then
            Fr_refer.Close()
        End If

        'スコア用チェック
        '================================================================
        For i As Integer = 0 To doshitu_dgv.RowCount - 1
            '土質名
            Makemarkcode(1, i, False)
            Makemarkcode(4, i, False)
        Next

        ' Each check below adds its count to NumCount, DepCount or CodeCount on this object.
        ' DtdMsg.Count is tested afterwards to decide whether to ask the user.
        Dim DtdMsg As New CMessage

        If FrmEdit.CXml.DTD = DTDVesion.VER210 Then
            ''  チェック対象 ver210
            '------------------------------------
            '   土質区分
            ' 　土質コード１  / 数値, チェック
            ' 　土質コード２  / 数値, チェック
            ' 　深度          / 数値, チェック

            '   相対密度相対稠度
            ' 　見出し(深度)  / 数値, チェック

            '   限界深度
            ' 　深度          / 数値, チェック

            DtdMsg.NumCount += Numloop(doshitu_dgv, 0, 0)
            DtdMsg.DepCount += Depnum(doshitu_dgv, 0)
            '2.10は整数チェックはコードだけ
            DtdMsg.NumCount += Numloop(doshitu_dgv, 3, 5)
            DtdMsg.NumCount += Numloop(doshitu_dgv, 6, 5)

        ElseIf FrmEdit.CXml.DTD = DTDVesion.VER300 Then

            ' The selected tab picks the grid to check. The same test later picks NormalData_ReGet
            ' or ClassicData_ReGet, so the grid that is checked is also the grid that is saved.
            If Ver3_TabControl.SelectedTab.Name = "Normal_TP" Then

                '---------------------------------------------------------
                '  CTRL+Vによる貼り付け防止とセルのフォーマットのチェック
                '
                '全てのカラムにチェックを行う場合
                DtdMsg.NumCount += DGVAction.DataGridViewDoubleCheck(ganseki_dgv, 0)
                DtdMsg.DepCount += DGVAction.DataGridViewDepthCheck(ganseki_dgv, 0)

                '　分類名１のセル内容を　: 1,2,3
                DtdMsg.CodeCount += DGVAction.DataGridViewCodeCheck(ganseki_dgv, 1, _
                                                   New List(Of String)(New String() _
                                                                       {"1", "2", "3"}))
                ' Every column from index 4 to the last gets the same integer check with limit 9.
                ' Adding a column to ganseki_dgv therefore adds it to this check.
                For i As Integer = 4 To ganseki_dgv.Columns.Count - 1
                    '符号1のカラムの内容を　: 0〜9
                    DtdMsg.CodeCount += DGVAction.DataGridViewIntegerCheck(ganseki_dgv, i, 9)
                Next

                'CTRL+Vによる貼り付け防止とセルのフォーマットのチェック
                '---------------------------------------------------------

            Else


                '---------------------------------------------------------
                '  CTRL+Vによる貼り付け防止とセルのフォーマットのチェック
                '
                '全てのカラムにチェックを行う場合
                DtdMsg.NumCount += DGVAction.DataGridViewDoubleCheck(ganseki_classic_dgv, 0)
                DtdMsg.DepCount += DGVAction.DataGridViewDepthCheck(ganseki_classic_dgv, 0)

                '　岩石　カラム 
                DtdMsg.CodeCount += DGVAction.DataGridViewIntegerCheck(ganseki_classic_dgv, 3, 9)

                '　変成岩　カラム
                DtdMsg.CodeCount += DGVAction.DataGridViewIntegerCheck(ganseki_classic_dgv, 6, 9)
                'CTRL+Vによる貼り付け防止とセルのフォーマットのチェック
                '---------------------------------------------------------
            End If
        End If

        ' The colour, memo, limit-depth and relative grids are checked for every DTD version; both
        ' depth columns of memo_dgv are checked.
        DtdMsg.NumCount += Numloop(color_dgv, 0, 0)
        DtdMsg.DepCount += Depnum(color_dgv, 0)

        DtdMsg.NumCount += Numloop(memo_dgv, 0, 0)
        DtdMsg.NumCount += Numloop(memo_dgv, 1, 0)
        DtdMsg.DepCount += Depnum(memo_dgv, 0)
        DtdMsg.DepCount += Depnum(memo_dgv, 1)

        DtdMsg.NumCount += Numloop(outline_dgv, 0, 0)
        DtdMsg.DepCount += Depnum(outline_dgv, 0)

        DtdMsg.NumCount += Numloop(relative_dgv, 0, 0)
        DtdMsg.DepCount += Depnum(relative_dgv, 0)

        ' With no counted problems the save goes ahead without a prompt; choosing Cancel keeps the
        ' form open.
        If DtdMsg.Count > 0 Then
            If DtdMsg.SaveConfirme = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        If FrmEdit.CXml.DTD = DTDVesion.VER210 Then
            ' This check runs only for VER210. Answering No cancels the close before any data is
            ' stored.
            If HasOrangeBackColor() Then
                '分類と記号・コードの組が一致しない場合
                If MessageBox.Show("土質区分の分類名と記号・コードが完全に一致していないデータがあります。" & vbLf & _
                                   "このまま適用しますか？", "土質区分", _
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    '「いいえ」 統一データにチェックを付ける　return false
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If

        'データの貯め込み
        '================================================================
        Dim rcnt As Integer = -1
        Dim dmax As Integer = -1
        ' Maxdpth keeps the depth text as typed and maxrow its index; -1 means no parseable depth
        ' was found.
        Dim maxrow As Integer = -1
        Dim Maxdpth As String = ""

        If FrmEdit.CXml.DTD = DTDVesion.VER210 Then

            FrmEdit.CXml.Doshitsudata.Clear()
            rcnt = -1

            For n As Integer = 0 To doshitu_dgv.RowCount - 1
                If HasInputCell(doshitu_dgv.Rows(n)) Then
                    rcnt = n
                End If

                ' Blank cells are skipped here, and text that Double.TryParse rejects is skipped
                ' just below, so neither can become the maximum.
                If doshitu_dgv(0, n).Value <> "" Then

                    Dim dpth As Double
                    If Double.TryParse(doshitu_dgv(0, n).Value.ToString, dpth) Then
                        If dmax < dpth Then
                            Maxdpth = doshitu_dgv(0, n).Value.ToString
                            dmax = CInt(dpth)
                            maxrow = n
                        End If
                    End If

                End If
            Next

            ' One DoshitsuStructure per row up to rcnt, taking grid columns 0 to 6 in order as
            ' depth, then name, symbol and code for the first and second classification.
            For a As Integer = 0 To rcnt

                Dim wstr As New DoshitsuStructure

                '構造体の初期化
                wstr.initial()

                wstr.Depth = CStr(doshitu_dgv(0, a).Value)

                wstr.Kubun1 = CStr(doshitu_dgv(1, a).Value)
                wstr.Kigou1 = CStr(doshitu_dgv(2, a).Value)
                wstr.Code1 = CStr(doshitu_dgv(3, a).Value)

                wstr.Kubun2 = CStr(doshitu_dgv(4, a).Value)
                wstr.Kigou2 = CStr(doshitu_dgv(5, a).Value)
                wstr.Code2 = CStr(doshitu_dgv(6, a).Value)


                'サンプル取得
                FrmEdit.CXml.Doshitsudata.Add(wstr)

            Next
        ElseIf FrmEdit.CXml.DTD = DTDVesion.VER300 Then

            ' The list is rebuilt from _v3Gansekis after the ReGet call chosen by the selected
            ' tab. The loop below copies each entry level by level, from rock to groups to codes,
            ' into new structures.
            FrmEdit.CXml.GansekiData.Clear()

            If Ver3_TabControl.SelectedTab.Name = "Normal_TP" Then
                NormalData_ReGet()
            Else
                ClassicData_ReGet()
            End If

            For j = 0 To _v3Gansekis.Count - 1
                Dim wstr As New GansekiStructure

                '構造体の初期化
                wstr.initial()

                wstr.Depth = _v3Gansekis(j).Depth
                wstr.Name = _v3Gansekis(j).Name
                wstr.Kigou = _v3Gansekis(j).Kigou

                For index1 = 0 To _v3Gansekis(j).Groups.Count - 1
                    Dim groupStruct As New GroupStructure

                    groupStruct.initial()
                    groupStruct.GroupCode = _v3Gansekis(j).Groups(index1).GroupCode

                    For index2 = 0 To _v3Gansekis(j).Groups(index1).Codes.Count - 1
                        Dim gansekiCodeStruct As New GansekiCodeStructure

                        gansekiCodeStruct.initial()
                        ' Each code keeps four fields: RockFace, Rock, Meta_RockFace and
                        ' Meta_Rock.
                        gansekiCodeStruct.RockFace = _
                            _v3Gansekis(j).Groups(index1).Codes(index2).RockFace
                        gansekiCodeStruct.Rock = _
                            _v3Gansekis(j).Groups(index1).Codes(index2).Rock
                        gansekiCodeStruct.Meta_RockFace = _
                            _v3Gansekis(j).Groups(index1).Codes(index2).Meta_RockFace
                        gansekiCodeStruct.Meta_Rock = _
                            _v3Gansekis(j).Groups(index1).Codes(index2).Meta_Rock

                        groupStruct.Codes.Add(gansekiCodeStruct)

                    Next

                    wstr.Groups.Add(groupStruct)

                Next

                'サンプル取得
                FrmEdit.CXml.GansekiData.Add(wstr)

            Next

            ' For VER300 the deepest depth is scanned from _v3Gansekis, so maxrow is an index into
            ' that list, not a grid row.
            For i As Integer = 0 To _v3Gansekis.Count - 1
                Dim dpth As Double
                If _v3Gansekis(i).Depth <> "" AndAlso _
                    Double.TryParse(_v3Gansekis(i).Depth, dpth) Then
                    If dmax < dpth Then
                        Maxdpth = _v3Gansekis(i).Depth
                        dmax = CInt(dpth)
                        maxrow = i
                    End If
                End If
            Next
        End If

        If maxrow <> -1 Then
            If FrmEdit.CXml.BoringBaseData.Length = Nothing Then
            End If
            If Maxdpth = Nothing Then
                Maxdpth = "0.00"
            End If
        End If

        '試料採取 
        FrmEdit.CXml.Shikityoudata.Clear()
        rcnt = -1

        For n As Integer = 0 To color_dgv.RowCount - 1
            If HasInputCell(color_dgv.Rows(n)) Then
                rcnt = n
            End If
        Next

        For i As Integer = 0 To rcnt

            Dim wstr As New ShikityouStructure

            '構造体の初期化
            wstr.initial()

            wstr.Depth = CStr(color_dgv(0, i).Value)
            wstr.Name = CStr(color_dgv(2, i).Value)

            FrmEdit.CXml.Shikityoudata.Add(wstr)

        Next

        '作業記事
        FrmEdit.CXml.Observationdata.Clear()
        rcnt = -1
        ' The memo grid is read by column name: "topdep", "downdep", "memo" and "digProgress".
        For n As Integer = 0 To memo_dgv.RowCount - 1
            If HasInputCell(memo_dgv.Rows(n)) Then
                rcnt = n
            End If
        Next

        'フォーム切替時にXMLを出力すると一旦myDailyEditDataに出力する部分で
        '掘進状況のデータが更新されてしまい不整合になるため
        FrmEdit.CDateCsv.ListObserveDigStatus.Clear()
        ' Both lists are filled in this one loop, so index b in Observationdata and in
        ' ListObserveDigStatus refers to the same memo row.
        For b As Integer = 0 To rcnt

            Dim wstr As New ObservationStructure

            '構造体の初期化
            wstr.Initial()

            wstr.Upper_depth = CStr(memo_dgv("topdep", b).Value)
            wstr.Lower_depth = CStr(memo_dgv("downdep", b).Value)
            wstr.Record = CStr(memo_dgv("memo", b).Value)
            FrmEdit.CXml.Observationdata.Add(wstr)

            'フォーム切替時にXMLを出力すると一旦myDailyEditDataに出力する部分で
            '掘進状況のデータが更新されてしまい不整合になるため
            Dim strcObs As New StrcObserveDigStatus
            strcObs.UpperDepth = CStr(memo_dgv("topdep", b).Value)
            strcObs.LowerDepth = CStr(memo_dgv("downdep", b).Value)
            strcObs.Memo = CStr(memo_dgv("digProgress", b).Value)
            FrmEdit.CDateCsv.ListObserveDigStatus.Add(strcObs)

        Next

        '限界深度 
        FrmEdit.CXml.ObservationLinedata.Clear()
        rcnt = -1
        ' Only column 0 of the limit-depth grid is stored, as the lower depth.
        For n As Integer = 0 To outline_dgv.RowCount - 1
            If HasInputCell(outline_dgv.Rows(n)) Then
                rcnt = n
            End If
        Next

        For i As Integer = 0 To rcnt

            Dim wstr As New ObservationLineStructure
            '構造体の初期化
            wstr.initial()

            wstr.Lower_depth = CStr(outline_dgv(0, i).Value)
            FrmEdit.CXml.ObservationLinedata.Add(wstr)

        Next

        '相対密度相対稠度
        FrmEdit.CXml.Densitydata.Clear()

        rcnt = -1
        ' Relative rows store column 0 as depth and columns 2 to 5 as the density and consistency
        ' code and state pairs; column 1 is not saved.
        For n As Integer = 0 To relative_dgv.RowCount - 1
            If HasInputCell(relative_dgv.Rows(n)) Then
                rcnt = n
            End If
        Next

        For i As Integer = 0 To rcnt

            Dim wstr As New DensityStructure

            '構造体の初期化
            wstr.initial()

            wstr.Depth = CStr(relative_dgv(0, i).Value)
            wstr.DensityCode = CStr(relative_dgv(2, i).Value)
            wstr.DensityState = CStr(relative_dgv(3, i).Value)
            wstr.ConsistencyCode = CStr(relative_dgv(4, i).Value)
            wstr.ConsistencyState = CStr(relative_dgv(5, i).Value)

            FrmEdit.CXml.Densitydata.Add(wstr)

        Next

        ' The file is overwritten (append False) in _encShiftJis. Only non-empty names are
        ' written, so blank rows between colours disappear on the next load.
        Dim wrtfilepath As String = _
            System.IO.Path.Combine(FrmMain.SettingPath, "code\doshitu\ColorUser.csv")

        ' A write failure shows the message, but the close still completes. By this point the CXml
        ' lists are already rebuilt.
        Try
            Using sw As New System.IO.StreamWriter(wrtfilepath, False, _encShiftJis)

                For wun As Integer = 0 To usercol_dgv.RowCount - 1
                    If Not String.IsNullOrEmpty(usercol_dgv(0, wun).Value) Then
                        sw.WriteLine(usercol_dgv(0, wun).Value)
                    End If
                Next

            End Using
        Catch ex As Exception

            MessageBox.Show(ex.Message, "エラー", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try

        'ユーザー登録各コードの保存 ------------------------
        If FrmEdit.CXml.DTD = DTDVesion.VER300 Then
            wrtfilepath = System.IO.Path.Combine(FrmMain.SettingPath, _
                                                             "code\doshitu\ver300\user_rockface.csv")
            Try
                Using sw As New System.IO.StreamWriter(wrtfilepath, False, _encShiftJis)
                    For i As Integer = 0 To _v3Codes.Count - 1
                        If _v3Codes(i).CanChange AndAlso _
                            _v3Codes(i).Kind = "岩相" Then
                            sw.WriteLine($"{_v3Codes(i).Name},{_v3Codes(i).Symbol},{_v3Codes(i).Code}")
                        End If
                    Next
                End Using
            Catch wex As Exception
                MessageBox.Show(wex.Message, "エラー",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Error)

            End Try

            wrtfilepath = System.IO.Path.Combine(FrmMain.SettingPath, _
                                                             "code\doshitu\ver300\user_rock.csv")
            Try
                Using sw As New System.IO.StreamWriter(wrtfilepath, False, _encShiftJis)
                    For i As Integer = 0 To _v3Codes.Count - 1
                        If _v3Codes(i).CanChange AndAlso _
                            _v3Codes(i).Kind = "岩石" Then
                            sw.WriteLine($"{_v3Codes(i).Name},{_v3Codes(i).Symbol},{_v3Codes(i).Code}")
                        End If
                    Next
                End Using
            Catch wex As Exception
                MessageBox.Show(wex.Message, "エラー",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Error)

            End Try

        End If

        '------------------------------------------------------

        'フォーム切り替え
        FrmEdit.Visible = True

    End Sub
    ''' <summary>
    ''' 背景がオレンジ色のセルを持つかどうか.
    ''' </summary>
    ''' <returns>あったらTrue.</returns>
    ''' <remarks></remarks>
    Public Function HasOrangeBackColor() As Boolean
        ' Styles are compared by reference with the shared _falseCellStyle, so only cells given
        ' that exact object count. Columns 2, 3, 5 and 6 are checked, and the scan stops at the
        ' first match.
        For Each row As DataGridViewRow In doshitu_dgv.Rows
            If row.Cells(2).Style Is _falseCellStyle OrElse _
                row.Cells(3).Style Is _falseCellStyle OrElse _
                row.Cells(5).Style Is _falseCellStyle OrElse _
                row.Cells(6).Style Is _falseCellStyle Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' その行に,何か入力されたセルが有るかどうか.
    ''' </summary>
    ''' <param name="row">対象の行.</param>
    ''' <returns>一つでも入力されたセルが有ればTrue.</returns>
    ''' <remarks></remarks>
    Public Function HasInputCell(row As DataGridViewRow) As Boolean

        ' A cell counts as filled when its value converts to a non-empty string, so a single space
        ' counts as input; Nothing and "" do not.
        For Each cell As DataGridViewCell In row.Cells

            If Not String.IsNullOrEmpty(cell.Value) Then

                Return True

            End If

        Next

        Return False

    End Function

    ''' <summary>
    ''' その行に,何か入力されたセルが有るかどうか.
    ''' </summary>
    ''' <param name="row">対象の行.</param>
    ''' <param name="targetColumnIndices">対象の列番号.</param>
    ''' <returns>一つでも入力されたセルが有ればTrue.</returns>
    ''' <remarks></remarks>
    Public Function HasInputCell(row As DataGridViewRow, targetColumnIndices As IEnumerable(Of Integer)) As Boolean

        ' Only the listed column indices are checked. An index outside the row's cells throws, and
        ' an empty list returns False.
        For Each cellIndex In targetColumnIndices

            Dim value As String = row.Cells(cellIndex).Value

            If Not String.IsNullOrEmpty(value) Then

                Return True

            End If

        Next

        Return False

    End Function

    Private Sub Fr_doshitu_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

        'タブコントロールにフォーカスをうつす（ダサいけど）
        TabControl1.Focus()

    End Sub


    Private Sub Return_menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles return_menu.Click
        If MessageBox.Show("現在表示中のデータは失われ、画面を表示したときの状態に戻ります。よろしいですか？", "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

            ' Dataclear runs before Dataset, so the grids are refilled from the data held when the
            ' form opened. The same per-row pass as in Shown follows for VER210.
            Dataclear()
            Dataset()
            If FrmEdit.CXml.DTD = DTDVesion.VER210 Then
                For i As Integer = 0 To doshitu_dgv.RowCount - 1
                    Makemarkcode(1, i, False)
                    Makemarkcode(4, i, False)
                Next
            End If

            ' After reloading, the tab that matches the DTD version is brought to the front: the
            ' soil tab for VER210 and the rock tab for VER300.
            If FrmEdit.CXml.DTD = DTDVesion.VER210 Then
                TabControl1.SelectedTab = doshitu_tp
            ElseIf FrmEdit.CXml.DTD = DTDVesion.VER300 Then
                TabControl1.SelectedTab = ganseki_tp
            End If
        End If
    End Sub
    Private Sub Clear_menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clear_menu.Click

        If MessageBox.Show("すべてのデータを消去します。よろしいですか？", _
                               "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.OK Then

            ' Only the grids are emptied. The CXml lists stay as they are until the form closes
            ' and FormClosing rebuilds them from the now empty grids.
            Dataclear()

        End If

    End Sub
    Private Sub Close_menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles close_menu.Click

        ' Closing from the menu raises FormClosing, so the same checks, prompts and saves apply as
        ' with any other close.
        Me.Close()

    End Sub

    ''' <summary>
    ''' 数値のみ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Numdbl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        'KeyChar の値によって処理を分ける
        Select Case e.KeyChar
            ' Setting e.Handled to True drops the keystroke; the listed cases leave it False so
            ' the key goes through. Single characters are filtered, not the whole text, so several
            ' dots or pasted text can still reach the cell, and FormClosing checks the values
            ' again.
            Case ControlChars.Back
                'バックスペースキーの場合

            Case "0"c To "9"c
                '数字の場合

            Case "."c
                '小数点の場合

            Case Else
                'それ以外は無効にする
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' 整数のみ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Numint_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        'KeyChar の値によって処理を分ける
        Select Case e.KeyChar
            ' The same filter as Numdbl_KeyPress without the dot, so only backspace and the digits
            ' 0 to 9 pass.
            Case ControlChars.Back
                'バックスペースキーの場合
            Case "0"c To "9"c
                '数字の場合

            Case Else
                'それ以外は無効にする
                e.Handled = True
        End Select
    End Sub
    Private Sub Doshitu_dgv_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles doshitu_dgv.CellEnter

        ' Column 0 holds the numeric depth, so the IME and the code buttons are off and editing
        ' starts only on a keystroke or F2. Columns 1 and 4 switch to Hiragana input and start
        ' editing at once. The input buttons are enabled only while gcode_gb is hidden.
        Select Case e.ColumnIndex
            Case 0
                doshitu_dgv.ImeMode = Windows.Forms.ImeMode.Disable
                input_btn.Enabled = False
                ganshushow_btn.Enabled = False
                gcode_tc.Enabled = False
                doshitu_dgv.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            Case 1, 4
                doshitu_dgv.ImeMode = Windows.Forms.ImeMode.Hiragana
                If Not gcode_gb.Visible Then
                    input_btn.Enabled = True
                    ganshushow_btn.Enabled = True
                End If
                gcode_tc.Enabled = True
                Me.doshitu_dgv.BeginEdit(False)
                doshitu_dgv.EditMode = DataGridViewEditMode.EditOnEnter
            Case Else
                doshitu_dgv.ImeMode = Windows.Forms.ImeMode.Disable
                input_btn.Enabled = False
                ganshushow_btn.Enabled = False
                gcode_tc.Enabled = False
                doshitu_dgv.EditMode = DataGridViewEditMode.EditOnEnter

        End Select

    End Sub

    ''' <summary>
    ''' The column of the current cell chooses the key filter (decimal for column 0, integer for
    ''' columns 3 and 6) and whether classification names are suggested.
    ''' </summary>
    Private Sub Doshitu_dgv_EditingControlShowing(
        ByVal sender As Object,
        ByVal e As  _
            System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) _
            Handles doshitu_dgv.EditingControlShowing

        '編集のために表示されているコントロールが TextBox の場合
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            ' The sender is cast so that the current cell's column can be read from the grid that
            ' raised the event.
            Dim dgv As DataGridView = CType(sender, DataGridView)

            '編集のために表示されているコントロールを取得
            _tbEditing = DirectCast(e.Control, DataGridViewTextBoxEditingControl)

            '列によって入力制限を付ける
            Select Case dgv.CurrentCell.ColumnIndex
                Case 0
                    AddHandler _tbEditing.KeyPress, _
                        AddressOf Numdbl_KeyPress
                Case 3, 6
                    AddHandler _tbEditing.KeyPress, _
                        AddressOf Numint_KeyPress
            End Select

            Select Case dgv.CurrentCell.ColumnIndex
                Case 1, 4 '分類名
                    ' Suggestions come from _autoCompleteSource for the two classification-name
                    ' columns.
                    _tbEditing.AutoCompleteMode = _
                        AutoCompleteMode.SuggestAppend
                    _tbEditing.AutoCompleteSource = _
                        AutoCompleteSource.CustomSource
                    _tbEditing.AutoCompleteCustomSource = _autoCompleteSource
                Case Else
                    ' The grid reuses one editing TextBox for many cells, so auto-complete is
                    ' switched off explicitly for other columns; otherwise suggestions set for a
                    ' name column would carry over into them.
                    _tbEditing.AutoCompleteMode = AutoCompleteMode.None
            End Select
        End If
    End Sub

End Class
End Namespace

' Maintains the shaft-diameter grid tdbg軸径 by inserting a blank diameter before the selected one,
' rendering the grid's unbound dimension and finish-symbol columns as text, editing those
' dimensions through a modal dialog, and leaving for the sub-forms. Insertion first saves the
' grid's table. It then raises every 軸径番号 at or above the selected number in five dependent tables
' for the current 図形番号, shifts the grid's own numbers, and adds a default row that takes the freed
' number. Dimension editing copies the current row's hidden fields into the shared gstu寸法渡し, lets
' frm寸法ミニ edit that structure, and then writes the values back into the row. Display text is
' rebuilt from the same hidden columns each time the grid fetches an unbound cell.
Imports System.Data.OleDb
Partial Public Class frm軸
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inserts a new diameter row that takes the current row's number, pushing that row and all
    ''' later ones down by one, both in the grid and in every table that refers to diameters by
    ''' 軸径番号. Example: with rows numbered 1 to 5 and row 3 selected, the old rows 3 to 5 become 4 to
    ''' 6 and the new row becomes 3.
    ''' </summary>
    Private Sub btn挿入_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn挿入.Click
        Dim dtaAdapter As OleDbDataAdapter                                          '初期化(データー・アダプター)
        ' One builder is reused for every adapter below; pointing it at an adapter lets that
        ' adapter's Update generate insert, update and delete commands from the SELECT it was
        ' built with.
        Dim cmbCommand As OleDbCommandBuilder = New OleDbCommandBuilder()                           '初期化(コマンド・ビルダー)
        Dim i As Integer                                                            '初期化(汎用カウンター)
        Dim iRow As Integer                                                         '初期化(検索行)
        Dim shtNo As Short                                                          '初期化(検査番号)
        Dim lng通し番号 As Long                                                     '初期化(通し番号)
        Dim rwvMini As DataRowView                                                  '初期化(ミニ時行ビュー)
        Dim dtsQ As DataSet = New DataSet                                           '初期化(データセット)
        Dim dtvQ As DataView = New DataView                                         '初期化(データセット行コントロール)

        '未入力軸径の上に改めて挿入はできない
        If tdbg軸径.AddNewMode <> C1.Win.C1TrueDBGrid.AddNewModeEnum.NoAddNew Then
            ' Any mode other than NoAddNew blocks insertion, which is stricter than the dimension
            ' editors below, since they reject only AddNewCurrent.
            Result = MsgBox("未入力軸径の前に挿入することはできません", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "挿入")
            Exit Sub
        End If

        ' The form stays disabled through all the database and grid work and is re-enabled only at
        ' the end, so the user cannot move the grid cursor while numbers are being shifted.
        Me.Enabled = False                                                                          'フォーム入力不可

        'ミニテーブル全行書込
        cmbCommand.DataAdapter = mada軸径                                                           'テーブル名取得用ダミー・データ設定
        ' Pending grid edits are written before anything is renumbered, so the saved TM_軸径 rows
        ' match the grid before the dependent tables change.
        mada軸径.Update(msetクララ, "TM_軸径")                                                      'テーブル更新

        '挿入行と挿入軸径番号の設定
        iRow = tdbg軸径.Row
        ' Column 2 holds the row's diameter number; the new row takes this number, so the selected
        ' row is the one that moves down.
        shtNo = CShort(tdbg軸径.Columns(2).Value)

        lng通し番号 = 番号検索("TM_軸径", "通し番号")                                                   'インサート用通し番号取得

        '現テーブル全行読込
        '軸ナット下ネジ
        dtaAdapter = New OleDbDataAdapter("SELECT * FROM TM_軸ナット下ネジ WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";", Connection)
        ' Only rows of the selected figure are loaded, so renumbering never touches the parts of
        ' other figures.
        dtaAdapter.Fill(dtsQ, "TM_軸ナット下ネジ")                                                  'データセットへの格納
        dtvQ.Table = dtsQ.Tables("TM_軸ナット下ネジ")
        '現テーブル検索
        If dtvQ.Count > 0 Then
            For i = 0 To dtvQ.Count - 1
                '検索ナンバーより上の番号を１足す
                If dtvQ.Item(i)("軸径番号") >= shtNo Then
                    ' The test is >= rather than >, so a part attached to the selected diameter
                    ' moves with it, because that diameter now sits one number later.
                    dtvQ.Item(i)("軸径番号") += 1
                End If
            Next i
            ' Update needs generated commands, so the builder is re-pointed at each new adapter
            ' before that adapter's Update is called.
            cmbCommand.DataAdapter = dtaAdapter
            dtaAdapter.Update(dtsQ, "TM_軸ナット下ネジ")                                                'テーブル更新
        End If
        ' Reset drops the loaded table, so the next Fill under a different name starts from an
        ' empty DataSet; when a figure has no rows, Update was skipped and nothing is written.
        dtsQ.Reset()                                                                            'クリア
        'キー
        dtaAdapter = New OleDbDataAdapter("SELECT * FROM TM_軸キー WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";", Connection)
        ' The same load, shift and save sequence repeats for keys, D-cuts, snap-ring grooves and
        ' holes; a new dependent table must be added in the same way, or its numbers will point at
        ' the wrong diameter.
        dtaAdapter.Fill(dtsQ, "TM_軸キー")                                                          'データセットへの格納
        dtvQ.Table = dtsQ.Tables("TM_軸キー")
        '現テーブル検索
        If dtvQ.Count > 0 Then
            For i = 0 To dtvQ.Count - 1
                '検索ナンバーより上の番号を１足す
                If dtvQ.Item(i)("軸径番号") >= shtNo Then
                    dtvQ.Item(i)("軸径番号") += 1
                End If
            Next i

            cmbCommand.DataAdapter = dtaAdapter
            dtaAdapter.Update(dtsQ, "TM_軸キー")                                                   'テーブル更新
        End If
        dtsQ.Reset()                                                                            'クリア
        '軸Dカット
        dtaAdapter = New OleDbDataAdapter("SELECT * FROM TM_軸Dカット WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";", Connection)
        dtaAdapter.Fill(dtsQ, "TM_軸Dカット")                                                       'データセットへの格納
        dtvQ.Table = dtsQ.Tables("TM_軸Dカット")
        '現テーブル検索
        If dtvQ.Count > 0 Then
            For i = 0 To dtvQ.Count - 1
                '検索ナンバーより上の番号を１足す
                If dtvQ.Item(i)("軸径番号") >= shtNo Then
                    dtvQ.Item(i)("軸径番号") += 1
                End If
            Next i

            cmbCommand.DataAdapter = dtaAdapter
            dtaAdapter.Update(dtsQ, "TM_軸Dカット")                                                    'テーブル更新
        End If
        dtsQ.Reset()                                                                            'クリア

        dtaAdapter = New OleDbDataAdapter("SELECT * FROM TM_軸スナップ WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";", Connection)
        dtaAdapter.Fill(dtsQ, "TM_軸スナップ")                                                       'データセットへの格納
        dtvQ.Table = dtsQ.Tables("TM_軸スナップ")
        '現テーブル検索
        If dtvQ.Count > 0 Then
            For i = 0 To dtvQ.Count - 1
                '検索ナンバーより上の番号を１足す
                If dtvQ.Item(i)("軸径番号") >= shtNo Then
                    dtvQ.Item(i)("軸径番号") += 1
                End If
            Next i

            cmbCommand.DataAdapter = dtaAdapter
            dtaAdapter.Update(dtsQ, "TM_軸スナップ")                                                    'テーブル更新
        End If
        dtsQ.Reset()                                                                            'クリア

        dtaAdapter = New OleDbDataAdapter("SELECT * FROM TM_軸穴 WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";", Connection)
        dtaAdapter.Fill(dtsQ, "TM_軸穴")                                                       '付属穴格納
        dtvQ.Table = dtsQ.Tables("TM_軸穴")
        '現テーブル検索
        If dtvQ.Count > 0 Then
            For i = 0 To dtvQ.Count - 1
                '検索ナンバーより上の番号を１足す
                If dtvQ.Item(i)("軸径番号") >= shtNo Then
                    dtvQ.Item(i)("軸径番号") += 1
                End If
            Next i

            cmbCommand.DataAdapter = dtaAdapter
            dtaAdapter.Update(dtsQ, "TM_軸穴")                                                    'テーブル更新
        End If
        dtsQ.Reset()                                                                            'クリア

        'グリッド番号ひとつアップ
        For i = tdbg軸径.RowCount - 1 To shtNo - 1 Step -1
            ' The loop walks from the last row down to index shtNo-1, which is the row numbered
            ' shtNo when rows are numbered from 1, and raises each grid number in place. Example:
            ' RowCount 5 and shtNo 3 update indices 4, 3 and 2.
            tdbg軸径.Item(i, 2) = tdbg軸径.Item(i, 2) + 1
        Next i

        ' Every numeric and boolean field gets an explicit default because the unbound-column
        ' fetch converts those columns with CByte, CSng and CBool, which fail on DBNull; text
        ' fields may stay null because the fetch maps null to empty text.
        rwvMini = mvie軸径.AddNew                                                               '行データ追加

        rwvMini.Item("通し番号") = lng通し番号
        rwvMini.Item("図形番号") = gstu選択データ.lng図形番号
        rwvMini.Item("番号") = shtNo
        rwvMini.Item("先端側径") = 0
        rwvMini.Item("根元側径") = 0
        rwvMini.Item("長さ") = 0
        rwvMini.Item("先端角処理") = 0
        rwvMini.Item("先端角の大きさ") = 0
        rwvMini.Item("根元角処理") = 0
        rwvMini.Item("根元角の大きさ") = 0
        ' Diameter text starts with the φ prefix and has tolerance input switched on, while the
        ' length text has no prefix.
        rwvMini.Item("径寸法_前文字") = "φ"
        rwvMini.Item("径寸法_後文字") = DBNull.Value
        rwvMini.Item("径寸法_公差入力") = True
        rwvMini.Item("径寸法_規格_頭") = 0
        rwvMini.Item("径寸法_規格_数値") = 6
        rwvMini.Item("径寸法_公差") = 0
        rwvMini.Item("径寸法_上数値") = 0
        rwvMini.Item("径寸法_下数値") = 0
        rwvMini.Item("径寸法_中文字") = DBNull.Value
        rwvMini.Item("長さ寸法_前文字") = DBNull.Value
        rwvMini.Item("長さ寸法_後文字") = DBNull.Value
        rwvMini.Item("長さ寸法_公差") = 0
        rwvMini.Item("長さ寸法_上数値") = 0
        rwvMini.Item("長さ寸法_下数値") = 0
        rwvMini.Item("長さ寸法_中文字") = DBNull.Value
        rwvMini.Item("径_仕上げ使用") = False
        rwvMini.Item("径_記号数") = 0
        rwvMini.Item("径_表記") = 0
        rwvMini.Item("径_粗さ") = 0.1
        rwvMini.Item("径_筋目方向") = 0
        rwvMini.Item("径_削り代出力") = False
        rwvMini.Item("径_上パラメータ") = 1
        rwvMini.Item("径_上数値") = 1.6
        rwvMini.Item("径_上記述") = DBNull.Value
        rwvMini.Item("径_下パラメータ") = 0
        rwvMini.Item("径_下数値") = 0.2
        rwvMini.Item("径_下記述") = DBNull.Value
        ' EndEdit commits the new row into the underlying table of mvie軸径.
        rwvMini.EndEdit()                                                                       '行書込

        '選択ナンバー設定
        If iRow = 0 Then
            ' The selection moves to another row first and then back to iRow, so the final
            ' assignment is a real row change even when iRow equals the current row; when iRow is
            ' 0, row 1 is used for the detour.
            tdbg軸径.Row = 1
        Else
            tdbg軸径.Row = 0
        End If
        tdbg軸径.Row = iRow

        状態変更()                                                                              '状態変更

        Me.Enabled = True                                                                       'フォーム入力可
    End Sub
    ''' <summary>
    ''' Supplies text for unbound grid cells. The two dimension columns are built from their hidden
    ''' fields by 寸法文, and every other unbound column is treated as the finish symbol and built by
    ''' 仕上文. Each null text field is turned into an empty string first.
    ''' </summary>
    Private Sub tdbg軸径_UnboundColumnFetch(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.UnboundColumnFetchEventArgs) Handles tdbg軸径.UnboundColumnFetch
        ' A local value is used here rather than gstu寸法渡し, so fetching display text does not
        ' disturb the structure the dimension dialog shares.
        Dim stu寸法渡し As 寸法渡し

        stu寸法渡し.str名称 = ""
        Select Case e.Col
            Case mconCol_径寸法
                ' The diameter comes from column 3 with 規格 class 0; the length case below reads
                ' column 5 with class 2 and sets no tolerance-class fields.
                stu寸法渡し.sng距離 = CSng(tdbg軸径.Item(e.Row, 3))
                stu寸法渡し.byt規格_分類 = 0
                stu寸法渡し.str前文字 = IIf(IsDBNull(tdbg軸径.Item(e.Row, mconCol_径寸法_前文字)), "", tdbg軸径.Item(e.Row, mconCol_径寸法_前文字))
                stu寸法渡し.str後文字 = IIf(IsDBNull(tdbg軸径.Item(e.Row, mconCol_径寸法_後文字)), "", tdbg軸径.Item(e.Row, mconCol_径寸法_後文字))
                stu寸法渡し.bln公差入力 = CBool(tdbg軸径.Item(e.Row, mconCol_径寸法_公差入力))
                stu寸法渡し.byt規格_頭 = CByte(tdbg軸径.Item(e.Row, mconCol_径寸法_規格_頭))
                stu寸法渡し.byt規格_数値 = CByte(tdbg軸径.Item(e.Row, mconCol_径寸法_規格_数値))
                stu寸法渡し.byt公差 = CByte(tdbg軸径.Item(e.Row, mconCol_径寸法_公差))
                ' Column 16 is read by position as the upper value, both here and in 径寸法入力, so it
                ' must stay at that index in the grid layout.
                stu寸法渡し.sng上数値 = CSng(tdbg軸径.Item(e.Row, 16))
                stu寸法渡し.sng下数値 = CSng(tdbg軸径.Item(e.Row, mconCol_径寸法_下数値))
                stu寸法渡し.str中文字 = IIf(IsDBNull(tdbg軸径.Item(e.Row, mconCol_径寸法_中文字)), "", tdbg軸径.Item(e.Row, mconCol_径寸法_中文字))
                e.Value = 寸法文(stu寸法渡し)
            Case mconCol_長さ寸法
                stu寸法渡し.sng距離 = CSng(tdbg軸径.Item(e.Row, 5))
                stu寸法渡し.byt規格_分類 = 2
                stu寸法渡し.str前文字 = IIf(IsDBNull(tdbg軸径.Item(e.Row, mconCol_長さ寸法_前文字)), "", tdbg軸径.Item(e.Row, mconCol_長さ寸法_前文字))
                stu寸法渡し.str後文字 = IIf(IsDBNull(tdbg軸径.Item(e.Row, mconCol_長さ寸法_後文字)), "", tdbg軸径.Item(e.Row, mconCol_長さ寸法_後文字))
                stu寸法渡し.bln公差入力 = False
                stu寸法渡し.byt公差 = CByte(tdbg軸径.Item(e.Row, mconCol_長さ寸法_公差))
                stu寸法渡し.sng上数値 = CSng(tdbg軸径.Item(e.Row, mconCol_長さ寸法_上数値))
                stu寸法渡し.sng下数値 = CSng(tdbg軸径.Item(e.Row, mconCol_長さ寸法_下数値))
                stu寸法渡し.str中文字 = IIf(IsDBNull(tdbg軸径.Item(e.Row, mconCol_長さ寸法_中文字)), "", tdbg軸径.Item(e.Row, mconCol_長さ寸法_中文字))
                e.Value = 寸法文(stu寸法渡し)
            Case Else
                ' This branch fills the shared gstu仕上渡し, so after any fetch it holds the values of
                ' the last row fetched.
                gstu仕上渡し.bln使用 = CBool(tdbg軸径.Item(e.Row, mconCol_径_仕上げ使用))
                gstu仕上渡し.byt記号数 = CByte(tdbg軸径.Item(e.Row, mconCol_径_記号数))
                gstu仕上渡し.byt表記 = CByte(tdbg軸径.Item(e.Row, mconCol_径_表記))
                gstu仕上渡し.sng粗さ = CSng(tdbg軸径.Item(e.Row, mconCol_径_粗さ))
                gstu仕上渡し.byt筋目方向 = CByte(tdbg軸径.Item(e.Row, mconCol_径_筋目方向))
                gstu仕上渡し.bln削り代出力 = CBool(tdbg軸径.Item(e.Row, mconCol_径_削り代出力))
                gstu仕上渡し.byt上パラメータ = CByte(tdbg軸径.Item(e.Row, mconCol_径_上パラメータ))
                gstu仕上渡し.sng上数値 = CSng(tdbg軸径.Item(e.Row, mconCol_径_上数値))
                gstu仕上渡し.str上記述 = IIf(IsDBNull(tdbg軸径.Item(e.Row, mconCol_径_上記述)), "", tdbg軸径.Item(e.Row, mconCol_径_上記述))
                gstu仕上渡し.byt下パラメータ = CByte(tdbg軸径.Item(e.Row, mconCol_径_下パラメータ))
                gstu仕上渡し.sng下数値 = CSng(tdbg軸径.Item(e.Row, mconCol_径_下数値))
                gstu仕上渡し.str下記述 = IIf(IsDBNull(tdbg軸径.Item(e.Row, mconCol_径_下記述)), "", tdbg軸径.Item(e.Row, mconCol_径_下記述))
                e.Value = 仕上文(gstu仕上渡し)
        End Select
    End Sub
#Region "フォーム表示"
    ''' <summary>
    ''' One handler serves all seven navigation buttons. It saves the grid data and the reference
    ''' point, opens the form that matches the button's Name, and then closes this form.
    ''' </summary>
    Private Sub フォーム移動(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnナット下ネジ入力.Click, btnキー入力.Click, btnDカット入力.Click, btnスナップリング溝入力.Click, btn穴入力.Click, btn寸法.Click, btn戻る.Click
        Dim btn As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)

        Cursor = Cursors.WaitCursor                                         '砂時計
        データ書込()
        基準点書込()                                                        '基準点
        gstu選択データ.lng図形サブ通し番号 = 0                              'ラインカーソル初期化
        ' Dispatch is by the control's name string, so a renamed button falls through to Case
        ' Else, which opens frm図面作成 just as btn戻る does.
        Select Case btn.Name
            Case "btnナット下ネジ入力"
                Dim frm軸ナットネジ As New frm軸ナット下ネジ()
                frm軸ナットネジ.Show()
            Case "btnキー入力"
                Dim frm軸キー As New frm軸キー()
                frm軸キー.Show()
            Case "btnDカット入力"
                Dim frm軸Dカット As New frm軸Dカット()
                frm軸Dカット.Show()
            Case "btnスナップリング溝入力"
                Dim frmスナップリング溝入力 As New frm付属スナップ溝()
                frmスナップリング溝入力.Show()
            Case "btn穴入力"
                Dim frm穴入力 As New frm付属穴()
                frm穴入力.Show()
            Case "btn寸法"
                Dim frm軸寸法 As New frm軸寸法()
                frm軸寸法.Show()
            Case Else
                Dim frm図面作成 As New frm図面作成()
                frm図面作成.Show()
        End Select
        ' The save calls run before the new form is created, so it opens after the grid and the
        ' reference point have been written.
        Me.Close()
    End Sub
#End Region
#Region "寸法ミニ表示"
    ''' <summary>
    ''' Double-click opens an editor only while chk寸法使用 is checked, choosing the editor by the
    ''' grid's current column; double-clicks on any other column do nothing.
    ''' </summary>
    Private Sub tdbg軸径_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbg軸径.DoubleClick
        If Not chk寸法使用.Checked Then
            Exit Sub
        End If
        If tdbg軸径.Col = mconCol_径寸法 Then
            径寸法入力()
        ElseIf tdbg軸径.Col = mconCol_長さ寸法 Then
            長さ寸法入力()
        ElseIf tdbg軸径.Col = mconCol_仕上記号 Then
            仕上記号入力()
        End If
    End Sub
    ''' <summary>
    ''' The button opens the diameter editor without the chk寸法使用 check that the double-click
    ''' applies.
    ''' </summary>
    Private Sub btn径寸法_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn径寸法.Click
        径寸法入力()
    End Sub
    ''' <summary>
    ''' Edits the current row's diameter dimension. It saves the previous row, copies this row's
    ''' fields into gstu寸法渡し, and shows frm寸法ミニ modally to edit that shared structure. It then
    ''' copies the result back into the row and writes it.
    ''' </summary>
    Private Sub 径寸法入力()
        If tdbg軸径.AddNewMode = C1.Win.C1TrueDBGrid.AddNewModeEnum.AddNewCurrent Then
            Result = MsgBox("未入力軸径の径寸法を入力することはできません", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "径寸法")
            Exit Sub
        End If

        Me.Enabled = False
        データ書込()                                                                '直前の行をデータベースへ書込
        gstu寸法渡し.str名称 = "径寸法"                                             '寸法渡し・名称
        ' The distance comes from column 3 with category 0, matching what the unbound fetch passes
        ' to 寸法文 for the same column, so the dialog and the grid text agree.
        gstu寸法渡し.sng距離 = CSng(tdbg軸径.Columns(3).Value)                     '寸法渡し・寸法距離
        gstu寸法渡し.byt規格_分類 = 0                                                '寸法渡し・規格分類
        gstu寸法渡し.str前文字 = IIf(IsDBNull(tdbg軸径.Columns(mconCol_径寸法_前文字).Value), "", tdbg軸径.Columns(mconCol_径寸法_前文字).Value)         '寸法渡し・記号
        gstu寸法渡し.str後文字 = IIf(IsDBNull(tdbg軸径.Columns(mconCol_径寸法_後文字).Value), "", tdbg軸径.Columns(mconCol_径寸法_後文字).Value)         '寸法渡し・付加記号
        gstu寸法渡し.bln公差入力 = CBool(tdbg軸径.Columns(mconCol_径寸法_公差入力).Value) '寸法渡し・公差入力
        gstu寸法渡し.byt規格_頭 = CByte(tdbg軸径.Columns(mconCol_径寸法_規格_頭).Value) '寸法渡し・規格_H/h頭
        gstu寸法渡し.byt規格_数値 = CByte(tdbg軸径.Columns(mconCol_径寸法_規格_数値).Value)      '寸法渡し・規格_数値
        gstu寸法渡し.byt公差 = CByte(tdbg軸径.Columns(mconCol_径寸法_公差).Value)   '寸法渡し・公差
        gstu寸法渡し.sng上数値 = CSng(tdbg軸径.Columns(16).Value)  '寸法渡し・上数値
        gstu寸法渡し.sng下数値 = CSng(tdbg軸径.Columns(mconCol_径寸法_下数値).Value)  '寸法渡し・下数値
        gstu寸法渡し.str中文字 = IIf(IsDBNull(tdbg軸径.Columns(mconCol_径寸法_中文字).Value), "", tdbg軸径.Columns(mconCol_径寸法_中文字).Value)     '寸法渡し・中文字

        Dim frm軸寸法ミニ As New frm寸法ミニ
        frm軸寸法ミニ.ShowDialog()                                                  '該当寸法のダイアログ表示
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
        ' explicitly; the edited values survive in gstu寸法渡し.
        frm軸寸法ミニ.Dispose()

        ' Empty strings are stored back as DBNull, the inverse of the null-to-empty mapping on the
        ' way in, so an empty field that was left unchanged stays null.
        tdbg軸径.Columns(mconCol_径寸法_前文字).Value = IIf(gstu寸法渡し.str前文字 = "", DBNull.Value, gstu寸法渡し.str前文字)
        tdbg軸径.Columns(mconCol_径寸法_後文字).Value = IIf(gstu寸法渡し.str後文字 = "", DBNull.Value, gstu寸法渡し.str後文字)
        tdbg軸径.Columns(mconCol_径寸法_公差入力).Value = gstu寸法渡し.bln公差入力
        tdbg軸径.Columns(mconCol_径寸法_規格_頭).Value = gstu寸法渡し.byt規格_頭
        tdbg軸径.Columns(mconCol_径寸法_規格_数値).Value = gstu寸法渡し.byt規格_数値
        tdbg軸径.Columns(mconCol_径寸法_公差).Value = gstu寸法渡し.byt公差
        tdbg軸径.Columns(16).Value = gstu寸法渡し.sng上数値
        tdbg軸径.Columns(mconCol_径寸法_下数値).Value = gstu寸法渡し.sng下数値
        tdbg軸径.Columns(mconCol_径寸法_中文字).Value = IIf(gstu寸法渡し.str中文字 = "", DBNull.Value, gstu寸法渡し.str中文字)
        tdbg軸径.Update()                                                                      '行書込
        tdbg軸径.UpdateData()
        Me.Enabled = True
    End Sub
    Private Sub btn長さ寸法_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn長さ寸法.Click
        長さ寸法入力()
    End Sub
    ''' <summary>
    ''' Makes the same round trip as 径寸法入力 for the length dimension, with the distance from column
    ''' 5, category 2 and tolerance input forced off. 規格_頭 and 規格_数値 are neither set nor written
    ''' back, so they keep whatever gstu寸法渡し held before.
    ''' </summary>
    Private Sub 長さ寸法入力()
        If tdbg軸径.AddNewMode = C1.Win.C1TrueDBGrid.AddNewModeEnum.AddNewCurrent Then
            Result = MsgBox("未入力軸径の長さ寸法を入力することはできません", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "長さ寸法")
            Exit Sub
        End If

        Me.Enabled = False
        データ書込()                                                                '直前の行をデータベースへ書込
        gstu寸法渡し.str名称 = "長さ寸法"                                           '寸法渡し・名称
        gstu寸法渡し.sng距離 = CSng(tdbg軸径.Columns(5).Value)                     '寸法渡し・寸法距離
        gstu寸法渡し.byt規格_分類 = 2                                                '寸法渡し・規格分類
        gstu寸法渡し.str前文字 = IIf(IsDBNull(tdbg軸径.Columns(mconCol_長さ寸法_前文字).Value), "", tdbg軸径.Columns(mconCol_長さ寸法_前文字).Value)         '寸法渡し・記号
        gstu寸法渡し.str後文字 = IIf(IsDBNull(tdbg軸径.Columns(mconCol_長さ寸法_後文字).Value), "", tdbg軸径.Columns(mconCol_長さ寸法_後文字).Value)         '寸法渡し・付加記号
        gstu寸法渡し.bln公差入力 = False                                       '寸法渡し・公差入力
        gstu寸法渡し.byt公差 = CByte(tdbg軸径.Columns(mconCol_長さ寸法_公差).Value) '寸法渡し・公差
        gstu寸法渡し.sng上数値 = CSng(tdbg軸径.Columns(mconCol_長さ寸法_上数値).Value) '寸法渡し・上数値
        gstu寸法渡し.sng下数値 = CSng(tdbg軸径.Columns(mconCol_長さ寸法_下数値).Value)  '寸法渡し・下数値
        gstu寸法渡し.str中文字 = IIf(IsDBNull(tdbg軸径.Columns(mconCol_長さ寸法_中文字).Value), "", tdbg軸径.Columns(mconCol_長さ寸法_中文字).Value)         '寸法渡し・中文字

        Dim frm軸寸法ミニ As New frm寸法ミニ
        frm軸寸法ミニ.ShowDialog()                                                  '該当寸法のダイアログ表示
        frm軸寸法ミニ.Dispose()

        tdbg軸径.Columns(mconCol_長さ寸法_前文字).Value = IIf(gstu寸法渡し.str前文字 = "", DBNull.Value, gstu寸法渡し.str前文字)
        tdbg軸径.Columns(mconCol_長さ寸法_後文字).Value = IIf(gstu寸法渡し.str後文字 = "", DBNull.Value, gstu寸法渡し.str後文字)
        tdbg軸径.Columns(mconCol_長さ寸法_公差).Value = gstu寸法渡し.byt公差
        tdbg軸径.Columns(mconCol_長さ寸法_上数値).Value = gstu寸法渡し.sng上数値
        tdbg軸径.Columns(mconCol_長さ寸法_下数値).Value = gstu寸法渡し.sng下数値
        tdbg軸径.Columns(mconCol_長さ寸法_中文字).Value = IIf(gstu寸法渡し.str中文字 = "", DBNull.Value, gstu寸法渡し.str中文字)
        tdbg軸径.Update()                                                                      '行書込
        tdbg軸径.UpdateData()
        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' Like the other editor buttons, this one skips the chk寸法使用 check that the double-click
    ''' applies.
    ''' </summary>
    Private Sub btn仕上記号_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn仕上記号.Click
        仕上記号入力()
    End Sub
#End Region
End Class

' Lets the user maintain the rows of TM_枠部品 in a grid. From here the user can add rows, edit 品名,
' reorder, delete, reset the table, or go on to the remark form for the selected row. データ読込 fills
' the shared DataSet through a new adapter, sorts a DataView by 順番 and binds the grid to it. Edits
' stay in the DataSet until データ書込 pushes them back to the database. Each action that leaves the
' form or changes the set of rows writes first and then calls 枠部品読込. The unbound 備考数 column is
' filled from the global arrays gbyt枠部品番号 and gbyt枠部品備考数.
Option Explicit On
Imports System.Data.OleDb
Imports System.Windows.Forms

Public Class frm枠部品入力
    ''' <summary>
    ''' Column indexes of the grid. They must match the order in which データ読込 adds the columns,
    ''' because every access through these constants assumes that order.
    ''' </summary>
    Const mconCol_番号 As Integer = 0        '- 番号の列インデックス
    Const mconCol_順番 As Integer = 1        '- 順番の列インデックス
    Const mconCol_品名 As Integer = 2        '- 品名の列インデックス
    Const mconCol_備考数 As Integer = 3      '- 備考数の列インデックス
    Const mcon行数 As Integer = 30           '- グリッド上の移動ボタンの間隔
    'ADOデータコントロール設定
    Dim Connection As New OleDbConnection    '- クララに対する接続を設定
    ''' <summary>
    ''' Holds the one table TM_枠部品 that the view, the adapter and the grid all work on.
    ''' </summary>
    Dim setクララ As New DataSet             '- 作図ツールDBとのセットを定義
    ''' <summary>
    ''' Replaced on each データ読込 call, and データ書込 builds its commands from whichever adapter was
    ''' created last.
    ''' </summary>
    Dim ada枠部品 As OleDbDataAdapter           '- 枠部品マスター
    '- データビュー設定
    Dim vie枠部品 As New DataView            '- 枠部品マスター

    '=========================================================================
    '機能：ボタン状態変更処理
    '引数：なし
    '戻値：なし
    '=========================================================================
    Private Sub 状態変更()
        ' True when at least one row exists. It enables or disables the move, input and delete
        ' buttons together, while the back button stays usable.
        Dim bln As Boolean

        '------------------------------------------------------------------------------------
        '戻るボタン以外はデータが存在しなければ使用不可にする
        '------------------------------------------------------------------------------------
        '- データが存在するかチェック
        If tdbg枠部品.RowCount > 0 Then
            bln = True
        Else
            bln = False
        End If
        '- データが存在しない時、使用不可
        btn上移動.Enabled = bln
        btn下移動.Enabled = bln
        btn入力.Enabled = bln
        btn削除.Enabled = bln

        '------------------------------------------------------------------------------------
        '最大行数の枠部品数を超えた場合、アドオンを使用不可
        '------------------------------------------------------------------------------------
        If tdbg枠部品.RowCount < 250 Then
            ' New rows can be added only while fewer than 250 rows exist, and at 250 the add-new
            ' row is withdrawn until a delete lowers the count. AfterInsert, OnAddNew, btn削除_Click
            ' and the load all call this method, so the limit is checked again after each change
            ' in row count.
            tdbg枠部品.AllowAddNew = True
        Else
            tdbg枠部品.AllowAddNew = False
        End If
    End Sub

    '=========================================================================
    '機能：フォームロード時の処理
    '引数：sender イベントの発生源オブジェクト
    '      e      イベントの発生時に発生したイベント引数
    '戻値：なし
    '=========================================================================
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When the user presses F1, help opens topic 207050 of kurara.chm in the application's
        ' start folder.
        Dim hlp As New HelpProvider

        '------------------------------------------------------------------------------------
        'ヘルプファイル
        '------------------------------------------------------------------------------------
        hlp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hlp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hlp.SetHelpKeyword(Me, "207050")

        'データを取得してフォームに表示
        データ読込()

        'ボタン状態変更処理
        状態変更()

        'マウスカーソル(砂時計 → 通常)
        Me.Cursor = Cursors.Default
    End Sub

    '=========================================================================
    '機能：データを読込む処理
    '引数：なし
    '戻値：なし
    '=========================================================================
    Private Sub データ読込()
        ' Any exception here shows its message and then ends the whole application through End, so
        ' a caller never continues with a partly built grid.
        Try
            '------------------------------------------------------------------------------------
            'DBへの接続設定
            '------------------------------------------------------------------------------------
            '- AccessDBに対する接続をセット
            Connection.ConnectionString = gstr接続文字列
            ' Clearing the DataSet first means a reload, as after 初期化, replaces the rows instead
            ' of adding them to the rows an earlier Fill left in the table.
            setクララ.Clear()

            '------------------------------------------------------------------------------------
            '枠部品データ取得
            '------------------------------------------------------------------------------------
            '- 全項目取得
            ada枠部品 = New OleDbDataAdapter("SELECT * FROM TM_枠部品", Connection)
            '- データベース操作
            ada枠部品.Fill(setクララ, "TM_枠部品")
            '- 順番でソートする
            With vie枠部品
                ' Sorting on 順番 makes the view order, not the table order, decide grid row
                ' positions, and the move buttons and the renumbering after a delete depend on
                ' this.
                .Table = setクララ.Tables("TM_枠部品")
                .Sort = "順番"         '- データソート順の設定
            End With

            '------------------------------------------------------------------------------------
            '枠部品データセット
            '------------------------------------------------------------------------------------
            '- データセット前に列のクリア
            If tdbg枠部品.Columns.Count > 0 Then
                ' Columns are rebuilt on every load, so all the column settings below are applied
                ' again each time rather than kept from before.
                tdbg枠部品.Columns.Clear()
            End If

            '------------------------------------------------------------------------------------
            '- カラムを設定
            With tdbg枠部品.Columns
                ' 番号, 順番 and 備考数 are typed as Byte in the grid, so each holds only whole values
                ' from 0 to 255.
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("番号", GetType(System.Byte)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("順番", GetType(System.Byte)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("品名", GetType(System.String)))
                ' 備考数 is given no DataField below, which leaves it unbound, and its values come
                ' from tdbg枠部品_UnboundColumnFetch.
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("備考数", GetType(System.Byte)))
            End With

            '------------------------------------------------------------------------------------
            '割り当て
            With tdbg枠部品
                '- バインド設定
                .Columns(mconCol_番号).DataField = "番号"
                .Columns(mconCol_順番).DataField = "順番"
                .Columns(mconCol_品名).DataField = "品名"
                ' Passing True keeps the columns just defined instead of letting the grid generate
                ' its own columns from the view.
                .SetDataBinding(vie枠部品, "", True)

                '- グリッドの属性
                .AlternatingRows = True                          '- 行の色を２色にする
                .EvenRowStyle.BackColor = Color.Honeydew
                ' Set here without checking the row count. 状態変更, called after the load, switches
                ' it off again once the 250-row limit is reached.
                .AllowAddNew = True                              'アドオン可能
                .AllowSort = False                               'ソート不可
                .AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.None 'サイズ変更不可
                .AllowColMove = False                            '- 列移動しない
                .AllowColSelect = False                          '- 列の選択をさせない
                .WrapCellPointer = True                          '- セル移動で下に移動する
                .MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None '複数行選択を抑止
                .HScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.None '水平スクロールバーを表示しない
                .VScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.Always '垂直スクロールバーを表示する

                '- 大きさ指定
                .Height = 468
                .Width = 283

            End With

            '------------------------------------------------------------------------------------
            '列の設定(番号,順番は非表示にする)
            With tdbg枠部品.Splits.Item(0)
                Dim colindex As Integer
                For colindex = 0 To tdbg枠部品.Columns.Count - 1
                    .DisplayColumns(colindex).AllowSizing = False 'サイズ変更不可
                Next
                .DisplayColumns(mconCol_品名).Visible = True             'Colの番号
                .DisplayColumns(mconCol_備考数).Visible = True           'Colの番号
                ' 備考数 is read-only and greyed because its value comes from the fetch event, not
                ' from the bound table.
                .DisplayColumns(mconCol_備考数).Locked = True            'Colの番号
                .DisplayColumns(mconCol_備考数).Style.BackColor = SystemColors.ButtonFace
                .DisplayColumns(mconCol_備考数).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.General 'ヘッダー横位置
                .DisplayColumns(mconCol_備考数).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.General  '行データの横位置

                '------------------------------------------------------------------------------------
                '列の幅指定
                .DisplayColumns(mconCol_品名).Width = 200
                .DisplayColumns(mconCol_備考数).Width = 45

            End With

            '- 追加処理時に選択行として表示する
            If gstu選択データ.byt枠部品番号 > 0 Then
                ' After the loop, row_mark is the first row whose 番号 matches the remembered
                ' selection, or RowCount when none matches. For example, with 番号 values 5, 9, 2
                ' and a remembered 9, the loop stops at 1 and row 1 becomes current. A remembered
                ' 4 leaves row_mark at 3, and the current row stays unchanged. A remembered 0
                ' skips the search.
                Dim row_mark As Integer
                For row_mark = 0 To tdbg枠部品.RowCount - 1
                    If tdbg枠部品.Item(row_mark, mconCol_番号) = gstu選択データ.byt枠部品番号 Then
                        Exit For
                    End If
                Next
                If row_mark < tdbg枠部品.RowCount Then
                    tdbg枠部品.Row = row_mark
                End If
            End If

        Catch ex As Exception
            '予期しないエラーが表示された場合に、その旨エラーとして表示
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            '- 処理終了
            End
        End Try
    End Sub

    '=========================================================================
    '機能：枠部品DBに対するデータ書込み
    '引数：なし
    '戻値：なし
    '=========================================================================
    Private Sub データ書込()
        'データセットの更新
        Dim cmd書込み As New OleDbCommandBuilder
        ' The command builder generates INSERT, UPDATE and DELETE statements from the adapter's
        ' SELECT * query. Update then sends each added, changed or deleted row of TM_枠部品 in the
        ' DataSet to the database. As in データ読込, an error ends the application after the message.
        Try
            'データセットの更新
            ': データセットの更新
            cmd書込み.DataAdapter = ada枠部品
            ada枠部品.Update(setクララ, "TM_枠部品")

        Catch ex As Exception
            '予期しないエラーが表示された場合に、その旨エラーとして表示
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            '- 処理終了
            End
        End Try
    End Sub

    '=========================================================================
    '機能：フォーム移動処理(入力・戻る)
    '引数：sender イベントの発生源オブジェクト
    '      e      イベントの発生時に発生したイベント引数
    '戻値：なし
    '=========================================================================
    Private Sub フォーム移動(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn入力.Click, btn戻る.Click
        'マウスカーソル
        Me.Cursor = Cursors.WaitCursor

        '------------------------------------------------------------------------------------
        '枠部品DBに対するデータ書込み
        '------------------------------------------------------------------------------------
        データ書込()

        '------------------------------------------------------------------------------------
        '枠部品データ読込
        '------------------------------------------------------------------------------------
        枠部品読込()

        '------------------------------------------------------------------------------------
        '押されたボタンの処理を実行
        If sender Is btn入力 Then
            '------------------------------------------------------------------------------------
            '未入力枠部品は移動できないメッセージを表示
            If tdbg枠部品.AddNewMode <> C1.Win.C1TrueDBGrid.AddNewModeEnum.None Then
                ' Reached while the add-new row is still open. By this point データ書込 and 枠部品読込 have
                ' already run, and this form stays open.
                Result = MsgBox("未入力枠部品は入力出来ません", MsgBoxStyle.Information, "入力")
                Exit Sub
            End If

            '------------------------------------------------------------------------------------
            ' -選択データの中の枠部品番号にデータをセット
            gstu選択データ.byt枠部品番号 = tdbg枠部品.Item(tdbg枠部品.Bookmark, mconCol_番号)
            ' The 番号 of the bookmarked row is stored in gstu選択データ before the remark form opens.
            ' データ読込 uses the same value to reselect this row the next time this form loads.
            Dim fm枠部品備考 As New frm枠部品備考入力
            fm枠部品備考.Show()
        Else
            '------------------------------------------------------------------------------------
            ' 枠部品オプション画面表示
            Dim fm枠部品 As New frm図形オプション
            ' 戻る opens frm図形オプション instead. In both branches the new form is shown without waiting,
            ' and this form then closes.
            fm枠部品.Show()
        End If

        '------------------------------------------------------------------------------------
        '枠部品オプションフォームを閉じる
        Me.Close()

    End Sub

    '=========================================================================
    '機能：グリッドをダブルクリックした処理
    '引数：sender イベントの発生源オブジェクト
    '      e      イベントの発生時に発生したイベント引数
    '戻値：なし
    '=========================================================================
    Private Sub tdbg枠部品_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbg枠部品.DoubleClick
        ' With no rows there is no 番号 to hand over, so the double click only disables delete.
        If tdbg枠部品.RowCount = 0 Then
            btn削除.Enabled = False
            Exit Sub
        End If

        '------------------------------------------------------------------------------------
        '枠部品DBに対するデータ書込み
        '------------------------------------------------------------------------------------
        データ書込()

        '------------------------------------------------------------------------------------
        '枠部品データ読込
        '------------------------------------------------------------------------------------
        枠部品読込()

        '------------------------------------------------------------------------------------
        'グリッドがダブルクリックされたため、枠部品備考入力フォームを呼ぶ
        ' -選択データの中の枠部品番号にデータをセット
        gstu選択データ.byt枠部品番号 = tdbg枠部品.Item(tdbg枠部品.Bookmark, mconCol_番号)

        ' Follows the same path as the 入力 button without the add-new check: write, call 枠部品読込,
        ' remember the bookmarked row's 番号, open the remark form and close this one.
        Dim fm枠部品備考 As New frm枠部品備考入力
        fm枠部品備考.Show()

        '------------------------------------------------------------------------------------
        '枠部品オプションフォームを閉じる
        Me.Close()

    End Sub

    '=========================================================================
    '機能：フェッチ処理
    '      備考数は、データベースには存在しないカラムのため、枠部品読込で
    '      読込んだデータにて処理を行う
    '引数：sender イベントの発生源オブジェクト
    '      e      イベントの発生時に発生したイベント引数
    '戻値：なし
    '=========================================================================
    Private Sub tdbg枠部品_UnboundColumnFetch(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.UnboundColumnFetchEventArgs) Handles tdbg枠部品.UnboundColumnFetch
        ' Searches the first gbyt枠部品数 entries of gbyt枠部品番号 one by one for the row's 番号, and the
        ' matching index picks the count from gbyt枠部品備考数. For example, 番号 7 with 番号 entries {3, 7}
        ' and count entries {2, 5} stops at index 1 and shows 5.
        Dim idx As Integer = 0       'カウント用

        For idx = 0 To gbyt枠部品数 - 1
            If tdbg枠部品.Item(e.Row, mconCol_番号) = gbyt枠部品番号(idx) Then
                e.Value = gbyt枠部品備考数(idx)
                Exit For
            End If
        Next

        ' When no entry matches, e.Value is still empty, so the column shows 0 instead of a blank.
        ' This also covers rows whose 番号 is not in the arrays.
        If CStr(e.Value) = "" Then
            e.Value = 0
        End If

    End Sub

    '=========================================================================
    '機能：グリッドに行を挿入した後のイベント
    '引数：sender イベントの発生源オブジェクト
    '      e      イベントの発生時に発生したイベント引数
    '戻値：なし
    '=========================================================================
    Private Sub tdbg枠部品_AfterInsert(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbg枠部品.AfterInsert

        'ボタンの状態更新
        状態変更()
    End Sub

    '=========================================================================
    '機能：列の内容をデータベースに書き込む前に
    '      発生するイベント
    '引数：sender イベントの発生源オブジェクト
    '      e      イベントの発生時に発生したイベント引数
    '戻値：なし
    '=========================================================================
    Private Sub tdbg枠部品_AfterColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles tdbg枠部品.AfterColUpdate
        '列の内容をデータベースに書き込む前に発生するイベント

        If tdbg枠部品.Columns.Item(e.ColIndex).Value = "" Then
            ' A cleared cell is stored as DBNull rather than as an empty string.
            tdbg枠部品.Columns.Item(e.ColIndex).Value = DBNull.Value
        Else
            '■文字数をチェック（全角２０文字まで）する
            Dim InpText As String
            ' Text is cut to its first 20 characters before line breaks are replaced. Each CRLF
            ' pair then becomes one space, so the stored text has at most 20 characters. For
            ' example, a 25-character entry keeps characters 1 to 20.
            InpText = Strings.Left(tdbg枠部品.Columns.Item(e.ColIndex).Value, 20)
            '- 改行コードを空白に置き換える
            tdbg枠部品.Columns.Item(e.ColIndex).Value = InpText.Replace(vbCrLf, " ")
        End If

        ' Commits the edited row to the bound view only. The database receives it at the next
        ' データ書込.
        tdbg枠部品.Update()
    End Sub

    '=========================================================================
    '機能：アドオンレコードを挿入
    '引数：sender イベントの発生源オブジェクト
    '      e      イベントの発生時に発生したイベント引数
    '戻値：なし
    '=========================================================================
    Private Sub tdbg枠部品_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbg枠部品.OnAddNew
        '------------------------------------------------------------------------------------
        '@アドオンコントロールが入力された時の処理を行う
        '------------------------------------------------------------------------------------

        '------------------------------------------------------------------------------------
        '枠部品DBに対するデータ書込み
        '------------------------------------------------------------------------------------
        データ書込()

        '------------------------------------------------------------------------------------
        '追加する番号(一番大きな値に+1する）
        With tdbg枠部品
            ' Pending edits are written before numbering, so a lookup of the current largest
            ' values in TM_枠部品 sees the rows added earlier in this session. The new row takes the
            ' next 番号 and the next 順番, which places it last in the sorted view.
            .Columns.Item(mconCol_番号).Value = 番号検索("TM_枠部品", "番号")
            .Columns.Item(mconCol_順番).Value = 番号検索("TM_枠部品", "順番")
        End With

        '------------------------------------------------------------------------------------
        'ボタンの状態更新
        状態変更()

    End Sub

    '=========================================================================
    '機能：削除処理
    '引数：sender イベントの発生源オブジェクト
    '      e      イベントの発生時に発生したイベント引数
    '戻値：なし
    '=========================================================================
    Private Sub btn削除_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn削除.Click

        '------------------------------------------------------------------------------------
        '追加処理中(未入力枠部品)は削除できないメッセージを表示
        If tdbg枠部品.AddNewMode <> C1.Win.C1TrueDBGrid.AddNewModeEnum.None Then
            Result = MsgBox("未入力枠部品は削除出来ません", MsgBoxStyle.Information, "削除")
            Exit Sub
        End If

        '------------------------------------------------------------------------------------
        '削除確認メッセージ表示
        If MsgBoxResult.No = MsgBox("(" & tdbg枠部品.Columns(mconCol_品名).Value & ")を削除しますか？", _
                    MsgBoxStyle.YesNo + MsgBoxStyle.Question, "削除") Then
            ' Choosing No keeps the row and its remarks.
            Exit Sub
        End If

        '------------------------------------------------------------------------------------
        '枠部品備考削除
        Connection.Open()
        ' The remark rows of the selected part are deleted in the database at once, before the
        ' part row itself. The part row only leaves the database at the later データ書込. OleDb matches
        ' the ? placeholder by position, so the parameter name serves only as a label.
        Dim cmd備考 As New OleDbCommand("DELETE FROM TM_枠部品備考" & _
                " WHERE 枠部品番号 = ?;", Connection)
        cmd備考.Parameters.AddWithValue("枠部品番号", tdbg枠部品.Columns(mconCol_番号).Value)
        cmd備考.ExecuteNonQuery()
        cmd備考.Dispose()
        Connection.Close()

        '------------------------------------------------------------------------------------
        '枠部品データの行削除
        tdbg枠部品.Delete()

        '------------------------------------------------------------------------------------
        '順番の更新
        Dim idx As Integer = 0       'カウント用
        ' After the delete, 順番 is rewritten as 1..n in the current view order. This keeps each
        ' row's 順番 equal to its index plus one, which the move buttons depend on. For example,
        ' rows with 順番 1, 2, 4, 5 left after deleting 3 become 1, 2, 3, 4, still in the same
        ' order.
        For idx = 0 To tdbg枠部品.RowCount - 1
            tdbg枠部品.Item(idx, mconCol_順番) = idx + 1
        Next

        '------------------------------------------------------------------------------------
        '枠部品DBに対するデータの書込み
        データ書込()

        '------------------------------------------------------------------------------------
        '枠部品データ読込
        枠部品読込()

        '------------------------------------------------------------------------------------
        'ボタンの状態更新
        状態変更()

    End Sub

    '=========================================================================
    '機能：枠部品初期化
    '引数：sender イベントの発生源オブジェクト
    '      e      イベントの発生時に発生したイベント引数
    '戻値：なし
    '=========================================================================
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click
        '------------------------------------------------------------------------------------
        '削除確認メッセージ表示
        If MsgBoxResult.No = MsgBox("現在の枠部品を全て削除して" & vbCr & _
                    "初期化しますか？", _
                    MsgBoxStyle.YesNo + MsgBoxStyle.Question, "初期化") Then
            ' Choosing No leaves everything untouched. After Yes, the form is disabled while
            ' 枠部品初期化, 枠部品読込 and データ読込 run, and データ読込 refills the DataSet and the grid from what
            ' the database holds after the reset.
            Exit Sub
        End If

        '------------------------------------------------------------------------------------
        'フォームを使用不可にする
        Me.Enabled = False

        'マウスカーソル(砂時計)
        Me.Cursor = Cursors.WaitCursor

        '------------------------------------------------------------------------------------
        '枠部品DB初期化処理
        枠部品初期化()

        '------------------------------------------------------------------------------------
        '枠部品データ読込
        枠部品読込()

        'データを取得してフォームに表示
        データ読込()

        'ボタン状態変更処理
        状態変更()

        'マウスカーソル(砂時計 → 通常)
        Me.Cursor = Cursors.Default

        'フォームを使用可能にする
        Me.Enabled = True

    End Sub

    '=========================================================================
    '機能：上ボタンクリックの処理
    '引数：sender イベントの発生源オブジェクト
    '      e      イベントの発生時に発生したイベント引数
    '戻値：なし
    '=========================================================================
    Private Sub btn上移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn上移動.Click
        '------------------------------------------------------------------------------------
        '追加処理中(未入力枠部品)は上移動できないメッセージを表示
        If tdbg枠部品.AddNewMode <> C1.Win.C1TrueDBGrid.AddNewModeEnum.None Then
            Result = MsgBox("未入力枠部品は移動出来ません", MsgBoxStyle.Information, "上移動")
            Exit Sub
        End If

        '------------------------------------------------------------------------------------
        '一番上であればメッセージを表示して終了する
        If tdbg枠部品.Row = 0 Then
            ' Row 0 is first in 順番 order, so it has nowhere to move up to.
            Result = MsgBox("これ以上移動出来ません", MsgBoxStyle.Information, "上移動")
            Exit Sub
        End If

        '------------------------------------------------------------------------------------
        'データの移動
        Dim tmp As Byte
        ' The 順番 values of the current row and the row above are swapped. Because the view is
        ' sorted by 順番, the current record then moves up one place.
        tmp = tdbg枠部品.Columns.Item(mconCol_順番).Value
        tdbg枠部品.Columns(mconCol_順番).Value = tdbg枠部品.Item(tdbg枠部品.Row - 1, "順番")              '- 上の番号に下の番号をセットする
        ' tmp is the old 順番 of the current row, which equals its index plus one. After the swap
        ' the record sits at index tmp - 2: index 3 with 順番 4 takes 順番 3 and lands at index 2, and
        ' the current row is moved there before UpdateData commits the change.
        tdbg枠部品.Item(tdbg枠部品.Row - 1, "順番") = tmp  '- 下の番号に上の番号をセットする

        '------------------------------------------------------------------------------------
        '移動後の順序を変更する
        '現在選択している行が4だったら
        '移動後の順序は3になるため、-2する
        tdbg枠部品.Row = tmp - 2
        '変更をデータベースに書き込む
        tdbg枠部品.UpdateData()

    End Sub

    '=========================================================================
    '機能：下ボタンクリックの処理
    '引数：sender イベントの発生源オブジェクト
    '      e      イベントの発生時に発生したイベント引数
    '戻値：なし
    '=========================================================================
    Private Sub btn下移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn下移動.Click
        '------------------------------------------------------------------------------------
        '追加処理中(未入力枠部品)は下移動できないメッセージを表示
        If tdbg枠部品.AddNewMode <> C1.Win.C1TrueDBGrid.AddNewModeEnum.None Then
            Result = MsgBox("未入力枠部品は移動出来ません", MsgBoxStyle.Information, "下移動")
            Exit Sub
        End If

        '------------------------------------------------------------------------------------
        '一番下であればメッセージを表示して終了する
        If tdbg枠部品.Row = vie枠部品.Count - 1 Then
            ' The last row of the view has nowhere to move down to.
            Result = MsgBox("これ以上移動出来ません", MsgBoxStyle.Information, "下移動")
            Exit Sub
        End If

        '------------------------------------------------------------------------------------
        'データの移動
        Dim tmp As Integer
        tmp = tdbg枠部品.Columns.Item(mconCol_順番).Value
        tdbg枠部品.Columns(mconCol_順番).Value = tdbg枠部品.Item(tdbg枠部品.Row + 1, "順番")              '- 下の番号に上の番号をセットする
        ' This is the same swap as in btn上移動_Click, done with the row below. Index 3 with 順番 4
        ' takes 順番 5 and lands at index 4, which equals tmp, so setting Row to tmp keeps the moved
        ' record current.
        tdbg枠部品.Item(tdbg枠部品.Row + 1, "順番") = tmp    '- 上の番号に下の番号をセットする

        '現在選択している行が4だったら
        '移動後の順序は5になるため、tmp
        tdbg枠部品.Row = tmp
        '変更をデータベースに書き込む
        tdbg枠部品.UpdateData()

    End Sub

End Class

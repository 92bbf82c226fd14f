''' <summary>
''' Lists the drawing-frame name entries of table TM_図面枠氏名 in a grid, lets the user reorder, add,
''' copy and delete them, and either opens the entry editor or, in search mode, writes the chosen
''' names into the current TM_図面枠 row. データ読込 fills the shared DataSet and DataView and binds the
''' grid to that view, so every grid edit lands in setクララ. データ書込 pushes those pending changes back
''' through the same adapter before navigation, insert, copy or after a delete. State crosses forms
''' through gstu選択データ: its search flag picks the mode, and 枠氏名番号 both preselects a row on load and
''' carries the chosen or new number onward. Whenever the form opens another form, it then closes
''' itself.
''' </summary>
Public Class frm枠氏名

    ''' <summary>
    ''' Grid column indexes; they must match the order in which データ読込 adds the columns.
    ''' </summary>
    Private Const mconCol_番号 As Integer = 0
    Private Const mconCol_順番 As Integer = 1
    Private Const mconCol_氏名1 As Integer = 2
    Private Const mconCol_二段氏名使用 As Integer = 3
    Private Const mconCol_氏名2 As Integer = 4
    ''' <summary>
    ''' 氏名 gets no DataField, so it is the unbound display column filled by the UnboundColumnFetch
    ''' handler.
    ''' </summary>
    Private Const mconCol_氏名 As Integer = 5
    Private Const mcon行数 As Integer = 10

    '========ADO関連========
    Private Connection As New OleDb.OleDbConnection()   'コネクション
    ''' <summary>
    ''' Holds the TM_図面枠氏名 table shared by loading, writing and the grid's bound view.
    ''' </summary>
    Private setクララ As New DataSet()                  'データセット
    ''' <summary>
    ''' Recreated on every load and reused by データ書込, so updates go back to the table it filled.
    ''' </summary>
    Private ada枠氏名 As OleDb.OleDbDataAdapter         'データアダプター
    Private vie枠氏名 As New DataView()                 'データビュー
    '=======================

    Private Sub 状態変更()

        ' Button availability follows the row count: moving, entering and deleting need at least
        ' one row, 新規 needs fewer than 250, and コピー needs both; e.g. with 0 rows 新規 stays enabled,
        ' and with 250 rows 新規 and コピー are disabled.
        Dim blnFlag As Boolean

        If tdbg枠氏名.RowCount > 0 Then
            blnFlag = True
        Else
            blnFlag = False
        End If
        btn上移動.Enabled = blnFlag
        btn下移動.Enabled = blnFlag
        btn入力.Enabled = blnFlag
        btn削除.Enabled = blnFlag

        If tdbg枠氏名.RowCount < 250 Then
            blnFlag = True
        Else
            blnFlag = False
        End If
        btn新規.Enabled = blnFlag

        If tdbg枠氏名.RowCount > 0 And tdbg枠氏名.RowCount < 250 Then
            blnFlag = True
        Else
            blnFlag = False
        End If
        btnコピー.Enabled = blnFlag

    End Sub

    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim HelpProvider1 As New HelpProvider

        'HelpProviderオブジェクトの利用
        HelpProvider1.HelpNamespace = System.Windows.Forms.Application.StartupPath & "\" & "kurara.chm"
        HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)

        '接続用文字列をインスタンスにセット
        Connection.ConnectionString = gstr接続文字列

        ' Search mode hides every editing button, relabels 入力 as 選択 and shifts the remaining
        ' buttons to close the gap; the help topic differs by mode.
        If gstu選択データ.bln枠氏名_検索 Then

            btn上移動.Visible = False
            btn下移動.Visible = False
            btn新規.Visible = False
            btnコピー.Visible = False
            btn削除.Visible = False

            btn入力.Text = "選択"
            btn入力.Left = btn入力.Left + 18
            btn戻る.Left = btn削除.Left - 36

            HelpProvider1.SetHelpKeyword(Me, "203000")

        Else

            HelpProvider1.SetHelpKeyword(Me, "207030")

        End If

        データ読込()
        状態変更()

        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Rebuilds the grid from scratch on each call: clears the dataset, refills the table, sorts
    ''' the view by 順番, recreates the columns and rebinds. It runs at load and again after a copy,
    ''' so every setup step here must tolerate repeating.
    ''' </summary>
    Private Sub データ読込()

        Dim intCounter As Integer

        '========ADO関連========

        Try

            '○データセットの内部テーブルを作成する（スキーマを設定しない場合）
            'データセット内のテーブルに主キーがある場合は一度クリアする
            setクララ.Clear()

            'dada = データアダプター名(SQL,接続)
            ada枠氏名 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_図面枠氏名", Connection)
            '（3）データセットにデータを設定する
            'dada.Fill(データセット,テーブル名) '用意したテーブル名で設定する
            ada枠氏名.Fill(setクララ, "TM_図面枠氏名")

            '（4）テーブルをデータビューに設定する
            'Table　データセット.Tables(テーブル名)　'設定するデータビュー
            vie枠氏名.Table = setクララ.Tables("TM_図面枠氏名")

            'ソート順番を設定
            vie枠氏名.Sort = "順番"

            '========================

            'グリッドの列を削除する
            If tdbg枠氏名.Columns.Count > 0 Then
                ' Without clearing, a reload would append a second set of six columns.
                tdbg枠氏名.Columns.Clear()
            End If

            With tdbg枠氏名.Columns

                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("番号", GetType(Byte)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("順番", GetType(Byte)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("氏名1", GetType(String)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("二段氏名使用", GetType(Byte)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("氏名2", GetType(String)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("氏名", GetType(String)))

            End With

            With tdbg枠氏名
                .Columns(0).DataField = "番号"
                .Columns(1).DataField = "順番"
                .Columns(2).DataField = "氏名1"
                .Columns(3).DataField = "二段氏名使用"
                .Columns(4).DataField = "氏名2"

                ' Binding to the sorted view makes grid row indexes follow 順番 order, which the
                ' move buttons rely on.
                .SetDataBinding(vie枠氏名, "", True)
                .AlternatingRows = True
                .EvenRowStyle.BackColor = Color.Honeydew
                .AllowSort = False
                .AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.None
                .AllowColMove = False
                .AllowColSelect = False
                .WrapCellPointer = True
                .MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None
                .HScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.Automatic
                .VScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.Always
                .Height = 168
                .Width = 187

            End With

            With tdbg枠氏名.Splits(0)

                For intCounter = 0 To tdbg枠氏名.Columns.Count - 1
                    .DisplayColumns(intCounter).AllowSizing = False
                Next

                ' The computed name column is locked and greyed because its value is built on
                ' fetch, not stored.
                .DisplayColumns(mconCol_氏名).Visible = True
                .DisplayColumns(mconCol_氏名).Locked = True
                .DisplayColumns(mconCol_氏名).Style.BackColor = SystemColors.ButtonFace
                .DisplayColumns(mconCol_氏名).Width = 150

            End With

            ' Preselects the row whose 番号 matches the stored number; if none matches, the loop
            ' ends with intCounter equal to RowCount and the current row is left as is.
            If gstu選択データ.int枠氏名番号 > 0 Then

                For intCounter = 0 To tdbg枠氏名.RowCount - 1
                    If tdbg枠氏名(intCounter, mconCol_番号) = gstu選択データ.int枠氏名番号 Then
                        Exit For
                    End If
                Next

                If intCounter < tdbg枠氏名.RowCount Then
                    tdbg枠氏名.Row = intCounter
                End If

            End If

        Catch excExcept As Exception

            ' Any load failure shows the message and End then terminates the whole application.
            Result = MsgBox(excExcept.Message, MsgBoxStyle.Critical, "異常終了")
            End

        End Try

    End Sub
    ''' <summary>
    ''' The command builder derives INSERT, UPDATE and DELETE commands from the adapter's SELECT *,
    ''' so Update writes every pending reorder, deletion or edit made through the grid. データ読込 must
    ''' have run first so ada枠氏名 exists.
    ''' </summary>
    Private Sub データ書込()

        'アップデート用にコマンドビルダーオブジェクトを作成

        'コマンドビルダー　oleCmdBuilder　データベースのテーブルに書き込む際の、書き込み先のフィールドを選択するために利用する
        Dim oleCmdBuilder As New OleDb.OleDbCommandBuilder

        Try

            'コマンドビルダーにアダプタを設定
            oleCmdBuilder.DataAdapter = ada枠氏名

            'データの更新（UPDATE 命令の実行）
            'Update　データアダプター名.Update(データセット名, テーブル名)
            ada枠氏名.Update(setクララ, "TM_図面枠氏名")

        Catch excExcept As Exception

            Result = MsgBox(excExcept.Message, MsgBoxStyle.Critical, "異常終了")
            End

        End Try

    End Sub
    'すべてのボタンクリック時にフォーム移動処理を行う
    Private Sub フォーム移動(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn入力.Click, btn戻る.Click

        ' Pending changes are written before any other form opens, so it reads current data.
        ' Search mode: 選択 copies names into the drawing frame, then either button opens frm図面枠.
        ' Otherwise 入力 opens the editor on the selected entry and 戻る opens frm図形オプション.
        Me.Cursor = Cursors.WaitCursor

        'データの書込
        データ書込()

        '画面遷移処理
        If gstu選択データ.bln枠氏名_検索 Then

            'フォーム遷移処理
            If sender Is btn入力 Then

                '検索入力
                検索入力()

            End If

            Dim frm枠氏名 As New frm図面枠

            'フォームclick処理イベントを実行させる
            frm枠氏名.Show()

        ElseIf sender Is btn入力 Then

            '選択した行の持つIDをPublic変数へ設定
            gstu選択データ.int枠氏名番号 = tdbg枠氏名(tdbg枠氏名.Bookmark, mconCol_番号)

            ' Bookmark is the grid's current row, so the editor opens on the highlighted entry.
            Dim frm枠氏名入力 As New frm枠氏名入力

            'フォームclick処理イベントを実行させる
            frm枠氏名入力.Show()

        Else

            Dim frm図形オプション As New frm図形オプション

            'フォームclick処理イベントを実行させる
            frm図形オプション.Show()

        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' Acts like the 入力/選択 button; with an empty grid nothing happens and the form stays open.
    ''' </summary>
    Private Sub tdbg枠氏名_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tdbg枠氏名.DoubleClick

        'ダブルクリックした時
        If tdbg枠氏名.RowCount > 0 Then

            'データの書込
            データ書込()

            '画面遷移処理
            If gstu選択データ.bln枠氏名_検索 Then

                '検索入力
                検索入力()

                Dim frm枠氏名 As New frm図面枠

                'フォームclick処理イベントを実行させる
                frm枠氏名.Show()

            Else

                '選択した行の持つIDをPublic変数へ設定
                gstu選択データ.int枠氏名番号 = tdbg枠氏名(tdbg枠氏名.Bookmark, mconCol_番号)

                Dim frm枠氏名入力 As New frm枠氏名入力

                'フォームclick処理イベントを実行させる
                frm枠氏名入力.Show()

            End If

            Me.Close()

        End If

    End Sub
    ''' <summary>
    ''' Loads the TM_図面枠 row for the current 図形番号 and copies the selected entry's 氏名1, 二段氏名使用 and
    ''' 氏名2 into one name group chosen by 検索種類; any kind other than 検図者 or 作図者 falls to 設計者.
    ''' </summary>
    Private Sub 検索入力()

        Dim adaCommand As OleDb.OleDbDataAdapter
        Dim cmdビルダー As OleDb.OleDbCommandBuilder
        Dim datクララ As New DataSet
        Dim vie枠 As New DataView
        Dim rowComment As DataRowView

        cmdビルダー = New OleDb.OleDbCommandBuilder

        adaCommand = New OleDb.OleDbDataAdapter("SELECT * FROM TM_図面枠 WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)
        adaCommand.Fill(datクララ, "TM_図面枠")
        vie枠.Table = datクララ.Tables("TM_図面枠")

        ' Expects the frame row for 図形番号 to exist; only the first returned row is edited.
        rowComment = vie枠(0)

        'データの設定
        Select Case gstu選択データ.byt枠氏名検索種類

            Case gcon枠氏名検索_検図者

                rowComment("検図者") = tdbg枠氏名(tdbg枠氏名.Bookmark, mconCol_氏名1)
                rowComment("二段検図者使用") = tdbg枠氏名(tdbg枠氏名.Bookmark, mconCol_二段氏名使用)
                rowComment("検図者2") = tdbg枠氏名(tdbg枠氏名.Bookmark, mconCol_氏名2)

            Case gcon枠氏名検索_作図者

                rowComment("作図者") = tdbg枠氏名(tdbg枠氏名.Bookmark, mconCol_氏名1)
                rowComment("二段作図者使用") = tdbg枠氏名(tdbg枠氏名.Bookmark, mconCol_二段氏名使用)
                rowComment("作図者2") = tdbg枠氏名(tdbg枠氏名.Bookmark, mconCol_氏名2)

            Case Else

                rowComment("設計者") = tdbg枠氏名(tdbg枠氏名.Bookmark, mconCol_氏名1)
                rowComment("二段設計者使用") = tdbg枠氏名(tdbg枠氏名.Bookmark, mconCol_二段氏名使用)
                rowComment("設計者2") = tdbg枠氏名(tdbg枠氏名.Bookmark, mconCol_氏名2)

        End Select

        ' EndEdit commits the row so the following Update sees it as modified and writes it at
        ' once.
        rowComment.EndEdit()

        cmdビルダー.DataAdapter = adaCommand
        adaCommand.Update(datクララ, "TM_図面枠")

    End Sub

    ''' <summary>
    ''' Builds the 氏名 text: 氏名1, plus "_" and 氏名2 when 二段氏名使用 is true, with null names as empty
    ''' text; e.g. "A", "B" and true give "A_B", while false gives "A". e.Row indexes the same view
    ''' the grid is bound to.
    ''' </summary>
    Private Sub tdbg枠部品_UnboundColumnFetch(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.UnboundColumnFetchEventArgs) Handles tdbg枠氏名.UnboundColumnFetch

        Dim str枠氏名 As String
        Dim row枠氏名 As DataRowView
        'データを取得する行を指定する
        'データビューをキャストし、行数を渡してあげるだけ
        row枠氏名 = CType(vie枠氏名(e.Row), DataRowView)

        str枠氏名 = IIf(IsDBNull(row枠氏名![氏名1]), "", row枠氏名![氏名1])

        If row枠氏名![二段氏名使用] = True Then
            str枠氏名 = str枠氏名 & "_" & IIf(IsDBNull(row枠氏名![氏名2]), "", row枠氏名![氏名2])
        End If

        '値を返す
        e.Value = str枠氏名

    End Sub

    Private Sub btn削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn削除.Click

        Dim intCounter As Integer

        ' The prompt shows the computed 氏名 text of the current row.
        If MsgBoxResult.No = MsgBox("(" & tdbg枠氏名.Columns(5).Value & ")を削除しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "削除") Then
            Exit Sub
        Else
            tdbg枠氏名.Delete()
        End If

        ' After a delete, 順番 is renumbered 1..N in grid order, e.g. deleting the second of four
        ' rows leaves 1, 2, 3; this keeps the numbering contiguous, which the move buttons and new
        ' rows rely on.
        For intCounter = 0 To tdbg枠氏名.RowCount - 1
            tdbg枠氏名(intCounter, 1) = intCounter + 1
        Next

        '実際にデーターベースに登録
        データ書込()

        状態変更()

    End Sub

    ''' <summary>
    ''' Swaps 順番 with the row above. Since 順番 equals row index + 1, a row at index 2 has 順番 3; after
    ''' the swap it holds 2, and the cursor goes to 3 - 2 = 1, where the record sits once the view
    ''' re-sorts. UpdateData commits to the view only; the database is written by the next データ書込.
    ''' </summary>
    Private Sub btn上移動_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn上移動.Click

        Dim byt表示順 As Byte

        'すでに先頭にいたら
        If tdbg枠氏名.Row = 0 Then
            Result = MsgBox("これ以上移動出来ません", MsgBoxStyle.Information, "上移動")
        Else
            'とりあえず表示順を控えておく
            byt表示順 = tdbg枠氏名.Columns(1).Value

            tdbg枠氏名.Columns(1).Value = tdbg枠氏名(tdbg枠氏名.Row - 1, "順番")
            tdbg枠氏名(tdbg枠氏名.Row - 1, "順番") = byt表示順
            tdbg枠氏名.Row = byt表示順 - 2
            tdbg枠氏名.UpdateData()
        End If

    End Sub

    ''' <summary>
    ''' Swaps 順番 with the row below; a row at index 1 holds 順番 2, gets 3, and the cursor moves to
    ''' index 2, the old 順番 value, where the record now sits after the re-sort.
    ''' </summary>
    Private Sub btn下移動_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn下移動.Click

        Dim int表示順 As Integer
        'すでに末尾にいたら
        If tdbg枠氏名.Row = vie枠氏名.Count - 1 Then
            Result = MsgBox("これ以上移動出来ません", MsgBoxStyle.Information, "下移動")
        Else
            int表示順 = tdbg枠氏名.Columns(1).Value
            tdbg枠氏名.Columns(1).Value = tdbg枠氏名(tdbg枠氏名.Row + 1, "順番")
            tdbg枠氏名(tdbg枠氏名.Row + 1, "順番") = int表示順
            tdbg枠氏名.Row = int表示順
            tdbg枠氏名.UpdateData()
        End If

    End Sub

    Private Sub btn新規_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn新規.Click

        Dim adaCommand As OleDb.OleDbDataAdapter
        Dim cmdビルダー As OleDb.OleDbCommandBuilder
        Dim datクララ As New DataSet
        ' This local view shadows the form's vie枠氏名, so the grid's bound view is untouched here.
        Dim vie枠氏名 As New DataView
        Dim frm枠氏名入力 As frm枠氏名入力
        Dim lng追加番号 As Long
        Dim rowComment As DataRowView

        cmdビルダー = New OleDb.OleDbCommandBuilder

        'データの書込
        データ書込()

        ' Pending edits are saved first; a number above 250 stops the insert with a warning.
        lng追加番号 = 番号検索("TM_図面枠氏名", "番号")

        If lng追加番号 > 250 Then

            Result = MsgBox("枠氏名が" & CByte(250) & "件を超えています" & ChrW(13) & ChrW(10) & "不用な枠氏名を削除して下さい", MsgBoxStyle.Exclamation, "新規枠氏名")

            Exit Sub

        Else

            ' Only serves to give the adapter the table's columns for the insert; the fetched rows
            ' are not changed.
            adaCommand = New OleDb.OleDbDataAdapter("SELECT * FROM TM_図面枠氏名 WHERE 番号 = 0;", Connection)
            adaCommand.Fill(datクララ, "TM_図面枠氏名")
            vie枠氏名.Table = datクララ.Tables("TM_図面枠氏名")

            rowComment = vie枠氏名.AddNew

            ' The new entry takes the new 番号 and is placed after the last row.
            rowComment("番号") = lng追加番号
            ' With 5 rows the new entry gets 順番 6, keeping the numbering contiguous.
            rowComment("順番") = tdbg枠氏名.RowCount + 1

            rowComment.EndEdit()

            cmdビルダー.DataAdapter = adaCommand
            adaCommand.Update(datクララ, "TM_図面枠氏名")

            '新規の時は最後尾に登録する
            gstu選択データ.int枠氏名番号 = lng追加番号

            ' The editor opens on the new number stored just above, and this form closes.
            frm枠氏名入力 = New frm枠氏名入力

            'フォームclick処理イベントを実行させる
            frm枠氏名入力.Show()

            Me.Close()

        End If

    End Sub

    Private Sub btnコピー_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnコピー.Click

        Dim adaCommand As OleDb.OleDbDataAdapter
        Dim cmdビルダー As OleDb.OleDbCommandBuilder
        Dim datクララ As New DataSet
        ' Local view shadowing the form's field; the grid's view is refreshed later by データ読込.
        Dim vie枠氏名 As New DataView
        Dim intCounter As Integer
        Dim lng追加番号 As Long
        Dim rowComment As DataRowView

        cmdビルダー = New OleDb.OleDbCommandBuilder

        If MsgBoxResult.No = MsgBox("(" & tdbg枠氏名.Columns(5).Value & ")をコピーしますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "コピー") Then

            Exit Sub

        Else

            'データの書込
            データ書込()

            lng追加番号 = 番号検索("TM_図面枠氏名", "番号")

            ' Same 250 limit as 新規.
            If lng追加番号 > 250 Then

                Result = MsgBox("枠氏名が" & CByte(250) & "件を超えています" & ChrW(13) & ChrW(10) & "不用な枠氏名を削除して下さい", MsgBoxStyle.Exclamation, "新規枠氏名")
                Exit Sub

            Else

                'フォームをdisableにする
                Me.Enabled = False

                ' Fetches the current entry by 番号 so its row can serve as the copy source.
                adaCommand = New OleDb.OleDbDataAdapter("SELECT * FROM TM_図面枠氏名 WHERE 番号 = " & tdbg枠氏名.Columns(0).Value & ";", Connection)
                adaCommand.Fill(datクララ, "TM_図面枠氏名")
                vie枠氏名.Table = datクララ.Tables("TM_図面枠氏名")

                rowComment = vie枠氏名.AddNew

                'データの設定
                For intCounter = 0 To vie枠氏名.Table.Columns.Count - 1
                    ' Copies every column from the fetched source row at index 0; 番号 and 順番 are
                    ' overwritten next so the copy gets a new key and goes last.
                    rowComment(intCounter) = vie枠氏名(0).Item(intCounter)
                Next

                rowComment("番号") = lng追加番号
                rowComment("順番") = tdbg枠氏名.RowCount + 1

                rowComment.EndEdit()

                cmdビルダー.DataAdapter = adaCommand
                ' After the insert, 枠氏名番号 holds the new number, so the reload that follows
                ' preselects the copy.
                adaCommand.Update(datクララ, "TM_図面枠氏名")

                '新規の時は追加した番号を設定する
                gstu選択データ.int枠氏名番号 = lng追加番号

                'データ再読み込み
                データ読込()

                状態変更()

                'フォームをdisableからenableにする
                Me.Enabled = True

            End If

        End If

    End Sub

End Class

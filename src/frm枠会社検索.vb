' Lets the user pick a company from one of two company tables, chosen at load by a global flag,
' and returns the pick through the global selection structure. On load it fills a history grid
' from a global list of recently picked numbers. It then builds a filtered SELECT with 絞り込み条件,
' binds the result to the main grid through データ読込, and sets the buttons with 状態変更; the search
' button repeats those three steps. The search boxes normalize their text on Enter or validation,
' and Enter moves focus through the search controls in a fixed order. Choosing a row in either
' grid writes its number and name to the globals and closes the form, and a pick from the main
' grid also moves that number to the front of the history.
Imports C1.Win.C1TrueDBGrid

Public Class frm枠会社検索

    Private Const mconCol_番号 As Integer = 0             ' 会社番号列
    Private Const mconCol_社名 As Integer = 1             ' 社名列
    Private Const mconCol_読み As Integer = 2             ' 読み列
    Private Const mconCol_履歴_番号 As Integer = 0       ' 履歴会社番号列
    Private Const mconCol_履歴_社名 As Integer = 1       ' 履歴会社列
    Private Const mcon行数 As Integer = 25                '枠外のコントロールの行数
    ''' <summary>
    ''' Caps the history count in 入力; once the count reaches it, a new pick pushes the oldest entry
    ''' out of the counted range instead of growing the list.
    ''' </summary>
    Private Const mcon履歴行数 As Integer = 10             '履歴の行数

    ''' <summary>
    ''' Every adapter in the form uses this one connection, and its connection string is assigned
    ''' only in the load handler, so no fill can run before load. Fill opens and closes the
    ''' connection itself when it finds it closed.
    ''' </summary>
    Dim Connection As New OleDb.OleDbConnection() ' 状態保持
    ''' <summary>
    ''' The form-level data set, adapter and view back the main grid; データ読込 refills them on each
    ''' search and 状態変更 reads the view's row count for the record label.
    ''' </summary>
    Dim setデータ As New DataSet                  '枠会社データセット
    Dim adaデータ As OleDb.OleDbDataAdapter       '枠会社データアダプタ
    Dim vieデータ As New DataView                 '枠会社データビュー
    Dim mstrTarget As String                      'フォーカスの当たっているテキストボックス名
    ''' <summary>
    ''' Set by each TextChanged on the two search boxes and cleared by テキスト更新 once it has normalized
    ''' the text, so normalization runs once per edit rather than on every Enter or validation.
    ''' </summary>
    Dim mbln編集中 As Boolean = False             'フォーカス処理の制御フラグ
    ''' <summary>
    ''' Set in the load handler; 絞り込み条件 and データ読込 both splice it into their SQL and table lookups,
    ''' so they work only after load has run.
    ''' </summary>
    Dim mstrテーブル名 As String                 'アクセスするテーブル

    '*******************************************************************************
    '機能:       コントロールの状態を設定する
    '
    '戻り値:     なし
    '
    '備考:
    '1.      2002/09/10 作成
    '*******************************************************************************
    Private Sub 状態変更()
        ' Each selection button follows its own grid's row count, so it cannot be pressed with
        ' nothing to select. The label shows the row count of the filtered view the main grid is
        ' bound to.
        If tdbg会社.RowCount = 0 Then
            btn入力.Enabled = False
        Else
            btn入力.Enabled = True
        End If
        If tdbg履歴.RowCount = 0 Then
            btn履歴入力.Enabled = False
        Else
            btn履歴入力.Enabled = True
        End If

        lblレコード件数_h.Text = vieデータ.Count
    End Sub

    '*******************************************************************************
    '機能:       フォームロード時処理
    '
    '戻り値:     なし
    '
    '備考:
    '1.      2002/09/10 作成
    '*******************************************************************************
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These locals shadow the form-level fields of the same names, so the full-table read used
        ' for the history lookup stays apart from the filtered data that データ読込 later binds to the
        ' main grid.
        Dim adaデータ As OleDb.OleDbDataAdapter           'データアダプタ
        Dim setデータ As New DataSet                      'データセット
        Dim vieデータ As New DataView                     'データビュー
        Dim int件数s As Integer                           '行数計算用
        Dim int件数i As Integer                           '行数計算用
        Dim hlpControl As New HelpProvider
        Dim colHeader As New C1DataColumn

        'HELPファイル位置のセット
        hlpControl.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hlpControl.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hlpControl.SetHelpKeyword(Me, "203010")
        ' The flag picks the table and the title here, and later it also decides which global
        ' history array and count are read.
        If gstu選択データ.bln枠会社_相手先 = True Then
            mstrテーブル名 = "TM_図面枠相手先"
            lblタイトル.Text = "相手先検索"
        Else
            mstrテーブル名 = "TM_図面枠自社"
            lblタイトル.Text = "自社検索"
        End If

        '   【読み検索方向】コンボボックスの設定
        With cbo読み検索方向.Items
            .Add("先頭から")
            .Add("全体")
            .Add("末尾から")
        End With

        '   【社名検索方向】コンボボックスの設定
        With cbo社名検索方向.Items
            .Add("先頭から")
            .Add("全体")
            .Add("末尾から")
        End With

        '   ｸﾞﾛｰﾊﾞﾙ変数からの値の設定
        txt読み.Text = gstu会社絞り込み.str読み
        txt社名.Text = gstu会社絞り込み.str社名
        ' The stored direction bytes become list positions, so they must lie between 0 and 2 to
        ' match the three items added above. 絞り込み条件 reads 0 as prefix, 1 as anywhere and 2 as
        ' suffix.
        cbo読み検索方向.SelectedIndex = gstu会社絞り込み.byt読み検索方向
        cbo社名検索方向.SelectedIndex = gstu会社絞り込み.byt社名検索方向

        'クリック処理の制御用
        mstrTarget = ""

        '   接続文字列の設定
        Connection.ConnectionString = gstr接続文字列

        '   【履歴】DBGridの編集（カラム追加）
        With tdbg履歴.Columns
            ' The history grid is unbound, so its columns are created here; rows are added by
            ' count further down and their cells are written directly.
            .Add(New C1DataColumn("番号", GetType(Long)))
            .Add(New C1DataColumn("社名", GetType(String)))
        End With
        With tdbg履歴
            .SetDataBinding()
            .AlternatingRows = True
            .AllowSort = False
            .AllowRowSizing = RowSizingEnum.None
            .AllowColMove = False           '列移動を許さない
            .AllowColSelect = False         '列選択を許さない
            .WrapCellPointer = True
            .MultiSelect = MultiSelectEnum.None   'この行がないと、コードでの行選択が作動しない
            .EvenRowStyle.BackColor = Color.Honeydew '行にスタイル（背景色）を適用する
            .HScrollBar.Style = ScrollBarStyleEnum.Automatic  '水平スクロールバーを必要時のみ表示する
            .VScrollBar.Style = ScrollBarStyleEnum.Automatic  '垂直スクロールバーを必要時のみ表示する
            .Height = 14 * 12                        'リスト行数を12行に設定
            .Width = 357                             'リスト幅を調整
        End With

        '   【履歴】DBGridの編集（カラム幅の設定など）
        With tdbg履歴.Splits(0)
            '一旦、全部を表示する に設定
            For int件数i = 0 To tdbg履歴.Columns.Count - 1
                .DisplayColumns(int件数i).Visible = True
                .DisplayColumns(int件数i).AllowSizing = False
                .DisplayColumns(int件数i).Locked = True
                .DisplayColumns(int件数i).Style.BackColor = SystemColors.ButtonFace
            Next int件数i

            .DisplayColumns(0).Width = 35               '番号欄
            .DisplayColumns(1).Width = 300              '社名欄
        End With
        If gstu選択データ.bln枠会社_相手先 = True Then
            ' Adds one empty row per stored history number. A row whose number is not found in the
            ' table stays blank.
            tdbg履歴.AddRows(gbyt履歴相手先数)
            If gbyt履歴相手先数 > 0 Then
                ' Reads the whole table once and sorts it by number. Each history number is then
                ' found by a linear scan that stops at the first match, and the match's number and
                ' name go into the row with the same index as the number's position in the history
                ' array. For example, history [12, 4] puts company 12 in row 0 and company 4 in
                ' row 1.
                adaデータ = New OleDb.OleDbDataAdapter("SELECT * FROM " & mstrテーブル名, Connection)
                adaデータ.Fill(setデータ, mstrテーブル名)
                vieデータ.Table = setデータ.Tables(mstrテーブル名)
                vieデータ.Sort = "番号"
                For int件数s = 0 To gbyt履歴相手先数 - 1
                    For int件数i = 0 To vieデータ.Count - 1
                        If gint履歴相手先番号(int件数s) = vieデータ(int件数i)("番号") Then
                            '   一致した場合の処理
                            tdbg履歴(int件数s, mconCol_履歴_番号) = vieデータ(int件数i)("番号")
                            tdbg履歴(int件数s, mconCol_履歴_社名) = vieデータ(int件数i)("社名")
                            Exit For
                        End If
                    Next int件数i
                Next

                '   リストの行数が0でない場合は「入力」ボタンをEnabledに設定
                tdbg履歴.Enabled = True
                btn履歴入力.Enabled = True
            End If
        Else
            ' Same lookup as above, but driven by the own-company history array and count.
            tdbg履歴.AddRows(gbyt履歴自社数)
            If gbyt履歴自社数 > 0 Then
                adaデータ = New OleDb.OleDbDataAdapter("SELECT * FROM " & mstrテーブル名, Connection)
                adaデータ.Fill(setデータ, mstrテーブル名)
                vieデータ.Table = setデータ.Tables(mstrテーブル名)
                vieデータ.Sort = "番号"
                For int件数s = 0 To gbyt履歴自社数 - 1
                    For int件数i = 0 To vieデータ.Count - 1
                        If gint履歴自社番号(int件数s) = vieデータ(int件数i)("番号") Then
                            '   一致した場合の処理
                            tdbg履歴(int件数s, mconCol_履歴_番号) = vieデータ(int件数i)("番号")
                            tdbg履歴(int件数s, mconCol_履歴_社名) = vieデータ(int件数i)("社名")
                            Exit For
                        End If
                    Next int件数i
                Next
                '   リストの行数が0でない場合は「入力」ボタンをEnabledに設定
                tdbg履歴.Enabled = True
                btn履歴入力.Enabled = True
            End If
        End If


        データ読込(絞り込み条件(txt読み.Text, cbo読み検索方向.SelectedIndex, txt社名.Text, cbo社名検索方向.SelectedIndex))

        状態変更()

        Me.Cursor = Cursors.Default
    End Sub

    '*******************************************************************************
    '機能:       会社枠データの読込、DBGridへのセット
    '
    '戻り値:     なし
    '
    '備考:
    '1.      2002/09/10 作成
    '*******************************************************************************
    Private Sub データ読込(ByVal str読み絞込み As String)
        Dim int件数i As Integer                           '行数計算用

        ' Clear removes the rows of the previous search so that Fill does not append to them; the
        ' table itself remains, so the view can be reattached by name.
        setデータ.Clear()       '一旦クリア

        ' A new adapter is built for each SQL string from 絞り込み条件, and its Fill adds the matching
        ' rows to the table named by mstrテーブル名.
        adaデータ = New OleDb.OleDbDataAdapter(str読み絞込み, Connection)
        adaデータ.Fill(setデータ, mstrテーブル名)
        vieデータ.Table = setデータ.Tables(mstrテーブル名)
        ' The view does the ordering, not the SQL, so rows are shown by reading and then by name
        ' whatever order the database returns them in.
        vieデータ.Sort = "読み, 社名"

        '   DBGridの列を追加
        If tdbg会社.Columns.Count = 0 Then
            With tdbg会社.Columns
                .Add(New C1DataColumn("番号", GetType(Long)))
                .Add(New C1DataColumn("社名", GetType(String)))
                .Add(New C1DataColumn("読み", GetType(String)))
            End With
        End If

        '   DBGridの行数を調整してから、DBGridにDB(DataVIew)をバインド
        With tdbg会社
            .Columns(mconCol_番号).DataField = "番号"
            .Columns(mconCol_社名).DataField = "社名"
            .Columns(mconCol_読み).DataField = "読み"
            ' Binding to the view means the grid shows the view's sorted rows, and its row count
            ' follows each new search.
            .SetDataBinding(vieデータ, "", True)
            .AlternatingRows = True
            .AllowSort = False
            .AllowRowSizing = RowSizingEnum.None
            .AllowColMove = False           '列移動を許さない
            .AllowColSelect = False         '列選択を許さない
            .WrapCellPointer = True
            .MultiSelect = MultiSelectEnum.None   'この行がないと、コードでの行選択が作動しない
            .EvenRowStyle.BackColor = Color.Honeydew '行にスタイル（背景色）を適用する
            .HScrollBar.Style = ScrollBarStyleEnum.Automatic  '水平スクロールバーを必要時のみ表示する
            .VScrollBar.Style = ScrollBarStyleEnum.Always     '垂直スクロールバーを常に表示する
            .Height = 393
            .Width = 574                             'リスト幅を調整
        End With

        '   リスト表示の指定(全ての列を表示するように設定)
        With tdbg会社.Splits(0)
            ' Every column is shown with a fixed width and locked, so the grid is read-only and
            ' serves only for choosing a row.
            For int件数i = 0 To tdbg会社.Columns.Count - 1
                .DisplayColumns(int件数i).Visible = True
                .DisplayColumns(int件数i).AllowSizing = False
                .DisplayColumns(int件数i).Locked = True
                .DisplayColumns(int件数i).Style.BackColor = SystemColors.ButtonFace
            Next int件数i
            .DisplayColumns(0).Width = 35               '番号欄
            .DisplayColumns(1).Width = 300              '社名欄
            .DisplayColumns(2).Width = 200              '読み欄
        End With
    End Sub

    '*******************************************************************************
    '機能:       キャンセルボタンのクリック処理・フォームを閉じる
    '
    '戻り値:     なし
    '
    '備考:
    '1.      2002/09/10 作成
    '*******************************************************************************
    Private Sub ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn戻る.Click

        ' Closing here leaves the global selection as it was, because only 入力 and 履歴入力 write to
        ' it.
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        Me.Enabled = True       ' Mono closes no disabled form.
        Me.Close()
    End Sub


    '*******************************************************************************
    '機能:       キー入力時の制御
    '            (「13=Enter」で次のコントロールへ)
    '
    '戻り値:     なし
    '
    '備考:
    '1.      2002/09/10 作成
    '*******************************************************************************
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt社名.KeyPress, cbo社名検索方向.KeyPress, txt読み.KeyPress, cbo読み検索方向.KeyPress
        ' Only Enter is handled. Its character code equals the Keys.Enter value 13, so the
        ' comparison matches a carriage return.
        Dim intKeyAscii As Short = Asc(e.KeyChar)
        Select Case intKeyAscii
            Case System.Windows.Forms.Keys.Enter    'Enterキー押下時処理
                ' In a text box the first Enter normalizes the text and selects all of it, and a
                ' second Enter, with everything already selected, moves on. For example, typing
                ' "abc" and pressing Enter selects "abc", and pressing Enter again focuses the
                ' direction combo. Combo boxes move on at once.
                If TypeOf sender Is TextBox Then
                    With CType(sender, TextBox)
                        テキスト更新(sender)
                        If .SelectionLength <> Len(.Text) Then
                            .SelectionStart = 0
                            .SelectionLength = Len(.Text)
                        Else
                            タブ管理(sender)
                        End If
                    End With
                Else
                    タブ管理(sender)
                End If
                ' Marking the key handled keeps the Enter character from reaching the control
                ' itself.
                e.Handled = True
        End Select
    End Sub

    '*******************************************************************************
    '機能:       テキストボックスフォーカス取得時にテキストボックスの内容を反転する
    '
    '戻り値:     なし
    '
    '備考:
    '1.      2002/09/10 作成
    '*******************************************************************************
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt社名.Enter, txt読み.Enter
        ' Selecting everything on entry lets the next typed input replace the previous search
        ' word.
        With CType(sender, TextBox)
            .SelectAll()
        End With
    End Sub

    '*******************************************************************************
    '機能:       テキストボックス マウスクリック時にテキストボックスの内容を反転する
    '
    '戻り値:     なし
    '
    '備考:
    '1.      2002/09/10 作成
    '*******************************************************************************
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt社名.MouseDown, txt読み.MouseDown
        With CType(sender, TextBox)
            ' mstrTarget remembers which box has already had its text selected by a click. Only
            ' the first click after entering selects everything, so later clicks can place the
            ' caret; Leave clears the name again.
            If mstrTarget <> .Name Then
                mstrTarget = .Name
                .SelectAll()
            End If
        End With
    End Sub

    '*******************************************************************************
    '機能:       テキストボックスの内容が変更されたかのチェック開始
    '
    '戻り値:     なし
    '
    '備考:
    '1.      2002/09/10 作成
    '*******************************************************************************
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt社名.Leave, txt読み.Leave
        With CType(sender, TextBox)
            ' Clearing only when the leaving box is the remembered one keeps the
            ' select-on-first-click behaviour working for the next entry into either box.
            If mstrTarget = .Name Then
                mstrTarget = ""
            End If
        End With
    End Sub

    '*******************************************************************************
    '機能:       テキストの変更があったことを通知
    '
    '戻り値:     なし
    '
    '備考:
    '1.      2002/09/10 作成
    '*******************************************************************************
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt社名.TextChanged, txt読み.TextChanged
        mbln編集中 = True
    End Sub
    '*******************************************************************************
    '機能:       テキストボックスの内容が変更されていたら処理をする
    '
    '戻り値:     なし
    '
    '備考:
    '1.      2002/09/10 作成
    '*******************************************************************************
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt社名.Validating, txt読み.Validating
        テキスト更新(sender)
    End Sub
    '*******************************************************************************
    '機能:       テキストボックスの内容が変更されていたら処理をする
    '
    '戻り値:     なし
    '
    '備考:
    '1.      2004/01/18 作成
    '*******************************************************************************
    Private Sub テキスト更新(ByVal sender As Object)
        With CType(sender, TextBox)
            If mbln編集中 Then
                Select Case .Name
                    Case "txt読み"
                        ' The reading is passed through カタカナ変換 before it is cut, and both boxes
                        ' keep only their first 30 characters; a 35-character name, for example,
                        ' keeps characters 1 to 30.
                        .Text = Strings.Left(カタカナ変換(.Text), 30)
                    Case Else
                        .Text = Strings.Left(.Text, 30)
                End Select
                ' Assigning Text above can raise TextChanged and set the flag again, so the flag
                ' must be cleared after the assignment and not before it.
                mbln編集中 = False
            End If
        End With
    End Sub

    '*******************************************************************************
    '機能:        入力ボタンのクリック処理、フォームを閉じて会社番号と会社名を送る
    '             選択された行に応じて値を設定する
    '戻り値:     なし
    '
    '備考:
    '1.      2002/09/10 作成
    '*******************************************************************************
    Private Sub 入力(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn入力.Click, tdbg会社.DoubleClick
        Dim intI As Integer
        If tdbg会社.RowCount > 0 Then
            ' Bookmark is the grid's current row, and the number and name are read from it. A null
            ' name becomes an empty string.
            gstu選択データ.int会社番号 = tdbg会社.Item(tdbg会社.Bookmark, mconCol_番号)
            gstu選択データ.str会社名 = CType(IIf(IsDBNull(tdbg会社.Item(tdbg会社.Bookmark, mconCol_社名)), "", tdbg会社(tdbg会社.Bookmark, mconCol_社名)), String)
            gstu選択データ.bln変更 = True
            '履歴への登録
            Dim bln新規登録 As Boolean = True
            If gstu選択データ.bln枠会社_相手先 = True Then
                '最大１０件のため１０←ループは１１回
                For intI = 0 To gbyt履歴相手先数
                    If gint履歴相手先番号(intI) = gstu選択データ.int会社番号 Then
                        bln新規登録 = False
                        Exit For
                    End If
                Next intI
                ' A new number goes to the front: the count grows until it reaches the cap,
                ' existing entries shift up one place and position 0 takes the pick. For example,
                ' with count 3 holding [5, 8, 2] and a pick of 7, the count becomes 4 and the
                ' history reads [7, 5, 8, 2]. At the cap of 10 the count stays 10, and the entry
                ' pushed to position 10 falls outside the counted range.
                If bln新規登録 Then
                    If gbyt履歴相手先数 < mcon履歴行数 Then
                        gbyt履歴相手先数 += 1
                    End If
                    If gbyt履歴相手先数 > 0 Then
                        For intI = gbyt履歴相手先数 - 1 To 0 Step -1
                            gint履歴相手先番号(intI + 1) = gint履歴相手先番号(intI)
                        Next intI
                    End If
                    gint履歴相手先番号(0) = gstu選択データ.int会社番号
                End If
            Else
                '最大１０件のため１０←ループは１１回
                For intI = 0 To gbyt履歴自社数
                    If gint履歴自社番号(intI) = gstu選択データ.int会社番号 Then
                        bln新規登録 = False
                        Exit For
                    End If
                Next intI
                If bln新規登録 Then
                    If gbyt履歴自社数 < mcon履歴行数 Then
                        gbyt履歴自社数 += 1
                    End If
                    If gbyt履歴自社数 > 0 Then
                        For intI = gbyt履歴自社数 - 1 To 0 Step -1
                            gint履歴自社番号(intI + 1) = gint履歴自社番号(intI)
                        Next intI
                    End If
                    gint履歴自社番号(0) = gstu選択データ.int会社番号
                End If
            End If

            ' Close runs only after a row has been read, so with an empty grid the button or a
            ' double-click does nothing.
            Me.Close()
        End If
    End Sub

    '*******************************************************************************
    '機能:        入力ボタンのクリック処理、フォームを閉じて会社番号と会社名を送る
    '             選択された行に応じて値を設定する
    '戻り値:     なし
    '
    '備考:
    '1.      2002/09/10 作成
    '*******************************************************************************
    Private Sub 履歴入力(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn履歴入力.Click, tdbg履歴.DoubleClick
        ' A pick from the history grid sets the same globals as 入力 but leaves the history order
        ' unchanged.
        If tdbg履歴.RowCount > 0 Then
            gstu選択データ.int会社番号 = tdbg履歴.Item(tdbg履歴.Bookmark, mconCol_履歴_番号)
            gstu選択データ.str会社名 = CType(IIf(IsDBNull(tdbg履歴.Item(tdbg履歴.Bookmark, mconCol_履歴_社名)), "", tdbg履歴(tdbg履歴.Bookmark, mconCol_履歴_社名)), String)
            gstu選択データ.bln変更 = True
            Me.Close()
        End If
    End Sub

    '*******************************************************************************
    '機能:       会社 DBGridのキー入力で行う処理
    '(最後の行の入力可能なコントロールで「Enter」された場合、次のDBGridにフォーカスが移る)
    '戻り値:     なし
    '
    '備考:
    '1.      2002/09/10 作成
    '*******************************************************************************
    Private Sub tdbg得意先_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tdbg会社.KeyPress
        ' Enter leaves the grid only from the last column of the last row. Focus then goes to the
        ' history grid when that grid can take focus, and otherwise back to the reading box.
        If tdbg会社.Col = tdbg会社.Splits(0).DisplayColumns.Count - 1 And tdbg会社.Row = tdbg会社.Splits(0).Rows.Count - 1 Then
            If e.KeyChar = Chr(Keys.Enter) Then
                If tdbg履歴.CanFocus Then
                    tdbg履歴.Focus()
                Else
                    txt読み.Focus()
                End If
            End If
        End If
    End Sub

    '*******************************************************************************
    '機能:       履歴 DBGridのキー入力で行う処理
    '(最後の行の入力可能なコントロールで「Enter」された場合、次のコントロールにフォーカスが移る)
    '戻り値:     なし
    '
    '備考:
    '1.      2002/09/10 作成
    '*******************************************************************************
    Private Sub tdbg履歴_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tdbg履歴.KeyPress
        ' Enter on the last cell of the history grid returns focus to the reading box, which
        ' closes the focus loop.
        If tdbg履歴.Col = tdbg履歴.Splits(0).DisplayColumns.Count - 1 And tdbg履歴.Row = tdbg履歴.Splits(0).Rows.Count - 1 Then
            If e.KeyChar = Chr(Keys.Enter) Then
                txt読み.Focus()
            End If
        End If
    End Sub

    '*******************************************************************************
    '機能:       Enter Keyでのタブ移動を行う
    '
    '戻り値:     なし
    '
    '備考:
    '1.      2002/09/10 作成
    '*******************************************************************************
    Private Sub タブ管理(ByVal sender As Object)
        ' Enter moves through the reading box, the reading direction, the name box, the name
        ' direction and then the main grid; any other sender goes to the reading box.
        If sender Is txt読み Then
            cbo読み検索方向.Focus()
        ElseIf sender Is cbo読み検索方向 Then
            txt社名.Focus()
        ElseIf sender Is txt社名 Then
            cbo社名検索方向.Focus()
        ElseIf sender Is cbo社名検索方向 Then
            tdbg会社.Focus()
        Else
            txt読み.Focus()
        End If
    End Sub

    '*******************************************************************************
    '機能:       検索ボタンのクリック処理
    '
    '戻り値:     なし
    '
    '備考:
    '1.      2002/09/10 作成
    '*******************************************************************************
    Private Sub btn検索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn検索.Click
        '一覧の書き換え
        データ読込(絞り込み条件(txt読み.Text, cbo読み検索方向.SelectedIndex, txt社名.Text, cbo社名検索方向.SelectedIndex))
        状態変更()
    End Sub

    '*****************************************************************************
    '機能：読み込みの絞込み条件を返す
    '
    '引数：str読み絞込み      ：読み検索ワード
    '      byt読み絞込み方向  ：読みの絞り込み方向
    '      str社名絞込み      ：社名検索ワード
    '      byt社名絞込み方向  ：社名の絞り込み方向
    '
    '戻値：読み込みの絞込み条件
    '
    '備考：
    '1.2002/09/10    作成
    '2004/03/18   列変更（データベース作り直し）
    '*****************************************************************************
    Public Function 絞り込み条件(ByVal str読み絞込み As String, ByVal byt読み検索方向 As Byte, _
                                ByVal str社名絞込み As String, ByVal byt社名検索方向 As Byte) As String
        Dim strSQL As String       'SQL文

        ' The base query keeps only rows with a positive number, so each optional condition can be
        ' appended with AND.
        strSQL = "SELECT * FROM " & mstrテーブル名 & " WHERE 番号 > 0"
        If str読み絞込み <> "" Then
            strSQL &= " AND 読み LIKE '"
            ' The direction decides where the wildcard goes: 0 puts % after the word, 1 puts it on
            ' both sides and 2 puts it before. For example, the word "ab" with direction 2 gives
            ' 読み LIKE '%ab'. Any other value adds no wildcard at all, so the word must then match
            ' the whole field.
            If byt読み検索方向 = 1 Or byt読み検索方向 = 2 Then
                strSQL &= "%"
            End If
            ' Each single quote in the word is doubled so that it stays inside the SQL string
            ' literal; "A'B" becomes 'A''B'.
            strSQL &= Replace(str読み絞込み, "'", "''")
            If byt読み検索方向 = 0 Or byt読み検索方向 = 1 Then
                strSQL &= "%"
            End If
            strSQL &= "'"
        End If
        ' The name condition is built the same way and joined with AND, so both words must match
        ' when both are given. An empty word adds no condition, so with both words empty every row
        ' with a positive number is returned.
        If str社名絞込み <> "" Then
            strSQL &= " AND 社名 LIKE '"
            If byt社名検索方向 = 1 Or byt社名検索方向 = 2 Then
                strSQL &= "%"
            End If
            strSQL &= Replace(str社名絞込み, "'", "''")
            If byt社名検索方向 = 0 Or byt社名検索方向 = 1 Then
                strSQL &= "%"
            End If
            strSQL &= "'"
        End If

        絞り込み条件 = strSQL
    End Function

 End Class

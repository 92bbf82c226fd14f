''' <summary>
''' Lists the batch-dimension presets stored in TM_一括寸法 in a grid and lets the user reset, copy,
''' delete, reorder or open one for editing. データ読込 loads the rows with 番号 above 0 into msetクララ
''' through mada一括寸法, sorts them by 順番 in mvie一括寸法 and binds that view to the grid, while データ書込
''' sends the edits back through the same adapter. Row 番号 0 never shows in the grid and serves as
''' the template that 新規 copies. Deleting a preset clears references to it in the figure tables and
''' shifts higher references down one through 一括寸法ずらし before the grid's 順番 values are renumbered.
''' 状態変更 runs after each load or change, and the chosen preset reaches the next form through
''' gstu選択データ.byt一括寸法番号.
''' </summary>
Public Class frm一括寸法
    ''' <summary>
    ''' Column indexes in tdbg一括寸法, in the same order in which データ読込 adds the columns, so each index
    ''' here must match that Add order.
    ''' </summary>
    Private Const mconCol_番号 As Integer = 0
    Private Const mconCol_順番 As Integer = 1
    Private Const mconCol_名称 As Integer = 2
    Private Const mconCol_寸法_文字サイズ As Integer = 3
    Private Const mconCol_寸法_文字オフセット As Integer = 4
    Private Const mconCol_寸法_矢印サイズ As Integer = 5
    Private Const mconCol_寸法_起点オフセット As Integer = 6
    ''' <summary>
    ''' Batch size for the reference updates in btn削除_Click: with 23 matching rows the adapter saves
    ''' after the 10th and the 20th row, and the last 3 go in the final remainder Update.
    ''' </summary>
    Private Const mcon行数 As Integer = 10                  '更新単位となる行数

    ''' <summary>
    ''' Shared by every adapter and command in the form; it is opened by hand only around
    ''' ExecuteNonQuery and closed right after, so Fill and Update find it closed and open it
    ''' themselves.
    ''' </summary>
    Private Connection As New OleDb.OleDbConnection         'ｺﾈｸｼｮﾝｵﾌﾞｼﾞｪｸﾄ
    ''' <summary>
    ''' Holds the TM_一括寸法 table bound to the grid; データ読込 clears it before each refill, so any
    ''' unsaved edits are lost on reload.
    ''' </summary>
    Private msetクララ As New DataSet                       'データセット
    ''' <summary>
    ''' Replaced in データ読込; its SELECT is what the command builder in データ書込 and btn削除_Click uses to
    ''' generate the write commands.
    ''' </summary>
    Private mada一括寸法 As New OleDb.OleDbDataAdapter       'アダプタ
    ''' <summary>
    ''' Data source of the grid, sorted by 順番, so changing a row's 順番 moves that row within the
    ''' grid.
    ''' </summary>
    Private mvie一括寸法 As New DataView

    ''' <summary>
    ''' Enables buttons from the grid row count: with 0 rows only 新規 is enabled among these; with 1
    ''' to 29 rows every button is enabled; from 30 rows copy is disabled; at 999 rows 新規 is
    ''' disabled as well.
    ''' </summary>
    Private Sub 状態変更()
        Dim bln As Boolean
        '存在する場合処理可能、存在しない場合不可能にする
        bln = IIf(tdbg一括寸法.RowCount > 0, True, False)
        btn上移動.Enabled = bln
        btn下移動.Enabled = bln
        btn入力.Enabled = bln
        btn削除.Enabled = bln

        'データ上限のと下限でボタンの有効、無効を設定
        bln = IIf(tdbg一括寸法.RowCount < 999, True, False)
        btn新規.Enabled = bln

        'データ上限のと下限でボタンの有効、無効を設定
        bln = IIf(tdbg一括寸法.RowCount > 0 And tdbg一括寸法.RowCount < 30, True, False)
        btnコピー.Enabled = bln
    End Sub

    '================================================================================================================================
    '　処理概要：フォームロード処理
    '      注意：
    '================================================================================================================================
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'ヘルププロバイダを設定する
        Dim hp As New System.Windows.Forms.HelpProvider        'ヘルププロバイダー

        ' The help file is looked for in the program's startup folder, and the form opens the
        ' topic by id when help is requested.
        hp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hp.SetHelpKeyword(Me, "207020")

        ' Must be set before データ読込, which uses Connection for every query.
        Connection.ConnectionString = gstr接続文字列

        'データの読込      初期化する
        Call データ読込(False)

        状態変更()

        Me.Cursor = Cursors.Default
    End Sub

    '================================================================================================================================
    '　処理概要：データ読込処理　　
    '      注意：
    '================================================================================================================================
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        ' With bln初期化 True, it empties TM_一括寸法 and writes the four default rows 番号 0 to 3. In
        ' every case it then reloads rows with 番号 above 0, binds and styles the grid, and selects
        ' the preset whose 番号 is stored in gstu選択データ.
        Dim ado As OleDb.OleDbDataAdapter
        Dim bldr As New OleDb.OleDbCommandBuilder
        Dim cmd As OleDb.OleDbCommand
        Dim setテンプ As New DataSet                        'データセット
        Dim vie作業 As New DataView                         '
        Dim drv As DataRowView
        Dim int As Integer

        Try
            If bln初期化 Then
                ' Opened only for the DELETE and closed again, so the adapter Fill below runs on a
                ' closed connection.
                Connection.Open()
                'テーブル削除
                cmd = New OleDb.OleDbCommand("DELETE * FROM TM_一括寸法;", Connection)
                cmd.ExecuteNonQuery()
                Connection.Close()

                'データの読込
                ado = New OleDb.OleDbDataAdapter("SELECT * FROM TM_一括寸法;", Connection)
                ' Since the table was just emptied, this Fill yields no rows but gives the
                ' DataTable its schema, which the AddNew calls below need.
                ado.Fill(setテンプ, "TM_一括寸法")

                vie作業.Table = setテンプ.Tables("TM_一括寸法")
                '初期データ        TM_一括寸法
                '通常
                drv = vie作業.AddNew
                ' 番号 0 is the template that 新規 reads with WHERE 番号 = 0; the WHERE 番号 > 0 reload
                ' keeps it out of the grid.
                drv("番号") = 0
                drv("順番") = 0
                drv("名称") = "通常"
                drv("寸法_文字サイズ") = 6
                drv("寸法_文字サイズ尺度") = 0.8
                drv("寸法_文字オフセット") = 1
                drv("寸法_矢印種類") = gcon矢印種類_塗り潰し矢印
                drv("寸法_矢印サイズ") = 3
                drv("寸法_寸法線延長長さ") = 0
                drv("寸法_起点オフセット") = 3
                drv("寸法_延長線長さ") = 2
                drv("引出線_文字サイズ") = 6
                drv("引出線_文字サイズ尺度") = 1
                drv("引出線_文字オフセット") = 1
                drv("引出線_矢印種類") = gcon矢印種類_塗り潰し矢印
                drv("引出線_矢印サイズ") = 3
                drv("面取り寸法_文字サイズ") = 6
                drv("面取り寸法_文字オフセット") = 1
                drv("面取り寸法_矢印種類") = gcon矢印種類_塗り潰し矢印
                drv("面取り寸法_矢印サイズ") = 3
                drv("仕上_文字サイズ") = 4
                drv("仕上_文字オフセット") = 0.5
                drv("仕上_記号サイズ") = 5
                drv("バルーン_バルーン形状") = gconバルーン形状_丸
                drv("バルーン_バルーン半径") = 8
                drv("バルーン_文字サイズ") = 9
                drv("バルーン_矢印種類") = gcon矢印種類_塗り潰し矢印
                drv("バルーン_矢印サイズ") = 3
                drv.EndEdit()

                'グリッドの更新が出来ない為のダミー
                drv = vie作業.AddNew
                ' Same values as the 番号 0 template, so the first visible preset "通常" matches what
                ' 新規 starts from.
                drv("番号") = 1
                drv("順番") = 1
                drv("名称") = "通常"
                drv("寸法_文字サイズ") = 6
                drv("寸法_文字サイズ尺度") = 0.8
                drv("寸法_文字オフセット") = 1
                drv("寸法_矢印種類") = gcon矢印種類_塗り潰し矢印
                drv("寸法_矢印サイズ") = 3
                drv("寸法_寸法線延長長さ") = 0
                drv("寸法_起点オフセット") = 3
                drv("寸法_延長線長さ") = 2
                drv("引出線_文字サイズ") = 6
                drv("引出線_文字サイズ尺度") = 1
                drv("引出線_文字オフセット") = 1
                drv("引出線_矢印種類") = gcon矢印種類_塗り潰し矢印
                drv("引出線_矢印サイズ") = 3
                drv("面取り寸法_文字サイズ") = 6
                drv("面取り寸法_文字オフセット") = 1
                drv("面取り寸法_矢印種類") = gcon矢印種類_塗り潰し矢印
                drv("面取り寸法_矢印サイズ") = 3
                drv("仕上_文字サイズ") = 4
                drv("仕上_文字オフセット") = 0.5
                drv("仕上_記号サイズ") = 5
                drv("バルーン_バルーン形状") = gconバルーン形状_丸
                drv("バルーン_バルーン半径") = 8
                drv("バルーン_文字サイズ") = 9
                drv("バルーン_矢印種類") = gcon矢印種類_塗り潰し矢印
                drv("バルーン_矢印サイズ") = 3
                drv.EndEdit()


                '大
                drv = vie作業.AddNew
                ' 番号 and 順番 are set equal here, so the initial grid order 1, 2, 3 matches the
                ' numbers.
                drv("番号") = 2
                drv("順番") = 2
                drv("名称") = "大"
                drv("寸法_文字サイズ") = 7
                drv("寸法_文字サイズ尺度") = 0.8
                drv("寸法_文字オフセット") = 1.5
                drv("寸法_矢印種類") = gcon矢印種類_塗り潰し矢印
                drv("寸法_矢印サイズ") = 4
                drv("寸法_寸法線延長長さ") = 0
                drv("寸法_起点オフセット") = 3.5
                drv("寸法_延長線長さ") = 2.5
                drv("引出線_文字サイズ") = 7
                drv("引出線_文字サイズ尺度") = 1
                drv("引出線_文字オフセット") = 1.5
                drv("引出線_矢印種類") = gcon矢印種類_塗り潰し矢印
                drv("引出線_矢印サイズ") = 4
                drv("面取り寸法_文字サイズ") = 7
                drv("面取り寸法_文字オフセット") = 1.5
                drv("面取り寸法_矢印種類") = gcon矢印種類_塗り潰し矢印
                drv("面取り寸法_矢印サイズ") = 4
                drv("仕上_文字サイズ") = 5
                drv("仕上_文字オフセット") = 1
                drv("仕上_記号サイズ") = 6
                drv("バルーン_バルーン形状") = gconバルーン形状_丸
                drv("バルーン_バルーン半径") = 8.5
                drv("バルーン_文字サイズ") = 10
                drv("バルーン_矢印種類") = gcon矢印種類_塗り潰し矢印
                drv("バルーン_矢印サイズ") = 4
                drv.EndEdit()

                '小
                drv = vie作業.AddNew
                ' Smaller sizes than 通常 throughout, while the scale factors and the arrow type
                ' stay the same.
                drv("番号") = 3
                drv("順番") = 3
                drv("名称") = "小"
                drv("寸法_文字サイズ") = 5
                drv("寸法_文字サイズ尺度") = 0.8
                drv("寸法_文字オフセット") = 1
                drv("寸法_矢印種類") = gcon矢印種類_塗り潰し矢印
                drv("寸法_矢印サイズ") = 2.5
                drv("寸法_寸法線延長長さ") = 0
                drv("寸法_起点オフセット") = 2.5
                drv("寸法_延長線長さ") = 2
                drv("引出線_文字サイズ") = 5
                drv("引出線_文字サイズ尺度") = 1
                drv("引出線_文字オフセット") = 1
                drv("引出線_矢印種類") = gcon矢印種類_塗り潰し矢印
                drv("引出線_矢印サイズ") = 2.5
                drv("面取り寸法_文字サイズ") = 5
                drv("面取り寸法_文字オフセット") = 1
                drv("面取り寸法_矢印種類") = gcon矢印種類_塗り潰し矢印
                drv("面取り寸法_矢印サイズ") = 2.5
                drv("仕上_文字サイズ") = 3.5
                drv("仕上_文字オフセット") = 0.5
                drv("仕上_記号サイズ") = 4.5
                drv("バルーン_バルーン形状") = gconバルーン形状_丸
                drv("バルーン_バルーン半径") = 7.5
                drv("バルーン_文字サイズ") = 8
                drv("バルーン_矢印種類") = gcon矢印種類_塗り潰し矢印
                drv("バルーン_矢印サイズ") = 2.5
                drv.EndEdit()

                'アダプタの更新
                bldr.DataAdapter = ado
                ' The command builder derives an INSERT from the adapter's SELECT, and Update
                ' sends the four added rows.
                ado.Update(setテンプ, "TM_一括寸法")
            End If

            'フィールド書式情報の読込
            msetクララ.Clear()
            ' This filtered SELECT also defines what データ書込 writes back, so the template row 0 is
            ' never saved through the grid.
            mada一括寸法 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_一括寸法 WHERE 番号 > 0;", Connection)
            mada一括寸法.Fill(msetクララ, "TM_一括寸法")

            'ビューに選択されたテーブルをセット
            mvie一括寸法.Table = msetクララ.Tables("TM_一括寸法")
            ' Sorting by 順番 means the move buttons and the renumbering after a delete reorder the
            ' visible rows.
            mvie一括寸法.Sort = "順番"

            'ヘッダーをデータフィールドにバインドする   バインドしないとヘッダークリックでｿｰﾄが無効になる
            With tdbg一括寸法.Columns
                ' Columns are created only on the first load; later reloads reuse them, so the
                ' mconCol indexes stay valid.
                If .Count = 0 Then
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("番号", GetType(System.Int16)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("順番", GetType(System.Int16)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("名称", GetType(String)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("文字サイズ", GetType(Single)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("文字オフセット", GetType(Single)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("矢印サイズ", GetType(Single)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("起点オフセット", GetType(Single)))
                End If
            End With


            With tdbg一括寸法
                'データソースにセット
                .Columns(mconCol_番号).DataField = "番号"
                .Columns(mconCol_順番).DataField = "順番"
                .Columns(mconCol_名称).DataField = "名称"
                .Columns(mconCol_寸法_文字サイズ).DataField = "寸法_文字サイズ"
                .Columns(mconCol_寸法_文字オフセット).DataField = "寸法_文字オフセット"
                .Columns(mconCol_寸法_矢印サイズ).DataField = "寸法_矢印サイズ"
                .Columns(mconCol_寸法_起点オフセット).DataField = "寸法_起点オフセット"


                .SetDataBinding(mvie一括寸法, "", True)
                .AlternatingRows = True                         ' 交互の背景色の設定
                .EvenRowStyle.BackColor = Color.Honeydew        ' 偶数行の色を設定する
                .AllowAddNew = False                             ' 追加できないようにする
                .AllowSort = False                               'AllowUpdateでmvie図と繋がっているので更新がかかる
                .AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.None
                .AllowColMove = False
                .AllowColSelect = False
                .WrapCellPointer = True
                .MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None
                .HScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.None
                .VScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.Always
                .Height = 168
                .Width = 451
            End With

            With tdbg一括寸法.Splits(0)
                ' Columns 2 to 6, from 名称 to 起点オフセット, are shown locked with a button-face
                ' background, so values can only be changed in frm一括寸法入力.
                For int = 2 To 6
                    .DisplayColumns(int).Visible = True
                    .DisplayColumns(int).AllowSizing = False
                    .DisplayColumns(int).Locked = True
                    .DisplayColumns(int).Style.BackColor = SystemColors.ButtonFace
                Next
                .DisplayColumns(2).Width = 100
                .DisplayColumns(3).Width = 70
                .DisplayColumns(4).Width = 85
                .DisplayColumns(5).Width = 70
                .DisplayColumns(6).Width = 85
            End With

            ' Reselects the stored preset: with rows 番号 1, 2, 3 and a stored 3 the loop stops at 2
            ' and Row becomes 2. If no row matches, int ends at RowCount and the current row
            ' stays; a stored 0 skips the search.
            If gstu選択データ.byt一括寸法番号 > 0 Then
                For int = 0 To tdbg一括寸法.RowCount - 1
                    If tdbg一括寸法(int, mconCol_番号) = gstu選択データ.byt一括寸法番号 Then
                        Exit For
                    End If
                Next
                If int < tdbg一括寸法.RowCount Then tdbg一括寸法.Row = int

            End If

        Catch exp As Exception
            ' Any failure while loading shows the message and then End stops the whole
            ' application.
            Result = MsgBox(exp.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    '================================================================================================================================
    '　処理概要：データ書込処理
    '      注意：
    '================================================================================================================================
    Private Sub データ書込()
        ' Writes every added, changed or deleted row of msetクララ through mada一括寸法, using commands
        ' that the builder derives from that adapter's SELECT, so データ読込 must have run first.
        Dim bldr As New OleDb.OleDbCommandBuilder

        Try
            'アダプタの更新
            bldr.DataAdapter = mada一括寸法
            mada一括寸法.Update(msetクララ, "TM_一括寸法")

        Catch exp As Exception
            Result = MsgBox(exp.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    '================================================================================================================================
    '　処理概要：初期化ボタン処理
    '      注意：
    '================================================================================================================================
    Private Sub btn初期化_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn初期化.Click
        ' On Yes, it rebuilds TM_一括寸法 from the defaults, which drops all user presets, then
        ' refreshes the buttons.
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "初期化") Then
            '何もしない
            Exit Sub
        End If

        'データの読込     初期化する
        Call データ読込(True)

        状態変更()

    End Sub

    '================================================================================================================================
    '　処理概要：削除ボタンクリック処理
    '      注意：
    '================================================================================================================================
    Private Sub btn削除_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn削除.Click
        ' Deletes the selected preset. For each of the 19 tables listed below, it sets references
        ' equal to the preset's 順番 to 0, then shifts larger references down one. It then removes
        ' the grid row, renumbers 順番 from 1 and saves TM_一括寸法.
        Dim ado As OleDb.OleDbDataAdapter
        Dim bldr As New OleDb.OleDbCommandBuilder
        Dim byt図形種類 As Byte
        Dim byt一括寸法番号 As Byte
        Dim setテンプ As New DataSet                        'データセット
        Dim strSQL As String
        Dim vie作業 As New DataView
        Dim int更新件数 As Integer
        Dim int行番号 As Integer
        Dim int件数 As Integer

        '削除要件 テーブル一覧
        ' TM_寸法             一括寸法（1件）
        ' TM_面取り寸法       一括寸法（1件）
        ' TM_引出線           一括寸法（1件）
        ' TM_面指定矢印       一括寸法（1件）
        ' TM_バルーン         一括寸法（1件）
        ' TM_仕上記号JIS01    一括寸法（1件）
        ' TM_仕上記号JIS94    一括寸法（1件）
        ' TM_仕上記号JIS70    一括寸法（1件）
        ' TM_寸法定義         一括寸法（1件）

        If MsgBoxResult.No = MsgBox("この行を削除しますか？", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "削除") Then
            '何もしない
            Exit Sub
        End If

        ' The screens keep a preset as its position in the list (cbo一括寸法.SelectedIndex), which is
        ' the 順番 of the row currently selected in the grid.
        byt一括寸法番号 = tdbg一括寸法.Columns(mconCol_順番).Value

        'テーブル一覧        図形種類が軸系からの参照
        For byt図形種類 = 0 To 2
            '図形種類名称の取し
            Select Case byt図形種類
                '0:軸系, 1:フランジ系, 2:ロール系
                Case 0 : strSQL = "TM_軸"
                Case 1 : strSQL = "TM_フランジ"
                Case Else : strSQL = "TM_ロール"
            End Select

            ' Each table is filled into setテンプ under its own name, so the shaft, flange and roll
            ' tables become separate DataTables in one dataset.
            ado = New OleDb.OleDbDataAdapter("SELECT 図形番号, 一括寸法 FROM " & strSQL & " WHERE 一括寸法 = " & byt一括寸法番号 & ";", Connection)
            ado.Fill(setテンプ, strSQL)

            'ビューに選択されたテーブルをセット
            vie作業.Table = setテンプ.Tables(strSQL)

            ' The view has no RowFilter, so setting 一括寸法 to 0 keeps the rows in place and the loop
            ' index stays valid. Zeroing is saved before 一括寸法ずらし runs; if the shift ran first,
            ' rows of the next preset would drop to the deleted value and be cleared too.
            If vie作業.Count > 0 Then
                int更新件数 = 0
                For int行番号 = 0 To vie作業.Count - 1
                    vie作業(int行番号).Item("一括寸法") = 0
                    int更新件数 += 1
                    ' The adapter was just replaced, so the builder is pointed at it before each
                    ' Update.
                    If int更新件数 >= mcon行数 Then
                        'アダプタの更新
                        bldr.DataAdapter = ado
                        ado.Update(setテンプ, strSQL)
                        int更新件数 = 0
                    End If
                Next

                '更新残がある場合
                If int更新件数 > 0 Then
                    bldr.DataAdapter = ado
                    ado.Update(setテンプ, strSQL)
                End If

            End If
            一括寸法ずらし(strSQL, byt一括寸法番号)
        Next

        ' Same reset for the sixteen detail tables in the Select Case below; these load every
        ' column rather than only the key and the reference.
        For byt図形種類 = 0 To 15
            '図形種類名称の取し
            Select Case byt図形種類
                '0:スナップリング, 1:ナット下, 2:キー, 3:Dカット, 4:寸法, 5:面取り寸法, 6;引出線,
                '7:面指定, 8:バルーン, 9:仕上SJIS01, 10:仕上JIS94, 11:仕上JIS70, 12:ボックス, 13:流水路, 14:ネジ穴, 15:角処理
                Case 0 : strSQL = "TM_スナップリング"
                Case 1 : strSQL = "TM_ナット下ネジ"
                Case 2 : strSQL = "TM_キー"
                Case 3 : strSQL = "TM_Dカット"
                Case 4 : strSQL = "TM_寸法"
                Case 5 : strSQL = "TM_面取り寸法"
                Case 6 : strSQL = "TM_引出線"
                Case 7 : strSQL = "TM_面指定矢印"
                Case 8 : strSQL = "TM_バルーン"
                Case 9 : strSQL = "TM_仕上記号JIS01"
                Case 10 : strSQL = "TM_仕上記号JIS94"
                Case 11 : strSQL = "TM_仕上記号JIS70"
                Case 12 : strSQL = "TM_ボックス"
                Case 13 : strSQL = "TM_流水路"
                Case 14 : strSQL = "TM_ネジ穴"
                Case Else : strSQL = "TM_角処理"
            End Select

            ' The table name comes only from the fixed Select Case, and the value is the Byte read
            ' from the grid.
            ado = New OleDb.OleDbDataAdapter("SELECT * FROM " & strSQL & " WHERE 一括寸法 = " & byt一括寸法番号 & ";", Connection)
            ado.Fill(setテンプ, strSQL)

            'ビューに選択されたテーブルをセット
            vie作業.Table = setテンプ.Tables(strSQL)

            If vie作業.Count > 0 Then
                int更新件数 = 0
                For int行番号 = 0 To vie作業.Count - 1
                    vie作業(int行番号).Item("一括寸法") = 0
                    int更新件数 += 1
                    If int更新件数 >= mcon行数 Then
                        'アダプタの更新
                        bldr.DataAdapter = ado
                        ado.Update(setテンプ, strSQL)
                        int更新件数 = 0
                    End If
                Next

                '更新残がある場合
                If int更新件数 > 0 Then
                    bldr.DataAdapter = ado
                    ado.Update(setテンプ, strSQL)
                End If
            End If
            一括寸法ずらし(strSQL, byt一括寸法番号)

        Next

        ' Removes the current grid row; the underlying row is marked deleted in msetクララ and
        ' removed from the database by the Update below.
        tdbg一括寸法.Delete()


        ' Renumbers 順番 in display order so it matches the shifted references: 順番 1, 2, 3, 4 with 2
        ' deleted become 1, 2, 3.
        For int件数 = 0 To tdbg一括寸法.RowCount - 1
            tdbg一括寸法(int件数, mconCol_順番) = int件数 + 1
        Next

        'アダプタの更新
        bldr.DataAdapter = mada一括寸法
        ' Saves the deletion and the renumbering in one Update.
        mada一括寸法.Update(msetクララ, "TM_一括寸法")

        状態変更()

    End Sub

    ''' <summary>
    ''' Copies the selected preset into a new row with new 番号 and 順番 values, selects that row and
    ''' saves it; copying is refused when the new 番号 is above gcon一括寸法最大値.
    ''' </summary>
    Private Sub btnコピー_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnコピー.Click
        Dim byt番号 As Byte
        Dim byt順番 As Byte
        Dim bldr As OleDb.OleDbCommandBuilder
        Dim drCopy As DataRowView
        Dim int As Integer
        Dim vie作業 As New DataView

        bldr = New OleDb.OleDbCommandBuilder

        If MsgBoxResult.No = MsgBox(tdbg一括寸法.Columns(mconCol_番号).Value & "番一括寸法をコピーしますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "コピー") Then
            Exit Sub
        End If

        ' The new row's keys come from 番号検索 on TM_一括寸法; the limit check below tests only the 番号.
        byt番号 = 番号検索("TM_一括寸法", "番号")
        byt順番 = 番号検索("TM_一括寸法", "順番")

        'コピーした際に30件を超えるかの判定
        If byt番号 > gcon一括寸法最大値 Then
            Result = MsgBox("一括寸法が" & gcon一括寸法最大値 & "件を超えています" & vbNewLine & "不用な一括寸法を削除して下さい", MsgBoxStyle.Exclamation, "コピー")
            Exit Sub
        End If

        ' The form is re-enabled only on the success path, because the Catch ends the application.
        Me.Enabled = False

        'データの書込
        Call データ書込()

        Try

            vie作業.Table = msetクララ.Tables("TM_一括寸法")

            ' Picks the source row by the selected 番号; vie作業(0) expects exactly one match.
            vie作業.RowFilter = "番号 = " & tdbg一括寸法.Columns(mconCol_番号).Value

            drCopy = mvie一括寸法.AddNew
            ' Copies by column ordinal, which works because source and target are the same
            ' DataTable; 番号 and 順番 are overwritten next.
            For int = 0 To vie作業.Table.Columns.Count - 1
                drCopy(int) = vie作業(0)(int)
            Next

            drCopy("番号") = byt番号
            drCopy("順番") = byt順番
            drCopy.EndEdit()

            ' Finds the copy's position in the 順番-sorted view so that it becomes the current row.
            For int = 0 To tdbg一括寸法.RowCount - 1
                If tdbg一括寸法(int, mconCol_番号) = byt番号 Then
                    Exit For
                End If
            Next
            tdbg一括寸法.Row = int

            'データの書込
            Call データ書込()

            状態変更()

            Me.Enabled = True
        Catch exp As Exception

            ' Any failure while copying shows a generic message and then End stops the whole
            ' application.
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    ''' <summary>
    ''' Shared by 新規, 入力 and 戻る. It first saves and calls 一括寸法読込. 新規 appends a row copied from
    ''' template 0 and opens frm一括寸法入力; 入力 opens that form for the selected row; 戻る opens
    ''' frm図形オプション. The form closes unless creating the new row fails.
    ''' </summary>
    Private Sub ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn新規.Click, btn入力.Click, btn戻る.Click
        '呼び出し元に戻る
        Dim byt一括寸法番号 As Byte
        Dim ado As OleDb.OleDbDataAdapter
        Dim byt順番 As Byte
        Dim drNew As DataRowView
        Dim int As Integer
        Dim setテンプ As DataSet
        Dim vie作業 As DataView

        Call データ書込()
        Call 一括寸法読込()

        If sender Is btn新規 Then
            setテンプ = New DataSet
            vie作業 = New DataView

            byt一括寸法番号 = 番号検索("TM_一括寸法", "番号")
            byt順番 = 番号検索("TM_一括寸法", "順番")

            ' Stored before the row is created, so the input form opens the new preset.
            gstu選択データ.byt一括寸法番号 = byt一括寸法番号
            Try
                ' Defaults come from the hidden 番号 0 row, which the grid never shows.
                ado = New OleDb.OleDbDataAdapter("SELECT * FROM TM_一括寸法 WHERE 番号 = 0;", Connection)
                ado.Fill(setテンプ, "TM_一括寸法")

                vie作業.Table = setテンプ.Tables("TM_一括寸法")

                drNew = mvie一括寸法.AddNew
                For int = 0 To vie作業.Table.Columns.Count - 1
                    drNew(int) = vie作業(0)(int)
                Next

                drNew("番号") = byt一括寸法番号
                drNew("順番") = byt順番
                drNew.EndEdit()
            Catch exp As Exception
                ' On failure the form is re-enabled and left open, and Return skips saving and
                ' closing.
                Me.Enabled = True
                Me.Cursor = Cursors.Default

                Result = MsgBox("他のユーザーと同時に新規を選んだので番号が重複しました" & vbCr & "再度実行してください", MsgBoxStyle.Information, "新規")

                Return
            End Try

            データ書込()

            Dim lfrm入力 As frm一括寸法入力 = New frm一括寸法入力
            lfrm入力.Show()
        ElseIf sender Is btn入力 Then
            ' Column 0 is mconCol_番号, read from the row at the current Bookmark.
            gstu選択データ.byt一括寸法番号 = tdbg一括寸法(tdbg一括寸法.Bookmark, 0)

            Dim lfrm入力 As frm一括寸法入力 = New frm一括寸法入力
            lfrm入力.Show()
        Else
            Dim lfrm図形 As frm図形オプション = New frm図形オプション
            lfrm図形.Show()
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Does the same as 入力: saves, passes the double-clicked row's 番号 and opens frm一括寸法入力 in place
    ''' of this form.
    ''' </summary>
    Private Sub tdbg一括寸法_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbg一括寸法.DoubleClick
        '選択された行の入力画面を開く
        If tdbg一括寸法.RowCount <= 0 Then
            Exit Sub
        End If


        Call データ書込()
        gstu選択データ.byt一括寸法番号 = tdbg一括寸法(tdbg一括寸法.Bookmark, mconCol_番号)

        Dim lfrm入力 As frm一括寸法入力 = New frm一括寸法入力
        lfrm入力.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Swaps 順番 with the previous row. Because the view sorts by 順番, the pair changes places. When
    ''' 順番 equals the row index plus one, Row = int - 2 follows the moved row: row 3 with 順番 4 gets
    ''' 順番 3 and lands at row 2.
    ''' </summary>
    Private Sub btn上移動_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn上移動.Click
        '1行目でない場合,前の行と入れ替える
        Dim int As Integer

        ' Blocks moves while the grid has a pending new row.
        If tdbg一括寸法.AddNewMode <> C1.Win.C1TrueDBGrid.AddNewModeEnum.NoAddNew Then
            Result = MsgBox("未入力行は移動できません", MsgBoxStyle.Information, "上移動")
            Exit Sub
        End If

        If tdbg一括寸法.Row = 0 Then
            Result = MsgBox("これ以上は移動できません", MsgBoxStyle.Exclamation, "上移動")
            Exit Sub
        End If

        int = tdbg一括寸法.Columns(mconCol_順番).Value
        tdbg一括寸法.Columns(mconCol_順番).Value = tdbg一括寸法(tdbg一括寸法.Row - 1, "順番")
        tdbg一括寸法(tdbg一括寸法.Row - 1, "順番") = int

        tdbg一括寸法.Row = int - 2

        ' Commits the grid edit to the bound view; the database sees it only when a later データ書込
        ' runs.
        tdbg一括寸法.UpdateData()
    End Sub

    ''' <summary>
    ''' Swaps 順番 with the next row. Under the same 順番 = row + 1 layout, Row = int follows the moved
    ''' row: row 1 with 順番 2 gets 順番 3 and lands at row 2.
    ''' </summary>
    Private Sub btn下移動_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn下移動.Click
        '最終行でない場合,次の行と入れ替える
        Dim int As Integer

        If tdbg一括寸法.AddNewMode <> C1.Win.C1TrueDBGrid.AddNewModeEnum.NoAddNew Then
            Result = MsgBox("未入力行は移動できません", MsgBoxStyle.Information, "下移動")
            Exit Sub
        End If

        ' The last index is taken from the view count; moving the last row down is refused.
        If tdbg一括寸法.Row = mvie一括寸法.Count - 1 Then
            Result = MsgBox("これ以上は移動できません", MsgBoxStyle.Exclamation, "下移動")
            Exit Sub
        End If

        int = tdbg一括寸法.Columns(mconCol_順番).Value
        tdbg一括寸法.Columns(mconCol_順番).Value = tdbg一括寸法(tdbg一括寸法.Row + 1, "順番")
        tdbg一括寸法(tdbg一括寸法.Row + 1, "順番") = int

        tdbg一括寸法.Row = int

        tdbg一括寸法.UpdateData()
    End Sub

    ''' <summary>
    ''' The presets after the deleted one move up one place in the list, in the references of the table.
    ''' </summary>
    Private Sub 一括寸法ずらし(ByVal strテーブル名 As String, ByVal byt削除番号 As Byte)
        ' Decrements every reference above the deleted value, so deleting 3 turns 4 and 5 into 3
        ' and 4 while 0 to 2 stay. The OleDb placeholder is positional, so the parameter's name
        ' does not matter. The connection is closed again for the adapters that follow.
        Connection.Open()
        Dim cmdずらし As New OleDb.OleDbCommand("UPDATE " & strテーブル名 & " SET 一括寸法 = 一括寸法 - 1 WHERE 一括寸法 > ?;", Connection)
        cmdずらし.Parameters.AddWithValue("一括寸法", byt削除番号)
        cmdずらし.ExecuteNonQuery()
        Connection.Close()
    End Sub

End Class

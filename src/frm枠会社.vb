Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing.Printing

Public Class frm枠会社
#Region "定数定義"

    ''' <summary>
    ''' Column indexes into tdbg枠会社; they match the order in which データ読込 re-adds the 番号, 社名 and 読み
    ''' columns on every load.
    ''' </summary>
    Private Const mconCol_番号 As Integer = 0
    Private Const mconCol_社名 As Integer = 1
    Private Const mconCol_読み As Integer = 2

    Private Const mcon行数 As Integer = 25

#End Region

#Region "変数定義"

    ''' <summary>
    ''' Opened by the adapters as needed; the connection string is set once in frmLoad and shared by
    ''' every query on this form.
    ''' </summary>
    Private Connection As New OleDbConnection
    ''' <summary>
    ''' データ読込 fills setデータ through a new adaデータ on each search, and データ書込 later sends the DataSet's
    ''' pending changes back through that same adapter.
    ''' </summary>
    Private setデータ As New DataSet, adaデータ As OleDbDataAdapter
    ''' <summary>
    ''' Sorted view bound to the grid. Grid row indexes follow this view's order, and new rows from
    ''' the copy and new buttons are added through it.
    ''' </summary>
    Private vieデータ As New DataView

    ''' <summary>
    ''' Name of the text box last entered by a mouse click, so that further clicks in the same box
    ''' do not select all of its text again.
    ''' </summary>
    Private mstrTarget As String
    ''' <summary>
    ''' Set by TextChanged and cleared by テキスト更新, so the text is tidied only after it has really
    ''' changed.
    ''' </summary>
    Private mbln編集中 As Boolean = False

    ''' <summary>
    ''' Chosen in frmLoad from gstu選択データ.bln枠会社_相手先; every query, fill and update on this form uses
    ''' this table name.
    ''' </summary>
    Private mstrテーブル名 As String
    Private mstr文言 As String

#End Region

#Region "メソッド"

    '状態の変更
    Private Sub 状態変更()
        '件数で処理を分ける
        If tdbg枠会社.RowCount = 0 Then
            ' With no rows there is no current row to edit or delete.
            btn入力.Enabled = False
            btn削除.Enabled = False
        Else
            btn入力.Enabled = True
            btn削除.Enabled = True
        End If
        If tdbg枠会社.RowCount >= gcon会社最大値 Then
            ' At gcon会社最大値 rows or more no new company can be added.
            btn新規.Enabled = False
        Else
            btn新規.Enabled = True
        End If
        If tdbg枠会社.RowCount = 0 Or tdbg枠会社.RowCount >= 999 Then
            ' Copying needs a source row and is refused at 999 rows or more, matching the 999
            ' limit checked in btnコピー_Click.
            btnコピー.Enabled = False
        Else
            btnコピー.Enabled = True
        End If
        ' The view and the grid show the same rows, so this count equals the grid's row count.
        lblレコード件数_h.Text = CStr(vieデータ.Count)
    End Sub

    'データの表示
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objHelpProvider As New HelpProvider '新規オブジェクト生成
        Dim C1Column As New C1.Win.C1TrueDBGrid.C1DataColumn

        objHelpProvider.HelpNamespace = Application.StartupPath & "\kurara.chm" 'ヘルプファイル

        'ヘルプファイル指定
        objHelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        objHelpProvider.SetHelpKeyword(Me, "207040")    '戻り先のトピックID

        '相手先
        If gstu選択データ.bln枠会社_相手先 Then
            mstrテーブル名 = "TM_図面枠相手先"
            mstr文言 = "相手先"
            lblタイトル.Text = "相手先"
            '自社
        Else
            mstrテーブル名 = "TM_図面枠自社"
            mstr文言 = "自社"
            lblタイトル.Text = "自社"
        End If

        '読み検索方向
        With cbo読み検索方向.Items
            ' Each item's index is the direction value that is saved and passed to 絞り込み条件, so this
            ' order must match the gcon検索方向 constants.
            .Add("先頭から")
            .Add("全体")
            .Add("末尾から")
        End With
        '社名検索方向
        With cbo社名検索方向.Items
            ' Same three directions and order as the 読み combo box.
            .Add("先頭から")
            .Add("全体")
            .Add("末尾から")
        End With

        ' Restores the filter that データ書込 saved the last time this list was left.
        txt読み.Text = gstu会社絞り込み.str読み
        txt社名.Text = gstu会社絞り込み.str社名
        cbo読み検索方向.SelectedIndex = gstu会社絞り込み.byt読み検索方向
        cbo社名検索方向.SelectedIndex = gstu会社絞り込み.byt社名検索方向

        mstrTarget = ""

        '接続文字列の設定
        Connection.ConnectionString = gstr接続文字列

        'データ更新
        データ読込(絞り込み条件(txt読み.Text, CByte(cbo読み検索方向.SelectedIndex), txt社名.Text, CByte(cbo社名検索方向.SelectedIndex)))

        '状態の変更
        状態変更()

        '通常のカーソルに戻す
        Me.Cursor = Cursors.Default
    End Sub

    'データ取り込み
    Private Sub データ読込(ByVal str読み絞込み As String)
        Dim intKeyNo As Integer
        Try
            ' Empties the existing rows so that a repeated search does not add its rows on top of
            ' the previous results.
            setデータ.Clear()

            ' A new adapter is built for each search, so the command builder in データ書込 derives its
            ' commands from the most recent SELECT.
            adaデータ = New OleDbDataAdapter(str読み絞込み, Connection)
            adaデータ.Fill(setデータ, mstrテーブル名)

            vieデータ.Table = setデータ.Tables(mstrテーブル名)
            ' Rows are ordered by reading, and then by name when two readings are equal.
            vieデータ.Sort = "読み, 社名"

            With tdbg枠会社
                ' The columns are rebuilt on every load so that the mconCol indexes always point
                ' to the right fields.
                .Columns.Clear()
                .Columns.Add(New C1.Win.C1TrueDBGrid.C1DataColumn("番号", GetType(System.Int64)))
                .Columns.Add(New C1.Win.C1TrueDBGrid.C1DataColumn("社名", GetType(System.String)))
                .Columns.Add(New C1.Win.C1TrueDBGrid.C1DataColumn("読み", GetType(System.String)))

                .Columns(mconCol_番号).DataField = "番号"
                .Columns(mconCol_社名).DataField = "社名"
                .Columns(mconCol_読み).DataField = "読み"

                .SetDataBinding(vieデータ, "", True)

                .AlternatingRows = True
                .AllowSort = False
                .AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.None
                .AllowColMove = False
                .AllowColSelect = False
                .WrapCellPointer = True
                .MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None
                .EvenRowStyle.BackColor = System.Drawing.Color.Honeydew
                .HScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.None
                .VScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.Always
                .Height = 393
                .Width = 538
            End With


            ' Every column is locked because the grid is only for picking a row; editing is done
            ' in frm枠会社入力.
            With tdbg枠会社.Splits(0)
                '作業する必要の無い列は全て中央に
                For intKeyNo = 0 To tdbg枠会社.Columns.Count - 1
                    '表示されているもの
                    .DisplayColumns(intKeyNo).AllowSizing = False  '幅変更禁止
                    .DisplayColumns(intKeyNo).Locked = True     '入力禁止
                    .DisplayColumns(intKeyNo).Style.BackColor = System.Drawing.SystemColors.ButtonFace
                Next
                .DisplayColumns(1).Visible = True     '表示
                .DisplayColumns(2).Visible = True     '表示

                '幅定義
                .DisplayColumns(mconCol_番号).Width = 35
                .DisplayColumns(mconCol_社名).Width = 300
                .DisplayColumns(mconCol_読み).Width = 200

            End With

            '番号を取得している場合のみ該当番号の行を選択状態にする
            If gstu選択データ.int会社番号 > 0 Then
                ' If no row matches, the loop ends with intKeyNo equal to RowCount. For example,
                ' with 3 rows it ends at 3, and the check below then leaves the selection alone.
                For intKeyNo = 0 To tdbg枠会社.RowCount - 1
                    If tdbg枠会社(intKeyNo, 0) = gstu選択データ.int会社番号 Then
                        Exit For
                    End If
                Next
                If intKeyNo < tdbg枠会社.RowCount Then tdbg枠会社.Row = intKeyNo
            End If

        Catch e As Exception
            ' Any load error shows the message and then ends the whole application.
            Result = MsgBox(e.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    'データの書込
    Private Sub データ書込()
        ' Linked to the adapter, the command builder creates INSERT, UPDATE and DELETE statements
        ' from adaデータ's SELECT. This needs that query to read a single table that includes its
        ' key.
        Dim comBuilder As New OleDbCommandBuilder

        ' The current filter is saved before each write, so frmLoad can restore it the next time
        ' the list opens.
        gstu会社絞り込み.byt読み検索方向 = CByte(cbo読み検索方向.SelectedIndex)
        gstu会社絞り込み.byt社名検索方向 = CByte(cbo社名検索方向.SelectedIndex)
        gstu会社絞り込み.str読み = txt読み.Text
        gstu会社絞り込み.str社名 = txt社名.Text

        Try
            comBuilder.DataAdapter = adaデータ
            ' Sends every pending added, deleted or changed row in the table to the database in a
            ' single call.
            adaデータ.Update(setデータ, mstrテーブル名)
        Catch e As Exception
            Result = MsgBox(e.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    'データの削除
    Private Sub btn削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn削除.Click
        Dim comBuilder As New OleDbCommandBuilder
        Dim lng図面ユニーク As Integer
        Dim strエラー As String = ""

        lng図面ユニーク = CInt(tdbg枠会社.Columns(mconCol_番号).Value)
        ' The confirmation shows the company name of the grid's current row.
        If MsgBoxResult.No = MsgBox("(" & tdbg枠会社.Columns(mconCol_社名).Value & ")" & "を削除しますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "削除") Then
            Exit Sub
        Else
            ' The form stays disabled while the delete and the save run, so a second click cannot
            ' start another one.
            Me.Enabled = False
        End If
        Try
            ' Removes the current row from the bound view; データ書込 then sends the matching DELETE.
            tdbg枠会社.Delete()
            データ書込()
            状態変更()
        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
        Me.Enabled = True
    End Sub

    'データのコピー
    Private Sub btnコピー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnコピー.Click
        Dim intField As Integer
        Dim intNewUnique As Integer
        Dim intスーパー番号 As Integer
        Dim drv As System.Data.DataRowView
        Dim vieWork As New DataView

        ' The row to copy is the grid's current row.
        intスーパー番号 = CInt(tdbg枠会社.Columns(mconCol_番号).Value)
        If MsgBoxResult.No = MsgBox(CStr(intスーパー番号) & "番" & mstr文言 & "をコピーしますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "コピー") Then
            Exit Sub
        End If

        '空いているユニークを検索していれる
        intNewUnique = CInt(番号検索(mstrテーブル名, "番号"))
        If intNewUnique > 999 Then
            Result = MsgBox(mstr文言 & "が" & 999 & "件を超えています" & vbCrLf & _
                "不用な" & mstr文言 & "を削除して下さい", MsgBoxStyle.Exclamation, "コピー")
            Exit Sub
        End If
        Me.Enabled = False
        Try
            'Insert用のデータソースを作成する
            vieWork.Table = setデータ.Tables(mstrテーブル名)
            ' Limits the work view to the source row, so vieWork(0) below is that row.
            vieWork.RowFilter = "番号 = " & intスーパー番号

            'データ行を1行追加
            drv = vieデータ.AddNew()

            'レコードの数だけフィールドへコピー
            For intField = 0 To vieWork.Table.Columns.Count - 1
                ' Every column is copied by position, including 番号, which is overwritten right
                ' after the loop.
                drv(intField) = vieWork(0)(intField)
            Next
            'ユニークは再設定
            drv("番号") = intNewUnique
            'コピー実施
            drv.EndEdit()

            ' Saved so that the next load of the list selects the copied row.
            gstu選択データ.int会社番号 = intNewUnique
        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        'データ更新
        データ書込()
        状態変更()
        Me.Enabled = True
    End Sub

    Private Sub ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn新規.Click, btn戻る.Click
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        '新規画面へ
        If sender Is btn新規 Then
            Dim setWork As New DataSet, adaWork As OleDbDataAdapter
            Dim vieWork As New DataView
            Dim drv As System.Data.DataRowView

            '空いているユニークを検索する
            gstu選択データ.int会社番号 = CInt(番号検索(mstrテーブル名, "番号"))
            '新規レコードを作成する
            adaWork = New OleDbDataAdapter("SELECT * FROM " & mstrテーブル名 & " WHERE 番号 = 0;", Connection)
            adaWork.Fill(setWork, mstrテーブル名)
            vieWork.Table = setWork.Tables(mstrテーブル名)
            'データ行を1行追加
            drv = vieデータ.AddNew()
            'ユニーク設定
            drv("番号") = (gstu選択データ.int会社番号)
            '新規追加実施
            drv.EndEdit()
            'データの書込み
            データ書込()
            ' The new row, holding only its 番号, is written before the input form opens, because
            ' that form loads its row with WHERE 番号 = gstu選択データ.int会社番号.
            Dim f As New frm枠会社入力
            f.Show()
            '戻る時
        Else
            'データの更新
            データ書込()
            '次の画面に渡すデータを更新
            会社データ読込()
            ' On the way back, changes are saved and 会社データ読込 runs before frm図形オプション is shown.
            Dim f As New frm図形オプション
            f.Show()
        End If

        Me.Enabled = True       ' Mono closes no disabled form.
        Me.Close()
    End Sub

    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                            Handles txt読み.KeyPress, txt社名.KeyPress, _
                            cbo読み検索方向.KeyPress, cbo社名検索方向.KeyPress
        ' Character code 13 is Enter.
        Dim intKeyAscii As Short = CShort(Asc(e.KeyChar))

        'フォーカスを移動
        If intKeyAscii = 13 Then
            ' In a text box the first Enter tidies the text and selects all of it, and a second
            ' Enter with everything selected moves on. Combo boxes move on at once.
            If TypeOf sender Is TextBox Then
                With CType(sender, TextBox)
                    '名称テキストの場合は、変換、全部選択ができるようにする
                    '全体が選択されていない場合は、Enterを押されるたびに全体を選択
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
            ' Stops the Enter character from reaching the control.
            e.Handled = True
        End If
    End Sub
    'テキスト全体選択
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt読み.Enter, txt社名.Enter
        '全体を選択
        With CType(sender, TextBox)
            .SelectAll()
        End With
    End Sub
    'テキスト全体選択
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt読み.MouseDown, txt社名.MouseDown
        With CType(sender, TextBox)
            ' Selects all only on the first click after entering the box, so a later click can
            ' still place the cursor.
            If mstrTarget <> .Name Then
                mstrTarget = .Name
                .SelectAll()
            End If
        End With
    End Sub
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt読み.Leave, txt社名.Leave
        With CType(sender, TextBox)
            ' Clearing the name lets the next click after returning to the box select all again.
            If mstrTarget = .Name Then mstrTarget = ""
        End With
    End Sub

    'テキスト編集中
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt読み.TextChanged, txt社名.TextChanged
        mbln編集中 = True
    End Sub
    'フォーカス移動時
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt読み.Validating, txt社名.Validating
        テキスト更新(sender)
    End Sub

    ''' <summary>
    ''' Limits 社名 to 30 characters. 読み is converted to katakana first and then limited to 30. The
    ''' flag is reset after the Text assignment because that assignment raises TextChanged again.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        Dim strName As String

        With CType(sender, TextBox)
            '編集中の時のみ処理実行
            If mbln編集中 Then
                '中で使うので定義
                strName = .Name

                Select Case strName
                    '30文字以内にすることと、カタカナに変換
                    Case "txt読み"
                        .Text = Microsoft.VisualBasic.Left(カタカナ変換(.Text), 30)
                    Case Else
                        '30文字以内にする
                        .Text = Microsoft.VisualBasic.Left(.Text, 30)
                End Select
                '編集中の値を戻す
                mbln編集中 = False
            End If
        End With
    End Sub

    '入力
    Private Sub 入力(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn入力.Click, tdbg枠会社.DoubleClick
        'データが存在する場合
        If tdbg枠会社.RowCount > 0 Then
            'データの書込
            データ書込()
            ' The current row's 番号 is passed to frm枠会社入力 through gstu選択データ, after any pending
            ' changes have been saved.
            gstu選択データ.int会社番号 = CInt(tdbg枠会社(tdbg枠会社.Bookmark, mconCol_番号))
            Dim f As New frm枠会社入力
            f.Show()
            Me.Close()
        End If
    End Sub

    'タブフォーカス管理
    Private Sub タブ管理(ByVal sender As Object)

        ' Enter moves focus in a loop: 読み, its direction, 社名, its direction, then the grid.
        If sender Is txt読み Then
            cbo読み検索方向.Focus()
        ElseIf sender Is cbo読み検索方向 Then
            txt社名.Focus()
        ElseIf sender Is txt社名 Then
            cbo社名検索方向.Focus()
        ElseIf sender Is cbo社名検索方向 Then
            tdbg枠会社.Focus()
        Else
            ' Any other sender sends focus back to the first box.
            txt読み.Focus()
        End If

    End Sub

    '検索
    Private Sub btn検索_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn検索.Click
        'データ更新
        データ読込(絞り込み条件(txt読み.Text, CByte(cbo読み検索方向.SelectedIndex), txt社名.Text, CByte(cbo社名検索方向.SelectedIndex)))
        '状態の変更
        状態変更()
    End Sub

    '絞り込み条件の作成
    Public Function 絞り込み条件(ByVal str読み絞込み As String, ByVal byt読み検索方向 As Byte, _
                                ByVal str社名絞込み As String, ByVal byt社名検索方向 As Byte) As String
        Dim strSQL As String

        ' Only rows with a positive 番号 are listed.
        strSQL = "SELECT * FROM " & mstrテーブル名 & " WHERE 番号 > 0"

        '読みのワイルドカード設定
        If str読み絞込み <> "" Then
            strSQL = strSQL & " AND 読み LIKE '"
            ' The direction sets where % goes. For the reading アイ, 全体 gives '%アイ%', 先頭から gives
            ' 'アイ%' and 末尾から gives '%アイ'.
            If byt読み検索方向 = gcon検索方向_全体 Or byt読み検索方向 = gcon検索方向_末尾から Then
                strSQL = strSQL & "%"
            End If
            ' Each single quote is doubled so it stays inside the SQL literal; for example, O'K
            ' becomes 'O''K'.
            strSQL = strSQL & Replace(str読み絞込み, "'", "''")
            If byt読み検索方向 = gcon検索方向_先頭から Or byt読み検索方向 = gcon検索方向_全体 Then
                strSQL = strSQL & "%"
            End If
            strSQL = strSQL & "'"
        End If
        '社名のワイルドカード設定
        If str社名絞込み <> "" Then
            ' Same pattern rules as for 読み, applied to the company name; both conditions are
            ' joined with AND.
            strSQL = strSQL & " AND 社名 LIKE '"
            If byt社名検索方向 = gcon検索方向_全体 Or byt社名検索方向 = gcon検索方向_末尾から Then
                strSQL = strSQL & "%"
            End If
            strSQL = strSQL & Replace(str社名絞込み, "'", "''")
            If byt社名検索方向 = gcon検索方向_先頭から Or byt社名検索方向 = gcon検索方向_全体 Then
                strSQL = strSQL & "%"
            End If
            strSQL = strSQL & "'"
        End If
        絞り込み条件 = strSQL
    End Function
#End Region

End Class

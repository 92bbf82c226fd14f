' Edits the 社名 and 読み of one record, read from either TM_図面枠相手先 or TM_図面枠自社 depending on
' gstu選択データ.bln枠会社_相手先. On load, the record whose 番号 equals gstu選択データ.int会社番号 is filled into a
' DataSet and shown in two text boxes. Edits are normalised when Enter is pressed or a box is
' validated. The btn戻る click writes the row back through the same adapter, opens frm枠会社 and closes
' this form. mbln編集中 and mstrTarget are shared by the event handlers to decide when to reformat
' text and when a click should select it all.
Imports System.Data.OleDb
Public Class frm枠会社入力
    ' === 共通的に使う変数宣言 ===
    Dim Connection As OleDbConnection = New OleDbConnection
    ''' <summary>
    ''' Holds the single loaded row; データ書込 edits and saves this same table, so データ読込 must have run
    ''' first.
    ''' </summary>
    Dim setデータ As New DataSet
    ''' <summary>
    ''' Replaced in データ読込 by an adapter built on the SELECT; the command builder in データ書込 derives
    ''' its UPDATE from that query.
    ''' </summary>
    Dim adaデータ As New OleDbDataAdapter
    Dim mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Set by every TextChanged; テキスト更新 only reformats while it is True, then clears it.
    ''' </summary>
    Dim mbln編集中 As Boolean = False
    Dim mbln他人ロック As Boolean = False
    ''' <summary>
    ''' Name of the text box already entered, so that a later MouseDown in the same box does not
    ''' select all again.
    ''' </summary>
    Dim mstrTarget As String
    Dim mstrテーブル名 As String

    '========================================================================================
    ' プロシージャ　: frmLoad
    ' 機能　        : フォームのロード
    '----------------------------------------------------------------------------------------
    ' 引き数        : sender : コントロール自身
    '               : e      : イベント引数
    '----------------------------------------------------------------------------------------
    '========================================================================================
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' F1 on this form opens kurara.chm in the startup folder at topic id "207040".
        Dim hpNameSpace As New Windows.Forms.HelpProvider
        hpNameSpace.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hpNameSpace.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hpNameSpace.SetHelpKeyword(Me, "207040")
        ' テーブルもタイトル名を設定
        If gstu選択データ.bln枠会社_相手先 Then
            mstrテーブル名 = "TM_図面枠相手先"
            lblタイトル.Text = "相手先入力"
        Else
            mstrテーブル名 = "TM_図面枠自社"
            lblタイトル.Text = "自社入力"
        End If

        ' Starts as 社名 so that a click in that box just after loading places the caret instead of
        ' selecting all.
        mstrTarget = txt社名.Name
        データ読込()
        ' Filling the boxes in データ読込 raised TextChanged and set the flag; it is cleared here so
        ' the loaded values are not treated as edits.
        mbln編集中 = False
        Cursor = Cursors.Default
    End Sub


    '========================================================================================
    ' プロシージャ　: データ読込
    ' 機能　        : データベースからデータ読み込み処理
    '----------------------------------------------------------------------------------------
    ' 引き数        : なし
    '----------------------------------------------------------------------------------------
    '========================================================================================
    Private Sub データ読込()
        Dim dvView As New DataView
        Dim drv As DataRowView
        mblnイベント停止 = True
        Try
            Connection.ConnectionString = gstr接続文字列
            ' The key is concatenated into the SQL text, so int会社番号 must be numeric for the WHERE
            ' clause to parse.
            adaデータ = New OleDbDataAdapter("SELECT * " _
                                    & "FROM " & mstrテーブル名 _
                                    & " WHERE 番号 = " & gstu選択データ.int会社番号 & ";", Connection)

            adaデータ.Fill(setデータ, mstrテーブル名)
            dvView.Table = setデータ.Tables(mstrテーブル名)
            ' Takes the first row of the result; if no row has that 番号, this throws and the Catch
            ' shows the message and ends the program.
            drv = dvView(0)
            ' A NULL column is shown as an empty box.
            txt社名.Text = IIf(IsDBNull(drv("社名")), "", drv("社名"))
            txt読み.Text = IIf(IsDBNull(drv("読み")), "", drv("読み"))
        Catch ex As Exception
            ' On any failure the error is shown and End terminates the whole application, not only
            ' this form.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
        mblnイベント停止 = False
    End Sub
    '========================================================================================
    ' プロシージャ　: データ書込
    ' 機能　        : データベースにデータ書き込み処理
    '----------------------------------------------------------------------------------------
    ' 引き数        : なし
    '----------------------------------------------------------------------------------------
    '========================================================================================
    Private Sub データ書込()
        Dim dvView As New DataView
        Dim drv As DataRowView
        Dim cmdUpdate As New OleDbCommandBuilder
        Try
            dvView.Table = setデータ.Tables(mstrテーブル名)
            ' Works on the same row that データ読込 loaded; the DataSet holds only that one row.
            drv = dvView(0)

            ' An empty box is stored as NULL, the reverse of the load mapping. For example, an
            ' empty 読み is written as DBNull rather than "".
            drv("社名") = IIf(txt社名.Text = "", DBNull.Value, txt社名.Text)
            drv("読み") = IIf(txt読み.Text = "", DBNull.Value, txt読み.Text)
            ''値変更の断定。
            drv.EndEdit()
            ' Attaching the builder lets the adapter generate its UPDATE from the SELECT. The
            ' table needs a key column for this to work.
            cmdUpdate.DataAdapter = adaデータ
            ' Writes only rows whose state changed since Fill; if nothing was edited, no UPDATE is
            ' sent.
            adaデータ.Update(setデータ, mstrテーブル名) 'データベースの更新

        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    '========================================================================================
    ' プロシージャ　: コントロール_KeyPress
    ' 機能　        : コントロール上でEnterキーが押されたら次のコントロールへ移動する
    '----------------------------------------------------------------------------------------
    ' 引き数        : sender : コントロール自身
    '               : e      : キー・イベント
    '----------------------------------------------------------------------------------------
    '========================================================================================
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt読み.KeyPress, txt社名.KeyPress
        ' Enter arrives as character code 13, which matches Keys.Enter.
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                If TypeOf sender Is TextBox Then
                    Dim txt As TextBox = CType(sender, TextBox)
                    テキスト更新(sender)

                    ' The first Enter normalises and selects the whole text; a second Enter, with
                    ' everything already selected, moves focus. For example, "ABC" with no
                    ' selection gets all 3 characters selected, and the next Enter moves on. An
                    ' empty box has length 0 equal to a selection of 0, so it moves at once.
                    If txt.SelectionLength <> Len(txt.Text) Then
                        txt.SelectionStart = 0
                        txt.SelectionLength = Len(txt.Text)
                    Else
                        タブ管理(sender)
                    End If
                Else
                    タブ管理(sender)
                End If
                ' Marks the key as handled, which suppresses the beep and keeps the character out
                ' of the box.
                e.Handled = True
        End Select

    End Sub

    '========================================================================================
    ' プロシージャ　: テキスト_Enter
    ' 機能　        : テキストボックスのテキストを選択する
    '----------------------------------------------------------------------------------------
    ' 引き数        : sender : コントロール自身
    '               : e      : イベント引数
    '----------------------------------------------------------------------------------------
    ' 備考          : タブキーで移動したときの処理。
    '       　      : 通常はEnterイベントだけでいいが、MouseDownイベントでSelectAll
    '       　      : した時に選択が外れてしまうため、タブキーのEnterで SelectAll
    '========================================================================================
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt社名.Enter, txt読み.Enter
        ' The sender is always one of the two text boxes listed in Handles, so the cast holds.
        Dim txt As TextBox = CType(sender, TextBox)

        'タブキーでControlが選択されたときに全選択
        txt.SelectAll()
    End Sub

    '========================================================================================
    ' プロシージャ　: テキスト_MouseDown
    ' 機能　        : テキストボックスのテキストを選択する
    '----------------------------------------------------------------------------------------
    ' 引き数        : sender : コントロール自身
    '               : e      : マウスの状態
    '----------------------------------------------------------------------------------------
    ' 備考          : クリックでコントロールを選択した場合の処理
    '       　      : 一度クリックすると選択されるのを防止
    '========================================================================================
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt社名.MouseDown, txt読み.MouseDown
        Dim txt As TextBox = CType(sender, TextBox)

        ''Enterイベントが発生し選択されたときもMouseDownイベントが発生してしまう問題
        ''Enterイベントでフラグを立てたりしようと思ったが、そのフラグをとれるイベント
        ''が見つからなかった。いい方法が見つからないため、苦肉の策。
        If mstrTarget <> txt.Name Then
            mstrTarget = txt.Name
            txt.SelectAll()
        End If
    End Sub

    '========================================================================================
    ' プロシージャ　: テキスト_Leave
    ' 機能　        : 選択中のテキストボックス名をクリアする
    '----------------------------------------------------------------------------------------
    ' 引き数        : sender : コントロール自身
    '               : e      : イベント引数
    '----------------------------------------------------------------------------------------
    '========================================================================================
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt社名.Leave, txt読み.Leave
        Dim txt As TextBox = CType(sender, TextBox)
        If mstrTarget = txt.Name Then
            ' Clears only if this box was the tracked one, so an out-of-order Leave cannot wipe
            ' another box's name.
            mstrTarget = ""
        End If
    End Sub

    '========================================================================================
    ' プロシージャ　: テキスト_TextChanged
    ' 機能　        : テキスト変更
    '----------------------------------------------------------------------------------------
    ' 引き数        : sender : コントロール自身
    '               : e      : イベント引数
    '----------------------------------------------------------------------------------------
    '========================================================================================
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt社名.TextChanged, txt読み.TextChanged
        ' Also fires when code assigns Text, including inside テキスト更新 and データ読込.
        mbln編集中 = True
    End Sub

    '========================================================================================
    ' プロシージャ　: テキスト_Validating
    ' 機能　        : テキストボックスの検証時にテキストを更新する
    '----------------------------------------------------------------------------------------
    ' 引き数        : sender : コントロール自身
    '               : e      : キャンセルイベント
    '----------------------------------------------------------------------------------------
    '========================================================================================
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt社名.Validating, txt読み.Validating
        テキスト更新(sender)
    End Sub

    '========================================================================================
    ' プロシージャ　: テキスト更新
    ' 機能　        : 編集されたテキストを整える
    '----------------------------------------------------------------------------------------
    ' 引き数        : sender : コントロール自身
    '----------------------------------------------------------------------------------------
    '========================================================================================
    Private Sub テキスト更新(ByVal sender As Object)
        ' Called from both KeyPress and Validating, so the text may be normalised twice; the flag
        ' makes the second call a no-op.
        Dim txt As TextBox = CType(sender, TextBox)

        If mbln編集中 Then
            Select Case txt.Name
                Case "txt社名"
                    ' 社名 is only cut to 30 characters; for example, a 35-character name keeps its
                    ' first 30.
                    txt.Text = Strings.Left(txt.Text, 30)
                Case Else
                    ' Every other box (here 読み) passes through カタカナ変換 first and is then cut to 30
                    ' characters.
                    txt.Text = Strings.Left(カタカナ変換(txt.Text), 30)
            End Select
            ' Must come after the Text assignment, because that assignment raises TextChanged and
            ' sets the flag back to True.
            mbln編集中 = False
        End If
    End Sub

    '========================================================================================
    ' プロシージャ　: タブ管理
    ' 機能　        : タブ移動
    '----------------------------------------------------------------------------------------
    ' 引き数        : sender : コントロール自身
    '----------------------------------------------------------------------------------------
    '========================================================================================
    Private Sub タブ管理(ByVal sender As Object)
        ''コントロール移動
        If sender Is txt社名 Then
            ' Focus alternates between the two boxes, so Enter cycles 社名 → 読み → 社名.
            txt読み.Focus()
        ElseIf sender Is txt読み Then
            txt社名.Focus()

        End If
    End Sub


    Private Sub フォーム移動(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Me.Cursor = Cursors.WaitCursor
        ' Disabling the form blocks further input while the row is being written.
        Me.Enabled = False
        データ書込()
        ' A new frm枠会社 is opened after the write, so it can read the updated row; if the write
        ' fails, End exits before this line is reached.
        Dim frmmain As New frm枠会社
        frmmain.Show()
        Me.Enabled = True       ' Mono closes no disabled form.
        Me.Close()
    End Sub
End Class

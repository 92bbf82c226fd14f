''' <summary>
''' Edits the one TM_図面枠氏名 row whose 番号 equals gstu選択データ.int枠氏名番号, using 氏名1, 氏名2 and the 二段氏名使用
''' check box. On load it sets the connection string, reads the row into the controls and enables
''' txt氏名2 only while the box is checked. The back button writes the controls back to the same row,
''' opens frm枠氏名 and closes this form. Two flags coordinate the events: mblnイベント停止 mutes
''' CheckedChanged while values load, and mbln編集中 marks typing since the last trim. Any database
''' error shows its message and ends the application.
''' </summary>
Public Class frm枠氏名入力

    Private Connection As New OleDb.OleDbConnection
    ''' <summary>
    ''' Starts True so the CheckedChanged raised when データ読込 sets the check box is ignored, and is
    ''' cleared only after a successful read.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Set by TextChanged and cleared by テキスト更新, so the six-character trim runs once per edit.
    ''' </summary>
    Private mbln編集中 As Boolean = False

    '最終編集フィールド名
    Private mstrTarget As String

    ''' <summary>
    ''' Called after load, after each trim, and on CheckedChanged once loading is done.
    ''' </summary>
    Private Sub 状態変更()

        If chk二段氏名使用.Checked = True Then
            txt氏名2.Enabled = True
        Else
            txt氏名2.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Saves first, so the row is already updated when frm枠氏名 is shown.
    ''' </summary>
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click

        Me.Cursor = Cursors.WaitCursor

        'データ書込処理
        データ書込()

        'フォーム移動
        Dim frm As New frm枠氏名
        frm.Show()
        Me.Close()

    End Sub

    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'ヘルプファイル設定
        Dim hp As New HelpProvider
        hp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hp.SetHelpKeyword(Me, "207030")

        ''データベース接続
        Connection.ConnectionString = gstr接続文字列

        '編集中データ変数クリア
        mstrTarget = ""
        'データ読込
        データ読込()
        状態変更()
        ' Filling the text boxes raised TextChanged, so the flag is cleared here and the loaded
        ' values are not treated as typing.
        mbln編集中 = False

        Me.Cursor = Cursors.Default

    End Sub
    Private Sub データ読込()

        Dim da_RRZ As New OleDb.OleDbDataAdapter
        Dim ds_RRZ As New DataSet
        Dim dv_RRZ As New DataView
        Dim dRow As DataRowView

        mblnイベント停止 = True

        Try
            ' OleDb binds ? parameters by position, so the name given to AddWithValue is only a
            ' label.
            da_RRZ = New OleDb.OleDbDataAdapter("SELECT * FROM TM_図面枠氏名 WHERE 番号 = ?;", Connection)
            da_RRZ.SelectCommand.Parameters.AddWithValue("番号", gstu選択データ.int枠氏名番号)
            da_RRZ.Fill(ds_RRZ, "TM_図面枠氏名")
            dv_RRZ.Table = ds_RRZ.Tables("TM_図面枠氏名")
            ' Assumes the query returned a row; if it returned none, Item(0) throws and the Catch
            ' ends the program.
            dRow = dv_RRZ.Item(0)

            ' Null columns become empty strings so the text box never receives DBNull.
            txt氏名1.Text = IIf(IsDBNull(dRow.Item("氏名1")), "", dRow.Item("氏名1"))

            chk二段氏名使用.Checked = dRow.Item("二段氏名使用")
            txt氏名2.Text = IIf(IsDBNull(dRow.Item("氏名2")), "", dRow.Item("氏名2"))

            ' Reached only when every field has loaded, which re-enables the CheckedChanged
            ' handler.
            mblnイベント停止 = False

        Catch ex As Exception
            ' End stops the whole application after the message.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    Private Sub データ書込()

        Dim da_RRZ As New OleDb.OleDbDataAdapter
        Dim ds_RRZ As New DataSet
        Dim dv_RRZ As New DataView
        Dim cb As New OleDb.OleDbCommandBuilder
        Dim dRow As DataRowView

        Try
            ' The row is read again here, giving the command builder a select command to derive
            ' the update from.
            da_RRZ = New OleDb.OleDbDataAdapter("SELECT * FROM TM_図面枠氏名 WHERE 番号 = ?;", Connection)
            da_RRZ.SelectCommand.Parameters.AddWithValue("番号", gstu選択データ.int枠氏名番号)
            da_RRZ.Fill(ds_RRZ, "TM_図面枠氏名")

            dv_RRZ.Table = ds_RRZ.Tables("TM_図面枠氏名")

            dRow = dv_RRZ.Item(0)
            ' Empty text is stored as DBNull, the reverse of how データ読込 turns nulls into "".
            dRow.Item("氏名1") = IIf(txt氏名1.Text = "", DBNull.Value, txt氏名1.Text)
            dRow.Item("二段氏名使用") = chk二段氏名使用.Checked
            dRow.Item("氏名2") = IIf(txt氏名2.Text = "", DBNull.Value, txt氏名2.Text)

            ' The builder must be attached before Update so it can generate the UPDATE statement
            ' from the SELECT.
            cb.DataAdapter = da_RRZ
            da_RRZ.Update(ds_RRZ, "TM_図面枠氏名")

        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt氏名2.KeyPress, _
                                                                                                                       txt氏名1.KeyPress, _
                                                                                                                       chk二段氏名使用.KeyPress

        ' Enter arrives as carriage return, code 13, which equals Keys.Enter.
        Dim kc As Integer = CShort(Asc(e.KeyChar))

        '[Enter]入力時
        If kc = System.Windows.Forms.Keys.Enter Then

            ' In a text box, the first Enter trims and selects all, and a second Enter moves
            ' focus. For "abc" with the caret at the end, 0 ≠ 3 selects; the next Enter has 3 = 3
            ' and calls タブ管理. An empty box has 0 = 0 and moves at once.
            If TypeOf sender Is System.Windows.Forms.TextBox Then

                ''一旦名称を確認
                Dim otxt As System.Windows.Forms.TextBox = CType(sender, TextBox)

                'テキストの更新
                テキスト更新(sender)

                '文字列選択中でなければ
                If otxt.SelectionLength <> Len(otxt.Text) Then
                    '文字列選択
                    otxt.SelectionStart = 0
                    otxt.SelectionLength = Len(otxt.Text)
                Else
                    'タブ管理
                    タブ管理(sender)
                End If
            Else
                'タブ管理
                タブ管理(sender)
            End If

            ' Marks the key handled so the control does not process the Enter character itself.
            e.Handled = True

        End If

    End Sub

    Private Sub テキスト_Enter _
           (ByVal sender As Object, ByVal e As System.EventArgs) _
           Handles _
           txt氏名2.Enter, _
           txt氏名1.Enter

        Dim otxt As System.Windows.Forms.TextBox = CType(sender, TextBox)
        ' Selects all text when the box is entered from the keyboard.
        otxt.SelectAll()

    End Sub

    Private Sub テキスト_MouseDown _
           (ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
           Handles _
           txt氏名2.MouseDown, _
           txt氏名1.MouseDown

        Dim otxt As System.Windows.Forms.TextBox = CType(sender, TextBox)

        '変更がある場合
        If mstrTarget <> otxt.Name Then
            ' Only the first click after entering a box selects all; later clicks place the caret
            ' normally.
            mstrTarget = otxt.Name
            otxt.SelectAll()

        End If

    End Sub

    Private Sub テキスト_Leave _
           (ByVal sender As Object, ByVal e As System.EventArgs) _
           Handles _
           txt氏名2.Leave, _
           txt氏名1.Leave

        Dim otxt As System.Windows.Forms.TextBox = CType(sender, TextBox)

        ' Clearing the name on leave lets the next click into this box select all again.
        If mstrTarget = otxt.Name Then
            mstrTarget = ""
        End If

    End Sub


    Private Sub テキスト_TextChanged _
           (ByVal sender As Object, ByVal e As System.EventArgs) _
           Handles txt氏名2.TextChanged, txt氏名1.TextChanged

        '編集中
        mbln編集中 = True

    End Sub

    Private Sub テキスト_Validating _
       (ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles txt氏名2.Validating, _
                txt氏名1.Validating


        'テキストの更新
        テキスト更新(sender)

    End Sub

    Private Sub テキスト更新(ByVal sender As Object)

        Dim otxt As System.Windows.Forms.TextBox = CType(sender, TextBox)

        If mbln編集中 = True Then
            ' Keeps the first six characters, so "ABCDEFGH" becomes "ABCDEF"; shorter text is
            ' unchanged.
            otxt.Text = Microsoft.VisualBasic.Left(otxt.Text, 6)
            状態変更()
            mbln編集中 = False
        End If

    End Sub

    Private Sub タブ管理(ByVal sender As Object)

        ' Focus cycles from txt氏名1 to the check box, then to txt氏名2, then back to txt氏名1; any
        ' other sender leaves focus where it is.
        If sender Is txt氏名1 Then
            chk二段氏名使用.Focus()
        ElseIf sender Is chk二段氏名使用 Then
            txt氏名2.Focus()
        ElseIf sender Is txt氏名2 Then
            txt氏名1.Focus()

        End If

    End Sub

    '状態変更
    Private Sub 変更(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                 Handles chk二段氏名使用.CheckedChanged

        ' Skipped while loading, because frmLoad calls 状態変更 itself afterward.
        If mblnイベント停止 = False Then
            状態変更()
        End If

    End Sub

End Class

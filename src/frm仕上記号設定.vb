''' <summary>
''' Edits three values held in the shared gstu仕上記号 structure: text size, text offset and symbol
''' size. On load, the form copies the structure into private fields and shows each value in its
''' text box. Pressing Enter in a box, or the box's Validating event, parses the entry, clamps it
''' and reformats it into the matching field. The back button copies the fields back into the
''' structure and closes the form, so the structure changes only there. mbln編集中 makes parsing happen
''' only after a box's text has changed.
''' </summary>
Public Class frm仕上記号設定

    Private mblnイベント停止 As Boolean = True
    Private mbln編集中 As Boolean = False
    Private mstrTarget As String

    Private msng文字サイズ As Single
    Private msng文字オフセット As Single
    Private msng記号サイズ As Single

    '------------------------------------------------------------------------------------------------
    ' 閉じるボタンクリック
    '------------------------------------------------------------------------------------------------
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Me.Cursor = Cursors.WaitCursor

        ' データ書込
        Call データ書込()

        Me.Close()
    End Sub
    '------------------------------------------------------------------------------------------------
    ' イベント処理
    '------------------------------------------------------------------------------------------------
    Private Sub frm仕上記号設定_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'CHMファイルを表示
        Dim HelpProvider As New HelpProvider
        ' F1 on the form opens this help file, found beside the executable, at topic id 202030.
        HelpProvider.HelpNamespace = Application.StartupPath & "\kurara.chm"
        HelpProvider.SetHelpNavigator(Me, HelpNavigator.TopicId)
        HelpProvider.SetHelpKeyword(Me, "202030")

        ' タイトル名セット
        lblタイトル.Text = gstu仕上記号.str名称
        ' Empty, so the first mouse click in any box selects all of its text.
        mstrTarget = ""

        ' データ読込
        Call データ読込()

        ' フラグクリア
        mbln編集中 = False

        Me.Cursor = Cursors.Default
    End Sub
    '------------------------------------------------------------------------------------------------
    ' インターフェース項目へのデータ読込
    '------------------------------------------------------------------------------------------------
    Private Sub データ読込()
        mblnイベント停止 = True

        ' 構造体の情報を格納
        msng文字サイズ = gstu仕上記号.sng文字サイズ
        msng文字オフセット = gstu仕上記号.sng文字オフセット
        msng記号サイズ = gstu仕上記号.sng記号サイズ

        ' 文字列変換
        txt文字サイズ.Text = msng文字サイズ.ToString("0.####")
        txt文字オフセット.Text = msng文字オフセット.ToString("0.####")
        txt記号サイズ.Text = msng記号サイズ.ToString("0.####")
        mblnイベント停止 = False
    End Sub
    '------------------------------------------------------------------------------------------------
    ' インターフェース項目からのデータ書込
    '------------------------------------------------------------------------------------------------
    Private Sub データ書込()
        ' データセット
        gstu仕上記号.sng文字サイズ = msng文字サイズ
        ' The fields hold the last clamped values from テキスト更新, not the raw box text.
        gstu仕上記号.sng文字オフセット = msng文字オフセット
        gstu仕上記号.sng記号サイズ = msng記号サイズ
    End Sub

    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                Handles txt文字サイズ.KeyPress, txt文字オフセット.KeyPress, txt記号サイズ.KeyPress
        ' Enter (13) first commits the box. If the text is not already fully selected, it is
        ' selected, so a second Enter moves focus to the next box. Marking the key handled stops
        ' the box from processing it.
        Select Case Asc(e.KeyChar)
            Case 13
                Dim obj As TextBox = CType(sender, TextBox)
                Call テキスト更新(sender)
                If obj.SelectionLength <> Len(obj.Text) Then
                    obj.SelectionStart = 0
                    obj.SelectionLength = Len(obj.Text)
                Else
                    Call タブ管理(sender)
                End If
                e.Handled = True
        End Select
    End Sub
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles txt文字サイズ.Enter, txt文字オフセット.Enter, txt記号サイズ.Enter

        Dim obj As TextBox = CType(sender, TextBox)
        obj.SelectAll()
    End Sub
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
                Handles txt文字サイズ.MouseDown, txt文字オフセット.MouseDown, txt記号サイズ.MouseDown

        Dim obj As TextBox = CType(sender, TextBox)
        ' mstrTarget remembers the box last clicked, so only the first click selects all and later
        ' clicks can place the caret normally.
        If mstrTarget <> obj.Name Then
            mstrTarget = obj.Name
            obj.SelectAll()
        End If
    End Sub
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles txt文字サイズ.Leave, txt文字オフセット.Leave, txt記号サイズ.Leave

        Dim obj As TextBox = CType(sender, TextBox)
        ' Clearing lets the next click after returning to this box select all again.
        If mstrTarget = obj.Name Then mstrTarget = ""
    End Sub
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles txt文字サイズ.TextChanged, txt文字オフセット.TextChanged, txt記号サイズ.TextChanged

        ' Any change, including one made by code, marks the text as needing a parse.
        mbln編集中 = True
    End Sub
    Private Sub テキスト_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                Handles txt文字サイズ.Validating, txt文字オフセット.Validating, txt記号サイズ.Validating

        Call テキスト更新(sender)
    End Sub
    '------------------------------------------------------------------------------------------------
    ' テキスト項目変更
    '------------------------------------------------------------------------------------------------
    Private Sub テキスト更新(ByVal sender As Object)
        Dim objText As TextBox
        Dim sng As Single

        objText = CType(sender, TextBox)
        ' Nothing changed since the last commit, so a Validating after Enter does not parse the
        ' same text again.
        If mbln編集中 = False Then Exit Sub

        Select Case objText.Name
            Case "txt文字オフセット"
                If IsNumeric(objText.Text) Then
                    ' The text is converted to a number for the comparison. The offset is clamped
                    ' to 0..99.999, e.g. "150" becomes 99.999 and "-2" becomes 0. Non-numeric text
                    ' leaves the field unchanged, and the reformat below puts its old value back
                    ' in the box.
                    If objText.Text > 99.999! Then
                        msng文字オフセット = 99.999
                    ElseIf CDbl(objText.Text) < 0 Then
                        msng文字オフセット = 0
                    Else
                        msng文字オフセット = CSng(objText.Text)
                    End If
                End If
                objText.Text = msng文字オフセット.ToString("0.####")
            Case Else
                ' Starting from the current field makes invalid input revert to the previous
                ' value.
                If objText.Name = "txt記号サイズ" Then : sng = msng記号サイズ : Else : sng = msng文字サイズ : End If
                If IsNumeric(objText.Text) Then
                    If objText.Text > 99.999! Then
                        sng = 99.999
                    ElseIf objText.Text < 0.0001! Then
                        sng = 0.0001
                    Else
                        sng = CSng(objText.Text)
                    End If
                End If
                objText.Text = sng.ToString("0.####")
                If objText.Name = "txt記号サイズ" Then : msng記号サイズ = sng : Else : msng文字サイズ = sng : End If
        End Select
        ' This must come after the Text assignments above, because they raise TextChanged and set
        ' the flag again.
        mbln編集中 = False
    End Sub
    ''' <summary>
    ''' Cycles focus from 文字サイズ to 文字オフセット to 記号サイズ and back to 文字サイズ; any other sender does
    ''' nothing.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object) 'テキストボックスを前提とする
        If sender Is txt文字サイズ Then
            txt文字オフセット.Focus()
        ElseIf sender Is txt文字オフセット Then
            txt記号サイズ.Focus()
        ElseIf sender Is txt記号サイズ Then
            txt文字サイズ.Focus()
        End If
    End Sub

End Class

' Lets the user edit the hatching of a roll: a pattern, angle and scale, plus a second set for the
' lower wrap. On load, the values are copied from the shared gstuロールハッチング structure into the
' controls and the msng fields. Typed text is checked, clamped and committed to the msng fields
' only when a text box is validated or Enter is pressed. The back button writes the pattern
' selections and committed values back to the structure and closes the form.
Option Explicit On

Imports System.ComponentModel

Public Class frmハッチング設定

    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Set by any TextChanged and cleared after a commit, so テキスト更新 only re-parses text that
    ''' changed. The flag is shared by all four boxes.
    ''' </summary>
    Private mbln編集中 As Boolean = False

    ''' <summary>
    ''' Name of the text box that last got a mouse click, or empty after it loses focus.
    ''' </summary>
    Private mstrTarget As String

    ''' <summary>
    ''' Committed values. They can lag behind the visible text until テキスト更新 runs.
    ''' </summary>
    Private msng角度 As Single
    Private msng尺度 As Single
    Private msng下巻角度 As Single
    Private msng下巻尺度 As Single

    ''' <summary>
    ''' Only values already committed to the msng fields reach the structure. Uncommitted text in a
    ''' box is not read here.
    ''' </summary>
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Me.Cursor = Cursors.WaitCursor

        データ書込()

        Me.Close()

    End Sub

    Private Sub frmハッチング設定_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim HelpProvider As New HelpProvider

        ' Attaches the compiled help file in the startup folder so F1 opens the topic with this
        ' ID.
        HelpProvider.HelpNamespace = Application.StartupPath & "\kurara.chm"
        HelpProvider.SetHelpNavigator(Me, HelpNavigator.TopicId)
        HelpProvider.SetHelpKeyword(Me, "202050")

        '****************************
        '*  コントロール初期設定
        '****************************

        lblタイトル.Text = gstuロールハッチング.str名称

        Dim pI As Byte

        ' Adds 19 names (indexes 0–18) to each list, so a list index equals the pattern byte
        ' stored in the structure.
        For pI = 0 To 18
            cboパターン.Items.Add(gstrハッチング名(pI))
            cbo下巻パターン.Items.Add(gstrハッチング名(pI))
        Next

        ' The lower-wrap controls are only switched on here, and only when the roll has a lower
        ' wrap.
        If gstuロールハッチング.bln下巻有り Then
            lbl項目タイトル.Text = "ゴム上巻"
            lbl項目タイトル2.Enabled = True
            lbl下巻パターン.Enabled = True
            cbo下巻パターン.Enabled = True
            lbl下巻角度.Enabled = True
            txt下巻角度.Enabled = True
            lbl下巻尺度.Enabled = True
            txt下巻尺度.Enabled = True
        End If

        mstrTarget = ""

        データ読込()

        ' Cleared because the text assignments in データ読込 fire TextChanged and set the flag.
        mbln編集中 = False
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub データ読込()
        mblnイベント停止 = True

        msng角度 = gstuロールハッチング.sng角度
        msng尺度 = gstuロールハッチング.sng尺度
        msng下巻角度 = gstuロールハッチング.sng下巻角度
        msng下巻尺度 = gstuロールハッチング.sng下巻尺度

        ' The stored pattern byte must be 0–18. A larger value is outside the list range, and
        ' setting SelectedIndex to it throws.
        cboパターン.SelectedIndex = CInt(gstuロールハッチング.bytパターン)
        txt角度.Text = msng角度.ToString("0.####")
        txt尺度.Text = msng尺度.ToString("0.####")

        cbo下巻パターン.SelectedIndex = CInt(gstuロールハッチング.byt下巻パターン)
        txt下巻角度.Text = msng下巻角度.ToString("0.####")
        txt下巻尺度.Text = msng下巻尺度.ToString("0.####")

        mblnイベント停止 = False
    End Sub

    ''' <summary>
    ''' CByte needs a selection of 0–18 in each list. With no selection the index is -1, and the
    ''' conversion fails.
    ''' </summary>
    Private Sub データ書込()

        gstuロールハッチング.bytパターン = CByte(cboパターン.SelectedIndex)
        gstuロールハッチング.sng角度 = msng角度
        gstuロールハッチング.sng尺度 = msng尺度

        gstuロールハッチング.byt下巻パターン = CByte(cbo下巻パターン.SelectedIndex)
        gstuロールハッチング.sng下巻角度 = msng下巻角度
        gstuロールハッチング.sng下巻尺度 = msng下巻尺度

    End Sub

    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboパターン.KeyPress _
        , txt角度.KeyPress, txt尺度.KeyPress _
        , txt下巻角度.KeyPress, txt下巻尺度.KeyPress _
        , cbo下巻パターン.KeyPress

        'キーコード定義
        Const Key_Enter As Short = 13

        Dim intKeyCode As Short
        Dim txt As TextBox

        intKeyCode = Asc(e.KeyChar)

        '入力された文字がEnterキーの場合、
        If intKeyCode = Key_Enter Then
            If TypeOf sender Is TextBox Then
                txt = CType(sender, TextBox)
                'フォーカスが移る前にここでテキストの更新メソッドを呼ぶ
                Call テキスト更新(sender)

                ' On the first Enter the text is committed and fully selected. A second Enter,
                ' with everything still selected, moves focus on.
                If txt.SelectionLength <> Len(txt.Text) Then
                    '文字列が選択されていない場合には文字列を全選択する
                    txt.SelectionStart = 0
                    txt.SelectionLength = Len(txt.Text)
                Else
                    タブ管理(sender)
                End If
            Else
                タブ管理(sender)
            End If

            ' Marks the Enter key as handled so it is not processed further as a typed character.
            e.Handled = True

        End If

    End Sub

    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt角度.Enter _
        , txt尺度.Enter, txt下巻角度.Enter, txt下巻尺度.Enter
        Dim txt As TextBox

        txt = CType(sender, TextBox)
        txt.SelectAll()

    End Sub

    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt角度.MouseDown _
        , txt尺度.MouseDown, txt下巻角度.MouseDown, txt下巻尺度.MouseDown

        Dim txt As TextBox

        txt = CType(sender, TextBox)
        ' Selects everything only on the first click into a box. Later clicks in the same box
        ' place the caret normally.
        If mstrTarget <> txt.Name Then
            mstrTarget = txt.Name
            txt.SelectAll()
        End If

    End Sub

    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt角度.Leave _
        , txt尺度.Leave, txt下巻角度.Leave, txt下巻尺度.Leave

        Dim txt As TextBox

        txt = CType(sender, TextBox)
        ' Clearing the name lets the next click back into this box select all again.
        If mstrTarget = txt.Name Then
            mstrTarget = ""
        End If

    End Sub

    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt角度.TextChanged, txt尺度.TextChanged _
        , txt下巻角度.TextChanged, txt下巻尺度.TextChanged

        mbln編集中 = True

    End Sub

    ''' <summary>
    ''' Commits the text when focus leaves the box, so values are clamped before another control
    ''' gets focus.
    ''' </summary>
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt角度.Validating _
        , txt尺度.Validating, txt下巻角度.Validating, txt下巻尺度.Validating

        Call テキスト更新(sender)

    End Sub

    ''' <summary>
    ''' Parses the box text and clamps it: angles to 0–360 and scales to 0.001–99.999. Non-numeric
    ''' text falls back to the last committed value. Examples: an angle of "400" becomes 360; a
    ''' scale of "0" becomes 0.001; "abc" with a committed value of 45 shows "45" again.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        Dim txt As TextBox
        Dim sng As Single

        txt = CType(sender, TextBox)
        If mbln編集中 Then
            Select Case txt.Name
                Case "txt角度", "txt下巻角度"
                    Select Case txt.Name
                        Case "txt角度"
                            sng = msng角度
                        Case Else
                            sng = msng下巻角度

                    End Select
                    If IsNumeric(txt.Text) Then
                        ' The text is converted to a number for these comparisons, which is safe
                        ' only because IsNumeric passed.
                        If txt.Text > 360 Then
                            sng = 360
                        ElseIf txt.Text < 0 Then
                            sng = 0
                        Else
                            sng = CSng(txt.Text)
                        End If
                    End If
                    ' Rewrites the box with at most four decimals. For example, 12.345678 is shown
                    ' as "12.3457", while the unrounded Single is stored.
                    txt.Text = sng.ToString("0.####")
                    Select Case txt.Name
                        Case "txt角度"
                            msng角度 = sng
                        Case Else
                            msng下巻角度 = sng
                    End Select
                Case Else
                    Select Case txt.Name
                        Case "txt尺度"
                            sng = msng尺度
                        Case Else
                            sng = msng下巻尺度
                    End Select

                    If IsNumeric(txt.Text) Then
                        If txt.Text > 99.999! Then
                            sng = 99.999
                        ElseIf txt.Text < 0.001! Then
                            sng = 0.001
                        Else
                            sng = CSng(txt.Text)
                        End If
                    End If
                    txt.Text = sng.ToString("0.####")
                    Select Case txt.Name
                        Case "txt尺度"
                            msng尺度 = sng
                        Case Else
                            msng下巻尺度 = sng
                    End Select
            End Select

            ' Must come after the text rewrites above. Those rewrites fire TextChanged and set the
            ' flag again.
            mbln編集中 = False

        End If

    End Sub

    '#-------------------------------------------------------------------------------
    '
    '   機能: Enterキーを押した時のフォーカス位置を制御するメソッド
    '
    '   引数: sender      [   I]   : イベントを発生させたコントロール
    '
    Private Sub タブ管理(ByVal sender As Object)

        ' Enter moves focus in the order pattern, angle, scale, lower pattern, lower angle, lower
        ' scale, and then back to the first pattern list.
        If sender Is cboパターン Then
            txt角度.Focus()
        ElseIf sender Is txt角度 Then
            txt尺度.Focus()
        ElseIf sender Is txt尺度 Then
            ' Without a lower wrap, the lower pattern list is disabled and cannot take focus, so
            ' the cycle wraps back to the first pattern list.
            If cbo下巻パターン.CanFocus Then
                cbo下巻パターン.Focus()
            Else
                cboパターン.Focus()
            End If
        ElseIf sender Is cbo下巻パターン Then
            txt下巻角度.Focus()
        ElseIf sender Is txt下巻角度 Then
            txt下巻尺度.Focus()
        ElseIf sender Is txt下巻尺度 Then
            cboパターン.Focus()
        End If

    End Sub

End Class

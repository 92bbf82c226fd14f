' Edits the per-field values of the form through its text boxes and buttons, and controls how
' keyboard focus and text selection behave. Pressing Enter in a text box first selects all of its
' text. A second Enter moves focus along the fixed chain in タブ管理. The Enter, MouseDown and Leave
' handlers share mstrTarget, so a box selects all on the first click after focus arrives but not
' on later clicks. Each button copies one member structure into a global, shows a modal dialog,
' then copies the global back and refreshes the matching text box. The global must be loaded
' before ShowDialog and read only after it returns.
Partial Public Class frmフランジ寸法
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Acts only on Enter (character code 13); every other key passes through untouched. If the
    ''' text is not fully selected, Enter selects all of it; if it already is, Enter moves focus.
    ''' For empty text, SelectionLength 0 equals Len("") 0, so focus moves at once. For "12.50" with
    ''' 2 characters selected, 2 &lt;&gt; 5, so the first Enter selects all and the next Enter moves
    ''' on.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
      Handles txt仕上_内径.KeyPress, txt仕上_外径.KeyPress, txt寸法_鍔径.KeyPress, txt寸法_全長.KeyPress, _
      txt寸法_内径.KeyPress, txt寸法_外径.KeyPress, txt寸法_二段目内径.KeyPress, txt寸法_一段目長さ.KeyPress, _
      txt寸法_ハメ込み長さ.KeyPress, txt寸法_鍔長さ.KeyPress, txt寸法_中繰り長さ.KeyPress, txt寸法_中繰り径.KeyPress, _
      txt寸法_二段目長さ.KeyPress, txt仕上_右側面.KeyPress, txt仕上_左側面.KeyPress, txt仕上_中繰り径.KeyPress, _
      txt仕上_二段目内径.KeyPress, txt仕上_鍔径.KeyPress


        Const Enter_Key As Int16 = 13

        Dim bytKey As Int16 = Asc(e.KeyChar)

        Select Case bytKey
            Case Enter_Key
                ' Senders that are not TextBox have no selection to check, so Enter moves focus at
                ' once.
                If TypeOf sender Is TextBox Then
                    With CType(sender, TextBox)
                        If .SelectionLength <> Len(.Text) Then
                            .SelectionStart = 0
                            .SelectionLength = Len(.Text)    '←テキストを全選択にする。(全てを選択にする場合は、.SelectionLength = Len(.Text) )
                        Else
                            タブ管理(sender)
                        End If
                    End With
                Else
                    タブ管理(sender)
                End If

                ' Set only inside the Enter case, so the TextBox never processes the Enter
                ' character itself; other keys keep their normal handling.
                e.Handled = True

        End Select
    End Sub

    ''' <summary>
    ''' Runs when focus arrives by Tab or by the Focus calls in タブ管理, so a box reached by keyboard
    ''' always starts fully selected.
    ''' </summary>
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles txt仕上_内径.Enter, txt仕上_外径.Enter, txt寸法_鍔径.Enter, txt寸法_全長.Enter, _
      txt寸法_内径.Enter, txt寸法_外径.Enter, txt寸法_二段目内径.Enter, txt寸法_一段目長さ.Enter, _
      txt寸法_ハメ込み長さ.Enter, txt寸法_鍔長さ.Enter, txt寸法_中繰り長さ.Enter, txt寸法_中繰り径.Enter, _
      txt寸法_二段目長さ.Enter, txt仕上_右側面.Enter, txt仕上_左側面.Enter, txt仕上_中繰り径.Enter, _
      txt仕上_二段目内径.Enter, txt仕上_鍔径.Enter

        With CType(sender, TextBox)
            .SelectAll()
        End With
    End Sub

    ''' <summary>
    ''' A mouse click can reset the selection made on Enter. Select all again only on the first
    ''' MouseDown after this box became the target. Later clicks in the same box leave the caret
    ''' where the user put it.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
     Handles txt仕上_内径.MouseDown, txt仕上_外径.MouseDown, txt寸法_鍔径.MouseDown, txt寸法_全長.MouseDown, _
     txt寸法_内径.MouseDown, txt寸法_外径.MouseDown, txt寸法_二段目内径.MouseDown, txt寸法_一段目長さ.MouseDown, _
     txt寸法_ハメ込み長さ.MouseDown, txt寸法_鍔長さ.MouseDown, txt寸法_中繰り長さ.MouseDown, txt寸法_中繰り径.MouseDown, _
     txt寸法_二段目長さ.MouseDown, txt仕上_右側面.MouseDown, txt仕上_左側面.MouseDown, txt仕上_中繰り径.MouseDown, _
     txt仕上_二段目内径.MouseDown, txt仕上_鍔径.MouseDown

        With CType(sender, TextBox)
            ' Boxes are compared by Name. A box whose name already matches is not reselected.
            If mstrTarget <> .Name Then
                mstrTarget = .Name
                .SelectAll()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Clears the target only if it still names this box. The next time the user clicks back into
    ''' this box, it selects all again.
    ''' </summary>
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles txt仕上_内径.Leave, txt仕上_外径.Leave, txt寸法_鍔径.Leave, txt寸法_全長.Leave, _
     txt寸法_内径.Leave, txt寸法_外径.Leave, txt寸法_二段目内径.Leave, txt寸法_一段目長さ.Leave, _
     txt寸法_ハメ込み長さ.Leave, txt寸法_鍔長さ.Leave, txt寸法_中繰り長さ.Leave, txt寸法_中繰り径.Leave, _
     txt寸法_二段目長さ.Leave, txt仕上_右側面.Leave, txt仕上_左側面.Leave, txt仕上_中繰り径.Leave, _
     txt仕上_二段目内径.Leave, txt仕上_鍔径.Leave

        With CType(sender, TextBox)
            If mstrTarget = .Name Then
                mstrTarget = ""
            End If
        End With
    End Sub

    ''' <summary>
    ''' Fixed Enter-driven focus chain: the txt寸法 boxes, then the txt仕上 boxes, then back to
    ''' txt寸法_外径. Optional boxes are skipped when CanFocus is False. For example, from txt寸法_全長 with
    ''' 鍔径 unfocusable but 一段目長さ focusable, focus goes to 一段目長さ. A sender not listed here leaves
    ''' focus unchanged.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)

        If sender Is txt寸法_外径 Then

            txt寸法_内径.Focus()

        ElseIf sender Is txt寸法_内径 Then
            txt寸法_全長.Focus()

        ElseIf sender Is txt寸法_全長 Then
            ' Checked in order, so the first focusable box wins. If neither optional box is
            ' focusable, the chain jumps to the finish section.
            If txt寸法_鍔径.CanFocus Then
                txt寸法_鍔径.Focus()
            ElseIf txt寸法_一段目長さ.CanFocus Then
                txt寸法_一段目長さ.Focus()
            Else
                Call txt仕上_外径.Focus()
            End If
        ElseIf sender Is txt寸法_鍔径 Then
            txt寸法_鍔長さ.Focus()

        ElseIf sender Is txt寸法_鍔長さ Then
            txt寸法_ハメ込み長さ.Focus()

        ElseIf sender Is txt寸法_ハメ込み長さ Then
            If txt寸法_一段目長さ.CanFocus Then
                txt寸法_一段目長さ.Focus()
            Else
                txt仕上_外径.Focus()
            End If

        ElseIf sender Is txt寸法_一段目長さ Then
            If txt寸法_二段目内径.CanFocus Then
                txt寸法_二段目内径.Focus()
            Else
                txt寸法_中繰り径.Focus()
            End If

        ElseIf sender Is txt寸法_二段目内径 Then
            txt寸法_二段目長さ.Focus()

        ElseIf sender Is txt寸法_二段目長さ Then
            If txt寸法_中繰り径.CanFocus Then
                txt寸法_中繰り径.Focus()
            Else
                txt仕上_外径.Focus()
            End If

        ElseIf sender Is txt寸法_中繰り径 Then
            txt寸法_中繰り長さ.Focus()

        ElseIf sender Is txt寸法_中繰り長さ Then
            txt仕上_外径.Focus()
        ElseIf sender Is txt仕上_外径 Then

            txt仕上_内径.Focus()

        ElseIf sender Is txt仕上_内径 Then
            txt仕上_左側面.Focus()

        ElseIf sender Is txt仕上_左側面 Then
            txt仕上_右側面.Focus()

        ElseIf sender Is txt仕上_右側面 Then

            ' After the right side, the optional boxes are tried in the order 鍔径, 二段目内径, 中繰り径. If
            ' none can take focus, the chain wraps to the start at txt寸法_外径.
            If txt仕上_鍔径.CanFocus Then
                txt仕上_鍔径.Focus()
            ElseIf txt仕上_二段目内径.CanFocus Then
                txt仕上_二段目内径.Focus()
            ElseIf txt仕上_中繰り径.CanFocus Then
                txt仕上_中繰り径.Focus()
            Else
                Call txt寸法_外径.Focus()
            End If
        ElseIf sender Is txt仕上_鍔径 Then
            If txt仕上_二段目内径.CanFocus Then
                txt仕上_二段目内径.Focus()
            ElseIf txt仕上_中繰り径.CanFocus Then
                txt仕上_中繰り径.Focus()
            Else
                Call txt寸法_外径.Focus()
            End If

        ElseIf sender Is txt仕上_二段目内径 Then
            If txt仕上_中繰り径.CanFocus Then
                txt仕上_中繰り径.Focus()
            Else
                Call txt寸法_外径.Focus()
            End If

        ElseIf sender Is txt仕上_中繰り径 Then
            Call txt寸法_外径.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Handles 11 buttons. Ten are named in the first Select, and Case Else covers only
    ''' btn寸法_中繰り長さ. Renaming any button in the designer would silently route it to that Else
    ''' branch.
    ''' </summary>
    Private Sub cmd寸法_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles btn寸法_外径.Click, btn寸法_内径.Click, btn寸法_全長.Click, btn寸法_ハメ込み長さ.Click, btn寸法_中繰り長さ.Click, _
      btn寸法_二段目長さ.Click, btn寸法_一段目長さ.Click, btn寸法_鍔長さ.Click, _
      btn寸法_二段目内径.Click, _
      btn寸法_鍔径.Click, btn寸法_中繰り径.Click

        ' Dispatch goes by button Name, not by reference. The two Select blocks below must list
        ' the same names in matching cases so each value returns to the field it came from.
        With CType(sender, Button)
            Select Case .Name
                Case "btn寸法_外径"
                    gstu寸法渡し = mstu外径寸法
                Case "btn寸法_内径"
                    gstu寸法渡し = mstu内径寸法
                Case "btn寸法_全長"
                    gstu寸法渡し = mstu全長寸法
                Case "btn寸法_鍔径"
                    gstu寸法渡し = mstu鍔径寸法
                Case "btn寸法_鍔長さ"
                    gstu寸法渡し = mstu鍔長さ寸法
                Case "btn寸法_ハメ込み長さ"
                    gstu寸法渡し = mstuハメ込み長さ寸法
                Case "btn寸法_一段目長さ"
                    gstu寸法渡し = mstu一段目長さ寸法
                Case "btn寸法_二段目内径"
                    gstu寸法渡し = mstu二段目内径寸法
                Case "btn寸法_二段目長さ"
                    gstu寸法渡し = mstu二段目長さ寸法
                Case "btn寸法_中繰り径"
                    gstu寸法渡し = mstu中繰り径寸法
                Case Else
                    gstu寸法渡し = mstu中繰り長さ寸法
            End Select

            ' ShowDialog blocks until the dialog closes. A form shown this way is not disposed on
            ' close, so Dispose releases it here.
            Dim frm寸法ミニ As New frm寸法ミニ
            frm寸法ミニ.ShowDialog()
            frm寸法ミニ.Dispose()

            ' Copies the global back whatever the dialog's result was, since the ShowDialog return
            ' value is ignored. The text box is then rebuilt from the structure through 寸法文.
            Select Case .Name
                Case "btn寸法_外径"
                    mstu外径寸法 = gstu寸法渡し
                    txt寸法_外径.Text = 寸法文(gstu寸法渡し)
                Case "btn寸法_内径"
                    mstu内径寸法 = gstu寸法渡し
                    txt寸法_内径.Text = 寸法文(gstu寸法渡し)
                Case "btn寸法_全長"
                    mstu全長寸法 = gstu寸法渡し
                    txt寸法_全長.Text = 寸法文(gstu寸法渡し)
                Case "btn寸法_鍔径"
                    mstu鍔径寸法 = gstu寸法渡し
                    txt寸法_鍔径.Text = 寸法文(gstu寸法渡し)
                Case "btn寸法_鍔長さ"
                    mstu鍔長さ寸法 = gstu寸法渡し
                    txt寸法_鍔長さ.Text = 寸法文(gstu寸法渡し)
                Case "btn寸法_ハメ込み長さ"
                    mstuハメ込み長さ寸法 = gstu寸法渡し
                    txt寸法_ハメ込み長さ.Text = 寸法文(gstu寸法渡し)
                Case "btn寸法_一段目長さ"
                    mstu一段目長さ寸法 = gstu寸法渡し
                    txt寸法_一段目長さ.Text = 寸法文(gstu寸法渡し)
                Case "btn寸法_二段目内径"
                    mstu二段目内径寸法 = gstu寸法渡し
                    txt寸法_二段目内径.Text = 寸法文(gstu寸法渡し)
                Case "btn寸法_二段目長さ"

                    mstu二段目長さ寸法 = gstu寸法渡し
                    txt寸法_二段目長さ.Text = 寸法文(gstu寸法渡し)
                Case "btn寸法_中繰り径"
                    mstu中繰り径寸法 = gstu寸法渡し
                    txt寸法_中繰り径.Text = 寸法文(gstu寸法渡し)
                Case Else
                    mstu中繰り長さ寸法 = gstu寸法渡し
                    txt寸法_中繰り長さ.Text = 寸法文(gstu寸法渡し)
            End Select

        End With

    End Sub

    ''' <summary>
    ''' Same load, show and copy-back pattern for the seven finish buttons. Case Else covers only
    ''' btn仕上_中繰り径, and the two Selects must stay in step.
    ''' </summary>
    Private Sub cmd仕上_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles btn仕上_外径.Click, btn仕上_内径.Click, btn仕上_右側面.Click, btn仕上_左側面.Click, _
      btn仕上_二段目内径.Click, btn仕上_鍔径.Click, btn仕上_中繰り径.Click
        With CType(sender, Button)
            Select Case .Name
                Case "btn仕上_外径" : gstu仕上渡し = mstu外径仕上
                Case "btn仕上_内径" : gstu仕上渡し = mstu内径仕上
                Case "btn仕上_左側面" : gstu仕上渡し = mstu左側面仕上
                Case "btn仕上_右側面" : gstu仕上渡し = mstu右側面仕上
                Case "btn仕上_鍔径" : gstu仕上渡し = mstu鍔径仕上
                Case "btn仕上_二段目内径" : gstu仕上渡し = mstu二段目内径仕上
                Case Else : gstu仕上渡し = mstu中繰り径仕上
            End Select
            ' The option value picks the dialog: 2 shows frm仕上記号JIS70ミニ, 1 shows frm仕上記号JIS94ミニ,
            ' and any other value, including 0, shows frm仕上記号JIS01ミニ.
            Select Case gstuオプション.byt図面内仕上記号
                Case 2
                    Dim frm仕上記号JIS70ミニ As New frm仕上記号JIS70ミニ
                    frm仕上記号JIS70ミニ.ShowDialog()
                    frm仕上記号JIS70ミニ.Dispose()
                Case 1
                    Dim frm仕上記号JIS94ミニ As New frm仕上記号JIS94ミニ
                    frm仕上記号JIS94ミニ.ShowDialog()
                    frm仕上記号JIS94ミニ.Dispose()
                Case Else
                    Dim frm仕上記号JIS01ミニ As New frm仕上記号JIS01ミニ
                    frm仕上記号JIS01ミニ.ShowDialog()
                    frm仕上記号JIS01ミニ.Dispose()
            End Select


            ' The text box text comes from 仕上文 applied to the structure after the dialog.
            Select Case .Name
                Case "btn仕上_外径"
                    mstu外径仕上 = gstu仕上渡し
                    txt仕上_外径.Text = 仕上文(gstu仕上渡し)
                Case "btn仕上_内径"
                    mstu内径仕上 = gstu仕上渡し
                    txt仕上_内径.Text = 仕上文(gstu仕上渡し)
                Case "btn仕上_左側面"
                    mstu左側面仕上 = gstu仕上渡し
                    txt仕上_左側面.Text = 仕上文(gstu仕上渡し)
                Case "btn仕上_右側面"
                    mstu右側面仕上 = gstu仕上渡し
                    txt仕上_右側面.Text = 仕上文(gstu仕上渡し)
                Case "btn仕上_鍔径"
                    mstu鍔径仕上 = gstu仕上渡し
                    txt仕上_鍔径.Text = 仕上文(gstu仕上渡し)
                Case "btn仕上_二段目内径"
                    mstu二段目内径仕上 = gstu仕上渡し
                    txt仕上_二段目内径.Text = 仕上文(gstu仕上渡し)
                Case Else
                    mstu中繰り径仕上 = gstu仕上渡し
                    txt仕上_中繰り径.Text = 仕上文(gstu仕上渡し)
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Same round trip through gstu寸法 for a single setting. The global is loaded just before the
    ''' dialog, so leftover content from other handlers is overwritten.
    ''' </summary>
    Private Sub btn寸法_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles btn寸法.Click
        gstu寸法 = mstu寸法
        Dim frm寸法設定 As New frm寸法設定
        frm寸法設定.ShowDialog()
        frm寸法設定.Dispose()
        mstu寸法 = gstu寸法
    End Sub


    ''' <summary>
    ''' Shares the global gstu寸法 with btn寸法 and btn面取り寸法. Each handler must reload it from its own
    ''' member before showing its dialog.
    ''' </summary>
    Private Sub btn引出線_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn引出線.Click
        gstu寸法 = mstu引出線
        Dim frm引出線設定 As New frm引出線設定
        frm引出線設定.ShowDialog()
        frm引出線設定.Dispose()
        mstu引出線 = gstu寸法
    End Sub

    ''' <summary>
    ''' Same round trip through gstu寸法, using mstu面取り寸法.
    ''' </summary>
    Private Sub btn面取り寸法_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn面取り寸法.Click
        gstu寸法 = mstu面取り寸法
        Dim frm面取り設定 As New frm面取り寸法設定
        frm面取り設定.ShowDialog()
        frm面取り設定.Dispose()
        mstu面取り寸法 = gstu寸法
    End Sub

    ''' <summary>
    ''' Uses its own global, gstu仕上記号, for the round trip with mstu仕上記号.
    ''' </summary>
    Private Sub btn仕上記号_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn仕上記号.Click
        gstu仕上記号 = mstu仕上記号
        Dim frm仕上記号設定 As New frm仕上記号設定
        frm仕上記号設定.ShowDialog()
        frm仕上記号設定.Dispose()
        mstu仕上記号 = gstu仕上記号
    End Sub


End Class

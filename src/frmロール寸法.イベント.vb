' Wires up the shared event handlers for this roll-size form's numeric text boxes and its setting
' buttons. Each text box selects its whole text when entered or first clicked. Enter selects all,
' and a second Enter moves focus along a fixed order in タブ管理 that skips boxes which cannot take
' focus. Each button follows one round trip: copy a form-level structure into a shared global,
' show a modal dialog, then copy the global back and refresh the matching text box. The copy-in
' must come before ShowDialog and the copy-back right after it, because every dialog of a kind
' uses the same global.
Partial Public Class frmロール寸法
    Inherits System.Windows.Forms.Form

    '呼び出し元を判断

    '----------------Controlのイベント

    Private Sub コントロール_KeyPress(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
       txt仕上_右開先径.KeyPress, txt仕上_左開先径.KeyPress, txt仕上_ゴム巻径.KeyPress, txt寸法_右開先長さ.KeyPress, _
       txt寸法_右開先径.KeyPress, txt寸法_左開先長さ.KeyPress, txt寸法_左開先径.KeyPress, txt寸法_ゴム巻長さ.KeyPress, _
       txt仕上_内径.KeyPress, txt仕上_外径.KeyPress, txt寸法_ゴム巻径.KeyPress, txt寸法_長さ.KeyPress, _
       txt寸法_内径.KeyPress, txt寸法_外径.KeyPress, txt仕上_左二段目開先径.KeyPress, txt仕上_右二段目開先径.KeyPress, _
       txt寸法_左二段目開先長さ.KeyPress, txt寸法_左二段目開先径.KeyPress, txt寸法_右二段目開先長さ.KeyPress, txt寸法_右二段目開先径.KeyPress, _
       txt寸法_ゴム下巻径.KeyPress, txt仕上_ゴム下巻径.KeyPress
        ' Only code 13 (carriage return, the Enter key) is handled here, and every other key falls
        ' through to normal text-box input.
        Select Case Asc(e.KeyChar)
            Case 13 'Enterキー
                Dim txtA As TextBox = sender
                ' Enter works in two steps: if the text is not fully selected it selects it, and
                ' only when it already is does focus move on. For "120" with the caret at the end,
                ' SelectionLength 0 is not 3, so the text is selected, and the next Enter (3 = 3)
                ' calls タブ管理. An empty box has 0 = 0, so Enter moves on at once.
                If txtA.SelectionLength <> Len(txtA.Text) Then
                    txtA.SelectionStart = 0
                    txtA.SelectionLength = Len(txtA.Text)
                Else
                    Call タブ管理(sender)
                End If
                ' Marks only the Enter key as consumed so the box does no further processing of
                ' it.
                e.Handled = True
        End Select
    End Sub

    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
      txt仕上_右開先径.Enter, txt仕上_左開先径.Enter, txt仕上_ゴム巻径.Enter, txt寸法_右開先長さ.Enter, _
      txt寸法_右開先径.Enter, txt寸法_左開先長さ.Enter, txt寸法_左開先径.Enter, txt寸法_ゴム巻長さ.Enter, _
      txt仕上_内径.Enter, txt仕上_外径.Enter, txt寸法_ゴム巻径.Enter, txt寸法_長さ.Enter, _
      txt寸法_内径.Enter, txt寸法_外径.Enter, txt仕上_左二段目開先径.Enter, txt仕上_右二段目開先径.Enter, _
      txt寸法_左二段目開先長さ.Enter, txt寸法_左二段目開先径.Enter, txt寸法_右二段目開先長さ.Enter, txt寸法_右二段目開先径.Enter, _
      txt寸法_ゴム下巻径.Enter, txt仕上_ゴム下巻径.Enter
        ' Selecting all on focus lets a typed value replace the old one instead of appending to
        ' it.
        Dim txtA As TextBox = sender
        txtA.SelectAll()
    End Sub

    Private Sub テキスト_MouseDown(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
       txt仕上_右開先径.MouseDown, txt仕上_左開先径.MouseDown, txt仕上_ゴム巻径.MouseDown, txt寸法_右開先長さ.MouseDown, _
       txt寸法_右開先径.MouseDown, txt寸法_左開先長さ.MouseDown, txt寸法_左開先径.MouseDown, txt寸法_ゴム巻長さ.MouseDown, _
       txt仕上_内径.MouseDown, txt仕上_外径.MouseDown, txt寸法_ゴム巻径.MouseDown, txt寸法_長さ.MouseDown, _
       txt寸法_内径.MouseDown, txt寸法_外径.MouseDown, txt仕上_左二段目開先径.MouseDown, txt仕上_右二段目開先径.MouseDown, _
       txt寸法_左二段目開先長さ.MouseDown, txt寸法_左二段目開先径.MouseDown, txt寸法_右二段目開先長さ.MouseDown, txt寸法_右二段目開先径.MouseDown, _
       txt寸法_ゴム下巻径.MouseDown, txt仕上_ゴム下巻径.MouseDown
        ' mstrTarget holds the name of the box whose text a click has already selected. Only the
        ' first click into a box selects all, and later clicks in the same box leave the caret
        ' where the mouse put it.
        Dim txtA As TextBox = sender

        If mstrTarget <> txtA.Name Then
            mstrTarget = txtA.Name
            txtA.SelectAll()
        End If
    End Sub

    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
      txt仕上_右開先径.Leave, txt仕上_左開先径.Leave, txt仕上_ゴム巻径.Leave, txt寸法_右開先長さ.Leave, _
      txt寸法_右開先径.Leave, txt寸法_左開先長さ.Leave, txt寸法_左開先径.Leave, txt寸法_ゴム巻長さ.Leave, _
      txt仕上_内径.Leave, txt仕上_外径.Leave, txt寸法_ゴム巻径.Leave, txt寸法_長さ.Leave, _
      txt寸法_内径.Leave, txt寸法_外径.Leave, txt仕上_左二段目開先径.Leave, txt仕上_右二段目開先径.Leave, _
      txt寸法_左二段目開先長さ.Leave, txt寸法_左二段目開先径.Leave, txt寸法_右二段目開先長さ.Leave, txt寸法_右二段目開先径.Leave, _
      txt寸法_ゴム下巻径.Leave, txt仕上_ゴム下巻径.Leave
        Dim txtA As TextBox = sender
        ' Clears the marker only when the box being left is the recorded one, so the next click
        ' into it selects all again.
        If mstrTarget = txtA.Name Then
            mstrTarget = ""
        End If
    End Sub

    ''' <summary>
    ''' Moves focus to the next box in a fixed loop. The dimension column runs outer rubber
    ''' diameter, lower rubber diameter, rubber length, outer, inner, length, then left and right
    ''' grooves with their second steps. The finish column follows and wraps back to the dimension
    ''' column. CanFocus is false for hidden or disabled boxes, so optional boxes are skipped by
    ''' falling through to the next candidate. Some targets are focused without that check, and a
    ''' sender not listed here changes nothing.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)

        If sender Is txt寸法_ゴム巻径 Then
            If txt寸法_ゴム下巻径.CanFocus Then
                txt寸法_ゴム下巻径.Focus()
            Else
                txt寸法_ゴム巻長さ.Focus()
            End If
            Exit Sub
        End If
        If sender Is txt寸法_ゴム下巻径 Then
            txt寸法_ゴム巻長さ.Focus()
            Exit Sub
        End If
        If sender Is txt寸法_ゴム巻長さ Then
            txt寸法_外径.Focus()
            Exit Sub
        End If
        If sender Is txt寸法_外径 Then
            If txt寸法_内径.CanFocus Then
                txt寸法_内径.Focus()
            Else
                txt寸法_長さ.Focus()
            End If
            Exit Sub
        End If
        If sender Is txt寸法_内径 Then
            txt寸法_長さ.Focus()
            Exit Sub
        End If
        ' From the overall length, focus goes to the left groove if it can take focus, else the
        ' right groove, else straight into the finish column.
        If sender Is txt寸法_長さ Then
            If txt寸法_左開先径.CanFocus Then
                txt寸法_左開先径.Focus()
            ElseIf txt寸法_右開先径.CanFocus Then
                txt寸法_右開先径.Focus()
            Else
                If txt仕上_ゴム巻径.CanFocus Then
                    txt仕上_ゴム巻径.Focus()
                Else
                    txt仕上_外径.Focus()
                End If
            End If
            Exit Sub
        End If
        If sender Is txt寸法_左開先径 Then
            txt寸法_左開先長さ.Focus()
            Exit Sub
        End If
        ' The second-step left groove is reached only from the first-step left groove length. When
        ' it is unavailable, the chain tries the right groove, then the finish boxes.
        If sender Is txt寸法_左開先長さ Then
            If txt寸法_左二段目開先径.CanFocus Then
                txt寸法_左二段目開先径.Focus()
            Else
                If txt寸法_右開先径.CanFocus Then
                    txt寸法_右開先径.Focus()
                Else
                    If txt仕上_ゴム巻径.CanFocus Then
                        txt仕上_ゴム巻径.Focus()
                    Else
                        txt仕上_外径.Focus()
                    End If
                End If
            End If
            Exit Sub
        End If
        If sender Is txt寸法_左二段目開先径 Then
            txt寸法_左二段目開先長さ.Focus()
            Exit Sub
        End If
        If sender Is txt寸法_左二段目開先長さ Then
            If txt寸法_右開先径.CanFocus Then
                txt寸法_右開先径.Focus()
            Else
                If txt仕上_ゴム巻径.CanFocus Then
                    txt仕上_ゴム巻径.Focus()
                Else
                    txt仕上_外径.Focus()
                End If
            End If
            Exit Sub
        End If
        If sender Is txt寸法_右開先径 Then
            txt寸法_右開先長さ.Focus()
            Exit Sub
        End If
        ' The right groove mirrors the left: an optional second step, then the finish column.
        If sender Is txt寸法_右開先長さ Then
            If txt寸法_右二段目開先径.CanFocus Then
                txt寸法_右二段目開先径.Focus()
            Else
                If txt仕上_ゴム巻径.CanFocus Then
                    txt仕上_ゴム巻径.Focus()
                Else
                    txt仕上_外径.Focus()
                End If
            End If
            Exit Sub
        End If
        If sender Is txt寸法_右二段目開先径 Then
            txt寸法_右二段目開先長さ.Focus()
            Exit Sub
        End If
        If sender Is txt寸法_右二段目開先長さ Then
            If txt仕上_ゴム巻径.CanFocus Then
                txt仕上_ゴム巻径.Focus()
            Else
                txt仕上_外径.Focus()
            End If
            Exit Sub
        End If

        ' Start of the finish column. The lower rubber finish box is optional, and finish outer
        ' diameter is the fallback target.
        If sender Is txt仕上_ゴム巻径 Then
            If txt仕上_ゴム下巻径.CanFocus Then
                txt仕上_ゴム下巻径.Focus()
            Else
                txt仕上_外径.Focus()
            End If
            Exit Sub
        End If
        If sender Is txt仕上_ゴム下巻径 Then
            txt仕上_外径.Focus()
            Exit Sub
        End If
        ' If finish inner diameter cannot take focus, focus jumps straight back to the dimension
        ' column rather than on to the finish groove boxes.
        If sender Is txt仕上_外径 Then
            If txt仕上_内径.CanFocus Then
                txt仕上_内径.Focus()
            ElseIf txt寸法_ゴム巻径.CanFocus Then
                txt寸法_ゴム巻径.Focus()
            Else
                txt寸法_外径.Focus()
            End If
            Exit Sub
        End If
        If sender Is txt仕上_内径 Then
            If txt仕上_左開先径.CanFocus Then
                txt仕上_左開先径.Focus()
            ElseIf txt仕上_右開先径.CanFocus Then
                txt仕上_右開先径.Focus()
            ElseIf txt寸法_ゴム巻径.CanFocus Then
                txt寸法_ゴム巻径.Focus()
            Else
                txt寸法_外径.Focus()
            End If
            Exit Sub
        End If
        If sender Is txt仕上_左開先径 Then
            If txt仕上_左二段目開先径.CanFocus Then
                txt仕上_左二段目開先径.Focus()
            ElseIf txt仕上_右開先径.CanFocus Then
                txt仕上_右開先径.Focus()
            ElseIf txt寸法_ゴム巻径.CanFocus Then
                txt寸法_ゴム巻径.Focus()
            Else
                txt寸法_外径.Focus()
            End If
            Exit Sub
        End If
        If sender Is txt仕上_左二段目開先径 Then
            If txt仕上_右開先径.CanFocus Then
                txt仕上_右開先径.Focus()
            ElseIf txt寸法_ゴム巻径.CanFocus Then
                txt寸法_ゴム巻径.Focus()
            Else
                txt寸法_外径.Focus()
            End If
            Exit Sub
        End If
        If sender Is txt仕上_右開先径 Then
            If txt仕上_右二段目開先径.CanFocus Then
                txt仕上_右二段目開先径.Focus()
            ElseIf txt寸法_ゴム巻径.CanFocus Then
                txt寸法_ゴム巻径.Focus()
            Else
                txt寸法_外径.Focus()
            End If
            Exit Sub
        End If
        ' The last finish box closes the loop by returning to the first dimension box, or to
        ' dimension outer diameter when the rubber box is unavailable.
        If sender Is txt仕上_右二段目開先径 Then
            If txt寸法_ゴム巻径.CanFocus Then
                txt寸法_ゴム巻径.Focus()
            Else
                txt寸法_外径.Focus()
            End If
            Exit Sub
        End If
    End Sub


    '寸法設定


    Private Sub cmd寸法_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        btn寸法_右開先長さ.Click, btn寸法_右開先径.Click, btn寸法_左開先長さ.Click, btn寸法_左開先径.Click, _
        btn寸法_ゴム巻長さ.Click, btn寸法_ゴム巻径.Click, btn寸法_長さ.Click, btn寸法_内径.Click, _
        btn寸法_外径.Click, btn寸法_左二段目開先長さ.Click, btn寸法_左二段目開先径.Click, btn寸法_右二段目開先長さ.Click, _
        btn寸法_右二段目開先径.Click, btn寸法_ゴム下巻径.Click

        ' Only button clicks are wired to this handler. The button's Name string picks which
        ' stored dimension structure is edited.
        Dim btnA As Button = sender
        ' Loads the matching form-level structure into the shared gstu寸法渡し before the dialog
        ' opens. Case Else covers btn寸法_右二段目開先長さ, the only wired button not named above.
        Select Case btnA.Name
            Case "btn寸法_ゴム巻径" : gstu寸法渡し = mstuゴム巻径寸法
            Case "btn寸法_ゴム下巻径" : gstu寸法渡し = mstuゴム下巻径寸法
            Case "btn寸法_ゴム巻長さ" : gstu寸法渡し = mstuゴム巻長さ寸法
            Case "btn寸法_外径" : gstu寸法渡し = mstu外径寸法
            Case "btn寸法_内径" : gstu寸法渡し = mstu内径寸法
            Case "btn寸法_長さ" : gstu寸法渡し = mstu長さ寸法
            Case "btn寸法_左開先径" : gstu寸法渡し = mstu左開先径寸法
            Case "btn寸法_左開先長さ" : gstu寸法渡し = mstu左開先長さ寸法
            Case "btn寸法_左二段目開先径" : gstu寸法渡し = mstu左二段目開先径寸法
            Case "btn寸法_左二段目開先長さ" : gstu寸法渡し = mstu左二段目開先長さ寸法
            Case "btn寸法_右開先径" : gstu寸法渡し = mstu右開先径寸法
            Case "btn寸法_右開先長さ" : gstu寸法渡し = mstu右開先長さ寸法
            Case "btn寸法_右二段目開先径" : gstu寸法渡し = mstu右二段目開先径寸法
            Case Else : gstu寸法渡し = mstu右二段目開先長さ寸法
        End Select
        ' ShowDialog blocks until the dialog closes. A form shown modally is not disposed on
        ' close, hence the explicit Dispose.
        Dim frm As New frm寸法ミニ
        frm.ShowDialog()
        frm.Dispose()

        ' Whatever gstu寸法渡し holds after the dialog is stored back and formatted into the box by
        ' 寸法文, with no check of the dialog result. If the dialog leaves the field unchanged, the
        ' stored value stays as it was. The case list must match the first Select.
        Select Case btnA.Name
            Case "btn寸法_ゴム巻径"
                mstuゴム巻径寸法 = gstu寸法渡し : txt寸法_ゴム巻径.Text = 寸法文(gstu寸法渡し)
            Case "btn寸法_ゴム下巻径"
                mstuゴム下巻径寸法 = gstu寸法渡し : txt寸法_ゴム下巻径.Text = 寸法文(gstu寸法渡し)
            Case "btn寸法_ゴム巻長さ"
                mstuゴム巻長さ寸法 = gstu寸法渡し : txt寸法_ゴム巻長さ.Text = 寸法文(gstu寸法渡し)
            Case "btn寸法_外径"
                mstu外径寸法 = gstu寸法渡し : txt寸法_外径.Text = 寸法文(gstu寸法渡し)
            Case "btn寸法_内径"
                mstu内径寸法 = gstu寸法渡し : txt寸法_内径.Text = 寸法文(gstu寸法渡し)
            Case "btn寸法_長さ"
                mstu長さ寸法 = gstu寸法渡し : txt寸法_長さ.Text = 寸法文(gstu寸法渡し)
            Case "btn寸法_左開先径"
                mstu左開先径寸法 = gstu寸法渡し : txt寸法_左開先径.Text = 寸法文(gstu寸法渡し)
            Case "btn寸法_左開先長さ"
                mstu左開先長さ寸法 = gstu寸法渡し : txt寸法_左開先長さ.Text = 寸法文(gstu寸法渡し)
            Case "btn寸法_左二段目開先径"
                mstu左二段目開先径寸法 = gstu寸法渡し : txt寸法_左二段目開先径.Text = 寸法文(gstu寸法渡し)
            Case "btn寸法_左二段目開先長さ"
                mstu左二段目開先長さ寸法 = gstu寸法渡し : txt寸法_左二段目開先長さ.Text = 寸法文(gstu寸法渡し)
            Case "btn寸法_右開先径"
                mstu右開先径寸法 = gstu寸法渡し : txt寸法_右開先径.Text = 寸法文(gstu寸法渡し)
            Case "btn寸法_右開先長さ"
                mstu右開先長さ寸法 = gstu寸法渡し : txt寸法_右開先長さ.Text = 寸法文(gstu寸法渡し)
            Case "btn寸法_右二段目開先径"
                mstu右二段目開先径寸法 = gstu寸法渡し : txt寸法_右二段目開先径.Text = 寸法文(gstu寸法渡し)
            Case Else
                mstu右二段目開先長さ寸法 = gstu寸法渡し : txt寸法_右二段目開先長さ.Text = 寸法文(gstu寸法渡し)
        End Select
    End Sub

    Private Sub cmd仕上_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
       btn仕上_右開先径.Click, btn仕上_左開先径.Click, btn仕上_ゴム巻径.Click, btn仕上_内径.Click, _
        btn仕上_外径.Click, btn仕上_左二段目開先径.Click, btn仕上_右二段目開先径.Click, btn仕上_ゴム下巻径.Click
        ' Same round trip as cmd寸法_Click, but for finish marks through gstu仕上渡し. Case Else stands
        ' for btn仕上_右二段目開先径.
        Dim btnA As Button = sender
        Select Case btnA.Name
            Case "btn仕上_ゴム巻径" : gstu仕上渡し = mstuゴム巻径仕上
            Case "btn仕上_ゴム下巻径" : gstu仕上渡し = mstuゴム下巻径仕上
            Case "btn仕上_外径" : gstu仕上渡し = mstu外径仕上
            Case "btn仕上_内径" : gstu仕上渡し = mstu内径仕上
            Case "btn仕上_左開先径" : gstu仕上渡し = mstu左開先径仕上
            Case "btn仕上_左二段目開先径" : gstu仕上渡し = mstu左二段目開先径仕上
            Case "btn仕上_右開先径" : gstu仕上渡し = mstu右開先径仕上
            Case Else : gstu仕上渡し = mstu右二段目開先径仕上
        End Select
        ' The option's drawing finish-mark style chooses which modal dialog edits the value. Any
        ' value other than the JIS70 and JIS94 constants, including an unset one, opens the JIS01
        ' dialog.
        Select Case gstuオプション.byt図面内仕上記号
            Case gcon図面内仕上記号_JIS70 '７０年度式
                Dim frm As New frm仕上記号JIS70ミニ
                frm.ShowDialog()
                frm.Dispose()
            Case gcon図面内仕上記号_JIS94 '９４年式
                Dim frm As New frm仕上記号JIS94ミニ
                frm.ShowDialog()
                frm.Dispose()
            Case Else
                Dim frm As New frm仕上記号JIS01ミニ
                frm.ShowDialog()
                frm.Dispose()
        End Select

        ' Stores the edited finish mark and shows it through 仕上文. The cases must pair with the
        ' first Select.
        Select Case btnA.Name
            Case "btn仕上_ゴム巻径"
                mstuゴム巻径仕上 = gstu仕上渡し : txt仕上_ゴム巻径.Text = 仕上文(gstu仕上渡し)
            Case "btn仕上_ゴム下巻径"
                mstuゴム下巻径仕上 = gstu仕上渡し : txt仕上_ゴム下巻径.Text = 仕上文(gstu仕上渡し)
            Case "btn仕上_外径"
                mstu外径仕上 = gstu仕上渡し : txt仕上_外径.Text = 仕上文(gstu仕上渡し)
            Case "btn仕上_内径"
                mstu内径仕上 = gstu仕上渡し : txt仕上_内径.Text = 仕上文(gstu仕上渡し)
            Case "btn仕上_左開先径"
                mstu左開先径仕上 = gstu仕上渡し : txt仕上_左開先径.Text = 仕上文(gstu仕上渡し)
            Case "btn仕上_左二段目開先径"
                mstu左二段目開先径仕上 = gstu仕上渡し : txt仕上_左二段目開先径.Text = 仕上文(gstu仕上渡し)
            Case "btn仕上_右開先径"
                mstu右開先径仕上 = gstu仕上渡し : txt仕上_右開先径.Text = 仕上文(gstu仕上渡し)
            Case Else
                mstu右二段目開先径仕上 = gstu仕上渡し : txt仕上_右二段目開先径.Text = 仕上文(gstu仕上渡し)
        End Select
    End Sub

    Private Sub btn寸法_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn寸法.Click
        ' gstu寸法 is also used by the leader-line and chamfer buttons for their own structures.
        ' Each handler therefore loads it just before ShowDialog and saves it right after, so the
        ' three settings do not overwrite one another.
        gstu寸法 = mstu寸法
        Dim frm As New frm寸法設定
        frm.ShowDialog()
        frm.Dispose()
        mstu寸法 = gstu寸法
    End Sub

    Private Sub btn引出線_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn引出線.Click
        ' Reuses the gstu寸法 global to pass the leader-line settings. mstu引出線 must be of the same
        ' type as the other dimension settings for this assignment to work.
        gstu寸法 = mstu引出線
        Dim frm As New frm引出線設定
        frm.ShowDialog()
        frm.Dispose()
        mstu引出線 = gstu寸法
    End Sub

    Private Sub btn面取り寸法_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn面取り寸法.Click
        ' The chamfer dimension settings make the same round trip through gstu寸法.
        gstu寸法 = mstu面取り寸法
        Dim frm As New frm面取り寸法設定
        frm.ShowDialog()
        frm.Dispose()
        mstu面取り寸法 = gstu寸法
    End Sub

    Private Sub btn仕上記号_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn仕上記号.Click
        ' Finish-mark settings go through their own global, gstu仕上記号, with the same load, show,
        ' save order.
        gstu仕上記号 = mstu仕上記号
        Dim frm As New frm仕上記号設定
        frm.ShowDialog()
        frm.Dispose()
        mstu仕上記号 = gstu仕上記号
    End Sub

End Class

' Handles the keyboard, mouse, focus and validation events of the roll form's input controls,
' turns typed text into clamped numeric values kept in module fields, and moves focus along a
' fixed order when Enter is pressed. Typing raises TextChanged, which sets mbln編集中; Validating, or
' Enter in a text box, then calls テキスト更新, which does work only while that flag is set: it parses
' and clamps the text, writes it back formatted, stores it in the matching msng field, mirrors
' bevel values to the other side when that side's check box is off, and clears the flag.
' mstrTarget is shared by MouseDown and Leave so that the first click in a box selects its whole
' text. Check box, radio and combo changes call 状態変更 unless mblnイベント停止 is set. The setting buttons
' copy a module structure into a global, show a modal dialog, and copy the global back afterwards.
Partial Public Class frmロール
    Inherits System.Windows.Forms.Form

    '**********************************************************************************
    '　変数（このモジュールからのみアクセス可能）
    '**********************************************************************************

    '**********************************************************************************
    '　プロシージャ（このモジュールからのみアクセス可能）
    '**********************************************************************************

#Region "イベント"

#Region "KeyPress"
    '===============================================================
    '   機能：KeyPressイベント
    '  引数：None
    ' 戻値：None
    '===============================================================
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                Handles _
                txt右開先長さ.KeyPress, _
                rdo出力向き_2.KeyPress, _
                txt右開先径.KeyPress, _
                rdo出力向き_1.KeyPress, _
                chk右開先使用.KeyPress, _
                txt寸法間余分.KeyPress, _
                txt寸法開始横余分.KeyPress, _
                txt寸法開始縦余分.KeyPress, _
                chk寸法使用.KeyPress, _
                txt余分長さ.KeyPress, _
                chk基準線使用.KeyPress, _
                txt長さ.KeyPress, _
                txt左開先長さ.KeyPress, _
                txt左開先径.KeyPress, _
                txt内径.KeyPress, _
                txt外径.KeyPress, _
                txtゴム巻長さ.KeyPress, _
                txtゴム巻径.KeyPress, _
                chk左開先使用.KeyPress, _
                txt図間距離.KeyPress, _
                cbo作図種類.KeyPress, _
                rdo本体内部_2.KeyPress, _
                rdo本体内部_1.KeyPress, _
                rdo軸形状_2.KeyPress, _
                rdo軸形状_1.KeyPress, _
                txt短縮長さ.KeyPress, _
                chk短縮表示.KeyPress, _
                txtバルーン余分.KeyPress, _
                chkバルーン使用.KeyPress, _
                chkハッチング.KeyPress, _
                cbo左フランジ番号.KeyPress, _
                cbo左軸番号.KeyPress, _
                cbo右軸番号.KeyPress, _
                cbo右フランジ番号.KeyPress, _
                chk溶接左パイプ.KeyPress, _
                chk溶接左外.KeyPress, _
                chk溶接左内.KeyPress, _
                chk溶接右内.KeyPress, _
                chk溶接右外.KeyPress, _
                chk溶接右パイプ.KeyPress, _
                txt溶接半径.KeyPress, _
                cbo一括寸法.KeyPress, _
                txt左二段目開先長さ.KeyPress, _
                txt左二段目開先径.KeyPress, _
                chk左二段目開先使用.KeyPress, _
                txt右二段目開先長さ.KeyPress, _
                txt右二段目開先径.KeyPress, _
                chk右二段目開先使用.KeyPress, _
                cboゴム巻.KeyPress, _
                txtゴム下巻径.KeyPress

        ' The typed character is turned into its character code. Enter arrives as carriage return,
        ' code 13, which matches the numeric value of Keys.Enter, so the comparison below works.
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = Keys.Enter Then

            ' In a text box Enter works in two steps. The first press commits the value and
            ' selects the whole text. A second press, made while the whole text is already
            ' selected, moves focus on. Other controls move focus on the first press.
            If TypeOf sender Is TextBox Then
                Dim txt1 As TextBox = DirectCast(sender, TextBox)
                テキスト更新(sender)
                ' テキスト更新 may have just rewritten the text, so the selection is checked against the
                ' new length. For example, with "12.5" and the caret inside, SelectionLength is 0
                ' and not 4, so the text is selected. On the next Enter, 4 equals 4 and タブ管理 runs.
                ' An empty box has length 0, which equals an empty selection, so focus moves on at
                ' once.
                If txt1.SelectionLength <> Len(txt1.Text) Then
                    txt1.SelectionStart = 0
                    txt1.SelectionLength = Len(txt1.Text)
                Else
                    タブ管理(sender)
                End If
            Else
                タブ管理(sender)
            End If
            ' Marking the key as handled stops the control from processing the Enter character
            ' itself. This applies to every control in the list, whichever branch ran.
            e.Handled = True
        End If

    End Sub
#End Region

#Region "Enterイベント"
    '===============================================================
    '   機能：完成数のEnterイベント
    '  引数：None
    ' 戻値：None
    '===============================================================
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles _
                txt右開先長さ.Enter, _
                txt右開先径.Enter, _
                txt寸法間余分.Enter, _
                txt寸法開始横余分.Enter, _
                txt寸法開始縦余分.Enter, _
                txt余分長さ.Enter, _
                txt長さ.Enter, _
                txt左開先長さ.Enter, _
                txt左開先径.Enter, _
                txt内径.Enter, _
                txt外径.Enter, _
                txtゴム巻長さ.Enter, _
                txtゴム巻径.Enter, _
                txt図間距離.Enter, _
                txt短縮長さ.Enter, _
                txtバルーン余分.Enter, _
                txt溶接半径.Enter, _
                txt左二段目開先長さ.Enter, _
                txt左二段目開先径.Enter, _
                txt右二段目開先長さ.Enter, _
                txt右二段目開先径.Enter, _
                txtゴム下巻径.Enter

        ' Entering a box by keyboard or by a Focus call from タブ管理 selects its whole text, so the
        ' next typed value replaces the old one.
        Dim txt1 As TextBox = DirectCast(sender, TextBox)
        txt1.SelectAll()

    End Sub
#End Region

#Region "MouseDownイベント"
    '===============================================================
    '   機能：テキストのMouseDownイベント
    '  引数：None
    ' 戻値：None
    '===============================================================
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
                    Handles _
                    txt右開先長さ.MouseDown, _
                    txt右開先径.MouseDown, _
                    txt寸法間余分.MouseDown, _
                    txt寸法開始横余分.MouseDown, _
                    txt寸法開始縦余分.MouseDown, _
                    txt余分長さ.MouseDown, _
                    txt長さ.MouseDown, _
                    txt左開先長さ.MouseDown, _
                    txt左開先径.MouseDown, _
                    txt内径.MouseDown, _
                    txt外径.MouseDown, _
                    txtゴム巻長さ.MouseDown, _
                    txtゴム巻径.MouseDown, _
                    txt図間距離.MouseDown, _
                    txt短縮長さ.MouseDown, _
                    txtバルーン余分.MouseDown, _
                    txt溶接半径.MouseDown, _
                    txt左二段目開先長さ.MouseDown, _
                    txt左二段目開先径.MouseDown, _
                    txt右二段目開先長さ.MouseDown, _
                    txt右二段目開先径.MouseDown, _
                    txtゴム下巻径.MouseDown

        ' A mouse click after Enter would replace the selection with a caret. mstrTarget holds the
        ' name of the box whose first click has already selected all, so only the first click
        ' after entering selects. Later clicks in the same box place the caret normally.
        Dim txt1 As TextBox = DirectCast(sender, TextBox)
        If mstrTarget <> txt1.Name Then
            mstrTarget = txt1.Name
            txt1.SelectAll()
        End If

    End Sub
#End Region

#Region "Leaveイベント"
    '===============================================================
    '   機能：テキストのLeaveイベント
    '  引数：None
    ' 戻値：None
    '===============================================================
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
                    Handles _
                    txt右開先長さ.Leave, _
                    txt右開先径.Leave, _
                    txt寸法間余分.Leave, _
                    txt寸法開始横余分.Leave, _
                    txt寸法開始縦余分.Leave, _
                    txt余分長さ.Leave, _
                    txt長さ.Leave, _
                    txt左開先長さ.Leave, _
                    txt左開先径.Leave, _
                    txt内径.Leave, _
                    txt外径.Leave, _
                    txtゴム巻長さ.Leave, _
                    txtゴム巻径.Leave, _
                    txt図間距離.Leave, _
                    txt短縮長さ.Leave, _
                    txtバルーン余分.Leave, _
                    txt溶接半径.Leave, _
                    txt左二段目開先長さ.Leave, _
                    txt左二段目開先径.Leave, _
                    txt右二段目開先長さ.Leave, _
                    txt右二段目開先径.Leave, _
                    txtゴム下巻径.Leave

        Dim txt1 As TextBox = DirectCast(sender, TextBox)
        ' Clearing the name only when it belongs to the box being left makes the next first click
        ' in this box select all again.
        If mstrTarget = txt1.Name Then
            mstrTarget = ""
        End If
    End Sub
#End Region

#Region "TextChangedイベント"
    '===============================================================
    '   機能：テキストのTextChangedイベント
    '  引数：None
    ' 戻値：None
    '===============================================================
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                        Handles _
                        txt右開先長さ.TextChanged, _
                        txt右開先径.TextChanged, _
                        txt寸法間余分.TextChanged, _
                        txt寸法開始横余分.TextChanged, _
                        txt寸法開始縦余分.TextChanged, _
                        txt余分長さ.TextChanged, _
                        txt長さ.TextChanged, _
                        txt左開先長さ.TextChanged, _
                        txt左開先径.TextChanged, _
                        txt内径.TextChanged, _
                        txt外径.TextChanged, _
                        txtゴム巻長さ.TextChanged, _
                        txtゴム巻径.TextChanged, _
                        txt図間距離.TextChanged, _
                        txt短縮長さ.TextChanged, _
                        txtバルーン余分.TextChanged, _
                        txt溶接半径.TextChanged, _
                        txt左二段目開先長さ.TextChanged, _
                        txt左二段目開先径.TextChanged, _
                        txt右二段目開先長さ.TextChanged, _
                        txt右二段目開先径.TextChanged, _
                        txtゴム下巻径.TextChanged

        ' The flag is one value for the whole form, not one per box. It is also set when code
        ' assigns Text, including the assignments inside テキスト更新 itself, which is why that method
        ' clears it only as its last step.
        mbln編集中 = True

    End Sub
#End Region

#Region "Validatingイベント"
    '===============================================================
    '   機能：テキストのValidatingイベント
    '  引数：None
    ' 戻値：None
    '===============================================================
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                        Handles _
                        txt右開先長さ.Validating, _
                        txt右開先径.Validating, _
                        txt寸法間余分.Validating, _
                        txt寸法開始横余分.Validating, _
                        txt寸法開始縦余分.Validating, _
                        txt余分長さ.Validating, _
                        txt長さ.Validating, _
                        txt左開先長さ.Validating, _
                        txt左開先径.Validating, _
                        txt内径.Validating, _
                        txt外径.Validating, _
                        txtゴム巻長さ.Validating, _
                        txtゴム巻径.Validating, _
                        txt図間距離.Validating, _
                        txt短縮長さ.Validating, _
                        txtバルーン余分.Validating, _
                        txt溶接半径.Validating, _
                        txt左二段目開先長さ.Validating, _
                        txt左二段目開先径.Validating, _
                        txt右二段目開先長さ.Validating, _
                        txt右二段目開先径.Validating, _
                        txtゴム下巻径.Validating

        テキスト更新(sender)

    End Sub
#End Region

#Region "テキスト更新"
    '===============================================================
    '   機能：テキストに入力された内容を更新するイベント
    '  引数：なし
    ' 戻り値：なし
    '===============================================================
    Private Sub テキスト更新(ByVal sender As Object)

        ' sender must be a TextBox, or DirectCast throws. Validating is wired only to text boxes,
        ' and KeyPress calls this method only after a TypeOf check.
        Dim txt1 As TextBox = DirectCast(sender, TextBox)
        Dim sng1 As Single

        ' When nothing was typed since the last commit, the box is left as it is. Validating an
        ' untouched box then neither reformats it nor changes its field.
        If mbln編集中 = True Then
            Select Case txt1.Name
                ' The weld radius is clamped to 0.001 through 99.999. The text is converted to a
                ' number for each comparison. For example, "150" gives 99.999, "-2" gives 0.001
                ' and "3.5" is kept. Non-numeric text leaves msng溶接半径 unchanged.
                Case "txt溶接半径"
                    If IsNumeric(txt1.Text) Then
                        If txt1.Text > 99.999! Then
                            msng溶接半径 = 99.999
                        ElseIf txt1.Text < 0.001! Then
                            msng溶接半径 = 0.001
                        Else
                            msng溶接半径 = txt1.Text
                        End If
                    End If
                    ' The stored value is always written back, so invalid text is replaced by the
                    ' last good value. The format shows up to four decimals without trailing
                    ' zeros: 3 shows as "3" and 2.50 as "2.5".
                    txt1.Text = msng溶接半径.ToString("0.####")
                ' Body, rubber and bevel dimensions share one range, 0.001 through 9999.999. The
                ' current field value is loaded first so it remains the result when the text is
                ' not numeric.
                Case "txt外径", "txt内径", "txt長さ", "txt短縮長さ", _
                    "txtゴム巻径", "txtゴム下巻径", "txtゴム巻長さ", _
                    "txt左開先径", "txt左開先長さ", "txt左二段目開先径", "txt左二段目開先長さ", _
                    "txt右開先径", "txt右開先長さ", "txt右二段目開先径", "txt右二段目開先長さ"

                    Select Case txt1.Name
                        Case "txt外径"
                            sng1 = msng外径
                        Case "txt内径"
                            sng1 = msng内径
                        Case "txt長さ"
                            sng1 = msng長さ
                        Case "txt短縮長さ"
                            sng1 = msng短縮長さ
                        Case "txtゴム巻径"
                            sng1 = msngゴム巻径
                        Case "txtゴム下巻径"
                            sng1 = msngゴム下巻径
                        Case "txtゴム巻長さ"
                            sng1 = msngゴム巻長さ
                        Case "txt左開先径"
                            sng1 = msng左開先径
                        Case "txt左開先長さ"
                            sng1 = msng左開先長さ
                        Case "txt左二段目開先径"
                            sng1 = msng左二段目開先径
                        Case "txt左二段目開先長さ"
                            sng1 = msng左二段目開先長さ
                        Case "txt右開先径"
                            sng1 = msng右開先径
                        Case "txt右開先長さ"
                            sng1 = msng右開先長さ
                        Case "txt右二段目開先径"
                            sng1 = msng右二段目開先径
                        ' Every other name allowed by the outer Case has a branch above, so only
                        ' txt右二段目開先長さ reaches this one.
                        Case Else
                            sng1 = msng右二段目開先長さ
                    End Select

                    ' The same clamp as the weld radius, with a higher upper bound. For example,
                    ' "12000" gives 9999.999, "0" gives 0.001, and "12.34567" is stored as a
                    ' Single and shown as "12.3457".
                    If IsNumeric(txt1.Text) Then
                        If txt1.Text > 9999.999! Then
                            sng1 = 9999.999
                        ElseIf txt1.Text < 0.001! Then
                            sng1 = 0.001
                        Else
                            sng1 = txt1.Text
                        End If
                    End If
                    txt1.Text = sng1.ToString("0.####")

                    ' The clamped value goes back into the field it was read from. For the bevel
                    ' fields, it is also copied to the opposite side when that side's own bevel
                    ' check box is cleared.
                    Select Case txt1.Name
                        Case "txt外径"
                            msng外径 = sng1
                        Case "txt内径"
                            msng内径 = sng1
                        Case "txt長さ"
                            msng長さ = sng1
                        Case "txt短縮長さ"
                            msng短縮長さ = sng1

                        Case "txtゴム巻径"
                            msngゴム巻径 = sng1
                        Case "txtゴム下巻径"
                            msngゴム下巻径 = sng1
                        Case "txtゴム巻長さ"
                            msngゴム巻長さ = sng1
                        Case "txt左開先径"
                            msng左開先径 = sng1
                            If chk右開先使用.Checked = False Then
                                msng右開先径 = msng左開先径
                                txt右開先径.Text = msng右開先径.ToString("0.####")
                            End If
                        Case "txt左開先長さ"
                            msng左開先長さ = sng1
                            If chk右開先使用.Checked = False Then
                                msng右開先長さ = msng左開先長さ
                                txt右開先長さ.Text = msng右開先長さ.ToString("0.####")
                            End If
                        Case "txt左二段目開先径"
                            msng左二段目開先径 = sng1
                            ' The left second-stage value is copied to the right second-stage
                            ' value when either the right bevel check box or the right
                            ' second-stage check box is off. Only when both are checked does the
                            ' right side keep its own value.
                            If chk右開先使用.Checked = False Or chk右二段目開先使用.Checked = False Then
                                msng右二段目開先径 = msng左二段目開先径
                                txt右二段目開先径.Text = msng右二段目開先径.ToString("0.####")
                            End If
                        Case "txt左二段目開先長さ"
                            msng左二段目開先長さ = sng1
                            If chk右開先使用.Checked = False Or chk右二段目開先使用.Checked = False Then
                                msng右二段目開先長さ = msng左二段目開先長さ
                                txt右二段目開先長さ.Text = msng右二段目開先長さ.ToString("0.####")
                            End If
                        ' This mirrors the left-to-right rule: with the left bevel check box off,
                        ' the left diameter follows a value entered on the right.
                        Case "txt右開先径"
                            msng右開先径 = sng1
                            If chk左開先使用.Checked = False Then
                                msng左開先径 = msng右開先径
                                txt左開先径.Text = msng左開先径.ToString("0.####")
                            End If
                        Case "txt右開先長さ"
                            msng右開先長さ = sng1
                            If chk左開先使用.Checked = False Then
                                msng左開先長さ = msng右開先長さ
                                txt左開先長さ.Text = msng左開先長さ.ToString("0.####")
                            End If
                        Case "txt右二段目開先径"
                            msng右二段目開先径 = sng1
                            ' The left second-stage diameter follows the right one unless both the
                            ' left bevel check box and the left second-stage check box are
                            ' checked.
                            If chk左開先使用.Checked = False Or chk左二段目開先使用.Checked = False Then
                                msng左二段目開先径 = msng右二段目開先径
                                txt左二段目開先径.Text = msng左二段目開先径.ToString("0.####")
                            End If
                        ' This branch handles only txt右二段目開先長さ, the last name in the outer list.
                        Case Else
                            msng右二段目開先長さ = sng1
                            If chk左開先使用.Checked = False Or chk左二段目開先使用.Checked = False Then
                                msng左二段目開先長さ = msng右二段目開先長さ
                                txt左二段目開先長さ.Text = msng左二段目開先長さ.ToString("0.####")
                            End If
                    End Select

                ' The remaining boxes are the extra length, the dimension and balloon margins, and
                ' the distance between figures. They use the same 0.001 through 9999.999 clamp as
                ' the dimensions.
                Case Else

                    Select Case txt1.Name
                        Case "txt余分長さ"
                            sng1 = msng余分長さ
                        Case "txt寸法開始縦余分"
                            sng1 = msng寸法開始縦余分
                        Case "txt寸法開始横余分"
                            sng1 = msng寸法開始横余分
                        Case "txt寸法間余分"
                            sng1 = msng寸法間余分
                        Case "txtバルーン余分"
                            sng1 = msngバルーン余分
                        ' Of the boxes wired to Validating, only txt図間距離 reaches this branch.
                        Case Else
                            sng1 = msng図間距離
                    End Select

                    If IsNumeric(txt1.Text) Then
                        If txt1.Text > 9999.999! Then
                            sng1 = 9999.999
                        ElseIf txt1.Text < 0.001! Then
                            sng1 = 0.001
                        Else
                            sng1 = txt1.Text
                        End If
                    End If
                    txt1.Text = sng1.ToString("0.####")

                    Select Case txt1.Name
                        Case "txt余分長さ"
                            msng余分長さ = sng1
                        Case "txt寸法開始縦余分"
                            msng寸法開始縦余分 = sng1
                        Case "txt寸法開始横余分"
                            msng寸法開始横余分 = sng1
                        Case "txt寸法間余分"
                            msng寸法間余分 = sng1
                        Case "txtバルーン余分"
                            msngバルーン余分 = sng1
                        Case Else
                            msng図間距離 = sng1
                    End Select

            End Select
            ' The flag is cleared after all Text writes. Those writes set it again through
            ' TextChanged, and clearing it earlier would leave it True for the next validation.
            mbln編集中 = False
        End If

    End Sub
#End Region

#Region "タブ"
    '===============================================================
    '   機能：アクティブ移動イベント
    '  引数：None
    ' 戻値：None
    '===============================================================
    Private Sub タブ管理(ByVal sender As Object)

        ' Focus follows a fixed cycle starting at the output-direction radios. Any target whose
        ' CanFocus is False, meaning it is hidden or disabled, is skipped to the next one. After
        ' the weld radius, the cycle returns to the output direction.
        If sender Is rdo出力向き_1 Or sender Is rdo出力向き_2 Then

            ' From either output-direction button, focus always goes to the drawing-type combo,
            ' whatever is checked.
            cbo作図種類.Focus()

        ElseIf sender Is cbo作図種類 Then

            ' The distance between figures is offered only while it can take focus. Otherwise
            ' focus jumps straight to the body-interior radio pair.
            If txt図間距離.CanFocus = True Then
                txt図間距離.Focus()
            Else
                ' For a radio pair, focus lands on the button that is already checked, so the
                ' cycle enters the pair at its current choice.
                If rdo本体内部_1.Checked = True Then
                    rdo本体内部_1.Focus()
                Else
                    rdo本体内部_2.Focus()
                End If
            End If

        ElseIf sender Is txt図間距離 Then

            If rdo本体内部_1.Checked = True Then
                rdo本体内部_1.Focus()
            Else
                rdo本体内部_2.Focus()
            End If

        ElseIf sender Is rdo本体内部_1 Or sender Is rdo本体内部_2 Then

            ' The shaft-shape pair is tested through rdo軸形状_1 alone. When it cannot take focus,
            ' the rubber combo comes next.
            If rdo軸形状_1.CanFocus = True Then
                If rdo軸形状_1.Checked = True Then
                    rdo軸形状_1.Focus()
                Else
                    rdo軸形状_2.Focus()
                End If
            Else
                cboゴム巻.Focus()
            End If

        ElseIf sender Is rdo軸形状_1 Or sender Is rdo軸形状_2 Then

            cboゴム巻.Focus()

        ElseIf sender Is cboゴム巻 Then

            ' The rubber diameter, under-rubber diameter and rubber length are offered in that
            ' order while focusable. With no rubber diameter box available, focus goes to the
            ' outer diameter.
            If txtゴム巻径.CanFocus = True Then
                txtゴム巻径.Focus()
            Else
                txt外径.Focus()
            End If

        ElseIf sender Is txtゴム巻径 Then

            If txtゴム下巻径.CanFocus = True Then
                txtゴム下巻径.Focus()
            Else
                txtゴム巻長さ.Focus()
            End If

        ElseIf sender Is txtゴム下巻径 Then

            txtゴム巻長さ.Focus()

        ElseIf sender Is txtゴム巻長さ Then

            chkハッチング.Focus()

        ElseIf sender Is chkハッチング Then

            txt外径.Focus()

        ElseIf sender Is txt外径 Then

            ' The inner diameter is skipped when it cannot take focus, and focus goes to the
            ' length.
            If txt内径.CanFocus = True Then
                txt内径.Focus()
            Else
                txt長さ.Focus()
            End If

        ElseIf sender Is txt内径 Then

            txt長さ.Focus()

        ElseIf sender Is txt長さ Then

            chk短縮表示.Focus()

        ElseIf sender Is chk短縮表示 Then

            ' After the shortening check box, focus goes to the shortened length if it is
            ' available. Otherwise it tries the left bevel check box, and falls back to the
            ' reference-line check box.
            If txt短縮長さ.CanFocus = True Then
                txt短縮長さ.Focus()
            Else
                If chk左開先使用.CanFocus = True Then
                    chk左開先使用.Focus()
                Else
                    chk基準線使用.Focus()
                End If
            End If

        ElseIf sender Is txt短縮長さ Then

            If chk左開先使用.CanFocus = True Then
                chk左開先使用.Focus()
            Else
                chk基準線使用.Focus()
            End If

        ElseIf sender Is chk左開先使用 Then

            ' After the left bevel check box, focus goes to its diameter box if usable. Otherwise
            ' it goes to the right bevel check box, or to the reference-line check box when
            ' neither is focusable.
            If txt左開先径.CanFocus = True Then
                txt左開先径.Focus()
            Else
                If chk右開先使用.CanFocus = True Then
                    chk右開先使用.Focus()
                Else
                    chk基準線使用.Focus()
                End If
            End If

        ElseIf sender Is txt左開先径 Then

            txt左開先長さ.Focus()

        ElseIf sender Is txt左開先長さ Then

            ' After the left bevel length, focus goes to the left second-stage check box without a
            ' CanFocus test.
            chk左二段目開先使用.Focus()

        ElseIf sender Is chk左二段目開先使用 Then

            ' When the left second-stage boxes are unavailable, the right bevel check box follows.
            If txt左二段目開先径.CanFocus = True Then
                txt左二段目開先径.Focus()
            Else
                chk右開先使用.Focus()
            End If

        ElseIf sender Is txt左二段目開先径 Then

            txt左二段目開先長さ.Focus()

        ElseIf sender Is txt左二段目開先長さ Then

            chk右開先使用.Focus()

        ElseIf sender Is chk右開先使用 Then

            ' Without usable right bevel boxes, focus moves to the reference-line check box and
            ' leaves the bevel group.
            If txt右開先径.CanFocus = True Then
                txt右開先径.Focus()
            Else
                chk基準線使用.Focus()
            End If

        ElseIf sender Is txt右開先径 Then

            txt右開先長さ.Focus()

        ElseIf sender Is txt右開先長さ Then

            chk右二段目開先使用.Focus()

        ElseIf sender Is chk右二段目開先使用 Then

            If txt右二段目開先径.CanFocus = True Then
                txt右二段目開先径.Focus()
            Else
                chk基準線使用.Focus()
            End If

        ElseIf sender Is txt右二段目開先径 Then

            txt右二段目開先長さ.Focus()

        ElseIf sender Is txt右二段目開先長さ Then

            chk基準線使用.Focus()

        ElseIf sender Is chk基準線使用 Then

            ' The extra length and the balloon margin are each visited only when focusable.
            ' Otherwise focus moves to the next check box in the cycle.
            If txt余分長さ.CanFocus = True Then
                txt余分長さ.Focus()
            Else
                chkバルーン使用.Focus()
            End If

        ElseIf sender Is txt余分長さ Then

            chkバルーン使用.Focus()

        ElseIf sender Is chkバルーン使用 Then

            If txtバルーン余分.CanFocus = True Then
                txtバルーン余分.Focus()
            Else
                chk寸法使用.Focus()
            End If

        ElseIf sender Is txtバルーン余分 Then

            chk寸法使用.Focus()

        ElseIf sender Is chk寸法使用 Then

            ' With the dimension margins unavailable, focus skips the bulk-dimension combo and
            ' goes to the left flange combo if usable, else to the left shaft combo.
            If txt寸法開始縦余分.CanFocus = True Then
                txt寸法開始縦余分.Focus()
            Else
                If cbo左フランジ番号.CanFocus = True Then
                    cbo左フランジ番号.Focus()
                Else
                    cbo左軸番号.Focus()
                End If
            End If

        ElseIf sender Is txt寸法開始縦余分 Then

            txt寸法開始横余分.Focus()

        ElseIf sender Is txt寸法開始横余分 Then

            txt寸法間余分.Focus()

        ElseIf sender Is txt寸法間余分 Then

            cbo一括寸法.Focus()

        ElseIf sender Is cbo一括寸法 Then

            If cbo左フランジ番号.CanFocus = True Then
                cbo左フランジ番号.Focus()
            Else
                cbo左軸番号.Focus()
            End If

        ElseIf sender Is cbo左フランジ番号 Then

            cbo左軸番号.Focus()

        ElseIf sender Is cbo左軸番号 Then

            ' After the left shaft, focus tries the left welds, then the right shaft, and finally
            ' wraps to the output direction.
            If chk溶接左パイプ.CanFocus = True Then
                chk溶接左パイプ.Focus()
            Else
                If cbo右軸番号.CanFocus = True Then
                    cbo右軸番号.Focus()
                Else
                    If rdo出力向き_1.Checked = True Then
                        rdo出力向き_1.Focus()
                    Else
                        rdo出力向き_2.Focus()
                    End If
                End If
            End If

        ElseIf sender Is chk溶接左パイプ Then

            ' After the left pipe weld, focus tries the left outer weld, then the right flange,
            ' and lands on the weld radius when neither is focusable.
            If chk溶接左外.CanFocus = True Then
                chk溶接左外.Focus()
            Else
                If cbo右フランジ番号.CanFocus = True Then
                    cbo右フランジ番号.Focus()
                Else
                    txt溶接半径.Focus()
                End If
            End If

        ElseIf sender Is chk溶接左外 Then

            chk溶接左内.Focus()

        ElseIf sender Is chk溶接左内 Then

            If cbo右フランジ番号.CanFocus = True Then
                cbo右フランジ番号.Focus()
            Else
                txt溶接半径.Focus()
            End If

        ElseIf sender Is cbo右フランジ番号 Then

            ' After the right flange, focus goes to the right shaft if usable, else straight to
            ' the right pipe weld.
            If cbo右軸番号.CanFocus = True Then
                cbo右軸番号.Focus()
            Else
                chk溶接右パイプ.Focus()
            End If

        ElseIf sender Is cbo右軸番号 Then

            If chk溶接右パイプ.CanFocus = True Then
                chk溶接右パイプ.Focus()
            Else
                If rdo出力向き_1.Checked = True Then
                    rdo出力向き_1.Focus()
                Else
                    rdo出力向き_2.Focus()
                End If
            End If

        ElseIf sender Is chk溶接右パイプ Then

            ' The right outer weld is tested alone. When it cannot take focus, the right inner
            ' weld is skipped too and focus goes to the weld radius.
            If chk溶接右外.CanFocus = True Then
                chk溶接右外.Focus()
            Else
                txt溶接半径.Focus()
            End If

        ElseIf sender Is chk溶接右外 Then

            chk溶接右内.Focus()

        ElseIf sender Is chk溶接右内 Then

            txt溶接半径.Focus()

        ElseIf sender Is txt溶接半径 Then

            ' The weld radius closes the cycle, and focus returns to the checked output-direction
            ' button.
            If rdo出力向き_1.Checked = True Then
                rdo出力向き_1.Focus()
            Else
                rdo出力向き_2.Focus()
            End If

        End If

    End Sub

#End Region

#Region "チェックボックス"


#Region "変更"
    '===============================================================
    '   機能：状態を変更するイベント
    '  引数：None
    ' 戻値：None
    '===============================================================
    Private Sub 変更(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                        Handles _
                        chk右開先使用.CheckedChanged, _
                        chk寸法使用.CheckedChanged, _
                        chk基準線使用.CheckedChanged, _
                        chk左開先使用.CheckedChanged, _
                        cbo作図種類.SelectedIndexChanged, _
                        rdo本体内部_2.CheckedChanged, _
                        rdo本体内部_1.CheckedChanged, _
                        rdo軸形状_2.CheckedChanged, _
                        rdo軸形状_1.CheckedChanged, _
                        chk短縮表示.CheckedChanged, _
                        chkバルーン使用.CheckedChanged, _
                        chkハッチング.CheckedChanged, _
                        chk左二段目開先使用.CheckedChanged, _
                        chk右二段目開先使用.CheckedChanged, _
                        cboゴム巻.SelectedIndexChanged

        ' Every wired check box, radio and combo change funnels into the same 状態変更 call. Changes
        ' made while mblnイベント停止 is True run nothing. Clicking a radio button raises CheckedChanged
        ' on both buttons of its pair, so 状態変更 can run twice for one click.
        If mblnイベント停止 = False Then
            状態変更()
        End If

    End Sub
#End Region

#End Region

#Region "メニュー追加部分"

#Region "初期化"
    '===============================================================
    '   機能：初期化イベント
    '  引数：None
    ' 戻値：None
    '===============================================================
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click

        ' Only a Yes answer continues. No leaves every value and control as it was.
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "初期化") Then Exit Sub

        データ読込(True)                                               'データの読込み

        状態変更()                                                     '状態を変更  

        角処理数カウント()                                             '角処理数を算出して表示

        ' These steps run in order: data is reloaded first, control state is refreshed next, and
        ' corner processing is counted. Then the snap-ring groove and hole counts are taken from
        ' their tables for the currently selected figure number.
        lblスナップリング溝_h.Text = 付属数カウント("TM_ロールスナップ", gstu選択データ.lng図形番号)    '付属数を算出して表示
        lbl穴_h.Text = 付属数カウント("TM_ロール穴", gstu選択データ.lng図形番号)        '付属数を算出して表示

    End Sub
#End Region

#Region "基準点"
    '===============================================================
    '   機能：基準点設定イベント
    '  引数：None
    ' 戻値：None
    '===============================================================
    Private Sub btn基準点_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn基準点1.Click

        ' The form stays disabled while 基準点指定 runs with point number 1, so its controls cannot be
        ' changed during that step.
        Me.Enabled = False

        基準点指定(Me, 1)

        ' The form is enabled again only after 基準点指定 returns.
        Me.Enabled = True

    End Sub
#End Region

#Region "バルーン"
    '===============================================================
    '   機能：バルーン設定イベント
    '  引数：None
    ' 戻値：None
    '===============================================================
    Private Sub btnバルーン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnバルーン.Click
        ' The balloon dialog exchanges data through the global gstuバルーン. The form's own value is
        ' placed there first, and afterwards whatever the dialog left in the global is taken back.
        gstuバルーン = mstuバルーン
        Dim frmAny As New frmバルーン設定
        frmAny.ShowDialog()
        ' ShowDialog does not dispose the form when it closes, so the dialog is disposed here
        ' after its result has been read.
        frmAny.Dispose()
        mstuバルーン = gstuバルーン
    End Sub
#End Region

#Region "ハッチング"
    '===============================================================
    '   機能：ハッチング設定イベント
    '  引数：なし
    ' 戻り値：なし
    '===============================================================
    Private Sub btnハッチング_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnハッチング.Click

        ' Only index 2 of the rubber combo sets bln下巻有り. Any other index, including -1 when
        ' nothing is selected, clears it. The flag is refreshed on every click so the dialog sees
        ' the current combo choice.
        If cboゴム巻.SelectedIndex = 2 Then
            mstuロールハッチング.bln下巻有り = True
        Else
            mstuロールハッチング.bln下巻有り = False
        End If

        ' The hatching settings go to the dialog through the global. After the dialog closes, the
        ' result is copied back into mstuロールハッチング.
        gstuロールハッチング = mstuロールハッチング

        Dim frmAny As New frmハッチング設定
        frmAny.ShowDialog()
        frmAny.Dispose()
        mstuロールハッチング = gstuロールハッチング

    End Sub
#End Region

#End Region

#Region "特殊線"

    '===============================================================
    '   機能：特殊線設定イベント
    '  引数：なし
    ' 戻り値：なし
    '===============================================================
    Private Sub btn特殊線_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn特殊線.Click

        ' The special-line settings use the same copy-in and copy-out exchange through gstu特殊線
        ' around the modal dialog.
        gstu特殊線 = mstu特殊線

        Dim frmAny As New frm特殊線設定
        frmAny.ShowDialog()
        frmAny.Dispose()

        ' The value returned from the global replaces the form's own copy, whatever the dialog
        ' stored there.
        mstu特殊線 = gstu特殊線

    End Sub
#End Region

#End Region


End Class

' Handles the keyboard, mouse and focus behaviour of this form's numeric text boxes, turns their
' typed text into range-limited form fields, and paints a fixed reference drawing. Typing raises
' the edit flag mbln編集中. Validating or an Enter key press then runs テキスト更新, which parses the text,
' clamps it, writes it back and clears the flag. Once a box's text is fully selected, Enter moves
' focus along the fixed chain in タブ管理. The mstrTarget field, shared by the mouse and leave
' handlers, decides whether a click selects all the text. Check box, radio and combo changes call
' 状態変更 unless mblnイベント停止 is set, and the vertical-wall check box also repaints the drawing.
Option Explicit On
Partial Public Class frm流水路
    Inherits System.Windows.Forms.Form

#Region "コントロール フォーカス制御"
    '------------------------------------------------------------------------------
    'ボタン以外のコントロールでEnterキーが押されたときの処理
    '
    '[説明]
    ' KeyPressイベントでEnterキーが押されたときに、タブキーが押されたことと
    '同じ処理を行う
    '
    '[引数]
    ' sender：押されたコントロール
    ' e：イベントのデータ
    '------------------------------------------------------------------------------
    Private Sub コントロール_KeyPress(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles rdo基準点1_2.KeyPress, chk縦壁使用.KeyPress, chk基準線使用.KeyPress, _
        txt余分長さ.KeyPress, _
        txt組数.KeyPress, _
        txt穴位置幅.KeyPress, _
        txt内径.KeyPress, _
        txtヤキバメ径.KeyPress, _
        txt縦壁厚さ.KeyPress, rdo基準点1_1.KeyPress, _
        txt底径.KeyPress, _
        txt外径.KeyPress, _
        txt長さ.KeyPress, _
        txt開き幅.KeyPress, _
        txt寸法間余分.KeyPress, _
        txt穴径.KeyPress, _
        txt横壁厚さ.KeyPress, chk短縮表示.KeyPress, _
        txt短縮長さ.KeyPress, _
        txt寸法開始横余分.KeyPress, _
        txt寸法開始縦余分.KeyPress, chk寸法使用.KeyPress, _
        txt文字サイズ.KeyPress, cbo一括寸法.KeyPress

        Dim typASCIICode As Short
        Dim mobjObject As TextBox

        'キーコードを調査
        typASCIICode = Asc(e.KeyChar)

        ' Code 13 is the carriage return that Enter produces. Every other character falls through
        ' with e.Handled left False, so it is typed normally.
        If typASCIICode = 13 Then   'Enterキーが押された
            ' A text box needs two Enter presses to move on. The first commits the value through
            ' テキスト更新 and selects all the text. The second, with everything already selected,
            ' passes focus on. Check boxes, radios and the combo move on at once.
            If TypeOf sender Is TextBox Then
                ' Full selection is detected by comparing the selection length with the text
                ' length. テキスト更新 runs before the check because it may rewrite the text and so
                ' change that length.
                mobjObject = CType(sender, TextBox)

                'テキスト更新
                テキスト更新(sender)

                '全体が選択されていなければ全体を選択、されていればタブ
                If mobjObject.SelectionLength <> Len(mobjObject.Text) Then
                    mobjObject.SelectionStart = 0
                    mobjObject.SelectionLength = Len(mobjObject.Text)
                Else
                    タブ管理(sender)
                End If

            Else
                タブ管理(sender)

            End If

            'KeyPressイベントのハンドル
            e.Handled = True
        End If

    End Sub


    ''' <summary>
    ''' Selects the whole text whenever a box gains focus, so keyboard focus or the Enter chain
    ''' lands with the old value ready to be overwritten.
    ''' </summary>
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt余分長さ.Enter, txt組数.Enter, txt穴位置幅.Enter, txt内径.Enter, txtヤキバメ径.Enter, txt縦壁厚さ.Enter, txt底径.Enter, txt外径.Enter, txt長さ.Enter, txt開き幅.Enter, txt寸法間余分.Enter, txt穴径.Enter, txt横壁厚さ.Enter, txt短縮長さ.Enter, txt寸法開始横余分.Enter, txt寸法開始縦余分.Enter, txt文字サイズ.Enter
        Dim mobjObject As TextBox

        'オブジェクト
        mobjObject = CType(sender, TextBox)

        '全体を選択
        mobjObject.SelectAll()

    End Sub

    '------------------------------------------------------------------------------
    '各テキストボックスでマウスが押されたときのイベント
    '
    '[説明]
    ' 押されたテキストボックスの文字列を全選択する
    '
    '[引数]
    ' sender：押されたコントロール
    ' e：イベントのデータ
    '------------------------------------------------------------------------------
    Private Sub テキスト_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt余分長さ.MouseDown, txt組数.MouseDown, txt穴位置幅.MouseDown, txt内径.MouseDown, txtヤキバメ径.MouseDown, txt縦壁厚さ.MouseDown, txt底径.MouseDown, txt外径.MouseDown, txt長さ.MouseDown, txt開き幅.MouseDown, txt寸法間余分.MouseDown, txt穴径.MouseDown, txt横壁厚さ.MouseDown, txt短縮長さ.MouseDown, txt寸法開始横余分.MouseDown, txt寸法開始縦余分.MouseDown, txt文字サイズ.MouseDown
        Dim mobjObject As TextBox

        'オブジェクト
        mobjObject = CType(sender, TextBox)

        '全体を選択
        If mstrTarget <> mobjObject.Name Then
            ' mstrTarget holds the name of the box last entered by a click. Only the first click
            ' in a box selects all. Later clicks in the same box keep normal caret placement until
            ' テキスト_Leave clears the name.
            mstrTarget = mobjObject.Name
            mobjObject.SelectAll()
        End If

    End Sub

    '------------------------------------------------------------------------------
    '各テキストボックスでフォーカスがはずれた時の処理
    '
    '[説明]
    ' 選択対象のテキストボックスの記録を解除する
    '
    '[引数]
    ' sender：押されたコントロール
    ' e：イベントのデータ
    '------------------------------------------------------------------------------
    Private Sub テキスト_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt余分長さ.Leave, txt組数.Leave, txt穴位置幅.Leave, txt内径.Leave, txtヤキバメ径.Leave, txt縦壁厚さ.Leave, txt底径.Leave, txt外径.Leave, txt長さ.Leave, txt開き幅.Leave, txt寸法間余分.Leave, txt穴径.Leave, txt横壁厚さ.Leave, txt短縮長さ.Leave, txt寸法開始横余分.Leave, txt寸法開始縦余分.Leave, txt文字サイズ.Leave
        ' The name is cleared only when it matches this box, so the first click after returning to
        ' the box selects all again.
        Dim mobjObject As TextBox

        'オブジェクト
        mobjObject = CType(sender, TextBox)

        '選択対象を解除
        If mstrTarget = mobjObject.Name Then mstrTarget = ""

    End Sub

#End Region

#Region "テキスト更新"
    '------------------------------------------------------------------------------
    '各テキストボックスでの文字列修正時の処理
    '
    '[説明]
    ' 編集中フラグを立てる
    '
    '[引数]
    ' sender：押されたコントロール
    ' e：イベントのデータ
    '------------------------------------------------------------------------------
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txt余分長さ.TextChanged, _
        txt組数.TextChanged, txt穴位置幅.TextChanged, txt内径.TextChanged, txtヤキバメ径.TextChanged, _
        txt縦壁厚さ.TextChanged, txt底径.TextChanged, txt外径.TextChanged, txt長さ.TextChanged, _
        txt開き幅.TextChanged, txt寸法間余分.TextChanged, txt穴径.TextChanged, txt横壁厚さ.TextChanged, _
        txt短縮長さ.TextChanged, _
        txt寸法開始横余分.TextChanged, txt寸法開始縦余分.TextChanged, txt文字サイズ.TextChanged

        ' Any change raises this flag, including text written back by テキスト更新 itself. テキスト更新 does
        ' nothing unless the flag is set, so a box the user left untouched keeps its stored value.
        mbln編集中 = True
    End Sub

    'テキストバリデート
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
        txt余分長さ.Validating, _
        txt組数.Validating, txt穴位置幅.Validating, txt内径.Validating, txtヤキバメ径.Validating, _
        txt縦壁厚さ.Validating, txt底径.Validating, txt外径.Validating, txt長さ.Validating, _
        txt開き幅.Validating, txt寸法間余分.Validating, txt穴径.Validating, txt横壁厚さ.Validating, _
        txt短縮長さ.Validating, _
        txt寸法開始横余分.Validating, txt寸法開始縦余分.Validating, txt文字サイズ.Validating

        ' e.Cancel is never set, so focus always moves on. Text that is not numeric is replaced
        ' with the stored value rather than rejected.
        Call テキスト更新(sender)
    End Sub

    ''' <summary>
    ''' Parses the sender's text into the matching field, clamps it to that field's range and writes
    ''' the clamped value back as text. Text that is not numeric leaves the field unchanged, so the
    ''' box shows its previous value again. Boxes are matched by Name. Any name not listed falls
    ''' into the last Case Else branch and is stored in msng長さ.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        Dim mobjObject As TextBox, msng数値 As Single

        'オブジェクト
        mobjObject = CType(sender, TextBox)

        '編集中のとき
        If mbln編集中 = True Then
            'オブジェクト 名前別
            Select Case mobjObject.Name
                ' The set count is clamped to 1..99. For example, "150" stores 99, "0" or "-3"
                ' store 1, and "12" stores 12.
                Case "txt組数"
                    If IsNumeric(mobjObject.Text) = True Then
                        If CDbl(mobjObject.Text) > 99 Then
                            mbyt組数 = 99
                        ElseIf CDbl(mobjObject.Text) < 1 Then
                            mbyt組数 = 1
                        Else
                            mbyt組数 = CDbl(mobjObject.Text)
                        End If
                    End If
                    ' The text is written back even when it was not numeric, so "abc" is replaced
                    ' by the last valid count.
                    mobjObject.Text = mbyt組数
                Case "txt文字サイズ"
                    ' The character size range is 0.001 to 99.999. For example, "0" becomes 0.001
                    ' and "120" becomes 99.999.
                    If IsNumeric(mobjObject.Text) = True Then
                        If CDbl(mobjObject.Text) > 99.999F Then
                            msng文字サイズ = 99.999F
                        ElseIf CDbl(mobjObject.Text) < 0.001F Then
                            msng文字サイズ = 0.001F
                        Else
                            msng文字サイズ = CSng(mobjObject.Text)
                        End If
                    End If
                    ' The "0.####" format shows at most four decimals and no trailing zeros. For
                    ' example, 2.50 is shown as "2.5" and 3 as "3".
                    mobjObject.Text = msng文字サイズ.ToString("0.####")

                ' These five boxes share the range 0.001..999.999. The current field is copied
                ' into msng数値 and replaced by the text if the text is numeric, clamping it when
                ' out of range. A second switch on the name then copies the value back to the same
                ' field.
                Case "txt縦壁厚さ", "txt開き幅", "txt横壁厚さ", "txt穴径", "txt穴位置幅"
                    'オブジェクト 名前別
                    Select Case mobjObject.Name
                        Case "txt縦壁厚さ"
                            msng数値 = msng縦壁厚さ
                        Case "txt開き幅"
                            msng数値 = msng開き幅
                        Case "txt横壁厚さ"
                            msng数値 = msng横壁厚さ
                        Case "txt穴径"
                            msng数値 = msng穴径
                        Case Else
                            ' Case Else here can only be txt穴位置幅, because the outer Case lists
                            ' exactly these five names.
                            msng数値 = msng穴位置幅
                    End Select

                    'テキスト変換
                    If IsNumeric(mobjObject.Text) = True Then
                        If CDbl(mobjObject.Text) > 999.999F Then
                            msng数値 = 999.999F
                        ElseIf CDbl(mobjObject.Text) < 0.001F Then
                            msng数値 = 0.001F
                        Else
                            ' In-range text is converted to Single by an implicit conversion.
                            ' Extra decimals are kept at Single precision, but the next line shows
                            ' them rounded to four places.
                            msng数値 = mobjObject.Text
                        End If
                    End If
                    mobjObject.Text = msng数値.ToString("0.####")

                    'オブジェクト 名前別
                    Select Case mobjObject.Name
                        Case "txt縦壁厚さ"
                            msng縦壁厚さ = msng数値
                        Case "txt開き幅"
                            msng開き幅 = msng数値
                        Case "txt横壁厚さ"
                            msng横壁厚さ = msng数値
                        Case "txt穴径"
                            msng穴径 = msng数値
                        Case Else
                            msng穴位置幅 = msng数値
                    End Select

                ' These four offset boxes accept 0, because their lower clamp is 0 rather than
                ' 0.001. For example, "-5" stores 0 and "12000" stores 9999.999.
                Case "txt余分長さ", "txt寸法開始縦余分", "txt寸法開始横余分", "txt寸法間余分"
                    'オブジェクト 名前別
                    Select Case mobjObject.Name
                        Case "txt余分長さ"
                            msng数値 = msng余分長さ
                        Case "txt寸法開始縦余分"
                            msng数値 = msng寸法開始縦余分
                        Case "txt寸法開始横余分"
                            msng数値 = msng寸法開始横余分
                        Case Else
                            msng数値 = msng寸法間余分
                    End Select

                    'テキスト変換
                    If IsNumeric(mobjObject.Text) = True Then
                        If CDbl(mobjObject.Text) > 9999.999F Then
                            msng数値 = 9999.999F
                        ElseIf CDbl(mobjObject.Text) < 0 Then
                            msng数値 = 0
                        Else
                            msng数値 = mobjObject.Text
                        End If
                    End If
                    mobjObject.Text = msng数値.ToString("0.####")

                    'オブジェクト 名前別
                    Select Case mobjObject.Name
                        Case "txt余分長さ"
                            msng余分長さ = msng数値
                        Case "txt寸法開始縦余分"
                            msng寸法開始縦余分 = msng数値
                        Case "txt寸法開始横余分"
                            msng寸法開始横余分 = msng数値
                        Case Else
                            msng寸法間余分 = msng数値
                    End Select

                ' All remaining boxes (txt外径, txtヤキバメ径, txt底径, txt内径, txt短縮長さ and txt長さ) use the
                ' range 0.001..9999.999. For example, "0" becomes 0.001 while "250.5" is kept.
                Case Else
                    'オブジェクト 名前別
                    Select Case mobjObject.Name
                        Case "txt外径"
                            msng数値 = msng外径
                        Case "txtヤキバメ径"
                            msng数値 = msngヤキバメ径
                        Case "txt底径"
                            msng数値 = msng底径
                        Case "txt内径"
                            msng数値 = msng内径
                        Case "txt短縮長さ"
                            msng数値 = msng短縮長さ
                        Case Else
                            ' Case Else maps to msng長さ, which is where any text box name the outer
                            ' cases do not list ends up.
                            msng数値 = msng長さ
                    End Select

                    'テキスト変換
                    If IsNumeric(mobjObject.Text) = True Then
                        If CDbl(mobjObject.Text) > 9999.999F Then
                            msng数値 = 9999.999F
                        ElseIf CDbl(mobjObject.Text) < 0.001F Then
                            msng数値 = 0.001F
                        Else
                            msng数値 = mobjObject.Text
                        End If
                    End If
                    mobjObject.Text = msng数値.ToString("0.####")

                    'オブジェクト 名前別
                    Select Case mobjObject.Name
                        Case "txt外径"
                            msng外径 = msng数値
                        Case "txtヤキバメ径"
                            msngヤキバメ径 = msng数値
                        Case "txt底径"
                            msng底径 = msng数値
                        Case "txt内径"
                            msng内径 = msng数値
                        Case "txt短縮長さ"
                            msng短縮長さ = msng数値
                        Case Else
                            msng長さ = msng数値
                    End Select
            End Select

            ' The flag is cleared after the write-back, because assigning Text above can raise
            ' TextChanged and set the flag again. Clearing it here means a later Validating on the
            ' unchanged box skips re-parsing it.
            mbln編集中 = False
        End If
    End Sub
#End Region

#Region "タブ管理"
    '------------------------------------------------------------------------------
    'エンターキーが押されたときのタブ制御
    '
    '[説明]
    '[引数]
    ' sender：押されたコントロール
    '------------------------------------------------------------------------------
    Private Sub タブ管理(ByVal sender As Object)

        ' Enter moves focus in a fixed loop: combo, then the checked 基準点 radio, 文字サイズ, the
        ' short-display check box and so on through to 組数, then back to the combo. If the sender
        ' is not in the chain, focus stays where it is.
        If sender Is Me.cbo一括寸法 Then
            ' Focus goes to whichever 基準点 radio is checked, so the chain lands on the current
            ' choice.
            If Me.rdo基準点1_1.Checked = True Then
                Me.rdo基準点1_1.Focus()
            Else
                Me.rdo基準点1_2.Focus()
            End If

        ElseIf sender Is Me.rdo基準点1_1 Or sender Is Me.rdo基準点1_2 Then
            Me.txt文字サイズ.Focus()

        ElseIf sender Is Me.txt文字サイズ Then
            Me.chk短縮表示.Focus()

        ElseIf sender Is Me.chk短縮表示 Then
            ' CanFocus is false for a disabled or hidden box, in which case the chain skips that
            ' box and goes to the next check box.
            If Me.txt短縮長さ.CanFocus = True Then
                Me.txt短縮長さ.Focus()
            Else
                Me.chk基準線使用.Focus()
            End If

        ElseIf sender Is Me.txt短縮長さ Then
            Me.chk基準線使用.Focus()

        ElseIf sender Is Me.chk基準線使用 Then
            If Me.txt余分長さ.CanFocus = True Then
                Me.txt余分長さ.Focus()
            Else
                Me.chk寸法使用.Focus()

            End If

        ElseIf sender Is Me.txt余分長さ Then
            Me.chk寸法使用.Focus()

        ElseIf sender Is Me.chk寸法使用 Then
            ' When the dimension boxes cannot take focus, the chain jumps past all three of them
            ' to txt外径.
            If Me.txt寸法開始縦余分.CanFocus = True Then
                Me.txt寸法開始縦余分.Focus()
            Else
                Me.txt外径.Focus()
            End If

        ElseIf sender Is Me.txt寸法開始縦余分 Then
            Me.txt寸法開始横余分.Focus()

        ElseIf sender Is Me.txt寸法開始横余分 Then
            Me.txt寸法間余分.Focus()

        ElseIf sender Is Me.txt寸法間余分 Then
            Me.txt外径.Focus()

        ElseIf sender Is Me.txt外径 Then
            Me.txtヤキバメ径.Focus()

        ElseIf sender Is Me.txtヤキバメ径 Then
            Me.txt底径.Focus()

        ElseIf sender Is Me.txt底径 Then
            Me.txt内径.Focus()

        ElseIf sender Is Me.txt内径 Then
            Me.txt長さ.Focus()

        ElseIf sender Is Me.txt長さ Then
            Me.chk縦壁使用.Focus()

        ElseIf sender Is Me.chk縦壁使用 Then
            ' The same CanFocus skip applies here: without a focusable wall thickness box, focus
            ' goes straight to txt開き幅.
            If Me.txt縦壁厚さ.CanFocus = True Then
                Me.txt縦壁厚さ.Focus()
            Else
                Me.txt開き幅.Focus()
            End If

        ElseIf sender Is Me.txt縦壁厚さ Then
            Me.txt開き幅.Focus()

        ElseIf sender Is Me.txt開き幅 Then
            Me.txt横壁厚さ.Focus()

        ElseIf sender Is Me.txt横壁厚さ Then
            Me.txt穴径.Focus()

        ElseIf sender Is Me.txt穴径 Then
            Me.txt穴位置幅.Focus()

        ElseIf sender Is Me.txt穴位置幅 Then
            Me.txt組数.Focus()

        ElseIf sender Is Me.txt組数 Then
            Me.cbo一括寸法.Focus()

        End If

    End Sub
#End Region

#Region "状態変更"
    '------------------------------------------------------------------------------
    '図面条件変更
    '
    '[説明]
    '
    '[引数]
    ' Sender：送信元オブジェクト
    '------------------------------------------------------------------------------
    Private Sub 変更(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo基準点1_2.CheckedChanged, chk縦壁使用.CheckedChanged, chk基準線使用.CheckedChanged, rdo基準点1_1.CheckedChanged, chk短縮表示.CheckedChanged, chk寸法使用.CheckedChanged, cbo一括寸法.SelectedIndexChanged
        ' Any change made while mblnイベント停止 is set skips both 状態変更 and the repaint.
        If mblnイベント停止 Then Exit Sub
        Call 状態変更()
        ' Only chk縦壁使用 triggers a repaint, because it is the one control the Paint handler reads.
        If sender Is Me.chk縦壁使用 Then Me.Invalidate()
    End Sub
#End Region

#Region "Paint"
    '------------------------------------------------------------------------------
    'Paintイベント
    '
    '[説明]
    '
    '[引数]
    ' Sender：送信元オブジェクト
    ' e：Paintイベントパラメータ
    '------------------------------------------------------------------------------
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        'CreateGraphicsメソッドによる描画
        Dim gr As Graphics = Me.CreateGraphics()    'gr を作成

        'ペンオブジェクトを作成
        Dim myPen1 As New Pen(Color.Black, 1)
        ' myPen2 draws the red centre lines, which become dashed once DashPattern is set below.
        ' myPen1 draws all outlines and dimension lines.
        Dim myPen2 As New Pen(Color.Red, 1)

        '円
        Dim lng外径円左 As Single = 35
        ' All coordinates are fixed pixels, and the four front-view circles share the centre (90,
        ' 270). For example, the outer circle's bounds start at 35 with top 215 and a 110-pixel
        ' diameter, giving 35 + 55 = 90 and 215 + 55 = 270. That matches the centre lines drawn at
        ' x = 90 and y = 270.
        Dim lng外径円右 As Single = 145, lng外径円上 As Single = 215
        Dim lngヤキバメ径円左 As Single = 42.5, lngヤキバメ径円右 As Single = 137.5, lngヤキバメ径円上 As Single = 222.5
        Dim lng底径円左 As Single = 50, lng底径円右 As Single = 130, lng底径円上 As Single = 230
        Dim lng内径円左 As Single = 57.5, lng内径円右 As Single = 122.5, lng内径円上 As Single = 237.5

        '目盛線
        Dim lng縦線Ａ横 As Single = 82.5, lng縦線Ｂ横 As Single = 97.5, lng縦線上始 As Single = 223.5
        Dim lng縦線上終 As Single = 231, lng縦線下始 As Single = 309, lng縦線下終 As Single = 316.5
        Dim lng横線上縦 As Single = 262.5, lng横線下縦 As Single = 277.5
        Dim lng横線Ａ始 As Single = 43.5, lng横線Ａ終 As Single = 51
        Dim lng横線Ｂ始 As Single = 129, lng横線Ｂ終 As Single = 136.5

        '中心線
        Dim lng中心線縦始 As Single = 205, lng中心線縦終 As Single = 335
        Dim lng中心線横始 As Single = 25, lng中心線横終 As Single = 155

        '円の寸法線
        Dim lng上寸法補助終 As Single = 256
        Dim lng外径寸法縦 As Single = 167, lng外径寸法補助始 As Single = lng外径寸法縦 - 7
        ' The right-hand dimension lines extend past their circles: ヤキバメ径 ends at 137.5 + 150 =
        ' 287.5 and 内径 at 122.5 + 117 = 239.5.
        Dim lngヤキバメ径寸法縦 As Single = 191, lngヤキバメ径寸法終 As Single = lngヤキバメ径円右 + 150, lngヤキバメ径寸法補助始 As Single = lngヤキバメ径寸法縦 - 7
        Dim lng下寸法補助終 As Single = 284
        Dim lng底径寸法縦 As Single = 360, lng底径寸法補助始 As Single = lng底径寸法縦 + 7
        Dim lng内径寸法縦 As Single = 343, lng内径寸法終 As Single = lng内径円右 + 117, lng内径寸法補助始 As Single = lng内径寸法縦 + 7

        '側面
        Dim lng側面右 As Single = 557, lng縦壁左 As Single = 439, lng縦壁右 As Single = lng側面右 - 7
        Dim lng穴部左 As Single = 469, lng穴部右 As Single = lng側面右 - 7 - 30
        ' The side-view step rows are built cumulatively from 214 with gaps of 30, 7, 30, 7, 30, 7
        ' and 7. This gives rows at 214, 244, 251, 281, 288, 318, 325 and 332, so changing
        ' lng側面段１縦 shifts the whole side view.
        Dim lng側面段１縦 As Single = 214, lng側面段２縦 As Single = lng側面段１縦 + 30, lng側面段３縦 As Single = lng側面段２縦 + 7
        Dim lng側面段４縦 As Single = lng側面段３縦 + 30, lng側面段５縦 As Single = lng側面段４縦 + 7
        Dim lng側面段６縦 As Single = lng側面段５縦 + 30, lng側面段７縦 As Single = lng側面段６縦 + 7, lng側面段８縦 As Single = lng側面段７縦 + 7

        '穴
        Dim lng穴１中心横 As Single = lng側面右 - 15, lng穴１中心縦 As Single = lng側面段１縦 + 15
        Dim lng穴１左 As Single = lng穴１中心横 - 7.5, lng穴１上 As Single = lng穴１中心縦 - 7.5
        Dim lng穴１横線始 As Single = lng穴１左 - 10, lng穴１横線終 As Single = lng穴１中心横 + 7.5 + 10
        Dim lng穴１縦線始 As Single = lng穴１上 - 10, lng穴１縦線終 As Single = lng穴１中心縦 + 7.5 + 10
        Dim lng穴２中心横 As Single = 447, lng穴２中心縦 As Single = lng側面段５縦 + 15
        Dim lng穴２左 As Single = lng穴２中心横 - 7.5, lng穴２上 As Single = lng穴２中心縦 - 7.5
        Dim lng穴２下 As Single = lng穴２中心縦 + 7.5
        Dim lng穴２横線始 As Single = lng穴２左 - 10, lng穴２横線終 As Single = lng穴２中心横 + 7.5 + 10
        Dim lng穴２縦線始 As Single = lng穴２上 - 10, lng穴２縦線終 As Single = lng穴２中心縦 + 7.5 + 10

        '側面の寸法線
        Dim lng側面寸法補助終 As Single = 200
        Dim lng側面寸法縦 As Single = 167, lng側面寸法補助始 As Single = lng側面寸法縦 - 7
        Dim lng縦壁寸法縦 As Single = 191, lng縦壁寸法補助始 As Single = lng縦壁寸法縦 - 7
        Dim lng縦壁寸法始 As Single = 307
        Dim lng開き幅寸法終 As Single = lng側面右 + 110
        Dim lng開き幅寸法補助終 As Single = lng側面段４縦 - 7
        Dim lng右寸法補助始 As Single = lng側面右 + 7
        Dim lng右寸法横 As Single = lng側面右 + 15, lng右寸法補助終 As Single = lng右寸法横 + 7
        Dim lng穴寸法補助終 As Single = 440, lng穴寸法横 As Single = 422, lng穴寸法補助始 As Single = lng穴寸法横 - 7
        ' The set dimension line sits 19 below the last step row, at 332 + 19 = 351. Its extension
        ' lines start 7 below the bottom row and 7 below the end of hole 2's vertical centre line.
        Dim lng組寸法補助始 As Single = lng側面段８縦 + 7, lng組寸法補助始２ As Single = lng穴２縦線終 + 7
        Dim lng組寸法縦 As Single = lng側面段８縦 + 19, lng組寸法補助終 As Single = lng組寸法縦 + 7
        Dim lng組寸法始 As Single = 307

        '縦壁　計算
        Dim lng側面中左 As Single, lng側面中右 As Single
        ' With the vertical wall, the inner side edges move in to 439 and 550. Without it they sit
        ' at the outer edges 432 and 557, so the step lines reach the full width.
        If Me.chk縦壁使用.Checked = True Then
            lng側面中左 = lng縦壁左
            lng側面中右 = lng縦壁右
        Else
            lng側面中左 = 432
            lng側面中右 = lng側面右
        End If

        ' The 10-on, 4-off pattern applies to every centre line drawn later with myPen2.
        myPen2.DashPattern = New Single() {10, 4}

        '円
        gr.DrawArc(myPen1, lng外径円左, lng外径円上, 110, 110, 0, 360)
        gr.DrawArc(myPen1, lngヤキバメ径円左, lngヤキバメ径円上, 95, 95, 0, 360)
        gr.DrawArc(myPen1, lng底径円左, lng底径円上, 80, 80, 0, 360)
        gr.DrawArc(myPen1, lng内径円左, lng内径円上, 65, 65, 0, 360)

        '目盛線
        gr.DrawLine(myPen1, lng縦線Ａ横, lng縦線上始, lng縦線Ａ横, lng縦線上終)
        gr.DrawLine(myPen1, lng縦線Ｂ横, lng縦線上始, lng縦線Ｂ横, lng縦線上終)
        gr.DrawLine(myPen1, lng縦線Ａ横, lng縦線下始, lng縦線Ａ横, lng縦線下終)
        gr.DrawLine(myPen1, lng縦線Ｂ横, lng縦線下始, lng縦線Ｂ横, lng縦線下終)
        gr.DrawLine(myPen1, lng横線Ａ始, lng横線上縦, lng横線Ａ終, lng横線上縦)
        gr.DrawLine(myPen1, lng横線Ａ始, lng横線下縦, lng横線Ａ終, lng横線下縦)
        gr.DrawLine(myPen1, lng横線Ｂ始, lng横線上縦, lng横線Ｂ終, lng横線上縦)
        gr.DrawLine(myPen1, lng横線Ｂ始, lng横線下縦, lng横線Ｂ終, lng横線下縦)

        '外径寸法
        gr.DrawLine(myPen1, lng外径円左, lng外径寸法縦, lng外径円右, lng外径寸法縦)
        gr.DrawLine(myPen1, lng外径円左, lng外径寸法補助始, lng外径円左, lng上寸法補助終)
        gr.DrawLine(myPen1, lng外径円右, lng外径寸法補助始, lng外径円右, lng上寸法補助終)

        'ヤキバメ径寸法
        gr.DrawLine(myPen1, lngヤキバメ径円左, lngヤキバメ径寸法縦, lngヤキバメ径寸法終, lngヤキバメ径寸法縦)
        gr.DrawLine(myPen1, lngヤキバメ径円左, lngヤキバメ径寸法補助始, lngヤキバメ径円左, lng上寸法補助終)
        gr.DrawLine(myPen1, lngヤキバメ径円右, lngヤキバメ径寸法補助始, lngヤキバメ径円右, lng上寸法補助終)

        '底径寸法
        gr.DrawLine(myPen1, lng底径円左, lng底径寸法縦, lng底径円右, lng底径寸法縦)
        gr.DrawLine(myPen1, lng底径円左, lng底径寸法補助始, lng底径円左, lng下寸法補助終)
        gr.DrawLine(myPen1, lng底径円右, lng底径寸法補助始, lng底径円右, lng下寸法補助終)

        '内径寸法
        gr.DrawLine(myPen1, lng内径円左, lng内径寸法縦, lng内径寸法終, lng内径寸法縦)
        gr.DrawLine(myPen1, lng内径円左, lng内径寸法補助始, lng内径円左, lng下寸法補助終)
        gr.DrawLine(myPen1, lng内径円右, lng内径寸法補助始, lng内径円右, lng下寸法補助終)

        '中心線
        gr.DrawLine(myPen2, 90, lng中心線縦始, 90, lng中心線縦終)
        gr.DrawLine(myPen2, lng中心線横始, 270, lng中心線横終, 270)

        '側面
        gr.DrawLine(myPen1, 432, 207, lng側面右, 207)
        gr.DrawLine(myPen1, 432, 207, 432, lng側面段８縦)
        gr.DrawLine(myPen1, lng側面右, 207, lng側面右, lng側面段８縦)
        gr.DrawLine(myPen1, lng側面中左, lng側面段１縦, lng側面右, lng側面段１縦)
        gr.DrawLine(myPen1, lng穴部左, lng側面段２縦, lng側面右, lng側面段２縦)
        gr.DrawLine(myPen1, lng穴部左, lng側面段３縦, lng側面中右, lng側面段３縦)
        gr.DrawLine(myPen1, lng穴部左, lng側面段２縦, lng穴部左, lng側面段３縦)
        gr.DrawLine(myPen1, lng側面中左, lng側面段４縦, lng穴部右, lng側面段４縦)
        gr.DrawLine(myPen1, 432, lng側面段５縦, lng穴部右, lng側面段５縦)
        gr.DrawLine(myPen1, lng穴部右, lng側面段４縦, lng穴部右, lng側面段５縦)
        gr.DrawLine(myPen1, 432, lng側面段６縦, lng側面中右, lng側面段６縦)
        gr.DrawLine(myPen1, lng側面中左, lng側面段７縦, lng側面右, lng側面段７縦)

        '穴
        gr.DrawArc(myPen1, lng穴１左, lng穴１上, 15, 15, 0, 360)
        gr.DrawArc(myPen1, lng穴２左, lng穴２上, 15, 15, 0, 360)

        '穴の中心線
        gr.DrawLine(myPen2, lng穴１横線始, lng穴１中心縦, lng穴１横線終, lng穴１中心縦)
        gr.DrawLine(myPen2, lng穴１中心横, lng穴１縦線始, lng穴１中心横, lng穴１縦線終)
        gr.DrawLine(myPen2, lng穴２横線始, lng穴２中心縦, lng穴２横線終, lng穴２中心縦)
        gr.DrawLine(myPen2, lng穴２中心横, lng穴２縦線始, lng穴２中心横, lng穴２縦線終)

        ' The wall lines are drawn only when chk縦壁使用 is checked, as three segments between the
        ' step rows.
        If Me.chk縦壁使用.Checked = True Then
            '縦壁
            gr.DrawLine(myPen1, lng縦壁左, lng側面段１縦, lng縦壁左, lng側面段４縦)
            gr.DrawLine(myPen1, lng縦壁左, lng側面段７縦, lng縦壁左, lng側面段８縦)
            gr.DrawLine(myPen1, lng縦壁右, lng側面段３縦, lng縦壁右, lng側面段６縦)
        End If

        '側面寸法
        gr.DrawLine(myPen1, 432, lng側面寸法縦, lng側面右, lng側面寸法縦)
        gr.DrawLine(myPen1, 432, lng側面寸法補助始, 432, lng側面寸法補助終)
        gr.DrawLine(myPen1, lng側面右, lng側面寸法補助始, lng側面右, lng側面寸法補助終)

        '右寸法
        gr.DrawLine(myPen1, lng右寸法横, 207, lng右寸法横, lng側面段１縦)
        gr.DrawLine(myPen1, lng右寸法補助始, 207, lng右寸法補助終, 207)
        gr.DrawLine(myPen1, lng右寸法補助始, lng側面段１縦, lng右寸法補助終, lng側面段１縦)

        '開き幅寸法
        gr.DrawLine(myPen1, lng穴部右, lng縦壁寸法縦, lng開き幅寸法終, lng縦壁寸法縦)
        gr.DrawLine(myPen1, lng穴部右, lng縦壁寸法補助始, lng穴部右, lng開き幅寸法補助終)

        '穴寸法
        gr.DrawLine(myPen1, lng穴寸法横, lng穴２上, lng穴寸法横, lng穴２下)
        gr.DrawLine(myPen1, lng穴寸法補助始, lng穴２上, lng穴寸法補助終, lng穴２上)
        gr.DrawLine(myPen1, lng穴寸法補助始, lng穴２下, lng穴寸法補助終, lng穴２下)

        '組寸法
        gr.DrawLine(myPen1, lng組寸法始, lng組寸法縦, lng穴２中心横, lng組寸法縦)
        gr.DrawLine(myPen1, 432, lng組寸法補助始, 432, lng組寸法補助終)
        gr.DrawLine(myPen1, lng穴２中心横, lng組寸法補助始２, lng穴２中心横, lng組寸法補助終)

        '縦壁を使用しない場合は灰色
        If Me.chk縦壁使用.Checked = False Then
            ' Turning myPen1 grey here affects only the 縦壁寸法 lines drawn after it, which is why
            ' those lines come last. Every earlier line has already been drawn in black.
            myPen1.Color = Color.Gray
        End If

        '縦壁寸法
        gr.DrawLine(myPen1, lng縦壁寸法始, lng縦壁寸法縦, lng縦壁左, lng縦壁寸法縦)
        gr.DrawLine(myPen1, lng縦壁左, lng縦壁寸法補助始, lng縦壁左, lng側面寸法補助終)

        ' Each Paint call creates new pens and a new Graphics from CreateGraphics, so they are all
        ' disposed at the end of the call.
        myPen1.Dispose()
        myPen2.Dispose()
        gr.Dispose()

    End Sub
#End Region

#Region "初期化ボタン"
    '------------------------------------------------------------------------------
    '初期化ボタンを押したときの処理
    '
    '[説明]
    '
    '[引数]
    ' sender：押されたコントロール
    ' e：イベントのデータ
    '------------------------------------------------------------------------------
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click
        ' Answering No leaves every value as it is. Only Yes goes on to the reset steps.
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "初期化") Then
            Exit Sub
        End If
        ' データ読込 is called with True, then 状態変更. The form is invalidated last so the drawing
        ' matches the check box state after these steps.
        Call データ読込(True)
        Call 状態変更()
        '再描画
        Me.Invalidate()
    End Sub
#End Region

#Region "基準点指定ボタン"
    '------------------------------------------------------------------------------
    '基準点指定ボタンを押したときの処理
    '
    '[説明]
    '
    '[引数]
    ' sender：押されたコントロール
    ' e：イベントのデータ
    '------------------------------------------------------------------------------
    Private Sub btn基準点1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn基準点1.Click
        ' The form is disabled while 基準点指定 runs with this form and point 1, so its controls cannot
        ' be used until the call returns.
        Me.Enabled = False
        Call 基準点指定(Me, 1)
        Me.Enabled = True
    End Sub
#End Region

End Class

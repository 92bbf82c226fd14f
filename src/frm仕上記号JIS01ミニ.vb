' Lets the user edit the surface finish symbol settings held in the shared structure gstu仕上渡し. On
' load the combo lists are filled, データ読込 copies the structure into the controls and the cached
' numbers with change events muted, and 状態変更 enables or shows controls to match the current
' choices. While editing, 変更 reacts to selection changes, テキスト更新 clamps and caches typed numbers,
' and タブ管理 moves focus in a fixed chain when Enter is pressed. The paint handler draws a sample
' symbol with leader lines to the controls, and the back button writes everything back through
' データ書込 before closing.
Option Strict Off
Option Explicit On
Public Class frm仕上記号JIS01ミニ

    ' *********************************************************
    '　仕上記号ＪＩＳ’０１設定フォーム
    '
    ' *********************************************************

    Private mblnイベント停止 As Boolean = True     '   データ格納中にイベントが起こってしまう
    ''' <summary>
    ''' Set True by TextChanged on any of the five text boxes; テキスト更新 does nothing while it is
    ''' False, so an untouched box keeps its loaded text.
    ''' </summary>
    Private mbln編集中 As Boolean = False
    Private mstrTarget As String 'テキストボックス識別子
    ''' <summary>
    ''' Last accepted values of the three number boxes: テキスト更新 sets them, a non-numeric entry falls
    ''' back to them, and データ書込 saves these rather than the box text.
    ''' </summary>
    Private msng削り代 As Single
    Private msng上数値 As Single
    Private msng下数値 As Single


    ' *******************************
    '　状態変更
    '
    '    しようパターンごとのコントロールの状態設定
    '
    '    使用しない
    '    旧入力
    '    加工方法
    '    筋目方向
    '    指示記号
    '    削り代出力
    '    数値
    '
    ' *******************************
    Private Sub 状態変更()
        Dim blnEnabled As Boolean

        ' Master switch: with 使用 unchecked every input below is disabled, whatever the other
        ' choices are.
        If chk使用.Checked = True Then blnEnabled = True Else blnEnabled = False
        lbl旧入力.Enabled = blnEnabled
        cbo旧入力.Enabled = blnEnabled
        lbl加工方法.Enabled = blnEnabled
        cbo加工方法.Enabled = blnEnabled
        lbl筋目方向.Enabled = blnEnabled
        cbo筋目方向.Enabled = blnEnabled
        lbl指示記号.Enabled = blnEnabled
        cbo指示記号.Enabled = blnEnabled
        chk削り代出力.Enabled = blnEnabled
        lbl上パラメータ.Enabled = blnEnabled
        cbo上パラメータ.Enabled = blnEnabled

        If chk使用.Checked = True And chk削り代出力.Checked = True Then blnEnabled = True Else blnEnabled = False
        lbl削り代.Enabled = blnEnabled
        txt削り代.Enabled = blnEnabled

        ' Upper value and lower parameter need an upper parameter other than 無し; e.g. 使用 checked
        ' with upper Ra (1) enables txt上数値 and cbo下パラメータ.
        If chk使用.Checked = True And cbo上パラメータ.SelectedIndex <> 0 Then blnEnabled = True Else blnEnabled = False
        lbl上数値.Enabled = blnEnabled
        txt上数値.Enabled = blnEnabled
        txt上記述.Enabled = blnEnabled
        lbl下パラメータ.Enabled = blnEnabled
        cbo下パラメータ.Enabled = blnEnabled

        ' Index 4 (記述) swaps the numeric box for the free-text box in the same place, so only one
        ' of the pair is ever visible.
        If cbo上パラメータ.SelectedIndex = 4 Then
            lbl上数値.Text = "記述"
            txt上記述.Visible = True
            txt上数値.Visible = False
        Else
            lbl上数値.Text = "数値"
            txt上記述.Visible = False
            txt上数値.Visible = True
        End If

        ' The lower value needs both parameters set; with upper Ra and lower 無し, txt下数値 stays
        ' disabled even though cbo下パラメータ is enabled.
        If chk使用.Checked = True And cbo上パラメータ.SelectedIndex <> 0 And cbo下パラメータ.SelectedIndex <> 0 Then blnEnabled = True Else blnEnabled = False
        lbl下数値.Enabled = blnEnabled
        txt下数値.Enabled = blnEnabled
        If cbo下パラメータ.SelectedIndex = 4 Then
            lbl下数値.Text = "記述"
            txt下記述.Visible = True
            txt下数値.Visible = False
        Else
            lbl下数値.Text = "数値"
            txt下記述.Visible = False
            txt下数値.Visible = True
        End If

        ' The lower text box is enabled only when it is also the visible one, i.e. lower parameter
        ' 記述.
        If chk使用.Checked = True And cbo上パラメータ.SelectedIndex <> 0 _
                And cbo下パラメータ.SelectedIndex = 4 Then txt下記述.Enabled = True _
        Else txt下記述.Enabled = False

    End Sub

    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim hlp As New System.Windows.Forms.HelpProvider  '   HelpProviderオブジェクト

        ' ヘルプファイルの指定
        hlp.HelpNamespace = System.Windows.Forms.Application.StartupPath & "\kurara.chm"
        ' F1が押されたときに表示するヘルプを指定する
        hlp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        ' F1が押されたときに表示するヘルプのIDを指定する
        hlp.SetHelpKeyword(Me, "201010")

        ' Only indices 1 to 6 carry preset values in 変更, and index 7 selects a roughness range;
        ' this combo is never saved.
        With cbo旧入力.Items
            .Add("使用しない")
            .Add("▽(25)")
            .Add("▽半(12.5)")
            .Add("▽▽(6.3)")
            .Add("▽▽半(3.2)")
            .Add("▽▽▽(1.6)")
            .Add("▽▽▽▽(0.2)")
            .Add("～")
        End With

        ' Item i is entry i of the gstr arrays, the index the output routines read from byt表記.
        cbo加工方法.Items.Add("無し")
        For i As Integer = 1 To 24
            cbo加工方法.Items.Add(gstr仕上加工出力(i) & ":" & gstr仕上加工言葉出力(i))
        Next

        ' The selected index is stored as byt筋目方向, so this item order must match what readers of
        ' that byte expect.
        With cbo筋目方向.Items
            .Add("無し")
            .Add("＝:平行")
            .Add("⊥:直角")
            .Add("X:交差")
            .Add("M:多方向")
            .Add("C:同心円状")
            .Add("R:放射状")        '   6
        End With

        ' The index is stored as byt記号数 and also picks the drawing in frmPaint: 0 a closing bar, 1
        ' a circle, 2 nothing extra.
        With cbo指示記号.Items
            .Add("除去加工有り")        '   0
            .Add("除去加工無し")
            .Add("除去加工不問")
        End With

        ' Index 0 disables the value inputs and index 4 switches to the text box in 状態変更; the
        ' lower list below uses the same order.
        With cbo上パラメータ.Items
            .Add("無し")        '   0
            .Add("Ra")
            .Add("Rz")
            .Add("Rzjis")
            .Add("記述")        '   4
        End With

        With cbo下パラメータ.Items
            .Add("無し")        '   0
            .Add("Ra")
            .Add("Rz")
            .Add("Rzjis")
            .Add("記述")        '   4
        End With

        ' No text box counts as clicked into yet, so the first MouseDown selects its whole text.
        mstrTarget = ""
        データ読込（False）
        状態変更()
        ' Assigning the text boxes in データ読込 fires TextChanged, so the edit flag must be cleared
        ' afterwards or the loaded values would be reprocessed.
        mbln編集中 = False

        Cursor = Cursors.Default

    End Sub

    Private Sub データ読込（ByVal bln初期化 As Boolean）

        ' Mutes 変更 so that setting the combos and check boxes here does not rerun presets or 状態変更;
        ' frmLoad calls 状態変更 once afterwards.
        mblnイベント停止 = True

        msng削り代 = gstu仕上渡し.sng粗さ
        msng上数値 = gstu仕上渡し.sng上数値
        msng下数値 = gstu仕上渡し.sng下数値

        chk使用.Checked = gstu仕上渡し.bln使用

        ' SelectedIndex throws if the stored index is beyond the item list: 0 to 24 here, 0 to 6
        ' for 筋目方向 and 0 to 4 for the parameter combos.
        cbo加工方法.SelectedIndex = gstu仕上渡し.byt表記
        cbo筋目方向.SelectedIndex = gstu仕上渡し.byt筋目方向

        ' Stored counts above 2 are shown as 除去加工不問, e.g. 3 becomes index 2.
        If gstu仕上渡し.byt記号数 > 2 Then cbo指示記号.SelectedIndex = 2 Else cbo指示記号.SelectedIndex = gstu仕上渡し.byt記号数

        chk削り代出力.Checked = gstu仕上渡し.bln削り代出力

        cbo上パラメータ.SelectedIndex = gstu仕上渡し.byt上パラメータ
        txt上記述.Text = gstu仕上渡し.str上記述

        cbo下パラメータ.SelectedIndex = gstu仕上渡し.byt下パラメータ
        txt下記述.Text = gstu仕上渡し.str下記述

        txt削り代.Text = msng削り代.ToString("0.####")
        txt上数値.Text = msng上数値.ToString("0.####")
        txt下数値.Text = msng下数値.ToString("0.####")

        ' The old-style preset is not part of the stored data, so it always opens at 使用しない and
        ' cannot overwrite the loaded values.
        cbo旧入力.SelectedIndex = 0

        mblnイベント停止 = False

    End Sub

    Private Sub データ書込()

        gstu仕上渡し.bln使用 = chk使用.Checked

        ' Combo indices are stored directly as bytes, so item order in frmLoad defines what each
        ' stored value means.
        gstu仕上渡し.byt表記 = cbo加工方法.SelectedIndex
        gstu仕上渡し.byt筋目方向 = cbo筋目方向.SelectedIndex
        gstu仕上渡し.byt記号数 = cbo指示記号.SelectedIndex

        gstu仕上渡し.bln削り代出力 = chk削り代出力.Checked
        ' Numbers come from the cached fields, which hold only values that passed the clamping in
        ' テキスト更新.
        gstu仕上渡し.sng粗さ = msng削り代

        gstu仕上渡し.byt上パラメータ = cbo上パラメータ.SelectedIndex
        gstu仕上渡し.sng上数値 = msng上数値
        ' Description text is taken straight from the box, already cut to 30 characters by テキスト更新.
        gstu仕上渡し.str上記述 = txt上記述.Text

        gstu仕上渡し.byt下パラメータ = cbo下パラメータ.SelectedIndex
        gstu仕上渡し.sng下数値 = msng下数値
        gstu仕上渡し.str下記述 = txt下記述.Text

    End Sub

    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txt削り代.KeyPress, cbo旧入力.KeyPress, cbo指示記号.KeyPress, _
            txt上記述.KeyPress, txt上数値.KeyPress, txt下記述.KeyPress, txt下数値.KeyPress, _
            cbo上パラメータ.KeyPress, cbo下パラメータ.KeyPress, _
            cbo筋目方向.KeyPress, cbo加工方法.KeyPress, _
            chk使用.KeyPress, chk削り代出力.KeyPress

        Dim intKeyAsc As Short

        intKeyAsc = Asc(e.KeyChar)

        ' Enter commits a text box first; if its whole text is already selected focus moves on,
        ' otherwise everything is selected, so an unselected box needs a second Enter to advance.
        If intKeyAsc = 13 Then '   Enter key
            If TypeOf (sender) Is TextBox Then
                With DirectCast(sender, TextBox)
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
            ' Marks the Enter key as handled so the control does not process the character itself.
            e.Handled = True
        End If

    End Sub

    ' *******************************
    '   入力テキストを選択して入力しやすいようにする
    ' *******************************
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt削り代.Enter, txt下数値.Enter, txt上記述.Enter, _
    txt下記述.Enter, txt上数値.Enter

        With DirectCast(sender, System.Windows.Forms.TextBox)

            .SelectAll()
        End With
    End Sub

    ' ************************
    '       クリック時にテキストを選択する
    ' ************************
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles txt削り代.MouseDown, txt上記述.MouseDown, txt上数値.MouseDown, _
    txt下数値.MouseDown, txt下記述.MouseDown

        With DirectCast(sender, System.Windows.Forms.TextBox)
            ' Selects all only on the first click into a box; later clicks while it stays focused
            ' can place the caret normally.
            If mstrTarget <> .Name Then
                mstrTarget = .Name
                .SelectAll()
            End If
        End With
    End Sub

    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt削り代.Leave, txt上記述.Leave, txt上数値.Leave, txt下記述.Leave, txt下数値.Leave

        With DirectCast(sender, System.Windows.Forms.TextBox)
            ' Clearing the name on leave makes the next click into this box select all again.
            If mstrTarget = .Name Then mstrTarget = ""
        End With

    End Sub

    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt削り代.TextChanged, txt上記述.TextChanged, txt上数値.TextChanged, _
    txt下数値.TextChanged, txt下記述.TextChanged
        mbln編集中 = True
    End Sub
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles txt削り代.Validating, txt上記述.Validating, txt上数値.Validating, _
             txt下数値.Validating, txt下記述.Validating
        テキスト更新(sender)
    End Sub
    Private Sub テキスト更新(ByVal sender As Object)
        Dim sng As Single
        With DirectCast(sender, TextBox)
            ' Skips work when nothing was typed since load, so a box can be left without
            ' reformatting its text.
            If mbln編集中 = False Then Exit Sub
            Select Case .Name
                Case "txt上記述", "txt下記述"
                    ' Description text is cut to its first 30 characters.
                    .Text = Microsoft.VisualBasic.Left(.Text, 30)
                Case Else
                    ' The stored value is the fallback: any name not matched here, which among the
                    ' wired boxes is txt削り代, uses msng削り代.
                    Select Case .Name
                        Case "txt上数値"
                            sng = msng上数値
                        Case "txt下数値"
                            sng = msng下数値
                        Case Else
                            sng = msng削り代
                    End Select
                    ' Numeric input is clamped to 0.0001 to 99.999, e.g. "150" becomes 99.999 and
                    ' "0" becomes 0.0001; non-numeric text such as "abc" restores the previous
                    ' value.
                    If IsNumeric(.Text) Then
                        If CDbl(.Text) > 99.999! Then
                            sng = 99.999
                        ElseIf CDbl(.Text) < 0.0001! Then
                            sng = 0.0001
                        Else
                            sng = CSng(.Text)
                        End If
                    End If
                    ' Rewrites the box in the same format as データ読込, e.g. 12.50 shows as 12.5.
                    .Text = sng.ToString("0.####")
                    Select Case .Name
                        Case "txt上数値"
                            msng上数値 = sng
                        Case "txt下数値"
                            msng下数値 = sng
                        Case Else
                            msng削り代 = sng
                    End Select

            End Select
        End With
    End Sub

    ' ************************
    '        タブ管理
    ' ************************
    Private Sub タブ管理(ByVal sender As Object)

        ' Fixed Enter order: 使用, 旧入力, 指示記号, 削り代出力, 削り代, 筋目方向, 加工方法, upper parameter, upper value,
        ' lower parameter, lower value, then back to 使用.
        If sender Is chk使用 Then
            If cbo旧入力.CanFocus Then cbo旧入力.Focus()
        ElseIf sender Is cbo旧入力 Then
            cbo指示記号.Focus()
        ElseIf sender Is cbo指示記号 Then
            chk削り代出力.Focus()
        ElseIf sender Is chk削り代出力 Then
            If txt削り代.CanFocus Then
                txt削り代.Focus()
            Else
                cbo筋目方向.Focus()
            End If
        ElseIf sender Is txt削り代 Then
            cbo筋目方向.Focus()
        ElseIf sender Is cbo筋目方向 Then
            cbo加工方法.Focus()
        ElseIf sender Is cbo加工方法 Then
            cbo上パラメータ.Focus()
        ElseIf sender Is cbo上パラメータ Then
            ' CanFocus is False for the hidden or disabled box, so with upper parameter 無し focus
            ' wraps back to 使用.
            If txt上数値.CanFocus Then
                txt上数値.Focus()
            ElseIf txt上記述.CanFocus Then
                txt上記述.Focus()
            Else
                chk使用.Focus()
            End If
        ElseIf sender Is txt上数値 Or sender Is txt上記述 Then
            cbo下パラメータ.Focus()
        ElseIf sender Is cbo下パラメータ Then
            If txt下数値.CanFocus Then
                txt下数値.Focus()
            ElseIf txt下記述.CanFocus Then
                txt下記述.Focus()
            Else
                chk使用.Focus()
            End If
        ElseIf sender Is txt下数値 Or sender Is txt下記述 Then

            chk使用.Focus()
        End If

    End Sub
    Private Sub 変更(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cbo上パラメータ.SelectedIndexChanged, _
                cbo指示記号.SelectedIndexChanged, cbo旧入力.SelectedIndexChanged, _
                cbo下パラメータ.SelectedIndexChanged, chk削り代出力.CheckedChanged, _
                chk使用.CheckedChanged

        If mblnイベント停止 = True Then Exit Sub
        ' Picking a preset resets 加工方法, 筋目方向, 削り代出力 and the lower parameter with events muted, so
        ' the resulting changes do not re-enter this handler.
        If sender Is cbo旧入力 AndAlso mblnイベント停止 = False And cbo旧入力.SelectedIndex <> 0 Then

            mblnイベント停止 = True

            cbo加工方法.SelectedIndex = 0
            cbo筋目方向.SelectedIndex = 0
            chk削り代出力.Checked = False
            cbo下パラメータ.SelectedIndex = 0

            ' Index 7 (～) marks 除去加工無し with no upper parameter, leaving no roughness value to
            ' fill.
            If cbo旧入力.SelectedIndex = 7 Then '   粗さ範囲指定
                cbo指示記号.SelectedIndex = 1
                cbo上パラメータ.SelectedIndex = 0
            Else
                cbo指示記号.SelectedIndex = 0
                cbo上パラメータ.SelectedIndex = 1
                ' Other presets use Ra with the value shown in the item; e.g. index 3, "▽▽(6.3)",
                ' sets 6.3.
                Select Case cbo旧入力.SelectedIndex
                    Case 1
                        msng上数値 = 25
                    Case 2
                        msng上数値 = 12.5
                    Case 3
                        msng上数値 = 6.3
                    Case 4
                        msng上数値 = 3.2
                    Case 5
                        msng上数値 = 1.6
                    Case 6
                        msng上数値 = 0.2
                End Select
                ' The Single converts implicitly to text, and the cached value is already updated
                ' so テキスト更新 keeps it.
                txt上数値.Text = msng上数値
            End If

            mblnイベント停止 = False

        End If
        ' Since the preset block ran muted, this single 状態変更 call brings the enabled states up to
        ' date for all its changes.
        If sender Is chk使用 Or sender Is cbo旧入力 Or sender Is chk削り代出力 _
                Or sender Is chk削り代出力 Or sender Is cbo上パラメータ _
                Or sender Is cbo下パラメータ Then

            状態変更()

        End If

        If sender Is chk使用 Or sender Is cbo指示記号 Or sender Is cbo旧入力 Then

            ' Repaints because these controls alter the drawing: 使用 turns it gray and 指示記号 changes
            ' the bar or circle, including when set by a preset.
            Me.Invalidate()

        End If

    End Sub

    Private Sub btn戻る_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn戻る.Click

        Me.Cursor = Cursors.WaitCursor

        データ書込()

        Me.Close()

    End Sub

    ' *******************************
    '　　Paint
    '    円弧は、
    '　　　円から接線が６０度になる場所から描く。
    '　　　接点の位置に点Ｂから１０の半径の円弧を書く
    '　　　交線の１０下から円弧を書く
    '　円弧の当たる位置は交線の手前とする
    '    　数字の頭を基点として記入する
    '
    ' *******************************
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        ' The symbol's shape and sample text are fixed; only the gray state and the bar or circle
        ' follow the controls.
        Dim g As System.Drawing.Graphics = Me.CreateGraphics()

        Dim pen As New System.Drawing.Pen(System.Drawing.Color.Black, 1)
        Dim solidBrush1 As New System.Drawing.SolidBrush(System.Drawing.Color.Black)
        Dim Font As Font, FontAng As Font, x, y, W1, W2, BX, BY As Single

        Const ang As Double = 30 * gconPi / 180   '   30度
        Const rx As Single = 230
        Const ry As Single = 220
        Dim BaseX As Single = 190   '   図面上のベースとなる点

        ' With ang at 30 degrees, py = 10 / tan 30° ≈ 17.32, so px ≈ 212.68, qx ≈ 247.32, ryy ≈
        ' 264.64 and sxx ≈ 364.64; each leg rises 30 for every 17.32 across, i.e. 60° from
        ' horizontal.
        Dim py As Single = 10 / Math.Tan(ang)
        Dim px As Single = rx - py
        Dim qx As Single = rx + py
        Dim rxx As Single = BaseX - 30
        Dim ryy As Single = qx + py
        Dim sxx As Single = ryy + 100
        Dim tx As Single = 160  '   下向き滑走面の左下横方向線の始点
        Dim ux As Single = 380  '   下向き滑走面右下横方向線の終点

        W1 = 20
        W2 = rx - W1 * 0.5
        Font = New System.Drawing.Font("MS P明朝", 20.0!)
        FontAng = New System.Drawing.Font("MS P明朝", 20.0!, System.Drawing.FontStyle.Italic)

        If chk使用.Checked = False Then
            pen.Color = System.Drawing.Color.Gray
            solidBrush1.Color = System.Drawing.Color.Gray
        End If

        '     V字の部分を描画
        g.DrawLine(pen, rx, ry, px, BaseX)
        ' The right leg rises from the apex at (230, 220) to height rxx = 160, twice as high as
        ' the left leg, then the long horizontal line carries the symbol text.
        g.DrawLine(pen, rx, ry, ryy, rxx)
        g.DrawLine(pen, ryy, rxx, sxx, rxx)

        '     下向き面と上向き面を描画
        g.DrawLine(pen, tx, ry, ux, ry)

        ' Index 2 (除去加工不問) draws neither the bar nor the circle, leaving the open V.
        Select Case cbo指示記号.SelectedIndex
            Case 0  ' 除去加工有り
                g.DrawLine(pen, px, BaseX, qx, BaseX)
            Case 1  ' 除去加工無し
                ' The 20-wide box starting at x 220 and y 190 gives a circle of radius 10 centred
                ' at (230, 200) inside the V.
                g.DrawArc(pen, W2, BaseX, W1, W1, 0, 360)
        End Select
        '
        '     文字のマーキング
        '
        x = ryy
        ' The labels G, 0.1, ⊥, Ra 1.6 and Rz 0.2 are fixed examples and do not show the values
        ' entered on the form.
        y = rxx - 32
        g.DrawString("G", Font, solidBrush1, x, y)

        x = px - 45
        y = 188
        g.DrawString("0.1", Font, solidBrush1, x, y)

        x = qx - 7
        g.DrawString("⊥", Font, solidBrush1, x, y)

        x = qx + 25
        y = rxx
        g.DrawString("Ra", FontAng, solidBrush1, x, y)
        x = qx + 70
        g.DrawString("1.6", Font, solidBrush1, x, y)

        x = qx + 25
        y = rxx + 24
        g.DrawString("Rz", FontAng, solidBrush1, x, y)
        x = qx + 70
        g.DrawString("0.2", Font, solidBrush1, x, y)

        x = ryy + 28
        y = rxx - 23
        ' Each leader line ends at a control's position, so moving a control in the designer moves
        ' the end of its line with it.
        BX = lbl加工方法.Left
        BY = lbl加工方法.Top + 8
        g.DrawLine(pen, x, y, BX, BY)

        x = qx + 12
        y = BaseX - 2
        BX = qx + 12
        BY = lbl筋目方向.Top + lbl筋目方向.Height + 2
        g.DrawLine(pen, x, y, BX, BY)

        x = rx
        y = BaseX - 5
        BX = cbo指示記号.Left + cbo指示記号.Width
        BY = cbo指示記号.Top + cbo指示記号.Height
        g.DrawLine(pen, x, y, BX, BY)

        x = px - 48
        y = BaseX + 10
        BX = chk削り代出力.Left + chk削り代出力.Width
        BY = chk削り代出力.Top + 10
        g.DrawLine(pen, x, y, BX, BY)

        x = sxx + 3
        y = rxx + 25
        BX = lbl上パラメータ.Left
        BY = lbl上パラメータ.Top + 14
        g.DrawLine(pen, x, y, BX, BY)

        ' These objects are created on every paint, so they are released each time.
        pen.Dispose()
        solidBrush1.Dispose()
        Font.Dispose()
        FontAng.Dispose()
        g.Dispose()

    End Sub

End Class

''' <summary>
''' Edits the shared surface-finish record gstu仕上渡し through a small form. On load the combos are
''' filled, データ読込 copies the record into the controls and into the three Single fields, and the back
''' button calls データ書込 to copy them back before closing. The limit and allowance boxes are parsed
''' and clamped by テキスト更新 on Enter or Validating, and only after a TextChanged has set the edit
''' flag. mblnイベント停止 mutes the 変更 handler while controls are set from code. 変更 applies presets from
''' the legacy combo, re-runs 状態変更 to enable or disable dependent controls, and triggers a repaint
''' of a fixed sample symbol whose colour and mark follow the controls.
''' </summary>
Public Class frm仕上記号JIS94ミニ
    '■■■ 画面系 ■■■

    Private mblnイベント停止 As Boolean = True    'イベントを停止するかどうか
    ''' <summary>
    ''' Set by any TextChanged on the five text boxes. テキスト更新 rewrites a box only while it is True.
    ''' </summary>
    Private mbln編集中 As Boolean = False         'テキストを編集中か？
    ''' <summary>
    ''' Name of the text box that last got a first mouse click. It is cleared on Leave, so MouseDown
    ''' selects all only on the first click into a box and later clicks can place the caret.
    ''' </summary>
    Private mstrTarget As String   'フォーカスを持ったコントロール名

    ''' <summary>
    ''' The three numeric values live here as Single, not in the boxes. テキスト更新 keeps them in step
    ''' with the text, and データ書込 copies them back to the record.
    ''' </summary>
    Private msng上限値 As Single     '上限値
    Private msng下限値 As Single     '下限値
    Private msng削り代 As Single     '削り代
    '==========================================================================================
    '       状態変更
    '       機能：Enabled プロパティで選択の状況を表す
    '------------------------------------------------------------------------------------------
    '       戻動作：なし
    '==========================================================================================
    Private Sub 状態変更()
        ' chk使用 gates every editing control. The later tests add conditions for the allowance box
        ' and the limit boxes.
        Dim blnEnabled As Boolean

        If chk使用.Checked Then blnEnabled = True Else blnEnabled = False
        lbl旧入力.Enabled = blnEnabled
        cbo旧入力.Enabled = blnEnabled
        lblRa表示.Enabled = blnEnabled
        cboRa表示.Enabled = blnEnabled
        lbl指示記号.Enabled = blnEnabled
        cbo指示記号.Enabled = blnEnabled
        chk削り代出力.Enabled = blnEnabled
        lbl筋目方向.Enabled = blnEnabled
        cbo筋目方向.Enabled = blnEnabled
        lbl加工方法.Enabled = blnEnabled
        cbo加工方法.Enabled = blnEnabled
        lbl追加表記1.Enabled = blnEnabled
        txt追加表記1.Enabled = blnEnabled
        lbl追加表記2.Enabled = blnEnabled
        txt追加表記2.Enabled = blnEnabled

        ' The allowance box is enabled only when the symbol is used and allowance output is
        ' ticked.
        If chk使用.Checked And chk削り代出力.Checked Then blnEnabled = True Else blnEnabled = False
        lbl削り代.Enabled = blnEnabled
        txt削り代.Enabled = blnEnabled

        ' Ra display index 1 (上限値) or 2 (上下限値) enables the upper limit. Index 0 (無し) disables it.
        If chk使用.Checked And cboRa表示.SelectedIndex <> 0 Then blnEnabled = True Else blnEnabled = False
        lbl上限値.Enabled = blnEnabled
        txt上限値.Enabled = blnEnabled

        ' Only index 2 also enables the lower limit. For example, index 1 leaves the upper box on
        ' and the lower box off. タブ管理 relies on these states through CanFocus.
        If chk使用.Checked And cboRa表示.SelectedIndex = 2 Then blnEnabled = True Else blnEnabled = False
        lbl下限値.Enabled = blnEnabled
        txt下限値.Enabled = blnEnabled
    End Sub
    '==========================================================================================
    '       Formロード
    '       機能：初期処理、最終処理を行う。
    '------------------------------------------------------------------------------------------
    '       戻動作：なし
    '==========================================================================================
    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'ヘルプファイルの登録
        Dim hlpnew As New HelpProvider
        ' The help file is looked up beside the executable, and the form opens the topic whose id
        ' is the keyword set below.
        hlpnew.HelpNamespace = Application.StartupPath + "\kurara.chm"
        'ヘルプ表示方法を設定
        hlpnew.SetHelpNavigator(Me, HelpNavigator.TopicId)
        '画面のキーワードを設定
        hlpnew.SetHelpKeyword(Me, "201020")

        Dim ii As Integer

        ' Item order matters: 変更 maps indices 1 to 6 to the upper-limit values shown in the texts,
        ' and index 7 selects the no-removal symbol.
        With cbo旧入力.Items()
            .Add("使用しない")
            .Add("▽(25)")
            .Add("▽半(12.5)")
            .Add("▽▽(6.3)")
            .Add("▽▽半(3.2)")
            .Add("▽▽▽(1.6)")
            .Add("▽▽▽▽(0.2)")
            .Add("～")
        End With
        ' The index 0 to 2 is stored as byt上パラメータ and tested in 状態変更.
        With cboRa表示.Items
            .Add("無し")
            .Add("上限値")
            .Add("上下限値")
        End With
        ' Index 0 to 2 is stored as byt記号数. frmPaint draws a bar for 0, a circle for 1 and nothing
        ' extra for 2.
        With cbo指示記号.Items
            .Add("除去加工有り")
            .Add("除去加工無し")
            .Add("除去加工不問")
        End With
        With cbo筋目方向.Items
            .Add("無し")
            .Add("＝:平行")
            .Add("⊥:直角")
            .Add("X:交差")
            .Add("M:多方向")
            .Add("C:同心円状")
            .Add("R:放射状")
        End With

        ' Index 0 means none, and indices 1 to 24 come from the 1-based arrays, so SelectedIndex
        ' equals the array index stored in byt表記.
        cbo加工方法.Items.Add("無し")
        For ii = 1 To 24
            cbo加工方法.Items.Add(gstr仕上加工出力(ii) & ":" & gstr仕上加工言葉出力(ii))
        Next

        mstrTarget = ""

        '初期値設定
        データ読込(False)
        状態変更()

        ' データ読込 writes the text boxes, and that raises TextChanged. Clearing the flag after it
        ' means an untouched box is not re-parsed on its first Validating.
        mbln編集中 = False

        Me.Cursor = Cursors.Default
    End Sub
    '==========================================================================================
    '       基本情報を読込
    '       機能：基本情報を読込
    '------------------------------------------------------------------------------------------
    '       戻動作：なし
    '==========================================================================================
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        ' Muted so that setting the selections below does not run 変更 and its presets.
        mblnイベント停止 = True
        msng上限値 = gstu仕上渡し.sng上数値
        msng下限値 = gstu仕上渡し.sng下数値
        msng削り代 = gstu仕上渡し.sng粗さ

        chk使用.Checked = gstu仕上渡し.bln使用
        ' The combo has three items, so any larger stored value is shown as the last one. byt記号数
        ' below is treated the same way.
        If gstu仕上渡し.byt上パラメータ > 2 Then
            cboRa表示.SelectedIndex = 2
        Else
            cboRa表示.SelectedIndex = gstu仕上渡し.byt上パラメータ
        End If

        If gstu仕上渡し.byt記号数 > 2 Then
            cbo指示記号.SelectedIndex = 2
        Else
            cbo指示記号.SelectedIndex = gstu仕上渡し.byt記号数
        End If

        chk削り代出力.Checked = gstu仕上渡し.bln削り代出力
        ' These two values are used directly, so they must be within 0 to 6 and 0 to 24. WinForms
        ' throws ArgumentOutOfRangeException for an index past the list.
        cbo筋目方向.SelectedIndex = gstu仕上渡し.byt筋目方向
        cbo加工方法.SelectedIndex = gstu仕上渡し.byt表記

        txt追加表記1.Text = gstu仕上渡し.str上記述
        txt追加表記2.Text = gstu仕上渡し.str下記述

        ' "0.####" gives at most four decimals with no trailing zeros, e.g. 3.2 becomes "3.2" and
        ' 0.0001 becomes "0.0001".
        txt上限値.Text = msng上限値.ToString("0.####")
        txt下限値.Text = msng下限値.ToString("0.####")
        txt削り代.Text = msng削り代.ToString("0.####")

        ' The legacy choice is not stored in the record, so it always starts at 使用しない and acts
        ' only as a preset shortcut.
        cbo旧入力.SelectedIndex = 0

        mblnイベント停止 = False
    End Sub
    '==========================================================================================
    '       データを書込
    '       機能：共通変数にデータを書き込む処理
    '------------------------------------------------------------------------------------------
    '       戻動作：なし
    '==========================================================================================
    Private Sub データ書込()

        ' The numbers are taken from the fields, so text in a box counts only as far as テキスト更新 has
        ' already stored it.
        gstu仕上渡し.bln使用 = chk使用.Checked
        gstu仕上渡し.byt上パラメータ = cboRa表示.SelectedIndex
        gstu仕上渡し.sng上数値 = msng上限値
        gstu仕上渡し.sng下数値 = msng下限値
        gstu仕上渡し.byt記号数 = cbo指示記号.SelectedIndex
        gstu仕上渡し.bln削り代出力 = chk削り代出力.Checked
        gstu仕上渡し.sng粗さ = msng削り代
        gstu仕上渡し.byt筋目方向 = cbo筋目方向.SelectedIndex
        gstu仕上渡し.byt表記 = cbo加工方法.SelectedIndex
        gstu仕上渡し.str上記述 = txt追加表記1.Text
        gstu仕上渡し.str下記述 = txt追加表記2.Text

    End Sub
#Region " コントロール管理 "
    '==========================================================================================
    '       キープレスイベント
    '       機能：改行されたときタブのイベントを発生させる
    '------------------------------------------------------------------------------------------
    '       戻動作：なし
    '==========================================================================================
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles chk使用.KeyPress, cbo旧入力.KeyPress, txt上限値.KeyPress, txt下限値.KeyPress, _
            cbo指示記号.KeyPress, chk削り代出力.KeyPress, cbo筋目方向.KeyPress, cbo加工方法.KeyPress, _
            txt追加表記1.KeyPress, txt追加表記2.KeyPress, cboRa表示.KeyPress, txt削り代.KeyPress

        ' 13 is the Enter key. Other keys pass through untouched.
        Dim KeyCode As Short = Asc(e.KeyChar)
        If KeyCode = 13 Then
            If TypeOf sender Is TextBox Then
                Dim txtTemp As TextBox = sender
                テキスト更新(sender)
                ' The first Enter commits and normalises the text, then selects all of it. A
                ' second Enter, with everything already selected, moves focus on. For example,
                ' typing "150" then Enter shows "99.999" selected, and Enter again goes to the
                ' next control.
                If txtTemp.SelectionLength <> Len(txtTemp.Text) Then
                    txtTemp.SelectionStart = 0
                    txtTemp.SelectionLength = Len(txtTemp.Text)
                Else
                    タブ管理(sender)
                End If
            Else
                タブ管理(sender)
            End If
            ' Marks the key as handled so the Enter character is not processed further by the
            ' control.
            e.Handled = True
        End If
    End Sub

    '==========================================================================================
    '       GOTFOCUS
    '       機能：入力項目が選択されたときテキストを全選択
    '------------------------------------------------------------------------------------------
    '       戻動作：なし
    '==========================================================================================
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txt上限値.Enter, txt下限値.Enter, txt削り代.Enter, txt追加表記2.Enter, txt追加表記1.Enter
        ' Selecting on Enter lets a new value overwrite the old one when the box is reached by
        ' keyboard.
        Dim txtTemp As TextBox = sender
        txtTemp.SelectAll()
    End Sub
    '==========================================================================================
    '       MOUSEDOWNイベント
    '       機能：フォーカスを持たない対象をクリックしたときイベントを発生させる
    '------------------------------------------------------------------------------------------
    '       戻動作：なし
    '==========================================================================================
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles txt下限値.MouseDown, txt上限値.MouseDown, txt削り代.MouseDown, txt追加表記2.MouseDown, txt追加表記1.MouseDown
        Dim txtTemp As TextBox = sender
        ' A click into an unfocused box would otherwise drop the selection made on Enter. Only the
        ' first click reselects.
        If mstrTarget <> txtTemp.Name Then
            mstrTarget = txtTemp.Name
            txtTemp.SelectAll()
        End If
    End Sub

    '==========================================================================================
    '       テキスト_Leave
    '       機能：ターゲットの初期化
    '------------------------------------------------------------------------------------------
    '       戻動作：なし
    '==========================================================================================
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txt上限値.Leave, txt下限値.Leave, txt削り代.Leave, txt追加表記2.Leave, txt追加表記1.Leave
        Dim txtTemp As TextBox = sender
        ' Clearing the name makes the next click after returning to this box select all again.
        If mstrTarget = txtTemp.Name Then mstrTarget = ""
    End Sub

    '==========================================================================================
    '       テキスト_Textchanged
    '       機能：値が編集されたことを記録
    '------------------------------------------------------------------------------------------
    '       戻動作：なし
    '==========================================================================================
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt下限値.TextChanged, txt上限値.TextChanged, txt削り代.TextChanged, txt追加表記2.TextChanged, txt追加表記1.TextChanged
        ' Any change, including text set from code, marks the box as needing テキスト更新.
        mbln編集中 = True
    End Sub

    '==========================================================================================
    '       テキスト_Validating
    '       機能：編集されたテキストを更新する
    '------------------------------------------------------------------------------------------
    '       戻動作：なし
    '==========================================================================================
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles txt上限値.Validating, txt下限値.Validating, txt削り代.Validating, txt追加表記2.Validating, txt追加表記1.Validating
        テキスト更新(sender)
    End Sub
    '==========================================================================================
    '       テキスト更新
    '       機能：編集されたテキストを更新する
    '------------------------------------------------------------------------------------------
    '       戻動作：なし
    '==========================================================================================
    Private Sub テキスト更新(ByVal sender As Object)
        Dim sng値 As Single
        Dim txtTemp As TextBox = sender
        ' Without a pending edit, nothing is rewritten.
        If mbln編集中 Then
            Select Case txtTemp.Name
                ' The two free-text boxes are only cut to 30 characters.
                Case "txt追加表記1", "txt追加表記2" : txtTemp.Text = Microsoft.VisualBasic.Left(txtTemp.Text, 30)
                Case Else
                    ' Starts from the stored value, so non-numeric text falls back to the previous
                    ' number.
                    Select Case txtTemp.Name
                        Case "txt上限値" : sng値 = msng上限値
                        Case "txt下限値" : sng値 = msng下限値
                        Case Else : sng値 = msng削り代
                    End Select
                    If IsNumeric(txtTemp.Text) Then
                        ' The text is converted implicitly for the comparison. The result is
                        ' clamped to 0.0001 to 99.999: "150" gives 99.999, "0" gives 0.0001 and
                        ' "abc" keeps the old value.
                        If txtTemp.Text > 99.999! Then
                            sng値 = 99.999
                        ElseIf txtTemp.Text < 0.0001! Then
                            sng値 = 0.0001
                        Else
                            sng値 = txtTemp.Text
                        End If
                    End If
                    ' Writing back the normalised text raises TextChanged again, so the edit flag
                    ' stays set.
                    txtTemp.Text = sng値.ToString("0.####")
                    ' Case Else here is txt削り代, matching the choice made above.
                    Select Case txtTemp.Name
                        Case "txt上限値" : msng上限値 = sng値
                        Case "txt下限値" : msng下限値 = sng値
                        Case Else : msng削り代 = sng値
                    End Select
            End Select
        End If
    End Sub
    '==========================================================================================
    '       タブ管理
    '       機能：引数として渡されたオブジェクトを基点としてフォーカスを設定する
    '------------------------------------------------------------------------------------------
    '       戻動作：なし
    '==========================================================================================
    Private Sub タブ管理(ByVal sender As Object)
        ' Fixed focus order that follows the layout. CanFocus is false for controls disabled by
        ' 状態変更, so they are skipped, e.g. with Ra display 無し, Enter on cboRa表示 goes straight to
        ' cbo指示記号.
        If sender Is chk使用 Then
            ' When the symbol is unused the legacy combo is disabled, so focus stays on the check
            ' box.
            If cbo旧入力.CanFocus Then cbo旧入力.Focus()
        ElseIf sender Is cbo旧入力 Then
            cboRa表示.Focus()
        ElseIf sender Is cboRa表示 Then
            If txt上限値.CanFocus Then
                txt上限値.Focus()
            Else
                cbo指示記号.Focus()
            End If
        ElseIf sender Is txt上限値 Then
            If txt下限値.CanFocus Then
                txt下限値.Focus()
            Else
                cbo指示記号.Focus()
            End If
        ElseIf sender Is txt下限値 Then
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
            txt追加表記1.Focus()
        ElseIf sender Is txt追加表記1 Then
            txt追加表記2.Focus()
        ElseIf sender Is txt追加表記2 Then
            ' The last box wraps back to the first control.
            chk使用.Focus()
        End If
    End Sub
#End Region

    '==========================================================================================
    '       値の変更
    '       機能：コントロールの値が変更された時
    '------------------------------------------------------------------------------------------
    '       戻動作：なし
    '==========================================================================================
    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles chk使用.CheckedChanged, cbo旧入力.SelectedIndexChanged, cboRa表示.SelectedIndexChanged, chk削り代出力.CheckedChanged, cbo指示記号.SelectedIndexChanged
        ' Events raised while data is loaded or a preset is applied are ignored here.
        If mblnイベント停止 Then Exit Sub
        ' A legacy choice other than 使用しない overwrites several controls. The flag is set first so
        ' those changes do not re-enter this handler.
        If sender Is cbo旧入力 And mblnイベント停止 = False And cbo旧入力.SelectedIndex <> 0 Then
            mblnイベント停止 = True
            cbo加工方法.SelectedIndex = 0
            cbo筋目方向.SelectedIndex = 0
            chk削り代出力.Checked = False
            ' Index 7 (～) selects the no-removal symbol with no Ra value.
            If cbo旧入力.SelectedIndex = 7 Then
                cbo指示記号.SelectedIndex = 1
                cboRa表示.SelectedIndex = 0
            Else
                cbo指示記号.SelectedIndex = 0
                cboRa表示.SelectedIndex = 1
                ' Each index sets the number shown in its item text, e.g. index 4 (▽▽半(3.2)) gives
                ' 3.2.
                Select Case cbo旧入力.SelectedIndex
                    Case 1 : msng上限値 = 25
                    Case 2 : msng上限値 = 12.5
                    Case 3 : msng上限値 = 6.3
                    Case 4 : msng上限値 = 3.2
                    Case 5 : msng上限値 = 1.6
                    Case 6 : msng上限値 = 0.2
                End Select
                ' The Single is converted to text implicitly. This raises TextChanged, so the box
                ' is re-parsed on its next Validating.
                txt上限値.Text = msng上限値
            End If

            mblnイベント停止 = False
        End If
        ' cboRa表示 changed during a preset was ignored above, so the cbo旧入力 case here also
        ' refreshes the enabled states.
        If sender Is chk使用 Or sender Is cbo旧入力 Or sender Is cboRa表示 Or sender Is chk削り代出力 Then
            状態変更()
        End If

        ' Only these controls change the drawing: grey when unused and the removal mark.
        If sender Is chk使用 Or sender Is cbo指示記号 Or sender Is cbo旧入力 Then
            Invalidate()
        End If

    End Sub
    '==========================================================================================
    '       戻るボタンClick
    '       機能：データを書込、画面を閉じる
    '------------------------------------------------------------------------------------------
    '       戻動作：なし
    '==========================================================================================
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        ' The wait cursor shows while the record is written. A new form resets it to default on
        ' load.
        Me.Cursor = Cursors.WaitCursor
        データ書込()
        Me.Close()
    End Sub
    '==========================================================================================
    '       描画処理
    '       機能：画面の描画処理を行う
    '------------------------------------------------------------------------------------------
    '       戻動作：なし
    '==========================================================================================
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Draws on a Graphics created from the form, disposed at the end, rather than on
        ' e.Graphics.
        Dim km As Graphics = Me.CreateGraphics         '画面グラフィックス
        Dim BasePen As Pen   '描画用ペン
        Dim sngTan As Single
        Dim sngLx1, sngLy1, sngLx2, sngLy2, X, Y As Single

        BasePen = New Pen(Color.Black, 1)
        Dim myFont20 As New Font("MS P明朝", 20)
        Dim myBrush As New SolidBrush(Color.Black)

        ' 10 / tan(30°) ≈ 17.32 is the horizontal offset of the V arms for a height of 10 in this
        ' construction.
        sngTan = 10 / Math.Tan(0.5235988333333333) '30°

        sngLy1 = 195 '基点Ｙ座標
        ' With the offset, the left arm top is x ≈ 237.68 at y 195, and the right arm passes x ≈
        ' 272.32.
        sngLx1 = 255 - sngTan   '基点Ｘ座標

        X = 255 + sngTan
        Y = sngLy1 - 30   '第３点Ｙ座標
        ' The long right arm ends at x ≈ 289.64, y 165.
        sngLx2 = X + sngTan   '２点目Ｘ座標

        ' Despite the name this is an x value, ≈ 369.64, the end of the top bar drawn at height Y.
        sngLy2 = sngLx2 + 80
        Dim Sngy1 As Single
        Dim Sngy2 As Single
        Dim Sngx1 As Single
        Dim Sngx2 As Single
        Dim SngR As Single
        Dim SngX As Single

        ' Sngy1 and Sngy2 are used as x values for the base line from 185 to 385 at y 225.
        Sngy1 = 185
        Sngy2 = 385

        SngR = 20
        ' The circle's box starts at x 245 and y 195 with size 20, centring it at (255, 205)
        ' inside the V.
        SngX = 255 - SngR * 0.5

        ' An unused symbol is drawn grey in both lines and text.
        If Not chk使用.Checked Then
            BasePen.Color = Color.Gray
            myBrush.Color = Color.Gray
        End If

        ' The apex is at (255, 225). From it come the short left arm, the long right arm, the top
        ' bar and the base line.
        km.DrawLine(BasePen, 255, 225, sngLx1, sngLy1)
        km.DrawLine(BasePen, 255, 225, sngLx2, Y)
        km.DrawLine(BasePen, sngLx2, Y, sngLy2, Y)
        km.DrawLine(BasePen, Sngy1, 225, Sngy2, 225)

        ' Index 0 closes the V with a bar at y 195 from x ≈ 237.68 to ≈ 272.32. Index 1 adds the
        ' circle. Index 2 draws no extra mark.
        Select Case cbo指示記号.SelectedIndex
            Case 0
                km.DrawLine(BasePen, sngLx1, sngLy1, X, sngLy1)
            Case 1
                km.DrawArc(BasePen, SngX, sngLy1, SngR, SngR, 0, 360)
        End Select

        ' The sample texts are fixed and do not follow the entered values. Only colour and mark
        ' change.
        Sngx1 = 229
        Sngy1 = sngLy1 - 56
        km.DrawString("1.6", myFont20, myBrush, Sngx1, Sngy1)

        Sngy1 = sngLy1 - 32
        km.DrawString("0.2", myFont20, myBrush, Sngx1, Sngy1)

        Sngx1 = sngLx1 - 45
        Sngy1 = 193
        km.DrawString("0.1", myFont20, myBrush, Sngx1, Sngy1)

        Sngx1 = X - 7
        km.DrawString("⊥", myFont20, myBrush, Sngx1, Sngy1)
        Sngx1 = sngLx2
        Sngy1 = Y - 32
        km.DrawString("G", myFont20, myBrush, Sngx1, Sngy1)


        Sngx1 = X + 25
        Sngy1 = Y
        km.DrawString("S0.8", myFont20, myBrush, Sngx1, Sngy1)
        Sngy1 = Y + 24
        km.DrawString("λc0.8", myFont20, myBrush, Sngx1, Sngy1)


        'cboRa表示
        Sngx1 = 232
        ' Each leader line runs from a part of the sample to its control. The far end is computed
        ' from the control's position so it follows the layout.
        Sngy1 = sngLy1 - 53
        Sngx2 = cboRa表示.Left + cboRa表示.Width
        Sngy2 = cboRa表示.Top + cboRa表示.Height
        km.DrawLine(BasePen, Sngx1, Sngy1, Sngx2, Sngy2)

        'cbo指示記号
        Sngx1 = sngLx1 - 5
        Sngy1 = sngLy1 - 2
        Sngx2 = cbo指示記号.Left + cbo指示記号.Width
        Sngy2 = cbo指示記号.Top + 10
        km.DrawLine(BasePen, Sngx1, Sngy1, Sngx2, Sngy2)

        'chk削り代出力
        Sngx1 = sngLx1 - 48
        Sngy1 = sngLy1 + 10
        Sngx2 = chk削り代出力.Left + chk削り代出力.Width
        Sngy2 = chk削り代出力.Top + 10
        km.DrawLine(BasePen, Sngx1, Sngy1, Sngx2, Sngy2)

        'cbo筋目方向
        Sngx1 = X + 12
        Sngy1 = sngLy1 - 2
        Sngx2 = lbl筋目方向.Left + 10
        Sngy2 = lbl筋目方向.Top + lbl筋目方向.Height + 2
        km.DrawLine(BasePen, Sngx1, Sngy1, Sngx2, Sngy2)

        'cbo加工方法
        Sngx1 = sngLx2 + 28
        Sngy1 = Y - 23
        Sngx2 = lbl加工方法.Left - 2
        Sngy2 = lbl加工方法.Top + 10
        km.DrawLine(BasePen, Sngx1, Sngy1, Sngx2, Sngy2)

        'txt追加表記1
        Sngx1 = sngLy2 + 3
        Sngy1 = Y + 25
        Sngx2 = lbl追加表記1.Left - 2
        Sngy2 = lbl追加表記1.Top + 18
        km.DrawLine(BasePen, Sngx1, Sngy1, Sngx2, Sngy2)

        ' The font, brush, pen and graphics are created on every paint, so each is disposed here.
        myFont20.Dispose()      '作業用フォント
        myBrush.Dispose()
        BasePen.Dispose()   '作業用ペン
        km.Dispose()        '作業用グラフィックス枠

    End Sub
End Class

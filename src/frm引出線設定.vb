''' <summary>
''' Edits the leader-line settings of the shared dimension record gstu寸法: text size, text offset,
''' arrow type, arrow size and, when the dimension has a tolerance, the text-size scale. On load,
''' the record's values are copied into the private msng fields and shown in the boxes. Typed text
''' is parsed, clamped and stored back into those fields when Enter is pressed or the box validates.
''' Only the back button copies the fields into gstu寸法. The Paint handler draws a fixed preview of a
''' leader with arrowhead, shelf lines and a red dashed centre cross.
''' </summary>
Public Class frm引出線設定

    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Set True by any TextChanged; テキスト更新 does nothing while it is False and clears it when done,
    ''' so boxes the user has not typed in are not reparsed.
    ''' </summary>
    Private mbln編集中 As Boolean = False

    '前回のテキストボックス
    Private mstrTarget As String

    '一時記憶データ
    Private msng文字サイズ As Single
    ''' <summary>
    ''' Only loaded and written back when gstu寸法.bln公差有り is True; otherwise it keeps its default of
    ''' 0.
    ''' </summary>
    Private msng文字サイズ尺度 As Single
    Private msng文字オフセット As Single
    Private msng矢印サイズ As Single

#Region " コントロールイベント "

    '戻るボタン
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click

        Cursor = Cursors.WaitCursor

        データ書込()
        ' Clicking the button moves focus out of a text box, whose Validating handler applies its
        ' pending text before データ書込 copies the fields to gstu寸法.
        Me.Close()

    End Sub

#End Region

#Region " フォームイベント "

    Private Sub frm引出線サブ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Byte

        Dim Hp As New HelpProvider

        Hp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        Hp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        Hp.SetHelpKeyword(Me, "202010")

        lblタイトル.Text = gstu寸法.str名称

        'コンボには先に矢印種類を入れておく
        For i = 0 To 19 Step 1

            ' The combo position is the arrow type number, so gstu寸法.byt矢印種類 must lie in 0–19 for
            ' データ読込 to select it.
            cbo矢印種類.Items.Add(gstr矢印名(i))

        Next i

        'データ初期化
        mstrTarget = ""

        'データセット
        データ読込()

        '公差があるか否か
        If gstu寸法.bln公差有り Then

            ' Once visible, the scale box can take focus, so タブ管理 routes Enter through it instead
            ' of skipping to the offset box.
            lbl文字サイズ尺度.Visible = True
            txt文字サイズ尺度.Visible = True

        End If

        'データセット
        mbln編集中 = False

        Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Copies gstu寸法 into the private fields and formats them into the boxes with up to four
    ''' decimals, e.g. 2.5 shows as "2.5" and 3 as "3".
    ''' </summary>
    Private Sub データ読込()

        'イベント停止
        mblnイベント停止 = True

        '一時記録データにセット
        msng文字サイズ = gstu寸法.sng文字サイズ
        msng矢印サイズ = gstu寸法.sng矢印サイズ
        msng文字オフセット = gstu寸法.sng文字オフセット

        '文字サイズ
        txt文字サイズ.Text = msng文字サイズ.ToString("0.####")
        ' Assigning Text raises TextChanged and sets mbln編集中, which is why Load clears that flag
        ' after this method returns.
        txt文字オフセット.Text = msng文字オフセット.ToString("0.####")

        '矢印種類
        cbo矢印種類.SelectedIndex = gstu寸法.byt矢印種類

        '矢印サイズ 
        txt矢印サイズ.Text = msng矢印サイズ.ToString("0.####")

        '公差
        If gstu寸法.bln公差有り Then

            '一時記録データにセット
            msng文字サイズ尺度 = gstu寸法.sng文字サイズ尺度
            txt文字サイズ尺度.Text = msng文字サイズ尺度.ToString("0.####")

        End If

        'イベント再開
        mblnイベント停止 = False

    End Sub

    ''' <summary>
    ''' The sizes and offset come from the private fields, not from the box text, so only values
    ''' that passed through テキスト更新 are saved; the arrow type is read directly from the combo.
    ''' </summary>
    Private Sub データ書込()

        gstu寸法.sng文字サイズ = msng文字サイズ
        gstu寸法.sng文字オフセット = msng文字オフセット
        gstu寸法.byt矢印種類 = CByte(cbo矢印種類.SelectedIndex)
        gstu寸法.sng矢印サイズ = msng矢印サイズ
        If gstu寸法.bln公差有り Then

            gstu寸法.sng文字サイズ尺度 = msng文字サイズ尺度

        End If

    End Sub

#End Region

#Region " クローバル "

    ''' <summary>
    ''' Enter in a text box first applies the text and selects it all; a second Enter, with
    ''' everything already selected, moves to the next control. In the combo, Enter moves on at
    ''' once. Setting Handled keeps the Enter character from reaching the control, and other keys
    ''' pass through untouched.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbo矢印種類.KeyPress, txt文字サイズ尺度.KeyPress, txt文字サイズ.KeyPress, txt矢印サイズ.KeyPress, txt文字オフセット.KeyPress

        Dim iKeyAsc As Short = Asc(e.KeyChar) '文字コードを取得

        'Enterキー
        If iKeyAsc = Keys.Enter Then

            If TypeOf sender Is System.Windows.Forms.TextBox Then

                With CType(sender, System.Windows.Forms.TextBox)

                    'テキストの更新
                    テキスト更新(sender)

                    ' Example: type "5" and press Enter; テキスト更新 rewrites the text, the selection
                    ' is no longer the whole text, so it is selected. A second Enter then finds it
                    ' fully selected and calls タブ管理.
                    If .SelectionLength <> Len(.Text) Then    'もしすべて選択状態でなかったら

                        .SelectionStart = 0
                        .SelectionLength = Len(.Text)

                    Else    'もしすべて選択状態だったら

                        タブ管理(sender)

                    End If

                End With

            Else

                タブ管理(sender)

            End If

            e.Handled = True
            Exit Sub

        End If

    End Sub

    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt文字サイズ.Enter, txt文字サイズ尺度.Enter, txt文字オフセット.Enter, txt矢印サイズ.Enter

        Dim txtTextBox As System.Windows.Forms.TextBox

        txtTextBox = CType(sender, System.Windows.Forms.TextBox)
        txtTextBox.SelectAll() 'テキスト全体を選択状態にする

    End Sub

    ''' <summary>
    ''' The first mouse-down on a box that is not mstrTarget selects all of its text; later clicks
    ''' in the same box place the caret normally until Leave clears mstrTarget.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt文字サイズ.MouseDown, txt文字サイズ尺度.MouseDown, txt文字オフセット.MouseDown, txt矢印サイズ.MouseDown

        Dim txtTextBox As System.Windows.Forms.TextBox

        txtTextBox = CType(sender, System.Windows.Forms.TextBox)

        If mstrTarget <> txtTextBox.Name Then

            mstrTarget = txtTextBox.Name

            txtTextBox.SelectAll()

        End If

    End Sub

    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt文字サイズ.Leave, txt文字サイズ尺度.Leave, txt文字オフセット.Leave, txt矢印サイズ.Leave

        Dim txtTextBox As System.Windows.Forms.TextBox

        txtTextBox = CType(sender, System.Windows.Forms.TextBox)

        If mstrTarget = txtTextBox.Name Then

            mstrTarget = ""

        End If

    End Sub

    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt文字サイズ.TextChanged, txt文字サイズ尺度.TextChanged, txt文字オフセット.TextChanged, txt矢印サイズ.TextChanged

        mbln編集中 = True

    End Sub

    ''' <summary>
    ''' Cancel is never set, so focus always leaves; text that is not numeric is replaced with the
    ''' last stored value.
    ''' </summary>
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt文字サイズ.Validating, txt文字サイズ尺度.Validating, txt文字オフセット.Validating, txt矢印サイズ.Validating

        テキスト更新(sender)

    End Sub

    ''' <summary>
    ''' Parses the box text and clamps it: the offset to 0–99.999, the other three to 1–99.
    ''' Examples: offset "-3" gives 0; size "150" gives 99; size "0.5" gives 1; "12.34567" is stored
    ''' as a Single and shown as "12.3457". Text that is not numeric keeps the previous value and
    ''' redisplays it.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)

        Dim sngNo As Single
        Dim txtTextBox As System.Windows.Forms.TextBox

        txtTextBox = CType(sender, System.Windows.Forms.TextBox)

        '編集中でないときは更新処理は必要なし
        If mbln編集中 = False Then Exit Sub

        '入力値設定
        Select Case txtTextBox.Name

            'オフセット
            Case "txt文字オフセット"

                'チェック
                If IsNumeric(txtTextBox.Text) Then

                    If CDbl(txtTextBox.Text) > CSng(99.999) Then

                        msng文字オフセット = 99.999

                    ElseIf CDbl(txtTextBox.Text) < CDbl(0) Then

                        msng文字オフセット = 0

                    Else

                        msng文字オフセット = CSng(txtTextBox.Text)

                    End If

                End If
                txtTextBox.Text = msng文字オフセット.ToString("0.####")

            Case Else

                'サンプリング
                Select Case txtTextBox.Name

                    Case "txt文字サイズ"

                        ' Starting from the stored value makes text that is not numeric fall back
                        ' to it.
                        sngNo = msng文字サイズ

                    Case "txt矢印サイズ"

                        sngNo = msng矢印サイズ

                    Case Else

                        ' Case Else here and below is the scale box, the only other box these
                        ' handlers cover.
                        sngNo = msng文字サイズ尺度

                End Select

                'チェック
                If IsNumeric(txtTextBox.Text) Then

                    If CDbl(txtTextBox.Text) > 99 Then

                        sngNo = 99

                    ElseIf CDbl(txtTextBox.Text) < 1 Then

                        sngNo = 1

                    Else

                        sngNo = CSng(txtTextBox.Text)

                    End If

                End If
                ' Rewriting Text raises TextChanged and sets mbln編集中 again; the reset at the end
                ' of the method undoes that.
                txtTextBox.Text = sngNo.ToString("0.####")

                '入力値設定
                Select Case txtTextBox.Name

                    Case "txt文字サイズ"

                        msng文字サイズ = sngNo

                    Case "txt矢印サイズ"

                        msng矢印サイズ = sngNo

                    Case Else

                        msng文字サイズ尺度 = sngNo

                End Select

        End Select

        mbln編集中 = False

    End Sub

    ''' <summary>
    ''' Enter order: size, scale (only when CanFocus, i.e. a tolerance is shown), offset, arrow
    ''' type, arrow size, then back to size.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)

        If sender Is txt文字サイズ Then   '文字サイズのEnterだったら

            '文字サイズ尺度
            If txt文字サイズ尺度.CanFocus Then

                txt文字サイズ尺度.Focus()

            Else

                txt文字オフセット.Focus()

            End If

        ElseIf sender Is txt文字サイズ尺度 Then '文字サイズ尺度のEnterだったら

            'オフセット
            txt文字オフセット.Focus()

        ElseIf sender Is txt文字オフセット Then '文字オフセットのEnterだったら

            '矢印種類
            cbo矢印種類.Focus()

        ElseIf sender Is cbo矢印種類 Then '矢印種類のEnterだったら

            '矢印サイズ
            txt矢印サイズ.Focus()

        ElseIf sender Is txt矢印サイズ Then '矢印サイズのEnterだったら

            '文字サイズへ戻る
            txt文字サイズ.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Draws on a Graphics from CreateGraphics on each Paint. The label-linked lines take their
    ''' coordinates from the controls' current positions, so moving those labels moves the lines.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Dim dbl傾きA As Double
        Dim dbl傾きB As Double
        Dim dblCテンX As Double
        Dim dblCテンY As Double
        Dim dblAテンX As Double
        Dim dblAテンY As Double

        'セッティング
        Dim グラフィック As System.Drawing.Graphics = Me.CreateGraphics '（Graphicsオブジェクトを作成する）
        Dim 黒鉛筆 As New System.Drawing.Pen(System.Drawing.Color.Black, 1)
        Dim 赤鉛筆 As New System.Drawing.Pen(System.Drawing.Color.Red, 1)
        Dim sng公差線X2 As Single
        Dim sng公差線Y2 As Single
        Dim sng公差線X1 As Single
        Dim sng公差線Y1 As Single
        Dim sng十字Y1 As Single
        Dim sng十字Y2 As Single
        Dim sng十字X2 As Single
        Dim sng十字X1 As Single
        Dim sng縦線X As Single
        Dim sngサンプル下Y As Single
        Dim sngサンプル右X As Single
        Dim sng横線X1 As Single
        Dim sng横線X2 As Single
        Dim sng文字線X2 As Single
        Dim sng文字線Y2 As Single
        Dim sng文字線X1 As Single
        Dim sng文字線Y1 As Single
        Dim sng指示線Y As Single
        Dim sng指示線終点X As Single
        Dim sng指示線X As Single = 100
        Dim sng矢印x1 As Single
        Dim sng矢印y1 As Single
        Dim sng矢印x2 As Single
        Dim sng矢印y2 As Single

        '************************************************************
        '引出線+矢印
        '************************************************************
        sng指示線終点X = sng指示線X + 65
        ' Shelf geometry: the leader ends at (100,125) and runs level to x=165. The vertical is at
        ' x=165+45=210, and the short horizontals end at x=217, seven pixels past it.
        sng指示線Y = 125
        sng十字X1 = 35
        sng十字X2 = 65
        sng十字Y1 = 160
        sng十字Y2 = 190

        sng文字線X1 = (lbl文字サイズ.Left) + 5
        sng文字線Y1 = (lbl文字サイズ.Top + lbl文字サイズ.Height) + 5
        sng文字線X2 = (lblサンプル.Left) + 30
        sng文字線Y2 = lblサンプル.Top

        sng公差線X1 = (lbl文字サイズ尺度.Left)
        sng公差線Y1 = (lbl文字サイズ尺度.Top) + 7
        sng公差線X2 = (lblサブサンプル.Left + lblサブサンプル.Width)
        sng公差線Y2 = (lblサブサンプル.Top) + 10

        sng縦線X = sng指示線終点X + 45
        sngサンプル右X = (lblサンプル.Left + lblサンプル.Width)
        sng横線X1 = sng指示線終点X + 7
        sng横線X2 = sng縦線X + 7
        sngサンプル下Y = (lblサンプル.Top + lblサンプル.Height) - 5

        '円2.赤二点鎖線(2点結合線)設定
        With 赤鉛筆
            ' Ten pixels drawn, four skipped, at pen width 1.
            .DashPattern = New Single() {10, 4}
        End With

        '--------------------------------------------
        '・引出線部を描く
        '--------------------------------------------
        '引出線の傾き
        dbl傾きA = ((sng指示線Y - 175) / (sng指示線X - 50))
        '引出線の水平部長さ
        dblCテンX = Math.Sqrt(Math.Abs(25 ^ 2 / (dbl傾きA ^ 2 + 1)))
        '引出線の垂直部長さ
        dblCテンY = (dbl傾きA * dblCテンX)


        '矢印の傾き(引出線と垂直)
        dbl傾きB = CDbl(-1 / dbl傾きA)

        '矢印の水平部長さ
        dblAテンX = Math.Sqrt(Math.Abs(5 ^ 2 / (dbl傾きB ^ 2 + 1)))
        '矢印の垂直部長さ
        dblAテンY = (dbl傾きB * dblAテンX)


        '上側線
        '矢印の線の起点
        sng矢印x1 = CSng(50 + dblCテンX + dblAテンX)
        ' With the leader from (50,175) to (100,125), slope A = -50/50 = -1. The point 25 px along
        ' the leader is offset by (17.68, -17.68). Slope B = 1 gives a 5 px perpendicular offset
        ' of (3.54, 3.54), so this barb ends near (71.2, 160.9).
        sng矢印y1 = CSng(175 + dblCテンY + dblAテンY)

        '下側線
        dblAテンX = -1 * Math.Sqrt(Math.Abs(5 ^ 2 / (dbl傾きB ^ 2 + 1)))

        '矢印の垂直部長さ
        dblAテンY = (dbl傾きB * dblAテンX)

        '矢印の線の起点
        sng矢印x2 = CSng(50 + dblCテンX + dblAテンX)
        ' The negated perpendicular gives the other barb near (64.1, 153.8); the two lines from
        ' (50,175) form the arrowhead either side of the leader.
        sng矢印y2 = CSng(175 + dblCテンY + dblAテンY)

        'Ａ-始点,Ｂ-終点
        グラフィック.DrawLine(黒鉛筆, 50, 175, sng指示線X, sng指示線Y)
        グラフィック.DrawLine(黒鉛筆, 50, 175, sng矢印x1, sng矢印y1)
        グラフィック.DrawLine(黒鉛筆, 50, 175, sng矢印x2, sng矢印y2)

        '横
        グラフィック.DrawLine(黒鉛筆, sng指示線X, sng指示線Y, sng指示線終点X, sng指示線Y)
        '縦
        グラフィック.DrawLine(黒鉛筆, sng縦線X, sngサンプル下Y, sng縦線X, sng指示線Y)
        '横
        グラフィック.DrawLine(黒鉛筆, sngサンプル右X, sngサンプル下Y, sng横線X2, sngサンプル下Y)
        グラフィック.DrawLine(黒鉛筆, sng横線X1, sng指示線Y, sng横線X2, sng指示線Y)
        '--------------------------------------------
        '・文字サイズとサンプルを結ぶ
        グラフィック.DrawLine(黒鉛筆, sng文字線X1, sng文字線Y1, sng文字線X2, sng文字線Y2)
        '・公差付きのときだけ公差文字サイズ尺度とサブサンプルを結ぶ
        If gstu寸法.bln公差有り Then

            グラフィック.DrawLine(黒鉛筆, sng公差線X1, sng公差線Y1, sng公差線X2, sng公差線Y2)

        End If
        '中心線を描く
        グラフィック.DrawLine(赤鉛筆, sng十字X1, 175, sng十字X2, 175)
        グラフィック.DrawLine(赤鉛筆, 50, sng十字Y1, 50, sng十字Y2)

        赤鉛筆.Dispose()
        黒鉛筆.Dispose()
        グラフィック.Dispose()

    End Sub

#End Region

End Class

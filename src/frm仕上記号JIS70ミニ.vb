' Edits one finish-symbol setting held in the shared structure gstu仕上渡し and previews it on the
' form as drawn triangles and a text label. Load fills the combo boxes, copies the structure into
' the controls while change events are suppressed, then applies the enable rules in 状態変更. After
' that, each check or selection change reruns those rules and repaints the preview. The roughness
' text box is normalised through テキスト更新 on Validating or on Enter, which clamps the value into
' msng粗さ. The structure is written back only when the return button copies the controls and msng粗さ
' into it and closes the form.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math


Public Class frm仕上記号JIS70ミニ

    ''' <summary>
    ''' Starts True so that the SelectedIndexChanged and CheckedChanged events raised while frmLoad
    ''' fills the combos and データ読込 sets the controls do not run 状態変更 or repaint; データ読込 clears it
    ''' when done.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True                  'データの読込中に各コントロールにて発生するイベントを無効とするフラグ
    ''' <summary>
    ''' Set by every TextChanged, including ones caused by code, so any code that sets Text must
    ''' clear it afterwards, as frmLoad and テキスト更新 do.
    ''' </summary>
    Private mbln編集中 As Boolean = False                       'テキストボックスが編集された事を示すフラグ

    Private mstrTarget As String                                'マウスでコントロールをクリックした際にカーソルの移動先がそのコントロールの時は
    '                                                         'SelectAllしないようにする為にクリックしたコントロールの名前を一時的に格納するフィールド
    Private msng粗さ As Single                                  'テキストボックスの内容⇔msng粗さの変換用フィールド


#Region " 状態変更 "
    ' **********************************************************************************
    '   機能          : 各コントロールの有効／無効を設定する
    '
    '   返り値        : なし
    '
    '   機能説明      : コントロール使用可否のチェックボックスにて設定可否を設定し、
    '                 : その状態を使用するコントロールに適用する
    '
    '   備考          :
    ' **********************************************************************************

    Private Sub 状態変更()

        ' Enable rules: 表記 follows the 使用 check alone, 記号数 also needs a 表記 other than 波線, and 粗さ
        ' needs 表記 to be S or GとS. For example, checked with G selected enables 表記 and 記号数 but
        ' disables 粗さ.
        Dim bln使用可否 As Boolean                              'コントロール用使用可否フラグ


        bln使用可否 = chk使用.Checked                           '使用チェックボックスの状態

        lbl表記.Enabled = bln使用可否                           '表記ラベル
        cbo表記.Enabled = bln使用可否                           '表記コンボボックス

        bln使用可否 = chk使用.Checked And cbo表記.SelectedIndex <> gcon仕上表記_波線        '記載無し"～"の時、記号数を無効とし、数値なしとする為に
        lbl記号数.Enabled = bln使用可否                         '記号数ラベル
        cbo記号数.Enabled = bln使用可否                         '記号数コンボボックス

        bln使用可否 = chk使用.Checked And (cbo表記.SelectedIndex = gcon仕上表記_S Or cbo表記.SelectedIndex = gcon仕上表記_GとS)   '記載:SとGとSの時
        lbl粗さ.Enabled = bln使用可否                           '粗さラベル
        txt粗さ.Enabled = bln使用可否                           '粗さテキスト

    End Sub
#End Region
#Region " フォームのロード時の設定 "
    ' **********************************************************************************
    '   機能          : フォームロードイベントでの設定
    '
    '   返り値        : なし
    '
    '   機能説明      : 仕上記号編集フォームが開かれる時にコントロールへ初期表示値を設定し、
    '                 : 各コントロールの有効／無効を設定する
    '
    '   備考          : データへのアクセスは行なわない
    ' **********************************************************************************

    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Pressing F1 on the form opens the help file beside the executable at the given topic ID.
        Dim hlp As New HelpProvider                             'ヘルププロバイダ

        With hlp
            .HelpNamespace = Application.StartupPath & "\kurara.chm"
            .SetHelpNavigator(Me, HelpNavigator.TopicId)
            .SetHelpKeyword(Me, "201030")                       'トピックID:区割設定の登録
        End With

        ' Index 0 means one symbol, so the stored byt記号数 is the symbol count minus one.
        With cbo記号数.Items                                    '記号数コンボボックス
            .Add("1")                                           '１つ
            .Add("2")                                           '２つ
            .Add("3")                                           '３つ
            .Add("4")                                           '４つ
        End With

        ' Item order must match the gcon仕上表記_ constants, because SelectedIndex is compared with
        ' them and is stored directly as byt表記.
        With cbo表記.Items                                      '表記コンボボックス
            .Add("無し")                                        '表記無し
            .Add("～")
            .Add("G")
            .Add("バフ")
            .Add("S")
            .Add("GとS")
        End With

        mstrTarget = ""                                         'マウスにてコントロールの選択中でない事を指定

        データ読込(False)                                       'データの読込
        状態変更()                                              '各コントロールの有効／無効の設定
        ' データ読込 sets txt粗さ.Text, which fires TextChanged and raises mbln編集中; clearing it here
        ' keeps the loaded value from counting as an edit.
        mbln編集中 = False
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region " データ読込 "
    ' **********************************************************************************
    '   機能          :
    '
    '   返り値        :   なし
    '
    '   機能説明      :   データからレコード値を取り出しコントロールに表示する
    '   
    '   
    '   備考          : 
    ' **********************************************************************************
    Private Sub データ読込(ByVal bln初期化 As Boolean)

        ' Copies the shared structure into the controls with events suppressed, so the change
        ' handlers do not react to each assignment.
        mblnイベント停止 = True

        '表示
        msng粗さ = gstu仕上渡し.sng粗さ                             '粗さの初期化
        chk使用.Checked = gstu仕上渡し.bln使用
        cbo記号数.SelectedIndex = gstu仕上渡し.byt記号数
        ' Values 0 to 5 are used as the combo index directly, and any larger value is shown as
        ' GとS.
        If gstu仕上渡し.byt表記 > 5 Then                        '表記:どちらともの時
            cbo表記.SelectedIndex = gcon仕上表記_GとS
        Else
            cbo表記.SelectedIndex = gstu仕上渡し.byt表記
        End If
        ' Shows at most four decimals; for example, 12.34567 is displayed as 12.3457 while msng粗さ
        ' keeps the full Single.
        txt粗さ.Text = msng粗さ.ToString("0.####")

        mblnイベント停止 = False
    End Sub
#End Region
#Region "データ書込"
    ' **********************************************************************************
    '   機能          : データの更新
    '
    '   返り値        : なし
    '
    '   機能説明      : 仕上記号設定をデータセットに書き込む
    '
    '   備考          :               
    ' **********************************************************************************

    Private Sub データ書込()

        ' Writes the controls back to the shared structure; roughness comes from msng粗さ rather
        ' than from the text box, so only values accepted by テキスト更新 are stored.
        gstu仕上渡し.bln使用 = chk使用.Checked                           '使用
        gstu仕上渡し.byt記号数 = cbo記号数.SelectedIndex                 '記号数
        gstu仕上渡し.byt表記 = cbo表記.SelectedIndex                     '表記
        gstu仕上渡し.sng粗さ = msng粗さ                                 '粗さ

    End Sub
#End Region


#Region " コントロールで発生するイベント "

#Region " Enterキーイベント処理(KeyPressｂ) "
    ' **********************************************************************************
    '   機能          : キーを押した時に発生するイベント
    '
    '   返り値        : なし
    '
    '   機能説明      : Enterキーにてカーソルを移動する
    '
    '   備考          :
    ' **********************************************************************************

    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt粗さ.KeyPress, chk使用.KeyPress, cbo表記.KeyPress, cbo記号数.KeyPress
        ' Enter arrives as a carriage-return character, whose code equals Keys.Enter, 13.
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = System.Windows.Forms.Keys.Enter Then

            If TypeOf sender Is TextBox Then                    'テキストボックスはValidatingイベント処理にてタブ管理されない為ここにて

                Dim txtText As System.Windows.Forms.TextBox = sender

                テキスト更新(sender)                            'テキスト更新

                ' A first Enter commits the value and selects the whole text; a second Enter, with
                ' everything already selected, moves focus on through タブ管理.
                If txtText.SelectionLength <> Len(txtText.Text) Then
                    txtText.SelectionStart = 0              '初の文字の直前にカーソルを移動
                    txtText.SelectionLength = Len(txtText.Text) '全ての文字を選択状態にする
                Else
                    タブ管理(sender)
                End If
            Else
                タブ管理(sender)
            End If
            ' Marks the key as handled so the control does not process Enter itself.
            e.Handled = True
        End If
    End Sub
#End Region
#Region " Enterイベント処理(Enter)(Leave)(MouseDown)(TextChanged)(KeyPressa)(Validating)"

    ' **********************************************************************************
    '   機能          : テキストボックスのEnterイベント処理
    '
    '   返り値        : なし
    '
    '   機能説明      : フォーカスを取得時にSelectAllを行う
    '
    '   備考          : クリックによりフォーカスがする時は選択されない事から一旦フォーカスを取得して
    '                 : その後にSelectAllの命令を発行する
    ' **********************************************************************************

    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt粗さ.Enter
        Dim txt As System.Windows.Forms.TextBox = sender

        txt.SelectAll()
    End Sub

    ' **********************************************************************************
    '   機能          : テキストボックスのMouseDownイベント処理
    '
    '   返り値        : なし
    '
    '   機能説明      : クリックイベントが発生した時のカーソルの配置を修正する
    '
    '   備考          : 制御用変数mstrTarget:コントロールの名前を保持
    '                 : クリックした時にカレントコントロールではない時はフォーカスが
    '                 : セットされた後に情報の更新が行なわれカーソルが移動する
    '                 : これによりフォーカスの取得の前にカーソルを移動しても直ぐに
    '                 : フォーカスの取得時の処理によってSelectAllが行なわれる
    '                 : この事を防止する為にカーソルの移動を行なわない
    ' **********************************************************************************

    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt粗さ.MouseDown
        Dim txt As System.Windows.Forms.TextBox = sender

        ' Only the first click into the box selects all; later clicks, while mstrTarget still
        ' names this box, leave the caret where the user clicked.
        If mstrTarget <> txt.Name Then
            mstrTarget = txt.Name
            txt.SelectAll()
        End If
    End Sub

    ' **********************************************************************************
    '   機能          : テキストボックスのLeaveイベント処理
    '
    '   返り値        : なし
    '
    '   機能説明      : カレントコントロールでは無くなった時の処理
    '
    '   備考          : 制御変数mstrTargetの初期化、クリック後に制御変数mstrTargetをクリア
    '                 : しない場合にフォーカス外への移動後に名称が残っている事から
    '                 : クリックしてもSelectAllが行なわれない
    ' **********************************************************************************
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt粗さ.Leave
        Dim txt As System.Windows.Forms.TextBox = sender

        ' Clearing the name lets the next click from another control select all again.
        If mstrTarget = txt.Name Then
            mstrTarget = ""
        End If
    End Sub

    ' **********************************************************************************
    '   機能          : テキストボックスのTextChangedイベント処理
    '
    '   返り値        :     なし
    '
    '   機能説明      : テキスト内が変更された時
    '
    '   備考          : 編集中フラグを設定する
    ' **********************************************************************************

    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt粗さ.TextChanged
        mbln編集中 = True
    End Sub

    ' **********************************************************************************
    '   機能          : Validatingイベント(Keyイベント後に発生するイベント)処理
    '
    '   返り値        : なし
    '
    '   機能説明      : Enterキーを押された時にテキストボックスにて発生するイベント
    '
    '   備考          :   
    ' **********************************************************************************

    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt粗さ.Validating
        テキスト更新(sender)

    End Sub
#End Region
#End Region
#Region " 仕上記号編集での共通処理 "

#Region " テキスト更新 "
    ' **********************************************************************************
    '   機能          : テキスト更新時の処理
    '
    '   返り値        : なし
    '                 :
    '   機能説明      : 編集されたテキストの内容をコントロールに反映させる
    '
    '   備考          : 制御用変数mstrTarget:コントロールの名前を保持
    ' **********************************************************************************

    Private Sub テキスト更新(ByVal sender As Object)
        ' Runs only after an edit. For example, "150" becomes 99.999, "0" becomes 0.001 and
        ' "1.23456" is kept; non-numeric text leaves msng粗さ unchanged, and the text is reset to
        ' the last accepted value.
        Dim txt As System.Windows.Forms.TextBox = sender

        If mbln編集中 Then                                  'テキストが編集された時のみ処理

            If IsNumeric(txt.Text) Then
                If CDbl(txt.Text) > 99.999! Then
                    msng粗さ = 99.999!
                ElseIf CDbl(txt.Text) < 0.001! Then
                    msng粗さ = 0.001!
                Else
                    msng粗さ = CSng(txt.Text)
                End If
            End If
            ' Setting Text can fire TextChanged again and raise mbln編集中, so the flag must be
            ' cleared after this line, not before it.
            txt.Text = msng粗さ.ToString("0.####")

            mbln編集中 = False
        End If
    End Sub
#End Region

#Region " タブ管理 "
    ' **********************************************************************************
    '   機能          : キーイベントによる移動先のコントロールの選択
    '
    '   返り値        : なし
    '
    '   機能説明      : キーイベントを受けてフォーカスの設定を行なう
    '
    '   備考          : キーイベントにてタブを前方への移動を行ない時に
    '                 : 併せてカーソルの移動が必要な場合はコントロールにて追加下さい
    ' **********************************************************************************

    Private Sub タブ管理(ByVal sender As Object)
        ' Forward order is 使用, 表記, 記号数, 粗さ and then back to 使用. When the next control is disabled,
        ' focus returns to 使用; from 使用, focus does not move while 表記 is disabled.
        If sender Is chk使用 Then                           '使用チェックボックスの時
            If cbo表記.CanFocus Then cbo表記.Focus()
        ElseIf sender Is cbo表記 Then
            If cbo記号数.CanFocus Then
                cbo記号数.Focus()
            Else
                chk使用.Focus()
            End If
        ElseIf sender Is cbo記号数 Then
            If txt粗さ.CanFocus Then
                txt粗さ.Focus()
            Else
                chk使用.Focus()
            End If
        ElseIf sender Is txt粗さ Then
            chk使用.Focus()

        End If
    End Sub

#End Region
#Region " コントロール状態のチェック "

    ' **********************************************************************************
    '   機能          : チェックボックス・コンボボックスのイベント
    '
    '   返り値        : なし
    '
    '   機能説明      : チェック状態・選択の変更時に処理を実行
    '
    '   備考          :
    ' **********************************************************************************

    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                    chk使用.CheckedChanged, cbo表記.SelectedIndexChanged, cbo記号数.SelectedIndexChanged

        ' Skipped while データ読込 is loading values.
        If Not mblnイベント停止 Then                           '状態変更
            状態変更()
            ' Repaints the form so that frmPaint draws the new selection.
            Me.Invalidate()
        End If
    End Sub
#End Region

#Region " 戻ボタンのイベント "
    ' **********************************************************************************
    '   機能          : 戻るボタンのクリックイベント
    '
    '   返り値        : なし
    '
    '   機能説明      : 設定を書き込んでフォームを閉じる
    '
    '   備考          : ボタンの設定をCancelに設定済み
    ' **********************************************************************************
    Private Sub btn戻る_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        ' Writes the current control values into the shared structure before closing.
        Me.Cursor = Cursors.WaitCursor

        データ書込()

        Me.Close()
    End Sub
#End Region
#End Region

    ''' <summary>
    ''' Draws the preview. It draws one downward-pointing triangle per symbol, with apexes on y=170
    ''' and bases on the centre line y=140, then the label text above them, and for GとS a second
    ''' label to the right. Everything is drawn in gray when 使用 is unchecked.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim g As System.Drawing.Graphics = e.Graphics
        Dim br指定 As New SolidBrush(Color.Black)               '表示用ブラシ色:黒
        Dim p As New Pen(Color.Black, 1)
        Dim fnt As New System.Drawing.Font("MS P明朝", 20)
        Dim byt As Byte
        Dim byt番号 As Byte
        Dim sng中心線 As Single = 140
        ' Half-width of each triangle. With gconPi as π, this is 10 / tan 30°, about 17.32, so
        ' each triangle is 30 high and about 34.64 wide.
        Dim sng線幅 As Single = 10 / Tan(30 / 180 * gconPi)          '線の幅
        Dim sng左 As Single
        Dim sng上 As Single
        Dim sng下 As Single
        Dim szf As SizeF
        Dim str表記 As String
        '表示
        byt = cbo記号数.SelectedIndex + 1                   '記号数
        With chk使用
            If .Checked = False Then
                p.Color = Color.Gray
                br指定.Color = Color.Gray
            End If
        End With

        '記号
        With cbo表記
            If .SelectedIndex <> gcon仕上表記_波線 Then                     '表記:記載無し"～"以外
                ' Placed so the group's right edge lands at 200+(byt-1)*w. For example, with byt=2
                ' and w≈17.32, the apexes are at 165.36 and 200 and the right edge is at 217.32.
                sng左 = 200 - byt * sng線幅                 'サンプルに沿った位置に設定
                For byt番号 = 1 To byt
                    sng下 = sng左 - sng線幅
                    sng上 = sng左 + sng線幅
                    g.DrawLine(p, sng左, 170, sng下, sng中心線)
                    g.DrawLine(p, sng左, 170, sng上, sng中心線)
                    g.DrawLine(p, sng下, sng中心線, sng上, sng中心線)
                    sng左 = sng左 + sng線幅 * 2             '線幅
                Next byt番号
            End If

            If .SelectedIndex <> gcon仕上表記_無し Then                     '表記:記載無し以外
                ' The preview text is a fixed sample; S shows "0.1S" rather than the value in
                ' msng粗さ.
                Select Case .SelectedIndex                  '記号の設定
                    Case gcon仕上表記_波線                                  '表記：記載無し"～"
                        str表記 = "～"
                    Case gcon仕上表記_G, gcon仕上表記_GとS                               '表記:G又はGとS
                        str表記 = "G"
                    Case gcon仕上表記_バフ                                  '表記：バフ
                        str表記 = "バフ"
                    Case Else
                        str表記 = "0.1S"
                End Select

                szf = g.MeasureString(str表記, fnt)         '表記記号の大きさ

                ' The wave is positioned from 163, near the apex line, because no triangles are
                ' drawn for it.
                If .SelectedIndex = gcon仕上表記_波線 Then                  '表記:記載無し"～"
                    sng上 = 163 - szf.Height
                Else
                    sng上 = sng中心線 - 7 - szf.Height
                End If

                ' Centres the text on x=200, then shifts it 8 down and 16 to the left.
                sng左 = 200 - szf.Width * 0.5
                sng上 = sng上 + 8                           '数字までの上余白
                sng左 = sng左 - 16
                g.DrawString(str表記, fnt, br指定, sng左, sng上)
            End If

            '第２表記記号
            If .SelectedIndex = gcon仕上表記_GとS Then
                str表記 = "0.1S"
                szf = g.MeasureString(str表記, fnt)

                sng上 = sng中心線 - szf.Height * 0.5        '数字までの上

                ' Starts 3 pixels right of the last triangle's base edge, 200+(byt-1)*w; with one
                ' symbol that is x=203.
                sng左 = 200 + (byt - 1) * sng線幅 + 3
                g.DrawString(str表記, fnt, br指定, sng左, sng上)

            End If

        End With

        ' The Graphics object belongs to the paint event and is not disposed here.
        p.Dispose()
        br指定.Dispose()
        fnt.Dispose()

    End Sub
End Class

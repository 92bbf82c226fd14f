''' <summary>
''' Lets the user edit four dimension display settings (text size, text offset, arrow type and arrow
''' size) that live in the shared gstu寸法 structure, and draws a fixed sample figure. On load, the
''' arrow-type list is filled and データ読込 copies the stored values into private fields and the
''' controls. As the user types, テキスト更新 checks the text, clamps it to the allowed range and keeps it
''' in the fields, either on Enter or when the box is validated. Only the return button calls データ書込,
''' which copies the fields back to gstu寸法 before the form closes. Enter steps focus through the
''' four controls in a fixed cycle.
''' </summary>
Public Class frm面取り寸法設定

    ''' <summary>
    ''' Raised while データ読込 fills the controls and lowered once it finishes.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True  '初期化中フラグ
    ''' <summary>
    ''' Set by every TextChanged, including changes made by code. Cleared after テキスト更新 has parsed a
    ''' value, so when nothing was typed that method leaves the text alone.
    ''' </summary>
    Private mbln編集中 As Boolean = False       '値変更フラグ
    ''' <summary>
    ''' Name of the text box last entered with the mouse. Leave clears it, so the next click into
    ''' that box selects all of its text again.
    ''' </summary>
    Private mstrTarget As String                 'テキスト中のCL

    ''' <summary>
    ''' Working copies of the settings; gstu寸法 receives them only in データ書込.
    ''' </summary>
    Private msng文字サイズ As Single
    Private msng文字オフセット As Single
    Private msng矢印サイズ As Single
    '-------------------------------------------------------------------------------
    '   終了ボタン
    '-------------------------------------------------------------------------------
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click

        '画面表示中はカーソルを砂時計にする
        Cursor = System.Windows.Forms.Cursors.WaitCursor

        'データ書込み
        データ書込()
        ' Clicking the button first validates the focused box, so an unfinished entry is already
        ' in the fields when データ書込 runs.
        Me.Close()

    End Sub
    '-------------------------------------------------------------------------------
    '   画面初期処理
    '-------------------------------------------------------------------------------
    Private Sub frm面取り寸法サブ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Binds F1 on this form to topic 202020 of the help file in the application folder.
        Dim hp As System.Windows.Forms.HelpProvider = New HelpProvider

        hp.HelpNamespace = Application.StartupPath & "\kurara.chm"   '拡張子が必須
        hp.SetHelpNavigator(Me, HelpNavigator.TopicId)   'フォーム用
        hp.SetHelpKeyword(Me, "202020")       'フォームIDをセット

        Me.lblタイトル.Text = gstu寸法.str名称

        '矢印種類
        For i As Byte = 0 To 19
            ' Adds 20 entries, indexes 0 to 19, so a list index maps directly to the stored
            ' byt矢印種類.
            Me.cbo矢印種類.Items.Add(gstr矢印名(i))
        Next

        'CL初期化
        mstrTarget = ""

        'データ読込み
        データ読込()

        '編集中フラグ初期化
        mbln編集中 = False
        'カーソルを元に戻す
        Cursor = System.Windows.Forms.Cursors.Default


    End Sub
    '-------------------------------------------------------------------------------
    '   データ読込み
    '-------------------------------------------------------------------------------
    Private Sub データ読込()

        '値変更中
        mblnイベント停止 = True

        '文字サイズ
        msng文字サイズ = gstu寸法.sng文字サイズ
        '文字オフセット
        msng文字オフセット = gstu寸法.sng文字オフセット
        '矢印

        msng矢印サイズ = gstu寸法.sng矢印サイズ

        ' "0.####" shows at most four decimals, so 2.5 shows as "2.5" and 1.23456 as "1.2346".
        Me.txt文字サイズ.Text = msng文字サイズ.ToString("0.####")
        Me.txt文字オフセット.Text = msng文字オフセット.ToString("0.####")

        ' The stored arrow type must lie in 0 to 19, the range of list indexes filled at load.
        Me.cbo矢印種類.SelectedIndex = gstu寸法.byt矢印種類
        Me.txt矢印サイズ.Text = msng矢印サイズ.ToString("0.####")

        'イベント再開可
        mblnイベント停止 = False

    End Sub
    '-------------------------------------------------------------------------------
    '   データ書込み
    '-------------------------------------------------------------------------------
    Private Sub データ書込()

        '文字サイズ
        gstu寸法.sng文字サイズ = msng文字サイズ
        '文字オフセット
        gstu寸法.sng文字オフセット = msng文字オフセット
        '矢印
        gstu寸法.byt矢印種類 = Me.cbo矢印種類.SelectedIndex

        ' The text boxes are not read here; the fields hold the last clamped values.
        gstu寸法.sng矢印サイズ = msng矢印サイズ

    End Sub
    '-------------------------------------------------------------------------------
    '   エンター押下時の処理
    '-------------------------------------------------------------------------------
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbo矢印種類.KeyPress, txt文字サイズ.KeyPress, _
                                                                        txt文字オフセット.KeyPress, txt矢印サイズ.KeyPress

        ' Code 13 is the carriage return sent by the Enter key.
        Dim c As Short = Asc(e.KeyChar)

        '本来の改行は無視
        If c = 13 Then

            If TypeOf sender Is TextBox Then

                ' After テキスト更新 rewrites the text, the first Enter selects the whole value. A
                ' second Enter, with everything already selected, moves focus to the next control.
                With CType(sender, TextBox)

                    'テキスト再セット
                    テキスト更新(sender)
                    '初回Enterか２回目かで動作を変更
                    If .SelectionLength() <> Len(.Text) Then
                        '2回目Enter時は値を選択状態に
                        .SelectionStart = 0
                        .SelectionLength = Len(.Text)
                    Else
                        'フォーカス移動
                        タブ管理(sender)
                    End If

                End With

            Else
                'コンボ時はフォーカス移動
                タブ管理(sender)
            End If

            ' Marks the key as handled so the Enter character is not processed further.
            e.Handled = True
        End If

    End Sub
    '-------------------------------------------------------------------------------
    '   テキスト全選択
    '-------------------------------------------------------------------------------
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt文字サイズ.Enter, _
    txt文字オフセット.Enter, txt矢印サイズ.Enter

        With CType(sender, TextBox)

            ' Selects the whole value when focus arrives, so typing replaces it.
            .SelectAll()

        End With

    End Sub
    '-------------------------------------------------------------------------------
    '   マウスダウン時の処理
    '-------------------------------------------------------------------------------
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt文字サイズ.MouseDown, _
    txt文字オフセット.MouseDown, txt矢印サイズ.MouseDown

        With CType(sender, TextBox)
            'テキストボックス外からの移動であればテキストを全選択状態に
            If mstrTarget <> .Name Then
                'メンバー変数を現在のテキストボックス名に更新
                mstrTarget = .Name
                'テキストを選択状態に
                .SelectAll()
            End If
        End With

    End Sub
    '-------------------------------------------------------------------------------
    '   フォーカス解放に時の処理
    '-------------------------------------------------------------------------------
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt文字サイズ.Leave, _
    txt文字オフセット.Leave, txt矢印サイズ.Leave

        With CType(sender, TextBox)
            If mstrTarget = .Name Then
                mstrTarget = ""
            End If
        End With

    End Sub
    '-------------------------------------------------------------------------------
    '   テキスト値変更時(手入力時)
    '-------------------------------------------------------------------------------
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt文字サイズ.TextChanged, _
    txt文字オフセット.TextChanged, txt矢印サイズ.TextChanged

        ' The box tells its own assignments apart only because テキスト更新 clears this flag again after
        ' rewriting the text.
        mbln編集中 = True

    End Sub
    '-------------------------------------------------------------------------------
    '   テキストデータ保持(フォーカス解放時・入力時)
    '-------------------------------------------------------------------------------
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt文字サイズ.Validating, _
    txt文字オフセット.Validating, txt矢印サイズ.Validating

        テキスト更新(sender)

    End Sub
    '-------------------------------------------------------------------------------
    '   テキスト値更新
    '-------------------------------------------------------------------------------
    Private Sub テキスト更新(ByVal sender As Object)

        Dim sng As Single

        With CType(sender, TextBox)
            '編集中の場合のみ数値セット
            If mbln編集中 Then

                ' The text size and arrow size boxes share the range 1 to 99, and the offset box
                ' has the range 0 to 99.999.
                Select Case .Name

                    Case "txt文字サイズ", "txt矢印サイズ"
                        Select Case .Name
                            Case "txt文字サイズ"
                                sng = msng文字サイズ
                            Case Else
                                sng = msng矢印サイズ
                        End Select

                        ' Non-numeric text leaves sng at the previous value, so the box reverts.
                        ' For example, "abc" over a size of 3 shows "3" again.
                        If IsNumeric(.Text) Then
                            '最大値チェック
                            If CDbl(.Text) > 99 Then
                                ' For example, "150" becomes 99, "0.5" becomes 1, and "12.3" is
                                ' kept.
                                sng = 99
                            ElseIf CDbl(.Text) < 1 Then
                                '最小値チェック
                                sng = 1
                            Else
                                sng = CSng(.Text)
                            End If
                        End If

                        ' This assignment fires TextChanged and sets the flag again, which the
                        ' reset below undoes.
                        .Text = sng.ToString("0.####")

                        Select Case .Name
                            Case "txt文字サイズ"
                                msng文字サイズ = sng
                            Case Else
                                msng矢印サイズ = sng
                        End Select

                    Case Else

                        If IsNumeric(.Text) Then
                            '入力数0.XX～99.9999まで
                            If CDbl(.Text) > 99.999F Then
                                msng文字オフセット = 99.999
                            ElseIf CDbl(.Text) < 0 Then
                                msng文字オフセット = 0
                            Else
                                msng文字オフセット = CSng(.Text)
                            End If
                        End If
                        ' The offset box is the only other box that reaches this branch, so
                        ' writing to it by name matches sender.
                        Me.txt文字オフセット.Text = msng文字オフセット.ToString("0.####")

                End Select

                '入力中フラグを解除
                mbln編集中 = False

            End If

        End With

    End Sub
    '-------------------------------------------------------------------------------
    '
    '   タブ管理
    '
    '-------------------------------------------------------------------------------
    Private Sub タブ管理(ByVal sender As Object)

        ' Focus moves text size → text offset → arrow type → arrow size → text size.
        If sender Is Me.txt文字サイズ Then

            Me.txt文字オフセット.Focus()

        ElseIf sender Is Me.txt文字オフセット Then

            Me.cbo矢印種類.Focus()

        ElseIf sender Is Me.cbo矢印種類 Then

            Me.txt矢印サイズ.Focus()

        ElseIf sender Is Me.txt矢印サイズ Then

            Me.txt文字サイズ.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Draws a fixed sample: three black lines fanning out from (270, 130), red dashed horizontal
    ''' and vertical lines through that point, and a tilted "C1" label.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Dim g As Graphics = Me.CreateGraphics()
        'Blackのペンを作成
        Dim pB As New Pen(Color.Black, 1)
        'Redのペンを作成
        Dim pO As New Pen(Color.Red, 1)
        'ブラシを作成
        Dim B As New SolidBrush(Color.Black)

        ' These values are pixel positions in the form's client area, with y increasing downward.
        Dim cx As Single = 340
        Dim cy As Single = 60
        Dim px As Single = 285
        Dim py As Single = 107.5
        Dim qx As Single = 292.5
        Dim qy As Single = 115
        Dim ax As Single = 255
        Dim ay As Single = 285
        Dim bx As Single = 115
        Dim by As Single = 145

        'フォントを作成
        Dim f As New Font("MS P明朝", 30)

        '破線にする
        pO.DashPattern = New Single() {10, 4}

        ' All three black lines start at (270, 130), where the two dashed lines cross.
        g.DrawLine(pB, 270, 130, cx, cy)
        g.DrawLine(pB, 270, 130, px, py)
        g.DrawLine(pB, 270, 130, qx, qy)
        g.DrawLine(pO, ax, 130, ay, 130)
        g.DrawLine(pO, 270, bx, 270, by)
        ' The rotation turns the drawing about the client origin, not about the text. The point
        ' (140, 240) therefore lands at about (269, 71), and the label reads at 45 degrees upward.
        g.RotateTransform(-45)
        g.DrawString("C1", f, Brushes.Black, 140, 240)

        ' Releases the font, pens, brush and graphics created for this one paint pass.
        f.Dispose()
        pO.Dispose()
        pB.Dispose()
        B.Dispose()
        g.Dispose()
    End Sub

End Class

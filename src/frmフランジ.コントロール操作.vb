' Handles keyboard, focus and button behaviour for a flange input form: pressing Enter in a text
' box commits and clamps its value through テキスト更新, and a further Enter moves focus along the fixed
' chain in タブ管理. Other controls move on at the first Enter. TextChanged raises the form-wide flag
' mbln編集中, and テキスト更新 writes a value back to its msng field only while that flag is set, so an
' untouched box is never rewritten. Checkbox and combo changes call 状態変更 unless mblnイベント停止 is set.
' The navigation and drawing buttons each call データ書込 and 基準点書込 before checking, calculating or
' outputting.
Option Strict Off
Option Explicit On

Partial Public Class frmフランジ
    Inherits System.Windows.Forms.Form

#Region " コントロール "

#End Region

#Region " 変数領域 "


#End Region


#Region " フォーム共通設定部分 "
    '動作うまく行かない時はデバックすること

#Region " テキストコントロール操作（フォーカス操作とエンター動作）"

    ''' <summary>
    ''' Shared Enter handling for every input control on the form; any key other than Enter passes
    ''' through unchanged.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txt図間距離.KeyPress, txt比重.KeyPress, txt鍔径.KeyPress, txt鍔長さ.KeyPress, txt外径.KeyPress, txt内径.KeyPress, txt中繰り径.KeyPress, txt中繰り長さ.KeyPress, txt余分長さ.KeyPress, txt寸法開始縦余分.KeyPress, txt寸法開始横余分.KeyPress, txt寸法間余分.KeyPress, txt全長.KeyPress, txt2段目内径.KeyPress, txt1段目長さ.KeyPress, chk鍔使用.KeyPress, chk基準線使用.KeyPress, chk寸法使用.KeyPress, chk2段内径使用.KeyPress, chk中繰り使用.KeyPress, chk前段から斜め.KeyPress, cbo一括寸法.KeyPress, cbo材質.KeyPress, cbo作図種類.KeyPress, rdo出力向き_1.KeyPress, rdo出力向き_2.KeyPress

        Dim intKey As Short
        ' Asc returns the character code, and 13 is the carriage return that the Enter key
        ' produces.
        intKey = Asc(e.KeyChar)

        If intKey = 13 Then

            If TypeOf sender Is TextBox Then
                Dim objText As TextBox
                objText = CType(sender, TextBox)

                'テキスト更新
                Call テキスト更新(sender)

                ' A text box needs two Enters after an edit. The commit rewrites Text, so the
                ' first Enter selects the whole value and the second moves on. A box that is
                ' already fully selected, or empty (both lengths 0), moves on at once.
                If Not objText.SelectionLength = Len(objText.Text) Then
                    objText.SelectionStart = 0
                    objText.SelectionLength = Len(objText.Text)
                Else
                    'タブ管理（エンター）
                    Call タブ管理(sender)
                End If
            Else
                'タブ管理（エンター）
                Call タブ管理(sender)
            End If


            ' Marking every Enter as handled stops the default processing of the key, for check
            ' boxes and combo boxes as well as text boxes.
            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' Selecting all on focus lets a keyboard user overwrite the value by simply typing.
    ''' </summary>
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt図間距離.Enter, txt比重.Enter, txt鍔径.Enter, txt鍔長さ.Enter, txt外径.Enter, txt内径.Enter, txt中繰り径.Enter, txt中繰り長さ.Enter, txt余分長さ.Enter, txt寸法開始縦余分.Enter, txt寸法開始横余分.Enter, txt寸法間余分.Enter, txt全長.Enter, txt2段目内径.Enter, txt1段目長さ.Enter
        Dim objText As TextBox
        objText = CType(sender, TextBox)

        objText.SelectAll()

    End Sub

    ''' <summary>
    ''' mstrTarget holds the name of the box that last received a select-all click. Only the first
    ''' click into a box selects everything, and later clicks in the same box place the caret
    ''' normally.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles txt図間距離.MouseDown, txt比重.MouseDown, txt鍔径.MouseDown, txt鍔長さ.MouseDown, txt外径.MouseDown, txt内径.MouseDown, txt中繰り径.MouseDown, txt中繰り長さ.MouseDown, txt余分長さ.MouseDown, txt寸法開始縦余分.MouseDown, txt寸法開始横余分.MouseDown, txt寸法間余分.MouseDown, txt全長.MouseDown, txt2段目内径.MouseDown, txt1段目長さ.MouseDown

        Dim objText As System.Windows.Forms.TextBox
        objText = CType(sender, System.Windows.Forms.TextBox)

        ' Example: clicking into txt外径 selects all and stores "txt外径"; a second click in it leaves
        ' the selection to the mouse.
        If Not mstrTarget = objText.Name Then
            mstrTarget = objText.Name
            objText.SelectAll()
        End If

    End Sub

    ''' <summary>
    ''' Clearing mstrTarget on leave means the next click into this box selects all again.
    ''' </summary>
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt図間距離.Leave, txt比重.Leave, txt鍔径.Leave, txt鍔長さ.Leave, txt外径.Leave, txt内径.Leave, txt中繰り径.Leave, txt中繰り長さ.Leave, txt余分長さ.Leave, txt寸法開始縦余分.Leave, txt寸法開始横余分.Leave, txt寸法間余分.Leave, txt全長.Leave, txt2段目内径.Leave, txt1段目長さ.Leave

        Dim objText As System.Windows.Forms.TextBox
        objText = CType(sender, System.Windows.Forms.TextBox)

        If mstrTarget = objText.Name Then
            mstrTarget = ""
        End If

    End Sub

    ''' <summary>
    ''' The flag is shared by all boxes, not kept per box, and the code that sets Text also raises
    ''' it (for example cbo材質 writing txt比重).
    ''' </summary>
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt図間距離.TextChanged, txt比重.TextChanged, txt鍔径.TextChanged, txt鍔長さ.TextChanged, txt外径.TextChanged, txt内径.TextChanged, txt中繰り径.TextChanged, txt中繰り長さ.TextChanged, txt余分長さ.TextChanged, txt寸法開始縦余分.TextChanged, txt寸法開始横余分.TextChanged, txt寸法間余分.TextChanged, txt全長.TextChanged, txt2段目内径.TextChanged, txt1段目長さ.TextChanged

        mbln編集中 = True

    End Sub

    ''' <summary>
    ''' Committing on Validating stores a typed value even when focus leaves by mouse or Tab instead
    ''' of Enter.
    ''' </summary>
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles txt図間距離.Validating, txt比重.Validating, txt鍔径.Validating, txt鍔長さ.Validating, txt外径.Validating, txt内径.Validating, txt中繰り径.Validating, txt中繰り長さ.Validating, txt余分長さ.Validating, txt寸法開始縦余分.Validating, txt寸法開始横余分.Validating, txt寸法間余分.Validating, txt全長.Validating, txt2段目内径.Validating, txt1段目長さ.Validating
        Call テキスト更新(sender)
    End Sub

    ''' <summary>
    ''' Clamps the text to a range, rewrites it in "0.####" form and stores it in the matching msng
    ''' field. If the text is not numeric, sngValue keeps the stored field value, so the box
    ''' reverts. Example: "abc" in txt外径 while msng外径 is 50 gives "50".
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)

        Dim sngValue As Single
        Dim objText As System.Windows.Forms.TextBox

        objText = CType(sender, System.Windows.Forms.TextBox)

        ' Without an edit since the last commit nothing is rewritten, which also keeps the caret
        ' and selection in place.
        If mbln編集中 = True Then

            Select Case objText.Name
                ' These seven values must be strictly positive, so their lower bound is 0.001
                ' rather than 0.
                Case "txt比重", "txt外径", "txt全長", "txt鍔径", "txt鍔長さ", "txt1段目長さ", "txt中繰り長さ"

                    Select Case objText.Name
                        Case "txt比重" '小数点3桁
                            sngValue = msng比重
                        Case "txt外径"
                            sngValue = msng外径
                        Case "txt全長"
                            sngValue = msng全長
                        Case "txt鍔径"
                            sngValue = msng鍔径
                        Case "txt鍔長さ"
                            sngValue = msng鍔長さ
                        Case "txt1段目長さ"
                            sngValue = msng1段目長さ
                        Case Else 'txt中繰り長さ
                            sngValue = msng中繰り長さ
                    End Select

                    'チェック
                    If IsNumeric(objText.Text) = True Then
                        ' Example: "12345" becomes 9999.999, "0" or "-2" becomes 0.001, and
                        ' "12.345678" is stored as a Single and shown as "12.3457".
                        If CDbl(objText.Text) > 9999.999F Then
                            sngValue = 9999.999F

                        ElseIf CDbl(objText.Text) < 0.001F Then
                            sngValue = 0.001F
                        Else
                            ' The stored Single keeps more digits than the four decimals shown,
                            ' until the box is edited and committed again.
                            sngValue = CSng(objText.Text)
                        End If
                    End If

                    '表示文字 書き込み
                    objText.Text = sngValue.ToString("0.####")

                    'データ書き込み

                    Select Case objText.Name
                        Case "txt比重"
                            msng比重 = sngValue
                        Case "txt外径"
                            msng外径 = sngValue
                        Case "txt全長"
                            msng全長 = sngValue
                        Case "txt鍔径"
                            msng鍔径 = sngValue
                        Case "txt鍔長さ"
                            msng鍔長さ = sngValue
                        Case "txt1段目長さ"
                            msng1段目長さ = sngValue
                        Case Else 'txt中繰り長さ
                            msng中繰り長さ = sngValue
                    End Select

                ' The other eight boxes accept zero, so "-3" in txt内径 becomes 0. Any name not
                ' matched here falls through to msng寸法間余分.
                Case Else '数字を設定したコントルール
                    Select Case objText.Name
                        Case "txt図間距離"
                            sngValue = msng図間距離
                        Case "txt内径"
                            sngValue = msng内径
                        Case "txt2段目内径"
                            sngValue = msng2段目内径
                        Case "txt中繰り径"
                            sngValue = msng中繰り径
                        Case "txt余分長さ"
                            sngValue = msng余分長さ
                        Case "txt寸法開始縦余分"
                            sngValue = msng寸法開始縦余分
                        Case "txt寸法開始横余分"
                            sngValue = msng寸法開始横余分
                        Case Else '寸法間余分 
                            sngValue = msng寸法間余分
                    End Select

                    'チェック
                    If IsNumeric(objText.Text) = True Then
                        ' The upper bound is the same 9999.999 as in the first group.
                        If CDbl(objText.Text) > 9999.999F Then
                            sngValue = 9999.999F

                        ElseIf CDbl(objText.Text) < 0 Then
                            sngValue = 0
                        Else
                            sngValue = CSng(objText.Text)
                        End If
                    End If

                    '表示文字 書き込み
                    objText.Text = sngValue.ToString("0.####")

                    'データ書き込み
                    Select Case objText.Name
                        Case "txt図間距離"
                            msng図間距離 = sngValue
                        Case "txt内径"
                            msng内径 = sngValue
                        Case "txt2段目内径"
                            msng2段目内径 = sngValue
                        Case "txt中繰り径"
                            msng中繰り径 = sngValue
                        Case "txt余分長さ"
                            msng余分長さ = sngValue
                        Case "txt寸法開始縦余分"
                            msng寸法開始縦余分 = sngValue
                        Case "txt寸法開始横余分"
                            msng寸法開始横余分 = sngValue
                        Case Else '寸法間余分 
                            msng寸法間余分 = sngValue
                    End Select

            End Select

            ' Resetting must come after the Text assignment above, because that assignment raises
            ' TextChanged and sets the flag again. Without this reset, every later Validating
            ' would commit again.
            mbln編集中 = False     'イベント停止 ***必須***

        End If

    End Sub

    ''' <summary>
    ''' Moves focus along one fixed loop. It starts at the checked output-direction radio and runs
    ''' through the drawing type, material, flange options and dimension options, then back to the
    ''' radio. A sender that is not listed leaves focus where it is.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)

        If sender Is rdo出力向き_1 Or sender Is rdo出力向き_2 Then
            cbo作図種類.Focus()

        ElseIf sender Is cbo作図種類 Then
            ' CanFocus is false for a disabled or hidden control, so optional inputs that 状態変更 has
            ' switched off are skipped.
            If txt図間距離.CanFocus = True Then
                txt図間距離.Focus()
            Else
                cbo材質.Focus()
            End If

        ElseIf sender Is txt図間距離 Then
            cbo材質.Focus()

        ElseIf sender Is cbo材質 Then
            txt比重.Focus()

        ElseIf sender Is txt比重 Then
            chk鍔使用.Focus()

        ElseIf sender Is chk鍔使用 Then
            If txt鍔径.CanFocus = True Then
                txt鍔径.Focus()
            Else
                txt外径.Focus()
            End If

        ElseIf sender Is txt鍔径 Then
            txt鍔長さ.Focus()

        ElseIf sender Is txt鍔長さ Then
            txt外径.Focus()

        ElseIf sender Is txt外径 Then
            txt内径.Focus()

        ElseIf sender Is txt内径 Then
            txt全長.Focus()

        ElseIf sender Is txt全長 Then
            chk2段内径使用.Focus()

        ElseIf sender Is chk2段内径使用 Then
            If txt2段目内径.CanFocus = True Then
                txt2段目内径.Focus()
            Else
                chk中繰り使用.Focus()
            End If

        ElseIf sender Is txt2段目内径 Then
            txt1段目長さ.Focus()

        ElseIf sender Is txt1段目長さ Then
            chk中繰り使用.Focus()

        ElseIf sender Is chk中繰り使用 Then
            If txt中繰り径.CanFocus = True Then
                txt中繰り径.Focus()
            Else
                chk基準線使用.Focus()
            End If

        ElseIf sender Is txt中繰り径 Then
            txt中繰り長さ.Focus()

        ElseIf sender Is txt中繰り長さ Then
            chk前段から斜め.Focus()

        ElseIf sender Is chk前段から斜め Then
            chk基準線使用.Focus()

        ElseIf sender Is chk基準線使用 Then
            If txt余分長さ.CanFocus = True Then
                txt余分長さ.Focus()
            Else
                chk寸法使用.Focus()
            End If

        ElseIf sender Is txt余分長さ Then
            chk寸法使用.Focus()

        ElseIf sender Is chk寸法使用 Then
            If txt寸法開始縦余分.CanFocus = True Then
                txt寸法開始縦余分.Focus()
            Else
                ' When the dimension inputs cannot take focus, the loop closes on whichever radio
                ' button is checked, which is the one that can take the focus.
                If rdo出力向き_1.Checked = True Then
                    rdo出力向き_1.Focus()
                Else
                    rdo出力向き_2.Focus()
                End If
            End If

        ElseIf sender Is txt寸法開始縦余分 Then
            txt寸法開始横余分.Focus()

        ElseIf sender Is txt寸法開始横余分 Then
            txt寸法間余分.Focus()

        ElseIf sender Is txt寸法間余分 Then
            cbo一括寸法.Focus()

        ElseIf sender Is cbo一括寸法 Then
            If rdo出力向き_1.Checked = True Then
                rdo出力向き_1.Focus()
            Else
                rdo出力向き_2.Focus()
            End If
        End If

    End Sub

#End Region


    '*******************************************************************************
    '* プロセス  : Sub 変更
    '* 機能　　　: データ変更処理
    '*******************************************************************************
    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chk2段内径使用.CheckedChanged, chk基準線使用.CheckedChanged, chk寸法使用.CheckedChanged, chk中繰り使用.CheckedChanged, chk鍔使用.CheckedChanged, cbo作図種類.SelectedIndexChanged, cbo材質.SelectedIndexChanged

        ' mblnイベント停止 is set while code changes control values, so those programmatic changes do
        ' not trigger 状態変更 again. cbo材質 is also handled separately below.
        If mblnイベント停止 = True Then Exit Sub

        状態変更()

    End Sub

    '*******************************************************************************
    '* プロセス  : Sub btn初期化_Click
    '* 機能　　　: 初期化
    '*******************************************************************************
    Private Sub btn初期化_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn初期化.Click

        ' Choosing No leaves the data and the form untouched.
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "初期化") Then
            Exit Sub
        End If

        データ読込(True)

        ' After reloading, the enabled states and the count labels are rebuilt from the freshly
        ' read data for the selected figure number.
        Call 状態変更()
        Call 角処理数カウント()
        Me.lblスナップリング溝_h.Text = 付属数カウント("TM_フランジスナップ", gstu選択データ.lng図形番号)

        Me.lbl穴_h.Text = 付属数カウント("TM_フランジ穴", gstu選択データ.lng図形番号)
    End Sub

    Private Sub btn基準点1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn基準点1.Click
        ' Disabling the form blocks input here while 基準点指定 runs, and the form is enabled again
        ' once it returns.
        Me.Enabled = False
        Call 基準点指定(Me, 1)
        Me.Enabled = True
    End Sub


    '------------------------------------------------------------------------------
    '処理概要: SubとFuncの機能の違い
    '               Sub           処理
    '               Func()    データチェック  ※データをいじらない場合にはFuncを使用する
    '
    '           FunctionはReturn Trueを設定すると終了する
    '------------------------------------------------------------------------------

    '------------------------------------------------------------------------------
    '処理概要: 材質選択時に比重設定
    '------------------------------------------------------------------------------
    Private Sub cbo材質_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo材質.SelectedIndexChanged
        ' Shares the mblnイベント停止 guard with 変更, and sets the guard itself so that its own write to
        ' txt比重 causes no reentry.
        If mblnイベント停止 = True Then Exit Sub

        mblnイベント停止 = True

        ' Rounds the looked-up specific gravity to three decimals. Example: 2.7049 × 1000 =
        ' 2704.9, rounded to 2705 and converted to the string "2705", which Option Strict Off
        ' turns back into a number for × 0.001 = 2.705.
        msng比重 = CStr(Math.Round(gsng比重(Me.cbo材質.SelectedIndex) * 1000)) * 0.001
        ' The Single is converted to text implicitly. The change raises TextChanged, so the next
        ' validation of txt比重 commits the value shown.
        Me.txt比重.Text = msng比重 'txt比重

        mblnイベント停止 = False
    End Sub
#End Region


#Region " コントロール操作（移動コントロール）"
    ''' <summary>
    ''' Every navigation button first saves the form data and reference point, so the next form sees
    ''' the current values. It then opens a form chosen by the button name and closes this one.
    ''' </summary>
    Private Sub フォーム移動(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn計算.Click, btn寸法.Click, btn戻る.Click, btn角処理入力.Click, btnスナップリング溝入力.Click, btn穴入力.Click

        Dim objButton As Button
        objButton = CType(sender, Button)

        ' The wait cursor is set back only on the 計算 failure paths, where this form stays open.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        'Data書込
        Call データ書込()

        ' 基準点書込
        Call 基準点書込()


        ' Case Else covers btn戻る and any other unmatched button, opening frm図面作成.
        Select Case objButton.Name
            '作図部品
            Case "btn角処理入力"
                Dim frm As frmフランジ角処理
                frm = New frmフランジ角処理
                frm.Show()

            Case "btnスナップリング溝入力"
                ' The sub sequence number is reset to 0 before either attachment form opens. The
                ' snap-ring form also clears bln距離更新.
                gstuベアリング渡し.bln距離更新 = False
                gstu選択データ.lng図形サブ通し番号 = 0
                Dim frm As frm付属スナップ溝
                frm = New frm付属スナップ溝
                frm.Show()

            Case "btn穴入力"
                gstu選択データ.lng図形サブ通し番号 = 0
                Dim frm As frm付属穴
                frm = New frm付属穴
                frm.Show()

                '寸法入力
            Case "btn寸法"
                Dim frm As frmフランジ寸法
                frm = New frmフランジ寸法
                frm.Show()

                '計算
            Case "btn計算"
                Dim blnRet As Boolean
                Dim Chk As フランジチェック用
                Dim dblジュラルミン_重量 As Double
                Dim dbl慣性モーメント As Double
                Dim dblトルク As Double

                ' The form is disabled and the cancel flag cleared, and a progress form is painted
                ' through DoEvents before the long check starts.
                Me.Enabled = False
                gblnキャンセル = False
                Dim frmKeisan As New frm処理中 'インスタンス作成
                frmKeisan.Show()
                System.Windows.Forms.Application.DoEvents()            '画面表示更新

                Chk.strエラー場所 = "フランジ"
                Chk.bln付属出力 = False

                '個別設定
                Chk.bln左フランジ = True
                Chk.blnシャフト使用 = False

                blnRet = フランジチェック(gstu選択データ.lng図形番号, Chk)
                ' On failure or cancel this form stays open and is enabled again. The progress
                ' form is closed here only while gblnキャンセル is still False.
                If blnRet = False Or gblnキャンセル = True Then
                    If gblnキャンセル = False Then
                        frmKeisan.Close()
                    End If
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Me.Enabled = True
                    Exit Sub
                End If

                ' The calculation returns weight, inertia moment and torque through ByRef-style
                ' arguments, using the same Chk settings that passed the check.
                blnRet = フランジ計算(gstu選択データ.lng図形番号, Chk, dblジュラルミン_重量, dbl慣性モーメント, dblトルク)

                If gblnキャンセル = False Then
                    frmKeisan.Close()
                End If
                If blnRet = False Or gblnキャンセル = True Then
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Me.Enabled = True
                    Exit Sub
                End If


                ' The results are copied to globals before frm計算 is created.
                gdbl重量 = dblジュラルミン_重量
                gdbl慣性モーメント = dbl慣性モーメント
                gdblトルク = dblトルク

                Dim frm As frm計算
                frm = New frm計算
                frm.Show()


                '図面作成
            Case Else
                ' frm図面作成 is the fallback target, shown for every button not listed above.
                Dim frm As frm図面作成
                frm = New frm図面作成
                frm.Show()

        End Select

        ' This is reached only after a branch has opened its form, so each successful navigation
        ' replaces this form.
        Me.Close()

    End Sub
#End Region

#Region " コントロール操作（作図）"

    ''' <summary>
    ''' Drawing runs in a fixed order: show progress, save data and reference point, run フランジチェック,
    ''' run the optional layer check, get a handle from 命令準備, then call フランジ出力 at reference point 1.
    ''' Any failed step re-enables the form and stops.
    ''' </summary>
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click
        Dim blnRet As Boolean
        Dim Chk As フランジチェック用
        Dim lngCAD As Long
        Chk = New フランジチェック用

        ' This form stays open after drawing and is enabled again at the end.
        Me.Enabled = False
        gblnキャンセル = False
        Dim frmSakuzu As New frm処理中 'インスタンス作成
        frmSakuzu.Show()
        System.Windows.Forms.Application.DoEvents()            '画面表示更新

        'Data書込
        Call データ書込()

        ' 基準点書込
        Call 基準点書込()

        Chk.strエラー場所 = "フランジ"
        Chk.strエラー付加 = ""
        Chk.bln付属出力 = False

        '個別設定
        Chk.bln左フランジ = True
        Chk.blnシャフト使用 = False

        blnRet = フランジチェック(gstu選択データ.lng図形番号, Chk)
        If blnRet = False Or gblnキャンセル = True Then
            If gblnキャンセル = False Then
                frmSakuzu.Close()
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Me.Enabled = True
            Exit Sub
        End If

        ' The layer check runs only when the option is on. A failure aborts before 命令準備 is called.
        If gstuオプション.blnレイヤーチェック = True Then
            blnRet = レイヤーチェック(True, True, False, False, True)

            If blnRet = False Then
                If gblnキャンセル = False Then
                    frmSakuzu.Close()
                End If
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Me.Enabled = True
                Exit Sub
            End If
        End If

        '画面描画停止
        lngCAD = 命令準備()
        ' A handle of 0 from 命令準備 counts as failure, just as a cancel does.
        If lngCAD = 0 Or gblnキャンセル = True Then
            If gblnキャンセル = False Then
                frmSakuzu.Close()
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Me.Enabled = True
            Exit Sub
        End If

        'キーのリセット
        gstu現在スタイルデータ.bln出力済み = False

        '出力
        blnRet = フランジ出力(lngCAD, gsng基準点1X, gsng基準点1Y, gstu選択データ.lng図形番号, Chk)

        ' The progress form is closed only when no cancel occurred, as in the earlier exit paths.
        If gblnキャンセル = False Then
            frmSakuzu.Close()
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Enabled = True

    End Sub

#End Region

End Class

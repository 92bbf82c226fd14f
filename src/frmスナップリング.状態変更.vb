' Keeps the snap-ring input form consistent with its shape-type and nominal-size choices. 基準サイズ変更
' picks default upper and lower tolerance values from the shape-type index and the selected
' nominal-size row, stores them in msng上数値 and msng下数値, and shows them in the text boxes. 状態変更
' enables the option groups, shows the nominal-size combo that matches the shape type, copies that
' row's dimensions into the labels, and then enables the dimension and tolerance inputs. Each of
' those later enable decisions reads control states set earlier in the same method. The back
' button calls データ書込 and 基準点書込 before opening the parts form and closing this one.
Option Strict Off
Option Explicit On

Partial Public Class frmスナップリング
    Inherits System.Windows.Forms.Form

    '   機能      :図形種類と呼びの変更による寸法の変更
    '   返り値    :なし
    '   機能説明  :図形種類と呼びに応じた公差の初期値を表示する
    Private Sub 基準サイズ変更()

        ' Shape indexes 0 and 1 take their row from the hole combo and 2 and 3 from the shaft
        ' combo. Any other index, including 4, 5 and -1, falls to the narrow default.
        Select Case cbo図形種類.SelectedIndex

            Case 0, 1
                Dim int呼び As Integer = cbo呼び_穴C.SelectedIndex

                ' Row 34 gives 0.15 and 0.05, while row 35 gives 0.2 and 0.1. With no selection,
                ' SelectedIndex is -1, which fails the >= 0 test and so also takes the wider pair.
                If int呼び >= 0 AndAlso int呼び <= 34 Then

                    msng上数値 = 0.15
                    msng下数値 = 0.05

                Else

                    msng上数値 = 0.2
                    msng下数値 = 0.1

                End If

            Case 2, 3
                Dim int呼び As Integer = cbo呼び_軸C.SelectedIndex

                ' The shaft table keeps the narrow pair up to row 37, three rows further than the
                ' hole table.
                If int呼び >= 0 AndAlso int呼び <= 37 Then

                    msng上数値 = 0.15
                    msng下数値 = 0.05

                Else

                    msng上数値 = 0.2
                    msng下数値 = 0.1

                End If

            Case Else

                msng上数値 = 0.15
                msng下数値 = 0.05

        End Select

        ' The "0.####" format drops trailing zeros, so 0.15 shows as "0.15" and 0.2 as "0.2", with
        ' at most four decimals.
        txt上数値.Text = msng上数値.ToString("0.####")
        txt下数値.Text = msng下数値.ToString("0.####")

    End Sub

    '   機能      :図形種類の変更による状態の変更
    '   返り値    :なし
    '   機能説明  :図形種類を変更したとき呼びの寸法情報を変更する
    Private Sub 状態変更()

        Dim blnR表示 As Boolean
        Dim can_check_input As Boolean
        Dim can_enter_input As Boolean
        Dim R表示 As Boolean

        If cbo一括寸法.SelectedIndex = 0 Then

            can_enter_input = True

        Else

            can_enter_input = False

        End If

        Select Case cbo図形種類.SelectedIndex

            ' The odd shape indexes 1, 3 and 5 enable the ring-direction and snap-state groups and
            ' disable the dimension checkbox. blnR表示 remembers that choice for the later tests.
            Case 1, 3, 5

                can_enter_input = True
                can_check_input = False

                blnR表示 = True

            Case Else

                can_enter_input = False
                can_check_input = True

                blnR表示 = False

        End Select

        grpリング方向.Enabled = can_enter_input
        grpスナップ状態.Enabled = can_enter_input
        chk寸法使用.Enabled = can_check_input

        ' The label reads スナップ径 and the snap-diameter fields are shown only for an odd shape index
        ' with rdoスナップ状態_1 unchecked.
        If blnR表示 = True And rdoスナップ状態_1.Checked = False Then

            lbl溝底径.Text = "スナップ径"
            R表示 = True

        Else

            lbl溝底径.Text = "溝底径"
            R表示 = False

        End If

        Dim n As Integer

        ' n goes straight into the table index, so the combo that matches the shape type needs a
        ' selection before this runs.
        Select Case cbo図形種類.SelectedIndex

            Case 0, 1

                n = cbo呼び_穴C.SelectedIndex

                cbo呼び_穴C.Visible = True
                cbo呼び_軸C.Visible = False
                cbo呼び_E.Visible = False

                lbl基準径_h.Text = mstu穴用C型寸法(n).sng基準径.ToString("0.####")
                lbl溝幅_h.Text = mstu穴用C型寸法(n).sng溝幅.ToString("0.####")
                lbl溝幅_上.Text = mstu穴用C型寸法(n).sng溝幅_上.ToString("0.####")
                lbl溝幅_下.Text = mstu穴用C型寸法(n).sng溝幅_下.ToString("0.####")
                lblスナップリング幅_h.Text = mstu穴用C型寸法(n).sngスナップ幅.ToString("0.####")

                If R表示 = True Then

                    lbl溝底径_h.Text = mstu穴用C型寸法(n).sngスナップ径.ToString("0.####")
                    lbl溝底径_上.Text = mstu穴用C型寸法(n).sngスナップ径_上.ToString("0.####")
                    lbl溝底径_下.Text = mstu穴用C型寸法(n).sngスナップ径_下.ToString("0.####")

                Else

                    lbl溝底径_h.Text = mstu穴用C型寸法(n).sng溝底径.ToString("0.####")
                    lbl溝底径_上.Text = mstu穴用C型寸法(n).sng溝底径_上.ToString("0.####")
                    lbl溝底径_下.Text = mstu穴用C型寸法(n).sng溝底径_下.ToString("0.####")

                End If

            ' Shaft rows use the same field layout as the hole rows, so both branches write the
            ' same set of labels.
            Case 2, 3

                n = cbo呼び_軸C.SelectedIndex

                cbo呼び_穴C.Visible = False
                cbo呼び_軸C.Visible = True
                cbo呼び_E.Visible = False

                lbl基準径_h.Text = mstu軸用C型寸法(n).sng基準径.ToString("0.####")
                lbl溝幅_h.Text = mstu軸用C型寸法(n).sng溝幅.ToString("0.####")
                lbl溝幅_上.Text = mstu軸用C型寸法(n).sng溝幅_上.ToString("0.####")
                lbl溝幅_下.Text = mstu軸用C型寸法(n).sng溝幅_下.ToString("0.####")
                lblスナップリング幅_h.Text = mstu軸用C型寸法(n).sngスナップ幅.ToString("0.####")

                If R表示 = True Then

                    lbl溝底径_h.Text = mstu軸用C型寸法(n).sngスナップ径.ToString("0.####")
                    lbl溝底径_上.Text = mstu軸用C型寸法(n).sngスナップ径_上.ToString("0.####")
                    lbl溝底径_下.Text = mstu軸用C型寸法(n).sngスナップ径_下.ToString("0.####")

                Else

                    lbl溝底径_h.Text = mstu軸用C型寸法(n).sng溝底径.ToString("0.####")
                    lbl溝底径_上.Text = mstu軸用C型寸法(n).sng溝底径_上.ToString("0.####")
                    lbl溝底径_下.Text = mstu軸用C型寸法(n).sng溝底径_下.ToString("0.####")

                End If

            ' E-type rows also fill the groove-bottom labels, and these labels stay visible for
            ' shape indexes 4 and 5.
            Case 4, 5

                n = cbo呼び_E.SelectedIndex

                cbo呼び_穴C.Visible = False
                cbo呼び_軸C.Visible = False
                cbo呼び_E.Visible = True

                lbl基準径_h.Text = mstuE型寸法(n).sng基準径.ToString("0.####")
                lbl溝底径_h.Text = mstuE型寸法(n).sng溝底径.ToString("0.####")
                lbl溝底径_上.Text = mstuE型寸法(n).sng溝底径_上.ToString("0.####")
                lbl溝底径_下.Text = mstuE型寸法(n).sng溝底径_下.ToString("0.####")
                lbl溝幅_h.Text = mstuE型寸法(n).sng溝幅.ToString("0.####")
                lbl溝幅_上.Text = mstuE型寸法(n).sng溝幅_上.ToString("0.####")
                lbl溝幅_下.Text = mstuE型寸法(n).sng溝幅_下.ToString("0.####")
                lblスナップリング幅_h.Text = mstuE型寸法(n).sngスナップ幅.ToString("0.####")

                If R表示 = True Then

                    lbl溝底径_h.Text = mstuE型寸法(n).sngスナップ径.ToString("0.####")
                    lbl溝底径_上.Text = mstuE型寸法(n).sngスナップ径_上.ToString("0.####")
                    lbl溝底径_下.Text = mstuE型寸法(n).sngスナップ径_下.ToString("0.####")

                Else

                    lbl溝底径_h.Text = mstuE型寸法(n).sng溝底径.ToString("0.####")
                    lbl溝底径_上.Text = mstuE型寸法(n).sng溝底径_上.ToString("0.####")
                    lbl溝底径_下.Text = mstuE型寸法(n).sng溝底径_下.ToString("0.####")

                End If

        End Select

        ' Only shape index 4 swaps the table's base-diameter label for a text box, so the user can
        ' type that value instead.
        If cbo図形種類.SelectedIndex = 4 Then

            lbl基準径_h.Visible = False
            txt基準径_E入力.Visible = True

        Else

            lbl基準径_h.Visible = True
            txt基準径_E入力.Visible = False

        End If

        ' A disabled checkbox keeps its Checked value, so blnR表示 is tested as well. Otherwise an
        ' odd shape type that was left checked would still enable the spacing, direction and
        ' tolerance controls.
        If blnR表示 = False And chk寸法使用.Checked = True Then

            can_enter_input = True

        Else

            can_enter_input = False

        End If

        lbl寸法開始縦余分.Enabled = can_enter_input
        txt寸法開始縦余分.Enabled = can_enter_input
        lbl寸法開始横余分.Enabled = can_enter_input
        txt寸法開始横余分.Enabled = can_enter_input
        lbl寸法間余分.Enabled = can_enter_input
        txt寸法間余分.Enabled = can_enter_input
        lbl寸法方向.Enabled = can_enter_input
        cbo寸法方向.Enabled = can_enter_input
        lbl公差.Enabled = can_enter_input
        cbo公差.Enabled = can_enter_input

        '   最終的な判定
        '------------------------------------------------------------------------------------------------

        If blnR表示 = False And chk寸法使用.Checked = True And cbo一括寸法.SelectedIndex = 0 Then

            can_enter_input = True

        Else

            can_enter_input = False

        End If

        ' The dimension button also needs bulk-dimension index 0 on top of the conditions used for
        ' the spacing controls.
        btn寸法.Enabled = can_enter_input

        '------------------------------------------------------------------------------------------------

        If lbl公差.Enabled = True And Not cbo公差.SelectedIndex = 0 Then

            ' This test reads lbl公差.Enabled, which was just set above, so it has to stay after
            ' that assignment. Tolerance index 0 disables both values, and any other index enables
            ' the upper value.
            can_enter_input = True

        Else

            can_enter_input = False

        End If

        lbl上数値.Enabled = can_enter_input
        txt上数値.Enabled = can_enter_input

        If lbl公差.Enabled = True And cbo公差.SelectedIndex = 2 Then

            ' Only tolerance index 2 also enables the lower value. For example, index 1 enables
            ' the upper value alone.
            can_enter_input = True

        Else

            can_enter_input = False

        End If

        lbl下数値.Enabled = can_enter_input
        txt下数値.Enabled = can_enter_input

    End Sub

    '   機能      :「戻る」ボタン
    '   返り値    :なし
    '   機能説明  :部品入力フォームに戻る
    Private Sub btn戻る_Click(sender As System.Object, e As System.EventArgs) Handles btn戻る.Click
        ' The wait cursor stays on while both write calls run. This form is closed only after they
        ' return.
        Me.Cursor = Cursors.WaitCursor

        データ書込()
        基準点書込()

        ' A new frm部品 instance is created each time and shown before this form closes.
        Dim frm As New frm部品
        frm.Show()
        Me.Close()
    End Sub

End Class

' Loads one row of TM_表面図柄 into the form's numeric fields and controls, validates typed numbers,
' and saves the form's state back to the table. データ読込 picks row 作図番号 0 or 1 and fills the
' msng/msrt fields first, then the text boxes from those fields, with mblnイベント停止 blocking the
' change handler while it runs. Typing sets mbln編集中; on Enter or Validating, テキスト更新 clamps the
' text into the field's range, stores it, rewrites the box and recomputes linked values such as
' lead and angle. データ書込 writes the fields and control states to row 1, and タブ管理 moves focus in a
' fixed order that skips controls that cannot take focus.
Imports System.Data.OleDb
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports 作図ツール.AppInfo
Imports 作図ツール.bas共通処理
Imports 作図ツール.bas共通変数

Partial Public Class frm表面図柄
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' bln初期化 True reads row 作図番号 0 and False reads row 1. Row 1 is the row データ書込 updates, and
    ''' データ書込 never writes row 0.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)

        Dim da As OleDbDataAdapter
        Dim 番号 As Long
        Dim 行 As DataRowView

        Dim ds As New DataSet
        da = New OleDbDataAdapter
        Dim dv As New DataView

        ' Set before any control is assigned so that 変更_SelectedIndexChanged skips 状態変更 while the
        ' combos and radio buttons are filled from the row. It is cleared only at the end of the
        ' Try. On failure the Catch ends the program, so the flag is never left set in a running
        ' form.
        mblnイベント停止 = True

        Try

            If bln初期化 Then
                番号 = 0
            Else
                番号 = 1
            End If

            ' 番号 can only be 0 or 1 here, so the concatenated SQL always has a plain integer
            ' literal.
            da = New OleDbDataAdapter( _
                    "SELECT * FROM TM_表面図柄" & _
                    " WHERE 作図番号 = " & 番号 & ";", Connection)
            da.Fill(ds, "TM_表面図柄")
            dv.Table = ds.Tables("TM_表面図柄")
            行 = dv(0)

            ' The fields are loaded before the text boxes because the boxes below are formatted
            ' from these fields, not from the row. Each column value is converted implicitly to
            ' the field's type.
            msng余分長さ = 行("余分長さ")
            msng長さ = 行("長さ")
            msng径 = 行("径")
            msngリード = 行("リード")
            msngピッチ = 行("ピッチ")
            msng角度 = 行("角度")
            msng中心半径 = 行("中心半径")
            msng開始距離 = 行("開始距離")
            msrt条数 = 行("条数")
            msrt列数 = 行("列数")
            msng開始角度 = 行("開始角度")
            msng開先幅 = 行("開先幅")
            msng深さ = 行("深さ")
            msng底幅 = 行("底幅")
            msng開先角の大きさ = 行("開先角の大きさ")
            msng底角の大きさ = 行("底角の大きさ")
            ' A single Boolean column drives a pair of radio buttons: True checks the _1 button
            ' and False checks the _2 button. 優先事項, 図柄上下反転 and ネジ傾き follow the same pattern.
            If 行("基準点1") = True Then
                rdo基準点1_1.Checked = True
            Else
                rdo基準点1_2.Checked = True
            End If
            ' The column holds the list index. An index outside the combo's item range throws,
            ' which leads to the Catch.
            cbo図柄.SelectedIndex = 行("図柄")
            cboネジ種類.SelectedIndex = 行("ネジ種類")
            cbo形状.SelectedIndex = 行("形状")
            If 行("優先事項") = True Then
                rdo優先事項_1.Checked = True
            Else
                rdo優先事項_2.Checked = True
            End If
            If 行("図柄上下反転") = True Then
                rdo図柄上下反転_1.Checked = True
            Else
                rdo図柄上下反転_2.Checked = True
            End If
            chkボックス使用.Checked = 行("ボックス使用")
            chk基準線使用.Checked = 行("基準線使用")
            ' "0.####" shows up to four decimals and drops trailing zeros. For example, 12.5 shows
            ' "12.5", 3 shows "3" and 1.23456 shows "1.2346". Each Text assignment fires
            ' テキスト_TextChanged, so mbln編集中 is True when loading ends.
            txt余分長さ.Text = msng余分長さ.ToString("0.####")
            txt長さ.Text = msng長さ.ToString("0.####")
            txt径.Text = msng径.ToString("0.####")
            If 行("ネジ傾き") = True Then
                rdoネジ傾き_1.Checked = True
            Else
                rdoネジ傾き_2.Checked = True
            End If
            txtリード.Text = msngリード.ToString("0.####")
            txtピッチ.Text = msngピッチ.ToString("0.####")
            txt角度.Text = msng角度.ToString("0.####")
            txt中心半径.Text = msng中心半径.ToString("0.####")
            txt開始距離.Text = msng開始距離.ToString("0.####")
            txt条数.Text = msrt条数
            txt列数.Text = msrt列数
            txt開始角度.Text = msng開始角度.ToString("0.####")
            txt開先幅.Text = msng開先幅.ToString("0.####")
            txt深さ.Text = msng深さ.ToString("0.####")
            txt底幅.Text = msng底幅.ToString("0.####")
            cbo開先角.SelectedIndex = 行("開先角")
            txt開先角の大きさ.Text = msng開先角の大きさ.ToString("0.####")
            cbo底角.SelectedIndex = 行("底角")
            txt底角の大きさ.Text = msng底角の大きさ.ToString("0.####")

            mblnイベント停止 = False

        Catch ex As Exception
            ' End stops the whole application after the message box closes.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End

        End Try

    End Sub

    ''' <summary>
    ''' Saves to row 作図番号 = 1. Control states are read straight from the controls, but numbers come
    ''' from the msng/msrt fields, which hold the values テキスト更新 last clamped, not the raw text in
    ''' the boxes.
    ''' </summary>
    Private Sub データ書込()

        Dim da As OleDbDataAdapter
        Dim cb As OleDbCommandBuilder

        Dim ds As New DataSet
        da = New OleDbDataAdapter
        Dim dv As New DataView
        cb = New OleDbCommandBuilder
        Dim 行 As DataRowView

        Try

            da = New OleDbDataAdapter( _
                        "SELECT * FROM TM_表面図柄" & _
                        " WHERE 作図番号 = 1;", Connection)
            da.Fill(ds, "TM_表面図柄")
            dv.Table = ds.Tables("TM_表面図柄")

            行 = dv(0)
            行("基準点1") = rdo基準点1_1.Checked
            行("図柄") = cbo図柄.SelectedIndex
            行("ネジ種類") = cboネジ種類.SelectedIndex
            行("形状") = cbo形状.SelectedIndex
            行("優先事項") = rdo優先事項_1.Checked
            行("図柄上下反転") = rdo図柄上下反転_1.Checked
            行("ボックス使用") = chkボックス使用.Checked
            行("基準線使用") = chk基準線使用.Checked
            行("余分長さ") = msng余分長さ
            行("長さ") = msng長さ
            行("径") = msng径
            行("ネジ傾き") = rdoネジ傾き_1.Checked
            行("リード") = msngリード
            行("ピッチ") = msngピッチ
            行("角度") = msng角度
            行("中心半径") = msng中心半径
            行("開始距離") = msng開始距離
            行("条数") = msrt条数
            行("列数") = msrt列数
            行("開始角度") = msng開始角度
            行("開先幅") = msng開先幅
            行("深さ") = msng深さ
            行("底幅") = msng底幅
            行("開先角") = cbo開先角.SelectedIndex
            行("開先角の大きさ") = msng開先角の大きさ
            行("底角") = cbo底角.SelectedIndex
            行("底角の大きさ") = msng底角の大きさ
            ' The command builder is tied to the adapter just before Update so it can generate the
            ' UPDATE statement from the SELECT above.
            cb.DataAdapter = da
            da.Update(ds, "TM_表面図柄")

        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End

        End Try

    End Sub

    ''' <summary>
    ''' Enter in a text box first commits the text through テキスト更新. If the text is not already fully
    ''' selected, it selects all of it; a second Enter, with everything selected, moves on through
    ''' タブ管理. For example, typing "12" then Enter clamps and highlights, and Enter again moves
    ''' focus. An empty box has selection length 0 equal to its length, so it moves on at once.
    ''' Other controls move on with the first Enter.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles cboネジ種類.KeyPress, rdo図柄上下反転_1.KeyPress, chkボックス使用.KeyPress, chk基準線使用.KeyPress, txt余分長さ.KeyPress, txt長さ.KeyPress, txt径.KeyPress, txtリード.KeyPress, txtピッチ.KeyPress, txt角度.KeyPress, txt中心半径.KeyPress, txt列数.KeyPress, txt条数.KeyPress, txt開始角度.KeyPress, txt開始距離.KeyPress, cbo開先角.KeyPress, txt開先角の大きさ.KeyPress, cbo図柄.KeyPress, cbo形状.KeyPress, rdoネジ傾き_1.KeyPress, txt深さ.KeyPress, txt開先幅.KeyPress, txt底幅.KeyPress, cbo底角.KeyPress, txt底角の大きさ.KeyPress, rdo優先事項_1.KeyPress, rdo基準点1_1.KeyPress, rdo基準点1_2.KeyPress, rdo図柄上下反転_2.KeyPress, rdoネジ傾き_2.KeyPress, rdo優先事項_2.KeyPress

        ' Character code 13 is the carriage return sent by the Enter key.
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim テキスト As TextBox

        If KeyAscii = 13 Then
            If TypeOf sender Is TextBox Then
                テキスト = sender
                テキスト更新(sender)
                If テキスト.SelectionLength <> Len(テキスト.Text) Then
                    テキスト.SelectionStart = 0
                    テキスト.SelectionLength = Len(テキスト.Text)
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

    ''' <summary>
    ''' Focus gained from the keyboard selects the whole text, so typing replaces the old value.
    ''' </summary>
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txt余分長さ.Enter, txt長さ.Enter, txt径.Enter, txtリード.Enter, txtピッチ.Enter, txt角度.Enter, txt中心半径.Enter, txt列数.Enter, txt条数.Enter, txt開始角度.Enter, txt開始距離.Enter, txt開先角の大きさ.Enter, txt深さ.Enter, txt開先幅.Enter, txt底幅.Enter, txt底角の大きさ.Enter

        Dim テキスト As TextBox

        テキスト = sender
        テキスト.SelectAll()

    End Sub

    ''' <summary>
    ''' A mouse click would place the caret and lose the selection made on Enter. mstrTarget
    ''' remembers which box has already been selected, so only the first click after entering a box
    ''' selects all and later clicks place the caret normally.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles txt余分長さ.MouseDown, txt長さ.MouseDown, txt径.MouseDown, txtリード.MouseDown, txtピッチ.MouseDown, txt角度.MouseDown, txt中心半径.MouseDown, txt列数.MouseDown, txt条数.MouseDown, txt開始角度.MouseDown, txt開始距離.MouseDown, txt開先角の大きさ.MouseDown, txt深さ.MouseDown, txt開先幅.MouseDown, txt底幅.MouseDown, txt底角の大きさ.MouseDown

        Dim テキスト As TextBox

        テキスト = sender
        If mstrTarget <> テキスト.Name Then
            mstrTarget = テキスト.Name
            テキスト.SelectAll()
        End If

    End Sub

    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txt余分長さ.Leave, txt長さ.Leave, txt径.Leave, txtリード.Leave, txtピッチ.Leave, txt角度.Leave, txt中心半径.Leave, txt列数.Leave, txt条数.Leave, txt開始角度.Leave, txt開始距離.Leave, txt開先角の大きさ.Leave, txt深さ.Leave, txt開先幅.Leave, txt底幅.Leave, txt底角の大きさ.Leave

        Dim テキスト As TextBox

        テキスト = sender
        ' Clearing the name on Leave makes the next click into this box select all again.
        If mstrTarget = テキスト.Name Then
            mstrTarget = ""
        End If

    End Sub

    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txt余分長さ.TextChanged, txt長さ.TextChanged, txt径.TextChanged, txtリード.TextChanged, txtピッチ.TextChanged, txt角度.TextChanged, txt中心半径.TextChanged, txt列数.TextChanged, txt条数.TextChanged, txt開始角度.TextChanged, txt開始距離.TextChanged, txt開先角の大きさ.TextChanged, txt深さ.TextChanged, txt開先幅.TextChanged, txt底幅.TextChanged, txt底角の大きさ.TextChanged

        ' One flag is shared by all text boxes. テキスト更新 does nothing unless it is set, so leaving a
        ' box without typing does not rewrite values or trigger recalculation.
        mbln編集中 = True

    End Sub

    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles txt余分長さ.Validating, txt長さ.Validating, txt径.Validating, txtリード.Validating, txtピッチ.Validating, txt角度.Validating, txt中心半径.Validating, txt列数.Validating, txt条数.Validating, txt開始角度.Validating, txt開始距離.Validating, txt開先角の大きさ.Validating, txt深さ.Validating, txt開先幅.Validating, txt底幅.Validating, txt底角の大きさ.Validating

        テキスト更新(sender)

    End Sub

    ''' <summary>
    ''' Each box has its own range. Text that is not numeric keeps the field's previous value, and
    ''' the box is rewritten with that value. Out-of-range numbers are pinned to the nearest bound.
    ''' Every case stores the result in its field before any dependent value is recomputed.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)

        Dim dblリード As Double
        Dim sngValue As Single
        Dim テキスト As TextBox
        Dim rtn条列 As Short

        テキスト = sender
        If mbln編集中 Then
            Select Case テキスト.Name
                ' 条数 and 列数 are integers from 1 to 9999. CInt rounds to the nearest even number on
                ' a tie, so "2.5" becomes 2 and "3.5" becomes 4.
                Case "txt条数", "txt列数"
                    If テキスト.Name = "txt条数" Then
                        rtn条列 = msrt条数
                    Else
                        rtn条列 = msrt列数
                    End If
                    If IsNumeric(テキスト.Text) Then
                        If CDbl(テキスト.Text) > 9999 Then
                            rtn条列 = 9999
                        ElseIf CDbl(テキスト.Text) < 1 Then
                            rtn条列 = 1
                        Else
                            rtn条列 = CInt(テキスト.Text)
                        End If
                    End If
                    テキスト.Text = rtn条列
                    If テキスト.Name = "txt条数" Then
                        msrt条数 = rtn条列
                    Else
                        msrt列数 = rtn条列
                    End If

                ' 0.001 to 89.999 keeps Tan above zero and finite, so the lead division below
                ' stays defined. Lead is recomputed from the angle whichever ネジ傾き button is
                ' checked.
                Case "txt角度"
                    If IsNumeric(テキスト.Text) Then
                        If CDbl(テキスト.Text) > 89.999F Then
                            msng角度 = 89.999F
                        ElseIf CDbl(テキスト.Text) < 0.001F Then
                            msng角度 = 0.001F
                        Else
                            msng角度 = テキスト.Text
                        End If
                    End If
                    テキスト.Text = msng角度.ToString("0.####")
                    'リード算出
                    msngリード = (2 * gconPi * (msng径 * 0.5)) / Tan(msng角度 * (gconPi / 180))
                    txtリード.Text = msngリード.ToString("0.####")

                ' Start angle is limited to -90 through 90.
                Case "txt開始角度"
                    If IsNumeric(テキスト.Text) Then
                        If CDbl(テキスト.Text) > 90 Then
                            msng開始角度 = 90
                        ElseIf CDbl(テキスト.Text) < -90 Then
                            msng開始角度 = -90
                        Else
                            msng開始角度 = テキスト.Text
                        End If
                    End If
                    テキスト.Text = msng開始角度.ToString("0.####")

                ' These three share the range 0 to 99.999. The inner Select loads the current
                ' field value as the fallback and then stores the result back into the same field.
                Case "txt中心半径", "txt開先角の大きさ", "txt底角の大きさ"
                    Select Case テキスト.Name
                        Case "txt中心半径"
                            sngValue = msng中心半径
                        Case "txt開先角の大きさ"
                            sngValue = msng開先角の大きさ
                        Case Else
                            sngValue = msng底角の大きさ
                    End Select
                    If IsNumeric(テキスト.Text) Then
                        If CDbl(テキスト.Text) > 99.999F Then
                            sngValue = 99.999F
                        ElseIf CDbl(テキスト.Text) < 0 Then
                            sngValue = 0.0
                        Else
                            sngValue = テキスト.Text
                        End If
                    End If
                    テキスト.Text = sngValue.ToString("0.####")
                    Select Case テキスト.Name
                        Case "txt中心半径"
                            msng中心半径 = sngValue
                        Case "txt開先角の大きさ"
                            msng開先角の大きさ = sngValue
                        Case Else
                            msng底角の大きさ = sngValue
                    End Select

                ' Both values are limited to 0 through 9999.999.
                Case "txt余分長さ", "txt開始距離"
                    If テキスト.Name = "txt余分長さ" Then
                        sngValue = msng余分長さ
                    Else
                        sngValue = msng開始距離
                    End If
                    If IsNumeric(テキスト.Text) Then
                        If CDbl(テキスト.Text) > 9999.999F Then
                            sngValue = 9999.999F
                        ElseIf CDbl(テキスト.Text) < 0.0 Then
                            sngValue = 0.0
                        Else
                            sngValue = テキスト.Text
                        End If
                    End If
                    テキスト.Text = sngValue.ToString("0.####")
                    If テキスト.Name = "txt余分長さ" Then
                        msng余分長さ = sngValue
                    Else
                        msng開始距離 = sngValue
                    End If

                ' These are limited to 0.001 through 999.999. 円弧半径計算 runs after 開先幅 or 深さ changes,
                ' but not after 底幅 changes.
                Case "txt開先幅", "txt深さ", "txt底幅"
                    Select Case テキスト.Name
                        Case "txt開先幅"
                            sngValue = msng開先幅
                        Case "txt深さ"
                            sngValue = msng深さ
                        Case Else
                            sngValue = msng底幅
                    End Select
                    If IsNumeric(テキスト.Text) Then
                        If CDbl(テキスト.Text) > 999.999F Then
                            sngValue = 999.999F
                        ElseIf CDbl(テキスト.Text) < 0.001F Then
                            sngValue = 0.001F
                        Else
                            sngValue = テキスト.Text
                        End If
                    End If
                    テキスト.Text = sngValue.ToString("0.####")
                    Select Case テキスト.Name
                        Case "txt開先幅"
                            msng開先幅 = sngValue
                            円弧半径計算()
                        Case "txt深さ"
                            msng深さ = sngValue
                            円弧半径計算()
                        Case Else
                            msng底幅 = sngValue
                    End Select

                ' The remaining boxes are txt長さ, txt径, txtリード and txtピッチ, all limited to 0.001
                ' through 9999.999. The inner Case Else is the ピッチ box.
                Case Else
                    Select Case テキスト.Name
                        Case "txt長さ"
                            sngValue = msng長さ
                        Case "txt径"
                            sngValue = msng径
                        Case "txtリード"
                            sngValue = msngリード
                        Case Else
                            sngValue = msngピッチ
                    End Select
                    If IsNumeric(テキスト.Text) Then
                        If CDbl(テキスト.Text) > 9999.999F Then
                            sngValue = 9999.999F
                        ElseIf CDbl(テキスト.Text) < 0.001F Then
                            sngValue = 0.001F
                        Else
                            sngValue = テキスト.Text
                        End If
                    End If
                    テキスト.Text = sngValue.ToString("0.####")
                    Select Case テキスト.Name
                        Case "txt長さ"
                            msng長さ = sngValue
                        Case "txt径"
                            msng径 = sngValue
                            ' The circumference π·径 is the base of both relations. With ネジ傾き_1
                            ' checked the lead is kept and the angle is derived from it; otherwise
                            ' the angle is kept and the lead is recomputed.
                            dblリード = (2 * gconPi * (msng径 * 0.5))
                            If rdoネジ傾き_1.Checked Then
                                msng角度 = 度数算出(dblリード, msngリード, 0, 0)
                                txt角度.Text = msng角度.ToString("0.####")
                            Else
                                msngリード = dblリード / Tan(msng角度 * (gconPi / 180))
                                txtリード.Text = msngリード.ToString("0.####")
                            End If
                            円弧半径計算()
                        ' A lead typed directly always recomputes the angle from the current
                        ' diameter, whichever ネジ傾き button is checked.
                        Case "txtリード"
                            msngリード = sngValue
                            dblリード = (2 * gconPi * (msng径 * 0.5))
                            msng角度 = 度数算出(dblリード, msngリード, 0, 0)
                            txt角度.Text = msng角度.ToString("0.####")
                        Case Else
                            msngピッチ = sngValue
                    End Select
            End Select
            ' Cleared last on purpose. Rewriting this box and the derived txt角度 or txtリード boxes
            ' fires TextChanged, which sets the flag again; clearing it here keeps those
            ' programmatic updates from counting as a pending edit.
            mbln編集中 = False
        End If

    End Sub

    ''' <summary>
    ''' Focus moves in a fixed order, and CanFocus decides whether each optional control is visible
    ''' and enabled or should be skipped. For a radio pair, focus goes to the checked button of the
    ''' pair. The last controls wrap back to the checked 基準点1 button.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)

        If sender Is rdo基準点1_1 Or sender Is rdo基準点1_2 Then
            cbo図柄.Focus()

        ElseIf sender Is cbo図柄 Then
            ' If the thread-type combo cannot take focus, focus falls through to the shape combo
            ' and then to the reference-line checkbox.
            If cboネジ種類.CanFocus Then
                cboネジ種類.Focus()
            ElseIf cbo形状.CanFocus Then
                cbo形状.Focus()
            Else
                chk基準線使用.Focus()
            End If

        ElseIf sender Is cboネジ種類 Then
            cbo形状.Focus()

        ElseIf sender Is cbo形状 Then
            ' The 優先事項 pair is only reachable when its group box can take focus.
            If grp優先事項.CanFocus Then
                If rdo優先事項_1.Checked Then
                    rdo優先事項_1.Focus()
                Else
                    rdo優先事項_2.Focus()
                End If
            Else
                chk基準線使用.Focus()
            End If

        ElseIf sender Is rdo優先事項_1 Or sender Is rdo優先事項_2 Then
            If rdo図柄上下反転_1.Checked Then
                rdo図柄上下反転_1.Focus()
            Else
                rdo図柄上下反転_2.Focus()
            End If

        ElseIf sender Is rdo図柄上下反転_1 Or sender Is rdo図柄上下反転_2 Then
            chk基準線使用.Focus()

        ElseIf sender Is chk基準線使用 Then
            If txt余分長さ.CanFocus Then
                txt余分長さ.Focus()
            Else
                txt長さ.Focus()
            End If

        ElseIf sender Is txt余分長さ Then
            txt長さ.Focus()

        ElseIf sender Is txt長さ Then
            txt径.Focus()

        ElseIf sender Is txt径 Then
            ' When the ネジ傾き group is usable, the checked button leads to its own input: _1 to リード
            ' and _2 to 角度. Otherwise the path goes through 開始距離 and ピッチ.
            If grpネジ傾き.CanFocus Then
                If rdoネジ傾き_1.Checked Then
                    rdoネジ傾き_1.Focus()
                Else
                    rdoネジ傾き_2.Focus()
                End If
            Else
                txt開始距離.Focus()
            End If

        ElseIf sender Is rdoネジ傾き_1 Then
            txtリード.Focus()

        ElseIf sender Is rdoネジ傾き_2 Then
            txt角度.Focus()

        ElseIf sender Is txt開始距離 Then
            txtピッチ.Focus()

        ElseIf sender Is txtピッチ Then
            If txt中心半径.CanFocus Then
                txt中心半径.Focus()
            Else
                chkボックス使用.Focus()
            End If

        ElseIf sender Is txtリード Or sender Is txt角度 Then
            If txt中心半径.CanFocus Then
                txt中心半径.Focus()
            Else
                chkボックス使用.Focus()
            End If

        ElseIf sender Is txt中心半径 Then
            chkボックス使用.Focus()

        ElseIf sender Is chkボックス使用 Then
            ' The 列数 box is focused without a CanFocus check when 条数 is unavailable.
            If txt条数.CanFocus Then
                txt条数.Focus()
            Else
                txt列数.Focus()
            End If

        ElseIf sender Is txt条数 Then
            If txt列数.CanFocus Then
                txt列数.Focus()
            Else
                txt開始角度.Focus()
            End If

        ElseIf sender Is txt列数 Then
            If txt開始角度.CanFocus Then
                txt開始角度.Focus()
            Else
                txt開先幅.Focus()
            End If

        ElseIf sender Is txt開始角度 Then
            If txt開先幅.CanFocus Then
                txt開先幅.Focus()
            Else
                If rdo基準点1_1.Checked Then
                    rdo基準点1_1.Focus()
                Else
                    rdo基準点1_2.Focus()
                End If
            End If

        ElseIf sender Is txt開先幅 Then
            txt深さ.Focus()

        ElseIf sender Is txt深さ Then
            ' The path through the groove boxes skips any that cannot take focus and ends at the
            ' checked 基準点1 button.
            If txt底幅.CanFocus Then
                txt底幅.Focus()
            ElseIf cbo開先角.CanFocus Then
                cbo開先角.Focus()
            Else
                If rdo基準点1_1.Checked Then
                    rdo基準点1_1.Focus()
                Else
                    rdo基準点1_2.Focus()
                End If
            End If

        ElseIf sender Is txt底幅 Then
            If cbo開先角.CanFocus Then
                cbo開先角.Focus()
            Else
                If rdo基準点1_1.Checked Then
                    rdo基準点1_1.Focus()
                Else
                    rdo基準点1_2.Focus()
                End If
            End If

        ElseIf sender Is cbo開先角 Then
            If txt開先角の大きさ.CanFocus Then
                txt開先角の大きさ.Focus()
            ElseIf cbo底角.CanFocus Then
                cbo底角.Focus()
            Else
                If rdo基準点1_1.Checked Then
                    rdo基準点1_1.Focus()
                Else
                    rdo基準点1_2.Focus()
                End If
            End If

        ElseIf sender Is txt開先角の大きさ Then
            If cbo底角.CanFocus Then
                cbo底角.Focus()
            Else
                If rdo基準点1_1.Checked Then
                    rdo基準点1_1.Focus()
                Else
                    rdo基準点1_2.Focus()
                End If
            End If

        ElseIf sender Is cbo底角 Then
            If txt底角の大きさ.CanFocus Then
                txt底角の大きさ.Focus()
            Else
                If rdo基準点1_1.Checked Then
                    rdo基準点1_1.Focus()
                Else
                    rdo基準点1_2.Focus()
                End If
            End If

        ElseIf sender Is txt底角の大きさ Then
            If rdo基準点1_1.Checked Then
                rdo基準点1_1.Focus()
            Else
                rdo基準点1_2.Focus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Changes made during データ読込 are ignored through mblnイベント停止. Switching a radio pair fires
    ''' CheckedChanged on both buttons, so 状態変更 runs twice for one switch.
    ''' </summary>
    Private Sub 変更_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cboネジ種類.SelectedIndexChanged, chk基準線使用.CheckedChanged, cbo開先角.SelectedIndexChanged, cbo図柄.SelectedIndexChanged, cbo形状.SelectedIndexChanged, rdoネジ傾き_1.CheckedChanged, cbo底角.SelectedIndexChanged, rdo優先事項_1.CheckedChanged, rdoネジ傾き_2.CheckedChanged, rdo優先事項_2.CheckedChanged

        If mblnイベント停止 = False Then
            状態変更()
            ' Only changes to the pattern, thread type or shape mark the form for repainting.
            If sender Is cbo図柄 Or sender Is cboネジ種類 Or sender Is cbo形状 Then
                Me.Invalidate()
            End If
        End If

    End Sub

End Class

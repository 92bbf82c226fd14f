' Loads and saves this form's screw-hole drawing settings in table TM_ネジ穴, and handles the
' keyboard, mouse, focus and value events of its input controls. データ読込 reads one row into the
' module fields and controls. It sets mblnイベント停止 while doing so, which makes
' 変更_SelectedIndexChanged ignore the changes it causes. データ書込 writes the fields and control states
' back to the 作図番号 1 row. Text boxes set mbln編集中 when edited, and テキスト更新 clamps and commits their
' values on Enter or Validating, after which Enter moves focus along the chain in タブ管理. Combo,
' radio and check changes are passed on to the redraw, state, size and pitch updates.
Imports C1.Win.C1TrueDBGrid

Partial Public Class frmネジ穴
    Inherits System.Windows.Forms.Form

#Region "ネジ穴関連処理"

    'データを読み込む
    '引数　bln初期化：標準データを読み込む場合True
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        ' Fills one row of TM_ネジ穴 into the numeric fields, the leader settings in mstu引出線 and the
        ' control states, so that the form shows either the standard data or the last saved data.
        Dim ds As New DataSet
        Dim mdadapter As New OleDb.OleDbDataAdapter
        Dim dv As New DataView
        Dim drv As DataRowView
        Dim num番号 As Long

        ' While this flag is True, 変更_SelectedIndexChanged exits at once, so setting SelectedIndex
        ' and Checked below does not start state or size updates halfway through loading. It is
        ' cleared only at the end of a successful load; on failure the application ends anyway.
        mblnイベント停止 = True

        Try
            '作図データを読み込む
            If bln初期化 Then
                ' 作図番号 0 is the standard row and 1 is the row that データ書込 overwrites. For example,
                ' bln初期化 = True builds the query "... WHERE 作図番号 = 0".
                num番号 = 0
            Else
                num番号 = 1
            End If

            ' The number is concatenated into the SQL, but it can only be 0 or 1 here.
            mdadapter = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ネジ穴 WHERE 作図番号 = " & CStr(num番号), Connection)
            mdadapter.Fill(ds, "TM_ネジ穴")

            dv.Table = ds.Tables("TM_ネジ穴")

            ' The first row of the view is assumed to exist. If the query returns nothing, the
            ' exception goes to the Catch block, which ends the application.
            drv = dv.Item(0)
            ' The numbers are loaded into the module fields first and then formatted into the text
            ' boxes further down, so that text and fields start out equal; テキスト更新 falls back to
            ' these field values when the text is not numeric.
            msng余分長さ = CSng(drv.Item("余分長さ"))
            msngネジ深さ = CSng(drv.Item("ネジ深さ"))
            msngネジ径 = CSng(drv.Item("ネジ径"))
            msngネジ底径 = CSng(drv.Item("ネジ底径"))
            msng底径 = CSng(drv.Item("底径"))
            msng下穴深さ = CSng(drv.Item("下穴深さ"))
            msngPCD = CSng(drv.Item("PCD"))
            ' 穴数 goes into a Byte, which matches the 1 to 99 range that テキスト更新 enforces.
            mbyt穴数 = CByte(drv.Item("穴数"))
            msng開始角度 = CSng(drv.Item("開始角度"))

            msng引出線縦余分 = CSng(drv.Item("引出線縦余分"))
            msng引出線横余分 = CSng(drv.Item("引出線横余分"))
            mintピッチ選択 = CByte(drv.Item("ピッチ選択"))

            cbo一括寸法.SelectedIndex = CInt(drv.Item("一括寸法"))
            cbo図形種類.SelectedIndex = CInt(drv.Item("図形種類"))
            ' Each Boolean column picks one button of a radio pair: True checks _1 and False
            ' checks _2. データ書込 stores rdo…_1.Checked, so the value survives a save and reload.
            If drv.Item("作図向き") = True Then
                rdo作図向き_1.Checked = True
            Else
                rdo作図向き_2.Checked = True
            End If
            If drv.Item("作図数") = True Then
                rdo作図数_1.Checked = True
            Else
                rdo作図数_2.Checked = True
            End If
            cbo使用点数.SelectedIndex = CInt(drv.Item("使用点数"))
            If drv.Item("出力方向") = True Then
                rdo出力方向_1.Checked = True
            Else
                rdo出力方向_2.Checked = True
            End If
            If drv.Item("基準点2") = True Then
                rdo基準点2_1.Checked = True
            Else
                rdo基準点2_2.Checked = True
            End If
            cbo基準サイズ.SelectedIndex = CInt(drv.Item("基準サイズ_通常"))
            cbo基準サイズ_皿ビス.SelectedIndex = CInt(drv.Item("基準サイズ_皿ビス"))
            cbo基準サイズ_テーパ.SelectedIndex = CInt(drv.Item("基準サイズ_テーパ"))
            cbo形状.SelectedIndex = CInt(drv.Item("形状"))
            ' All three center-hole size combos are first reset to index 0, so the ones that do
            ' not match the shape still have a defined selection. Only the combo chosen by 形状 then
            ' gets the stored 基準サイズ_センター. For example, 形状 = 4 sets B, while A and C stay at 0.
            cbo基準サイズ_センターA.SelectedIndex = 0
            cbo基準サイズ_センターB.SelectedIndex = 0
            cbo基準サイズ_センターC.SelectedIndex = 0
            Select Case drv.Item("形状")
                Case CByte(4)
                    cbo基準サイズ_センターB.SelectedIndex = CInt(drv.Item("基準サイズ_センター"))
                Case CByte(5)
                    cbo基準サイズ_センターC.SelectedIndex = CInt(drv.Item("基準サイズ_センター"))
                Case Else
                    cbo基準サイズ_センターA.SelectedIndex = CInt(drv.Item("基準サイズ_センター"))
            End Select

            chk基準線使用.Checked = CBool(drv.Item("基準線使用"))
            ' The format "0.####" shows at most four decimals and drops trailing zeros: 12.5 shows
            ' as "12.5" and 3 as "3".
            txt余分長さ.Text = msng余分長さ.ToString("0.####")
            txtネジ深さ.Text = msngネジ深さ.ToString("0.####")
            txtネジ径.Text = msngネジ径.ToString("0.####")
            txtネジ底径.Text = msngネジ底径.ToString("0.####")
            txt底径.Text = msng底径.ToString("0.####")
            txt下穴深さ.Text = msng下穴深さ.ToString("0.####")
            txtPCD.Text = msngPCD.ToString("0.####")
            txt穴数.Text = CStr(mbyt穴数)
            txt開始角度.Text = msng開始角度.ToString("0.####")
            chk引出線使用.Checked = CBool(drv.Item("引出線使用"))
            txt引出線縦余分.Text = msng引出線縦余分.ToString("0.####")
            txt引出線横余分.Text = msng引出線横余分.ToString("0.####")
            ' The leader direction uses the same True → _1, False → _2 mapping as the other radio
            ' pairs.
            If CBool(drv.Item("引出線方向")) Then
                rdo引出線方向_1.Checked = True
            Else
                rdo引出線方向_2.Checked = True
            End If
            cboピッチ表記.SelectedIndex = CInt(drv.Item("ピッチ表記"))
            cboネジ方向表記.SelectedIndex = CInt(drv.Item("ネジ方向表記"))
            chk上出力.Checked = CBool(drv.Item("上出力"))
            chk下出力.Checked = CBool(drv.Item("下出力"))

            '引出線設定を読み込む
            mstu引出線.str名称 = "ネジ穴引出線設定"
            ' The name and the tolerance flag are fixed here and are not stored in the table. Only
            ' the five 引出線_ columns below are read, and データ書込 saves those same five.
            mstu引出線.bln公差有り = True
            mstu引出線.sng文字サイズ = CSng(drv.Item("引出線_文字サイズ"))
            mstu引出線.sng文字サイズ尺度 = CSng(drv.Item("引出線_文字サイズ尺度"))
            mstu引出線.sng文字オフセット = CSng(drv.Item("引出線_文字オフセット"))
            mstu引出線.byt矢印種類 = CByte(drv.Item("引出線_矢印種類"))
            mstu引出線.sng矢印サイズ = CSng(drv.Item("引出線_矢印サイズ"))


            ' Events are enabled again only after every control has been set.
            mblnイベント停止 = False

        Catch ex As Exception
            ' Any failure while reading shows the exception message, and End then terminates the
            ' whole application instead of returning to the caller.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    'データを書き込む
    Private Sub データ書込()
        ' Saves the current settings over the 作図番号 1 row only, so the standard row 0 that
        ' データ読込(True) reads is never changed here.
        Dim ds As New DataSet
        Dim mdadapter As New OleDb.OleDbDataAdapter
        Dim dv As New DataView
        Dim drv As DataRowView
        Dim comadptr As New OleDb.OleDbCommandBuilder

        Try
            mdadapter = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ネジ穴 WHERE 作図番号 = 1;", Connection)
            mdadapter.Fill(ds, "TM_ネジ穴")

            dv.Table = ds.Tables("TM_ネジ穴")

            ' As in データ読込, the first row is assumed to exist; a missing row ends the application
            ' through the Catch block.
            drv = dv.Item(0)
            ' Combo indices are stored as they stand; a combo with no selection would store -1.
            drv.Item("一括寸法") = cbo一括寸法.SelectedIndex
            drv.Item("図形種類") = cbo図形種類.SelectedIndex
            drv.Item("作図向き") = rdo作図向き_1.Checked
            drv.Item("作図数") = rdo作図数_1.Checked
            drv.Item("使用点数") = cbo使用点数.SelectedIndex
            drv.Item("出力方向") = rdo出力方向_1.Checked
            drv.Item("基準点2") = rdo基準点2_1.Checked
            drv.Item("基準サイズ_通常") = cbo基準サイズ.SelectedIndex
            drv.Item("基準サイズ_皿ビス") = cbo基準サイズ_皿ビス.SelectedIndex
            drv.Item("基準サイズ_テーパ") = cbo基準サイズ_テーパ.SelectedIndex
            drv.Item("形状") = cbo形状.SelectedIndex
            ' Only the center-size combo that matches the current shape is saved into the single
            ' 基準サイズ_センター column; the selections in the other two are not kept.
            Select Case cbo形状.SelectedIndex
                Case gconセンター穴型_B
                    drv.Item("基準サイズ_センター") = cbo基準サイズ_センターB.SelectedIndex
                Case gconセンター穴型_C
                    drv.Item("基準サイズ_センター") = cbo基準サイズ_センターC.SelectedIndex
                Case Else
                    drv.Item("基準サイズ_センター") = cbo基準サイズ_センターA.SelectedIndex
            End Select
            drv.Item("基準線使用") = chk基準線使用.Checked
            ' Numeric columns are taken from the module fields, not the text boxes, so text typed
            ' but not yet committed by テキスト更新 is not saved.
            drv.Item("余分長さ") = msng余分長さ
            drv.Item("引出線使用") = chk引出線使用.Checked
            drv.Item("引出線縦余分") = msng引出線縦余分
            drv.Item("引出線横余分") = msng引出線横余分
            drv.Item("引出線方向") = rdo引出線方向_1.Checked
            drv.Item("ピッチ表記") = cboピッチ表記.SelectedIndex
            drv.Item("ピッチ選択") = mintピッチ選択
            drv.Item("ネジ方向表記") = cboネジ方向表記.SelectedIndex
            drv.Item("ネジ深さ") = msngネジ深さ
            drv.Item("ネジ径") = msngネジ径
            drv.Item("ネジ底径") = msngネジ底径
            drv.Item("底径") = msng底径
            drv.Item("下穴深さ") = msng下穴深さ
            drv.Item("PCD") = msngPCD
            drv.Item("穴数") = mbyt穴数
            drv.Item("開始角度") = msng開始角度
            drv.Item("上出力") = chk上出力.Checked
            drv.Item("下出力") = chk下出力.Checked

            drv.Item("引出線_文字サイズ") = mstu引出線.sng文字サイズ
            drv.Item("引出線_文字サイズ尺度") = mstu引出線.sng文字サイズ尺度
            drv.Item("引出線_文字オフセット") = mstu引出線.sng文字オフセット
            drv.Item("引出線_矢印種類") = mstu引出線.byt矢印種類
            drv.Item("引出線_矢印サイズ") = mstu引出線.sng矢印サイズ

            ' The command builder, once attached, gives the adapter an UPDATE command derived from
            ' the SELECT. Update then writes back only the edited row.
            comadptr.DataAdapter = mdadapter
            mdadapter.Update(ds, "TM_ネジ穴")

        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

#End Region

#Region "コントロールイベント"
    'フォーカス＆マウス＆キー操作
    'キープレス
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles _
        txt余分長さ.KeyPress, txtネジ径.KeyPress, txtネジ深さ.KeyPress, txt開始角度.KeyPress, txtPCD.KeyPress, _
        txt底径.KeyPress, txt下穴深さ.KeyPress, txt穴数.KeyPress, _
        cbo図形種類.KeyPress, cbo使用点数.KeyPress, cbo形状.KeyPress, _
        cbo基準サイズ_センターC.KeyPress, cbo基準サイズ_センターB.KeyPress, cbo基準サイズ_センターA.KeyPress, cbo基準サイズ_テーパ.KeyPress, cbo基準サイズ_皿ビス.KeyPress, cbo基準サイズ.KeyPress, _
        txt引出線横余分.KeyPress, txt引出線縦余分.KeyPress, _
        chk上出力.KeyPress, chk下出力.KeyPress, chk基準線使用.KeyPress, chk引出線使用.KeyPress, _
        rdo作図向き_2.KeyPress, rdo作図向き_1.KeyPress, rdo作図数_2.KeyPress, rdo作図数_1.KeyPress, rdo出力方向_2.KeyPress, rdo出力方向_1.KeyPress, rdo引出線方向_2.KeyPress, rdo引出線方向_1.KeyPress, rdo基準点2_2.KeyPress, rdo基準点2_1.KeyPress, _
        cboピッチ表記.KeyPress, cboピッチ.KeyPress, cboネジ方向表記.KeyPress, _
        txtネジ底径.KeyPress, cbo一括寸法.KeyPress

        Dim keyasc As Int16

        ' The typed character is turned into its code so that Enter (13) can be detected; other
        ' keys pass through untouched.
        keyasc = CShort(Asc(e.KeyChar))

        If keyasc = 13 Then
            ' In a text box the first Enter commits the value and selects all text, and a second
            ' Enter moves on. For example, after typing "12" the first Enter commits 12 and
            ' selects "12"; the next Enter, with everything selected, calls タブ管理.
            If TypeOf sender Is TextBox Then
                Dim mText As TextBox
                mText = CType(sender, TextBox)
                テキスト更新(sender)
                If mText.SelectionLength = Len(mText.Text) Then
                    タブ管理(sender)
                Else
                    mText.SelectionStart = 0
                    mText.SelectionLength = Len(mText.Text)
                End If
            Else
                タブ管理(sender)
            End If
            ' Marking the key as handled keeps the Enter character from being processed any
            ' further by the control.
            e.Handled = True
        End If
    End Sub

    'マウスクリック
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles _
        txt余分長さ.MouseDown, txtネジ径.MouseDown, txtネジ深さ.MouseDown, txt開始角度.MouseDown, txtPCD.MouseDown, _
        txt底径.MouseDown, txt下穴深さ.MouseDown, txt穴数.MouseDown, _
        txt引出線横余分.MouseDown, txt引出線縦余分.MouseDown, _
        txtネジ底径.MouseDown

        Dim mText As TextBox

        mText = CType(sender, TextBox)

        ' mstrTarget remembers the box that was last clicked into. Only the first click selects
        ' all the text, so later clicks in the same box can place the caret normally. テキスト_Leave
        ' clears it.
        If mstrTarget <> mText.Name Then
            mstrTarget = mText.Name
            mText.SelectAll()
        End If
    End Sub

    'ＧＯＴＦＯＣＵＳ
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles _
        txt余分長さ.Enter, txtネジ径.Enter, txtネジ深さ.Enter, txt開始角度.Enter, txtPCD.Enter, _
        txt底径.Enter, txt下穴深さ.Enter, txt穴数.Enter, _
        txt引出線横余分.Enter, txt引出線縦余分.Enter, _
        txtネジ底径.Enter

        Dim mText As TextBox

        mText = CType(sender, TextBox)

        ' Selecting all on entry lets a new value replace the old one as soon as typing starts.
        mText.SelectAll()
    End Sub

    'LOSTFOCUS
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles _
        txt余分長さ.Leave, txtネジ径.Leave, txtネジ深さ.Leave, txt開始角度.Leave, txtPCD.Leave, _
        txt底径.Leave, txt下穴深さ.Leave, txt穴数.Leave, _
        txt引出線横余分.Leave, txt引出線縦余分.Leave, _
        txtネジ底径.Leave

        Dim mText As TextBox

        mText = CType(sender, TextBox)

        ' Clearing only when the name matches keeps the first click into the next box selecting
        ' all.
        If mstrTarget = mText.Name Then
            mstrTarget = ""
        End If

    End Sub

    'テキスト変更
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles _
        txt余分長さ.TextChanged, txtネジ径.TextChanged, txtネジ深さ.TextChanged, txt開始角度.TextChanged, txtPCD.TextChanged, _
        txt底径.TextChanged, txt下穴深さ.TextChanged, txt穴数.TextChanged, _
        txt引出線横余分.TextChanged, txt引出線縦余分.TextChanged, _
        txtネジ底径.TextChanged

        ' Any text change, including text set by code, arms テキスト更新; without this flag it returns
        ' without doing anything.
        mbln編集中 = True
    End Sub

    'Validatingイベント
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles _
        txt余分長さ.Validating, txtネジ径.Validating, txtネジ深さ.Validating, txt開始角度.Validating, txtPCD.Validating, _
        txt底径.Validating, txt下穴深さ.Validating, txt穴数.Validating, _
        txt引出線横余分.Validating, txt引出線縦余分.Validating, _
        txtネジ底径.Validating

        テキスト更新(sender)

    End Sub

    'データの保持
    Private Sub テキスト更新(ByVal sender As Object)
        ' Clamps the text of the given box to that box's range, writes the clamped number to its
        ' field and formats it back into the box. It also updates values that depend on it.
        ' Non-numeric text is replaced by the field's previous value. It is called from both Enter
        ' and Validating; calling it twice gives the same result.
        Dim sngData As Single
        Dim mText As TextBox
        Dim sng深さ変更 As Single

        mText = CType(sender, TextBox)

        ' Returns at once unless some text box has changed since mbln編集中 was set, so that moving
        ' focus alone does not reformat values.
        If mbln編集中 = False Then
            Exit Sub
        End If

        Select Case mText.Name
            ' 穴数 is limited to 1..99: "150" becomes 99 and "0" becomes 1. Text that is not numeric
            ' leaves mbyt穴数 as it was, and the line after the If restores the text to that value.
            Case "txt穴数"
                If IsNumeric(mText.Text) Then
                    If CDbl(mText.Text) > CDbl(99) Then
                        mbyt穴数 = CByte(99)
                    ElseIf CDbl(mText.Text) < 1 Then
                        mbyt穴数 = CByte(1)
                    Else
                        mbyt穴数 = CByte(mText.Text)
                    End If
                End If
                mText.Text = CStr(mbyt穴数)

            Case "txt開始角度"
                If IsNumeric(mText.Text) Then
                    ' The start angle is limited to 0..360 degrees, and 0 itself is allowed.
                    If CDbl(mText.Text) > CDbl(360) Then
                        msng開始角度 = CSng(360)
                    ElseIf CDbl(mText.Text) < CDbl(0) Then
                        msng開始角度 = CSng(0)
                    Else
                        msng開始角度 = CSng(mText.Text)
                    End If
                End If
                mText.Text = msng開始角度.ToString("0.####")

            ' These four lengths may be 0, and their upper limit is 9999.999. sngData is seeded
            ' with the current field value so that text which is not numeric falls back to it.
            Case "txt余分長さ", "txt引出線縦余分", "txt引出線横余分", "txtネジ深さ"
                Select Case mText.Name
                    Case "txt余分長さ"
                        sngData = msng余分長さ
                    Case "txt引出線縦余分"
                        sngData = msng引出線縦余分
                    Case "txt引出線横余分"
                        sngData = msng引出線横余分
                    Case Else
                        sngData = msngネジ深さ
                End Select

                If IsNumeric(mText.Text) Then
                    If CDbl(mText.Text) > CSng(9999.999) Then
                        sngData = CSng(9999.999)
                    ElseIf CDbl(mText.Text) < CDbl(0) Then
                        sngData = CSng(0)
                    Else
                        sngData = CSng(mText.Text)
                    End If
                End If
                mText.Text = sngData.ToString("0.####")

                Select Case mText.Name
                    Case "txt余分長さ"
                        msng余分長さ = sngData
                    Case "txt引出線縦余分"
                        msng引出線縦余分 = sngData
                    Case "txt引出線横余分"
                        msng引出線横余分 = sngData
                    Case Else
                        msngネジ深さ = sngData
                        ' A new ネジ深さ updates related values, chosen by 図形種類. Index 0 sets 下穴深さ to
                        ' the depth plus half of msng基準径: depth 10 with 基準径 8 gives 14. Index 5
                        ' sets ネジ径 to msngヘッド径 plus twice the depth: head 6 with depth 1.5 gives
                        ' 9, and depth 0 leaves 6. Index 7 calls センター深さ変更.
                        Select Case cbo図形種類.SelectedIndex
                            Case 0
                                ' 通しネジの場合下穴深さ変更
                                msng下穴深さ = CSng(msngネジ深さ + (msng基準径 * 0.5))
                                ' The dependent text box is refreshed directly, because its field
                                ' has already been set above.
                                txt下穴深さ.Text = msng下穴深さ.ToString("0.####")
                            Case 5
                                sng深さ変更 = CSng(msngヘッド径)
                                If msngネジ深さ > CSng(0) Then
                                    sng深さ変更 = sng深さ変更 + (msngネジ深さ * 2)
                                End If
                                msngネジ径 = sng深さ変更
                                txtネジ径.Text = msngネジ径.ToString("0.####")
                            Case 7
                                ' センターボルトの場合、ネジ深さ変更に伴う他部屬の変更
                                センター深さ変更()
                            Case Else
                                ' なんもしない
                        End Select
                End Select

            ' The other boxes (ネジ径, ネジ底径, 底径, 下穴深さ, PCD) have a lower limit of 0.001 instead of 0.
            ' Any name not listed earlier lands in the Case Else branch and is treated as PCD.
            Case Else
                Select Case mText.Name
                    Case "txtネジ径"
                        sngData = msngネジ径
                    Case "txtネジ底径"
                        sngData = msngネジ底径
                    Case "txt底径"
                        sngData = msng底径
                    Case "txt下穴深さ"
                        sngData = msng下穴深さ
                    Case Else
                        sngData = msngPCD
                End Select

                If IsNumeric(mText.Text) Then
                    If CDbl(mText.Text) > CSng(9999.999) Then
                        sngData = CSng(9999.999)
                    ElseIf CDbl(mText.Text) < CSng(0.001) Then
                        sngData = CSng(0.001)
                    Else
                        sngData = CSng(mText.Text)
                    End If
                End If
                mText.Text = sngData.ToString("0.####")

                Select Case mText.Name
                    Case "txtネジ径"
                        msngネジ径 = sngData
                        ' When 図形種類 is 7, センター径変更 is called after ネジ径 is stored so that the values
                        ' which depend on the diameter use the new number.
                        If cbo図形種類.SelectedIndex = 7 Then
                            ' センターボルトの場合、ネジ径変更に伴う他部屬の変更
                            センター径変更()
                        End If
                    Case "txtネジ底径"
                        msngネジ底径 = sngData
                    Case "txt底径"
                        msng底径 = sngData
                    Case "txt下穴深さ"
                        msng下穴深さ = sngData
                    Case Else
                        msngPCD = sngData
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Sets the order in which Enter moves between controls. Where the next control may be hidden
    ''' or disabled, CanFocus checks try the following candidate instead. For example, from chk基準線使用
    ''' focus goes to txt余分長さ, or to chk引出線使用 if that box cannot take focus. The chain ends at
    ''' txt開始角度, which wraps back to cbo一括寸法.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)
        If sender Is cbo一括寸法 Then
            cbo図形種類.Focus()

        ElseIf sender Is cbo図形種類 Then
            If cbo基準サイズ.CanFocus Then
                cbo基準サイズ.Focus()
            ElseIf cbo基準サイズ_皿ビス.CanFocus Then
                cbo基準サイズ_皿ビス.Focus()
            ElseIf cbo基準サイズ_テーパ.CanFocus Then
                cbo基準サイズ_テーパ.Focus()
            Else
                cbo形状.Focus()
            End If

        ElseIf sender Is cbo形状 Then
            If cbo基準サイズ_センターA.CanFocus Then
                cbo基準サイズ_センターA.Focus()
            ElseIf cbo基準サイズ_センターB.CanFocus Then
                cbo基準サイズ_センターB.Focus()
            Else
                cbo基準サイズ_センターC.Focus()
            End If

        ElseIf sender Is cbo基準サイズ Or sender Is cbo基準サイズ_皿ビス Or sender Is cbo基準サイズ_テーパ _
             Or sender Is cbo基準サイズ_センターA Or sender Is cbo基準サイズ_センターB Or sender Is cbo基準サイズ_センターC Then
            ' For a radio pair, focus goes to the button that is already checked, so the selection
            ' of the pair stays as it is.
            If rdo作図向き_1.Checked Then
                rdo作図向き_1.Focus()
            Else
                rdo作図向き_2.Focus()
            End If

        ElseIf sender Is rdo作図向き_1 Or sender Is rdo作図向き_2 Then
            ' Of the 作図数 pair, only rdo作図数_1 is tested with CanFocus; the pair is treated as
            ' available or unavailable together.
            If rdo作図数_1.CanFocus Then
                If rdo作図数_1.Checked Then
                    rdo作図数_1.Focus()
                Else
                    rdo作図数_2.Focus()
                End If
            ElseIf cbo使用点数.CanFocus Then
                cbo使用点数.Focus()
            ElseIf rdo出力方向_1.CanFocus Then
                If rdo出力方向_1.Checked Then
                    rdo出力方向_1.Focus()
                Else
                    rdo出力方向_2.Focus()
                End If
            Else
                chk基準線使用.Focus()
            End If

        ElseIf sender Is rdo作図数_1 Or sender Is rdo作図数_2 Or sender Is cbo形状 Then
            If cbo使用点数.CanFocus Then
                cbo使用点数.Focus()
            ElseIf rdo出力方向_1.CanFocus Then
                If rdo出力方向_1.Checked Then
                    rdo出力方向_1.Focus()
                Else
                    rdo出力方向_2.Focus()
                End If
            Else
                chk基準線使用.Focus()
            End If

        ElseIf sender Is cbo使用点数 Then
            If rdo出力方向_1.CanFocus Then
                If rdo出力方向_1.Checked Then
                    rdo出力方向_1.Focus()
                Else
                    rdo出力方向_2.Focus()
                End If
            Else
                If rdo基準点2_1.Checked Then
                    rdo基準点2_1.Focus()
                Else
                    rdo基準点2_2.Focus()
                End If
            End If
        ElseIf sender Is rdo出力方向_1 Or sender Is rdo出力方向_2 Or sender Is rdo基準点2_1 Or sender Is rdo基準点2_2 Then
            ' The 出力方向 and 基準点2 pairs both lead to chk基準線使用.
            chk基準線使用.Focus()

        ElseIf sender Is chk基準線使用 Then
            If txt余分長さ.CanFocus Then
                txt余分長さ.Focus()
            ElseIf chk引出線使用.CanFocus Then
                chk引出線使用.Focus()
            ElseIf txtネジ深さ.CanFocus Then
                txtネジ深さ.Focus()
            ElseIf txtネジ径.CanFocus Then
                txtネジ径.Focus()
            Else
                txt底径.Focus()
            End If

        ElseIf sender Is txt余分長さ Then
            If chk引出線使用.CanFocus Then
                chk引出線使用.Focus()
            ElseIf txtネジ深さ.CanFocus Then
                txtネジ深さ.Focus()
            ElseIf txtネジ径.CanFocus Then
                txtネジ径.Focus()
            Else
                txt底径.Focus()
            End If

        ElseIf sender Is chk引出線使用 Then
            If txt引出線縦余分.CanFocus Then
                txt引出線縦余分.Focus()
            ElseIf txtネジ深さ.CanFocus Then
                txtネジ深さ.Focus()
            ElseIf txtネジ径.CanFocus Then
                txtネジ径.Focus()
            Else
                txt底径.Focus()
            End If

        ElseIf sender Is txt引出線縦余分 Then
            txt引出線横余分.Focus()

        ElseIf sender Is txt引出線横余分 Then
            If rdo引出線方向_1.Checked Then
                rdo引出線方向_1.Focus()
            Else
                rdo引出線方向_2.Focus()
            End If

        ElseIf sender Is rdo引出線方向_1 Or sender Is rdo引出線方向_2 Then
            If cboピッチ表記.CanFocus Then
                cboピッチ表記.Focus()
            ElseIf cboネジ方向表記.CanFocus Then
                cboネジ方向表記.Focus()
            ElseIf txtネジ深さ.CanFocus Then
                txtネジ深さ.Focus()
            ElseIf txtネジ径.CanFocus Then
                txtネジ径.Focus()
            Else
                txt底径.Focus()
            End If

        ElseIf sender Is cboピッチ表記 Then
            If cboピッチ.CanFocus Then
                cboピッチ.Focus()
            ElseIf cboネジ方向表記.CanFocus Then
                cboネジ方向表記.Focus()
            ElseIf txtネジ深さ.CanFocus Then
                txtネジ深さ.Focus()
            ElseIf txtネジ径.CanFocus Then
                txtネジ径.Focus()
            Else
                txt底径.Focus()
            End If

        ElseIf sender Is cboピッチ Then
            If cboネジ方向表記.CanFocus Then
                cboネジ方向表記.Focus()
            ElseIf txtネジ深さ.CanFocus Then
                txtネジ深さ.Focus()
            ElseIf txtネジ径.CanFocus Then
                txtネジ径.Focus()
            Else
                txt底径.Focus()
            End If

        ElseIf sender Is cboネジ方向表記 Then
            If txtネジ深さ.CanFocus Then
                txtネジ深さ.Focus()
            ElseIf txtネジ径.CanFocus Then
                txtネジ径.Focus()
            Else
                txt底径.Focus()
            End If

        ElseIf sender Is txtネジ深さ Then
            If txtネジ径.CanFocus Then
                txtネジ径.Focus()
            ElseIf txt底径.CanFocus Then
                txt底径.Focus()
            ElseIf txtPCD.CanFocus Then
                txtPCD.Focus()
            Else
                cbo一括寸法.Focus()
            End If

        ElseIf sender Is txtネジ径 Then
            If txtネジ底径.CanFocus Then
                txtネジ底径.Focus()
            ElseIf txt底径.CanFocus Then
                txt底径.Focus()
            ElseIf txtPCD.CanFocus Then
                txtPCD.Focus()
            Else
                cbo一括寸法.Focus()
            End If

        ElseIf sender Is txtネジ底径 Then
            txt底径.Focus()

        ElseIf sender Is txt底径 Then
            If txt下穴深さ.CanFocus Then
                txt下穴深さ.Focus()
            ElseIf txtPCD.CanFocus Then
                txtPCD.Focus()
            Else
                cbo一括寸法.Focus()
            End If

        ElseIf sender Is txt下穴深さ Then
            If txtPCD.CanFocus Then
                txtPCD.Focus()
            Else
                cbo一括寸法.Focus()
            End If

        ElseIf sender Is txtPCD Then
            ' If chk上出力 cannot take focus, txt穴数 is focused without its own CanFocus check.
            If chk上出力.CanFocus Then
                chk上出力.Focus()
            Else
                txt穴数.Focus()
            End If

        ElseIf sender Is chk上出力 Then
            chk下出力.Focus()

        ElseIf sender Is chk下出力 Then
            If txt穴数.CanFocus Then
                txt穴数.Focus()
            Else
                cbo図形種類.Focus()
            End If

        ElseIf sender Is txt穴数 Then
            txt開始角度.Focus()

        ElseIf sender Is txt開始角度 Then
            ' This is the end of the chain, and focus returns to the first control.
            cbo一括寸法.Focus()

        End If
    End Sub

    'データ変更
    Private Sub 変更_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles _
        cbo図形種類.SelectedIndexChanged, cbo使用点数.SelectedIndexChanged, cbo形状.SelectedIndexChanged, _
        cbo基準サイズ.SelectedIndexChanged, cbo基準サイズ_テーパ.SelectedIndexChanged, cbo基準サイズ_皿ビス.SelectedIndexChanged, cbo基準サイズ_センターA.SelectedIndexChanged, cbo基準サイズ_センターB.SelectedIndexChanged, cbo基準サイズ_センターC.SelectedIndexChanged, _
        cboピッチ表記.SelectedIndexChanged, cboピッチ.SelectedIndexChanged, cboネジ方向表記.SelectedIndexChanged, _
        rdo引出線方向_2.CheckedChanged, rdo引出線方向_1.CheckedChanged, _
        rdo出力方向_1.CheckedChanged, rdo出力方向_2.CheckedChanged, _
        rdo基準点2_1.CheckedChanged, rdo基準点2_2.CheckedChanged, _
        chk引出線使用.CheckedChanged, _
        cbo一括寸法.SelectedIndexChanged, _
        rdo作図向き_2.CheckedChanged, rdo作図向き_1.CheckedChanged, _
        rdo作図数_2.CheckedChanged, rdo作図数_1.CheckedChanged, _
        chk上出力.CheckedChanged, chk下出力.CheckedChanged, _
        chk基準線使用.CheckedChanged

        ' Does nothing while データ読込 is filling the controls.
        If mblnイベント停止 = True Then Exit Sub

        ' Changes are dispatched in a fixed order: repaint, 状態変更, 基準サイズ変更 and then メートル細目ピッチ. A
        ' change to cbo図形種類 triggers all four. Because CheckedChanged is raised by both buttons of
        ' a radio pair, one switch runs these steps twice.
        If sender Is cbo図形種類 Or sender Is rdo作図向き_1 Or sender Is rdo作図向き_2 _
         Or sender Is rdo作図数_1 Or sender Is rdo作図数_2 Or sender Is cbo使用点数 Then
            Me.Invalidate()
        End If

        If sender Is cbo一括寸法 Or sender Is cbo図形種類 Or sender Is rdo作図向き_1 Or sender Is rdo作図向き_2 _
         Or sender Is rdo作図数_1 Or sender Is rdo作図数_2 Or sender Is cbo形状 Or sender Is cboピッチ表記 Or sender Is cbo使用点数 Or sender Is chk基準線使用 Or sender Is chk引出線使用 Or sender Is rdo基準点2_1 Or sender Is rdo基準点2_2 Then
            状態変更()
        End If

        '入力サイズの変更
        If sender Is cbo図形種類 Or sender Is cbo基準サイズ Or sender Is cbo基準サイズ_テーパ Or sender Is cbo基準サイズ_皿ビス Or sender Is cbo基準サイズ_センターA Or sender Is cbo基準サイズ_センターB Or sender Is cbo基準サイズ_センターC Or sender Is cbo形状 Then
            基準サイズ変更()
        End If

        ' メートル細目ピッチコンボを更新
        If sender Is cbo図形種類 Or sender Is cbo基準サイズ Or sender Is cboピッチ表記 Then
            メートル細目ピッチ()
        End If

        'ピッチ選択
        If sender Is cboピッチ Then
            ' The pitch index is kept as a Byte in mintピッチ選択, and データ書込 saves it as ピッチ選択.
            mintピッチ選択 = CByte(cboピッチ.SelectedIndex)
        End If

    End Sub
#End Region

End Class

' Settings form for a JIS-style surface finish symbol. It loads one stored settings row into combo
' boxes, radio buttons and text boxes, keeps which fields are enabled and where btn基準点1 sits in
' step with the choices, and paints a live preview of the symbol on the form. Text edits are
' clamped into the module fields by テキスト更新, and those fields, not the box text, are what データ書込
' saves and btn作図 sends. Loading must run with mblnイベント停止 set so the change handlers stay quiet;
' 状態変更 and Invalidate are then run explicitly. Drawing uses the saved settings plus one or two
' picked points to work out the angle and anchor, then passes them to 仕上記号JIS70出力.
Option Explicit On

Public Class frm仕上記号JIS70

    ''' <summary>
    ''' Preview coordinates in form pixels: the symbol apex sits on the baseline at (250, 250), and
    ''' the baseline runs from X 150 to 375.
    ''' </summary>
    Private Const mcon基準位置X As Single = 250
    Private Const mcon基準位置Y As Single = 250
    Private Const mcon下線左X As Single = 150
    Private Const mcon下線右X As Single = 375
    Private Const mcon三角高さ As Single = 30
    ''' <summary>
    ''' Half-width of one preview triangle: 10 / tan 30° ≈ 17.32. This also equals 30 · tan 30°, so
    ''' a triangle 30 pixels tall (apex at Y 250, top at Y 220) has a 60° apex angle.
    ''' </summary>
    Private msng横半幅 As Single = 10 / Math.Tan(30 * gconPi / 180)


    Private Connection As New OleDb.OleDbConnection
    ''' <summary>
    ''' Starts True so that change events raised while the form is built are ignored. データ読込 sets it
    ''' again and clears it only after every control has been filled.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True '初期化中に発生するイベントを無視するためのフラグ
    ''' <summary>
    ''' Set by any TextChanged, and テキスト更新 does nothing while it is False. Filling the boxes at load
    ''' sets it, so frmLoad clears it last. Once the user types, nothing in this form clears it
    ''' again.
    ''' </summary>
    Private mbln編集中 As Boolean = False '編集中でないのに勝手にCahngeイベントが発生する場合のためのフラグ
    ''' <summary>
    ''' Name of the text box whose first click has already selected all its text; it is cleared when
    ''' that box loses focus.
    ''' </summary>
    Private mstrTarget As String '小技（テキストがFocusを受けた際に入っている内容をSelect）

    ''' <summary>
    ''' Current numeric values behind the text boxes; these, not the box text, are saved and sent to
    ''' drawing.
    ''' </summary>
    Private msng記号サイズ As Single
    Private msng文字サイズ As Single
    Private msng文字オフセット As Single
    Private msng粗さ As Single
    Private msng角度 As Single

    ''' <summary>
    ''' Recomputes which controls are enabled or visible, and where btn基準点1 sits, from the current
    ''' combo and radio choices. It reads only the controls, so it must run after データ読込 has filled
    ''' them.
    ''' </summary>
    Private Sub 状態変更()
        Dim bln As Boolean
        Dim int横位置 As Integer

        '一括寸法 その他
        If cbo一括寸法.SelectedIndex = 0 Then
            bln = True
        Else
            bln = False
        End If

        ' Index 0 is the extra entry meaning no bundle. Only then are the individual size fields
        ' editable; otherwise btn作図 takes the sizes from gstu一括寸法.
        lbl文字サイズ.Enabled = bln
        txt文字サイズ.Enabled = bln
        lbl文字オフセット.Enabled = bln
        txt文字オフセット.Enabled = bln
        lbl記号サイズ.Enabled = bln
        txt記号サイズ.Enabled = bln

        '使用点数
        If cbo使用点数.SelectedIndex = 0 Then
            bln = False
        Else
            bln = True
        End If

        ' Index 0 means one point. In that case the two-point group and the second button are
        ' turned off, and the angle box is shown in their place.
        grp二点指定方法.Enabled = bln
        btn基準点2.Visible = bln
        ' Same as Not bln: the angle box is visible only in one-point mode.
        lbl角度.Visible = IIf(bln, False, True)
        txt角度.Visible = IIf(bln, False, True)

        ' In two-point mode with the second radio, btn作図 anchors at the midpoint and forces the
        ' centre position, so the base-position choice is disabled.
        If cbo使用点数.SelectedIndex = 0 Or rdo二点指定方法_1.Checked = True Then
            bln = True
        Else
            bln = False
        End If
        lbl基準点1.Enabled = bln
        cbo基準点1.Enabled = bln

        'ボタン位置
        If cbo使用点数.SelectedIndex = 1 And rdo二点指定方法_2.Checked Then
            ' Target X for the leader end. The button is placed so its right edge is 21 pixels
            ' left of this value, and the painted 17-pixel leader ends at this value minus 4.
            int横位置 = 150
        Else
            If cbo表記.SelectedIndex = gcon仕上表記_波線 Then
                Select Case cbo基準点1.SelectedIndex
                    Case gcon仕上基準位置_三角先端, gcon仕上基準位置_中央
                        int横位置 = 232
                    Case gcon仕上基準位置_左
                        int横位置 = 220
                    Case Else
                        int横位置 = 247
                End Select
            Else
                Select Case cbo基準点1.SelectedIndex
                    Case gcon仕上基準位置_三角先端
                        int横位置 = 232
                    Case gcon仕上基準位置_中央
                        int横位置 = 270
                    Case gcon仕上基準位置_左
                        ' Example for 左 with one triangle: 250 − 2 × 17.32 = 215.36, CInt gives
                        ' 215, and the button's right edge lands at 194.
                        int横位置 = CInt(mcon基準位置X - (cbo記号数.SelectedIndex + 2) * msng横半幅)
                    Case Else
                        If cbo表記.SelectedIndex = gcon仕上表記_GとS Then
                            ' The extra 28 pixels push the target further right only for the
                            ' G-and-S notation, whose preview adds text to the right of the
                            ' triangles.
                            int横位置 = CInt(mcon基準位置X + (cbo記号数.SelectedIndex + 2) * msng横半幅 + 28)
                        Else
                            int横位置 = CInt(mcon基準位置X + cbo記号数.SelectedIndex * msng横半幅)
                        End If
                End Select
            End If
        End If
        ' Left is derived from Width, so resizing the button keeps its right edge tied to the
        ' target X.
        btn基準点1.Left = int横位置 - btn基準点1.Width - 21

        '記号数 表記
        If cbo表記.SelectedIndex <> gcon仕上表記_波線 Then
            bln = True
        Else
            bln = False
        End If
        ' The triangle count does not apply to the wavy notation, which draws no triangles.
        lbl記号数.Enabled = bln
        cbo記号数.Enabled = bln

        '粗さ
        If cbo表記.SelectedIndex = gcon仕上表記_S Or cbo表記.SelectedIndex = gcon仕上表記_GとS Then
            bln = True
        Else
            bln = False
        End If
        ' Roughness is editable only for the S and G-and-S notations, the two whose preview shows
        ' a roughness value.
        lbl粗さ.Enabled = bln
        txt粗さ.Enabled = bln

    End Sub

    ''' <summary>
    ''' Sets up help, fills the fixed combo lists, loads the working row and applies the state.
    ''' Stored indexes are used directly as SelectedIndex, so the order of these entries must not
    ''' change.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim int As Integer

        'HELP用
        Dim HelpProvider As HelpProvider = New System.Windows.Forms.HelpProvider
        HelpProvider.HelpNamespace = Application.StartupPath & "\kurara.chm"
        HelpProvider.SetHelpNavigator(Me, HelpNavigator.TopicId)
        HelpProvider.SetHelpKeyword(Me, "105030")

        '項目の内容を設定
        cbo一括寸法.Items.Add("指定無し")
        ' The extra first entry shifts every bundle by one, so combo index k selects gstu一括寸法(k −
        ' 1).
        For int = 0 To gbyt一括寸法数 - 1
            cbo一括寸法.Items.Add(gstu一括寸法(int).str名称)
        Next

        With cbo使用点数.Items
            .Add("1")
            .Add("2")
        End With
        With cbo基準点1.Items
            .Add("三角先端")
            .Add("中央")
            .Add("左")
            .Add("右")
        End With
        With cbo記号数.Items
            .Add("1")
            .Add("2")
            .Add("3")
            .Add("4")
        End With
        With cbo表記.Items
            .Add("無し")
            .Add("～")
            .Add("G")
            .Add("バフ")
            .Add("S")
            .Add("GとS")
        End With

        Connection.ConnectionString = gstr接続文字列

        mstrTarget = ""

        'データ読込
        データ読込(False)

        '状態変更（縦軸）
        状態変更()

        ' Filling the text boxes raised TextChanged and set the edit flag. Clearing it here stops
        ' the first Validating from rewriting values the user never touched.
        mbln編集中 = False
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Reads the row for 作図番号 0 (the defaults, used by reset) or 1 (the working settings) into the
    ''' fields and controls. Any failure, including a table with no matching row, shows the message
    ''' and ends the whole application through End.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        Dim Adapter As New OleDb.OleDbDataAdapter
        Dim DataSet As New DataSet
        Dim DView As New DataView
        Dim DRowView As DataRowView
        Dim int作図番号 As Long

        ' Raised before any SelectedIndex is assigned, so 変更 skips the cascade of change events
        ' this method causes.
        mblnイベント停止 = True

        Try
            '作図番号を求める
            If bln初期化 Then
                int作図番号 = 0
            Else
                int作図番号 = 1
            End If

            'データ検索
            Adapter = New OleDb.OleDbDataAdapter("SELECT * FROM TM_仕上記号JIS70 WHERE 作図番号 = " & int作図番号, Connection)
            Adapter.Fill(DataSet, "TM_仕上記号JIS70")

            'データセット結果を全てテーブルにする
            DView.Table = DataSet.Tables("TM_仕上記号JIS70")

            'データビューの1レコード目を検索
            DRowView = DView.Item(0)

            '該当レコードをコントロールに設定
            msng記号サイズ = DRowView.Item("記号サイズ")
            msng文字サイズ = DRowView.Item("文字サイズ")
            msng文字オフセット = DRowView.Item("文字オフセット")
            msng粗さ = DRowView.Item("粗さ")
            msng角度 = DRowView.Item("角度")

            ' Stored values are indexes into the combo lists filled in frmLoad. An index outside a
            ' list raises an exception, which ends the program.
            cbo一括寸法.SelectedIndex = DRowView.Item("一括寸法")
            cbo使用点数.SelectedIndex = DRowView.Item("使用点数")
            ' The flag column is True when the first two-point radio was chosen.
            If DRowView.Item("二点指定方法") = True Then
                rdo二点指定方法_1.Checked = True
            Else
                rdo二点指定方法_2.Checked = True
            End If
            cbo基準点1.SelectedIndex = DRowView.Item("基準位置")

            ' The format 0.#### drops trailing zeros and rounds to four decimals, so 2.50 shows as
            ' 2.5.
            txt記号サイズ.Text = msng記号サイズ.ToString("0.####")
            txt文字サイズ.Text = msng文字サイズ.ToString("0.####")
            txt文字オフセット.Text = msng文字オフセット.ToString("0.####")

            cbo表記.SelectedIndex = DRowView.Item("表記")
            cbo記号数.SelectedIndex = DRowView.Item("記号数")

            txt粗さ.Text = msng粗さ.ToString("0.####")
            txt角度.Text = msng角度.ToString("0.####")

            mblnイベント停止 = False

        Catch myException As Exception
            Result = MsgBox(myException.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current choices and the clamped module fields into the working row (作図番号 1) and
    ''' writes it back. The command builder derives the UPDATE from the SELECT. Row 0, the defaults,
    ''' is never written here. As in データ読込, any error ends the application.
    ''' </summary>
    Private Sub データ書込()
        Dim Adapter As New OleDb.OleDbDataAdapter
        Dim DataSet As New DataSet
        Dim DView As New DataView
        Dim CBuilder As New OleDb.OleDbCommandBuilder
        Dim DRowView As DataRowView
        Try
            'データ検索
            Adapter = New OleDb.OleDbDataAdapter("SELECT * FROM TM_仕上記号JIS70 WHERE 作図番号 = 1;", Connection)
            Adapter.Fill(DataSet, "TM_仕上記号JIS70")

            'データセット結果を全てテーブルにする
            DView.Table = DataSet.Tables("TM_仕上記号JIS70")

            '該当レコードをコントロールにセット
            DRowView = DView.Item(0)

            '縦軸
            DRowView.Item("一括寸法") = cbo一括寸法.SelectedIndex
            DRowView.Item("使用点数") = cbo使用点数.SelectedIndex
            ' Stored as a Boolean: True means the first radio, the mode in which btn作図 anchors at
            ' point 1 rather than the midpoint.
            DRowView.Item("二点指定方法") = rdo二点指定方法_1.Checked
            DRowView.Item("基準位置") = cbo基準点1.SelectedIndex

            DRowView.Item("記号サイズ") = msng記号サイズ
            DRowView.Item("文字サイズ") = msng文字サイズ
            DRowView.Item("文字オフセット") = msng文字オフセット

            DRowView.Item("表記") = cbo表記.SelectedIndex
            DRowView.Item("記号数") = cbo記号数.SelectedIndex
            DRowView.Item("粗さ") = msng粗さ
            DRowView.Item("角度") = msng角度
            '更新
            CBuilder.DataAdapter = Adapter
            Adapter.Update(DataSet, "TM_仕上記号JIS70")
        Catch myException As Exception
            Result = MsgBox(myException.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    ''' <summary>
    ''' In a text box, the first Enter commits and reformats the value and selects it all; a second
    ''' Enter, with everything already selected, moves on. In other controls Enter moves on straight
    ''' away. Marking the key handled suppresses the default Enter processing.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
            cbo基準点1.KeyPress, cbo記号数.KeyPress, _
            cbo使用点数.KeyPress, cbo表記.KeyPress, cbo一括寸法.KeyPress, _
            rdo二点指定方法_1.KeyPress, rdo二点指定方法_2.KeyPress, _
            txt角度.KeyPress, txt記号サイズ.KeyPress, txt粗さ.KeyPress, _
            txt文字オフセット.KeyPress, txt文字サイズ.KeyPress
        Dim shoCode As Short
        Dim txtControl As System.Windows.Forms.TextBox

        shoCode = Asc(e.KeyChar)

        If shoCode = System.Windows.Forms.Keys.Enter Then
            If TypeOf sender Is System.Windows.Forms.TextBox Then
                '前は単に次のタブ順のコントロールへ移動していた
                txtControl = CType(sender, System.Windows.Forms.TextBox)

                テキスト更新(sender)
                ' テキスト更新 has just rewritten the text, so a full selection here means the value was
                ' already confirmed once.
                If txtControl.SelectionLength <> Len(txtControl.Text) Then
                    txtControl.SelectionStart = 0
                    txtControl.SelectionLength = Len(txtControl.Text)
                Else
                    タブ管理(sender)
                End If
            Else
                'コンボボックス
                タブ管理(sender)
            End If
            e.Handled = True
        End If

    End Sub

    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txt記号サイズ.Enter, txt粗さ.Enter, txt文字オフセット.Enter, _
            txt文字サイズ.Enter, txt角度.Enter
        'この処理はテキストがフォーカスを受けた時に入っているデータを全選択する
        Dim txtControl As System.Windows.Forms.TextBox

        txtControl = CType(sender, System.Windows.Forms.TextBox)

        txtControl.SelectAll()

    End Sub

    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
            txt記号サイズ.MouseDown, txt粗さ.MouseDown, txt文字オフセット.MouseDown, _
            txt文字サイズ.MouseDown, txt角度.MouseDown
        'クリックを行った際に、最初の一回目だけデータを全選択する
        Dim txtControl As System.Windows.Forms.TextBox
        Dim strName As String

        txtControl = CType(sender, System.Windows.Forms.TextBox)
        strName = txtControl.Name
        ' Only the first click after entering a box selects everything. Later clicks in the same
        ' box place the caret normally until テキスト_Leave clears the name.
        If mstrTarget <> strName Then
            mstrTarget = strName

            txtControl.SelectAll()
        End If
    End Sub
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            txt記号サイズ.Leave, txt粗さ.Leave, txt文字オフセット.Leave, _
            txt文字サイズ.Leave, txt角度.Leave
        'Enter側でデータを全選択する処理を行ったため、要らない
        '（全選択するのはForm上の最初の一回だけ。２回目以降は通常処理）
        Dim txtControl As System.Windows.Forms.TextBox
        Dim strName As String

        txtControl = CType(sender, System.Windows.Forms.TextBox)
        strName = txtControl.Name
        If strName = mstrTarget Then
            mstrTarget = ""

        End If

    End Sub

    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
   txt記号サイズ.TextChanged, txt粗さ.TextChanged, txt文字オフセット.TextChanged, _
   txt文字サイズ.TextChanged, txt角度.TextChanged
        mbln編集中 = True

    End Sub
    ''' <summary>
    ''' Validating runs when focus leaves the box, so values are clamped even when the user tabs or
    ''' clicks away without pressing Enter. e.Cancel is never set, so focus always moves on.
    ''' </summary>
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
            txt記号サイズ.Validating, txt粗さ.Validating, txt文字オフセット.Validating, _
            txt文字サイズ.Validating, txt角度.Validating

        テキスト更新(sender)

    End Sub

    ''' <summary>
    ''' Parses the sender's text, clamps it into the matching field and writes the formatted value
    ''' back. Ranges are 0 to 99.999 for the text offset, −180 to 180 for the angle, and 0.0001 to
    ''' 99.999 for the other three. Non-numeric text keeps the previous field value, so typing "abc"
    ''' over 2.5 restores "2.5".
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        Dim sng As Single
        Dim txtControl As System.Windows.Forms.TextBox

        txtControl = CType(sender, System.Windows.Forms.TextBox)

        If mbln編集中 Then
            Select Case txtControl.Name
                Case "txt文字オフセット"
                    If IsNumeric(txtControl.Text) Then
                        ' Example: 120 becomes 99.999 and −3 becomes 0; values within range are
                        ' kept as Single.
                        If CDbl(txtControl.Text) > 99.999F Then
                            msng文字オフセット = 99.999
                        ElseIf CDbl(txtControl.Text) < 0 Then
                            msng文字オフセット = 0
                        Else
                            msng文字オフセット = CSng(txtControl.Text)
                        End If
                    End If
                    txtControl.Text = msng文字オフセット.ToString("0.####")
                Case "txt角度"
                    If IsNumeric(txtControl.Text) Then
                        If CDbl(txtControl.Text) > 180 Then
                            msng角度 = 180
                        ElseIf CDbl(txtControl.Text) < -180 Then
                            msng角度 = -180
                        Else
                            msng角度 = CSng(txtControl.Text)
                        End If
                    End If
                    txtControl.Text = msng角度.ToString("0.####")
                ' The remaining three boxes share one clamp. The old value is loaded into sng
                ' first, so invalid text falls back to it, and the result is then stored back into
                ' the same field.
                Case Else
                    Select Case txtControl.Name
                        Case "txt記号サイズ"
                            sng = msng記号サイズ
                        Case "txt文字サイズ"
                            sng = msng文字サイズ
                        Case Else
                            sng = msng粗さ
                    End Select

                    If IsNumeric(txtControl.Text) Then
                        If CDbl(txtControl.Text) > 99.999F Then
                            sng = 99.999
                        ElseIf CDbl(txtControl.Text) < 0.0001F Then
                            ' The lower bound is above zero, so 0 or −1 become 0.0001 and these
                            ' sizes never reach zero.
                            sng = 0.0001
                        Else
                            sng = CSng(txtControl.Text)
                        End If
                    End If
                    txtControl.Text = sng.ToString("0.####")

                    Select Case txtControl.Name
                        Case "txt記号サイズ"
                            msng記号サイズ = sng
                        Case "txt文字サイズ"
                            msng文字サイズ = sng
                        ' Case Else is txt粗さ, the only other name that reaches this branch.
                        Case Else
                            msng粗さ = sng
                    End Select

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Moves focus to the next control in a fixed order, wrapping from 角度 back to 一括寸法 and skipping
    ''' controls that cannot take focus. CanFocus is False for disabled or hidden controls, so the
    ''' order follows what 状態変更 last enabled; in one-point mode, for example, the two-point radios
    ''' are skipped.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)
        If sender Is cbo一括寸法 Then
            cbo使用点数.Focus()
        ElseIf sender Is cbo使用点数 Then
            ' Focus goes to whichever radio is already checked, so moving through with Enter does
            ' not change the method.
            If grp二点指定方法.CanFocus Then
                If rdo二点指定方法_1.Checked Then
                    rdo二点指定方法_1.Focus()
                Else
                    rdo二点指定方法_2.Focus()
                End If
            Else
                cbo基準点1.Focus()
            End If

        ElseIf sender Is rdo二点指定方法_1 Or sender Is rdo二点指定方法_2 Then
            If cbo基準点1.CanFocus Then
                cbo基準点1.Focus()
            Else
                If txt文字サイズ.CanFocus Then
                    txt文字サイズ.Focus()
                Else
                    cbo表記.Focus()
                End If

            End If
        ElseIf sender Is cbo基準点1 Then
            If txt文字サイズ.CanFocus Then
                txt文字サイズ.Focus()
            Else
                cbo表記.Focus()
            End If
        ElseIf sender Is txt文字サイズ Then
            txt文字オフセット.Focus()
        ElseIf sender Is txt文字オフセット Then
            txt記号サイズ.Focus()
        ElseIf sender Is txt記号サイズ Then
            cbo表記.Focus()
        ElseIf sender Is cbo表記 Then
            If cbo記号数.CanFocus Then
                cbo記号数.Focus()
            Else
                If txt角度.CanFocus Then
                    txt角度.Focus()
                Else
                    cbo一括寸法.Focus()
                End If
            End If
        ElseIf sender Is cbo記号数 Then
            If txt粗さ.CanFocus Then
                txt粗さ.Focus()
            Else
                If txt角度.CanFocus Then
                    txt角度.Focus()
                Else
                    cbo一括寸法.Focus()
                End If
            End If
        ElseIf sender Is txt粗さ Then
            If txt角度.CanFocus Then
                txt角度.Focus()
            Else
                cbo一括寸法.Focus()
            End If
        ElseIf sender Is txt角度 Then
            cbo一括寸法.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Every combo or radio change refreshes the enabling and repaints the preview, except while
    ''' データ読込 is filling the controls.
    ''' </summary>
    Private Sub 変更(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo基準点1.SelectedIndexChanged, cbo記号数.SelectedIndexChanged, cbo使用点数.SelectedIndexChanged, cbo表記.SelectedIndexChanged, cbo一括寸法.SelectedIndexChanged, rdo二点指定方法_1.CheckedChanged, rdo二点指定方法_2.CheckedChanged
        If mblnイベント停止 = True Then Exit Sub
        状態変更()
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Saves first, then opens the parent settings form and closes this one. A save error ends the
    ''' program before the switch happens.
    ''' </summary>
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click


        Me.Cursor = Cursors.WaitCursor
        データ書込()

        Dim obj基本設定 As New frm仕上記号
        obj基本設定.Show()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Paints the preview from the current choices directly onto the form. It draws triangles
    ''' ending on the baseline, the notation text above them, the baseline itself, and leader lines
    ''' from controls to the parts they set. Every drawing object created here is disposed at the
    ''' end.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim CGraphics As System.Drawing.Graphics = Me.CreateGraphics
        Dim CPen_Black As New Pen(Color.Black, 1)
        Dim CSolidBrush_Black As New SolidBrush(Color.Black)

        ' Top edge of the triangles, 30 pixels above the baseline at Y 250.
        Dim sng記号位置Y As Single = 220
        Dim sng記号先端X As Single
        Dim sng記号左上X As Single
        Dim sng記号右上X As Single
        Dim int記号数 As Byte
        Dim sng記号座標X As Single
        Dim sng記号座標Y As Single
        Dim sizText As SizeF
        Dim font記号 As New Font("MS P明朝", 20)
        Dim str記号 As String = ""
        Dim sng引出座標X As Single
        Dim sng引出座標Y As Single
        Dim sng引出位置X As Single
        Dim sng引出位置Y As Single

        ' Combo index 0 to 3 gives 1 to 4 triangles.
        int記号数 = cbo記号数.SelectedIndex + 1

        If cbo表記.SelectedIndex <> gcon仕上表記_波線 Then

            ' Apexes start n half-widths left of 250 and step right by a full width. Example with
            ' two triangles: the first apex is at 250 − 34.64 = 215.36 and the second at 250, each
            ' with a top edge ±17.32 around its apex.
            sng記号先端X = mcon基準位置X - int記号数 * msng横半幅

            '三角（記号）を書く
            Dim int As Integer
            For int = 1 To int記号数
                sng記号左上X = sng記号先端X - msng横半幅
                sng記号右上X = sng記号先端X + msng横半幅

                CGraphics.DrawLine(CPen_Black, sng記号先端X, mcon基準位置Y, sng記号左上X, sng記号位置Y)
                CGraphics.DrawLine(CPen_Black, sng記号先端X, mcon基準位置Y, sng記号右上X, sng記号位置Y)
                CGraphics.DrawLine(CPen_Black, sng記号左上X, sng記号位置Y, sng記号右上X, sng記号位置Y)

                sng記号先端X = sng記号先端X + msng横半幅 * 2
            Next

            ' Reused as anchors (n − 1) half-widths either side of 250, for example 232.68 and
            ' 267.32 with two triangles. Only the G-and-S text and its leader read them.
            sng記号左上X = mcon基準位置X - (int記号数 - 1) * msng横半幅
            sng記号右上X = mcon基準位置X + (int記号数 - 1) * msng横半幅
        End If

        If cbo表記.SelectedIndex <> gcon仕上表記_無し Then

            Select Case cbo表記.SelectedIndex
                Case gcon仕上表記_波線
                    str記号 = "～"
                Case gcon仕上表記_G, gcon仕上表記_GとS
                    str記号 = "G"
                Case gcon仕上表記_バフ
                    str記号 = "バフ"
                Case Else
                    ' Case Else is the S notation, since 無し was excluded above. The preview shows
                    ' a fixed sample, not the entered roughness.
                    str記号 = "0.1S"
            End Select

            sizText = CGraphics.MeasureString(str記号, font記号)

            ' The wavy mark has no triangles above it, so it is placed lower, against the
            ' baseline.
            If cbo表記.SelectedIndex = gcon仕上表記_波線 Then
                sng記号座標Y = 243 - sizText.Height
            Else
                sng記号座標Y = sng記号位置Y - 7 - sizText.Height
            End If
            ' The text is centred on X 250, then shifted 16 pixels left and 8 down; a label 30
            ' pixels wide therefore starts at 250 − 15 − 16 = 219.
            sng記号座標X = mcon基準位置X - sizText.Width * 0.5
            sng記号座標Y = sng記号座標Y + 8
            sng記号座標X = sng記号座標X - 16

            CGraphics.DrawString(str記号, font記号, CSolidBrush_Black, sng記号座標X, sng記号座標Y)
        End If

        If cbo表記.SelectedIndex = gcon仕上表記_GとS Then
            sizText = CGraphics.MeasureString("0.1S", font記号)

            ' Vertically centred on the triangle tops at Y 220, and placed 3 pixels right of the
            ' right anchor.
            sng記号座標Y = sng記号位置Y - sizText.Height * 0.5
            sng記号座標X = sng記号右上X + 3

            CGraphics.DrawString("0.1S", font記号, CSolidBrush_Black, sng記号座標X, sng記号座標Y)
        End If

        '基準線
        CGraphics.DrawLine(CPen_Black, mcon下線左X, mcon基準位置Y, mcon下線右X, mcon基準位置Y)

        ' The count leader runs from the bottom-right corner of cbo記号数 to Y 217, ending at X
        ' 212.36 for one or two triangles, 198.04 for three and 180.72 for four.
        If cbo表記.SelectedIndex <> gcon仕上表記_波線 Then

            '記号数の指示線
            sng引出座標X = cbo記号数.Left + cbo記号数.Width
            sng引出座標Y = cbo記号数.Top + cbo記号数.Height

            Select Case int記号数
                Case 1, 2
                    sng引出位置X = mcon基準位置X - msng横半幅 * 2 - 3
                Case 3
                    sng引出位置X = mcon基準位置X - msng横半幅 * 3
                Case Else
                    sng引出位置X = mcon基準位置X - msng横半幅 * 4
            End Select
            sng引出位置Y = sng記号位置Y - 3
            CGraphics.DrawLine(CPen_Black, sng引出座標X, sng引出座標Y, sng引出位置X, sng引出位置Y)

        End If
        ' For S the leader ends 15 pixels right of 250 at Y 190. For G-and-S its start moves right
        ' as the triangle count grows, and it ends 25 pixels right of the right anchor at Y 205.
        If cbo表記.SelectedIndex = gcon仕上表記_S Or cbo表記.SelectedIndex = gcon仕上表記_GとS Then
            If cbo表記.SelectedIndex = gcon仕上表記_S Then
                sng引出座標X = lbl粗さ.Left
                sng引出座標Y = lbl粗さ.Top + lbl粗さ.Height

                sng引出位置X = mcon基準位置X + 15
                sng引出位置Y = sng記号位置Y - mcon三角高さ
            Else

                Select Case int記号数
                    Case 1
                        sng引出座標X = lbl粗さ.Left + 4
                    Case 2
                        sng引出座標X = lbl粗さ.Left + 8
                    Case 3
                        sng引出座標X = lbl粗さ.Left + 10
                    Case Else
                        sng引出座標X = lbl粗さ.Left + 12
                End Select
                sng引出座標Y = lbl粗さ.Top + lbl粗さ.Height + 2

                sng引出位置X = sng記号右上X + 25
                sng引出位置Y = sng記号位置Y - 15
            End If

            CGraphics.DrawLine(CPen_Black, sng引出座標X, sng引出座標Y, sng引出位置X, sng引出位置Y)

        End If


        '基準点１
        sng引出座標X = btn基準点1.Left + btn基準点1.Width
        sng引出座標Y = btn基準点1.Top

        ' Ends 17 pixels right of the button's right edge and 5 pixels below the baseline, so its
        ' X follows the position 状態変更 gave the button.
        sng引出位置X = sng引出座標X + 17
        sng引出位置Y = mcon基準位置Y + 5

        CGraphics.DrawLine(CPen_Black, sng引出座標X, sng引出座標Y, sng引出位置X, sng引出位置Y)

        '基準点２
        If cbo使用点数.SelectedIndex = 0 Then
            ' In one-point mode the angle label stands in for the second point, with a horizontal
            ' line from it to 8 pixels past the baseline's right end (X 383).
            sng引出座標X = lbl角度.Left - 3
            sng引出座標Y = mcon基準位置Y
            sng引出位置X = mcon下線右X + 8
            sng引出位置Y = mcon基準位置Y
            CGraphics.DrawLine(CPen_Black, sng引出座標X, sng引出座標Y, sng引出位置X, sng引出位置Y)
        Else
            ' Otherwise the leader runs from the second button's top-left corner to 5 pixels past,
            ' and 5 pixels below, the right end of the baseline.
            sng引出座標X = btn基準点2.Left
            sng引出座標Y = btn基準点2.Top

            sng引出位置X = mcon下線右X + 5
            sng引出位置Y = mcon基準位置Y + 5

            CGraphics.DrawLine(CPen_Black, sng引出座標X, sng引出座標Y, sng引出位置X, sng引出位置Y)
        End If

        CPen_Black.Dispose()
        CSolidBrush_Black.Dispose()
        font記号.Dispose()
        CGraphics.Dispose()
    End Sub

    ''' <summary>
    ''' After confirmation, loads the default row (作図番号 0) into the controls and fields without
    ''' saving. The working row is overwritten only when 戻る or 作図 saves later.
    ''' </summary>
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "初期化") Then
            Exit Sub
        End If
        データ読込(True)
        状態変更()
        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' Saves the settings and picked points, derives the drawing angle and anchor, builds the
    ''' symbol parameters and hands them to the output routine. It returns early if the two points
    ''' coincide, if command preparation returns 0, or if the text style cannot be set.
    ''' </summary>
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click
        Dim pt2ポイント情報 As 仕上渡し
        Dim sng角度 As Single
        Dim int命令構築 As Long
        Dim bln As Boolean

        'データ書込
        データ書込()
        基準点書込()

        Dim sng基準点X As Single = gsng基準点1X
        Dim sng基準点Y As Single = gsng基準点1Y
        Dim int基準位置 As Byte = cbo基準点1.SelectedIndex

        ' With one point, the typed angle, already clamped to ±180, is used as it is.
        If cbo使用点数.SelectedIndex = 0 Then
            '角度指定
            sng角度 = msng角度
        Else
            '基準点2
            If gsng基準点1X = gsng基準点2X Then
                ' Vertical and horizontal pairs are resolved without calling 度数算出. Equal X gives
                ' 90 or −90 depending on which Y is larger; equal Y gives 0 or 180 depending on
                ' which X is larger.
                If gsng基準点1Y = gsng基準点2Y Then
                    Result = MsgBox("基準点が同座標になっています", MsgBoxStyle.Information, "仕上記号JIS70")
                    Exit Sub
                ElseIf gsng基準点1Y < gsng基準点2Y Then
                    sng角度 = 90
                Else
                    sng角度 = -90
                End If
            ElseIf gsng基準点1Y = gsng基準点2Y Then
                If gsng基準点1X < gsng基準点2X Then
                    sng角度 = 0
                Else
                    sng角度 = 180
                End If
            Else
                sng角度 = 度数算出(gsng基準点2Y, gsng基準点2X, gsng基準点1Y, gsng基準点1X)
                ' Folds results above 180 into the negative half, so 270 becomes −180 + 90 = −90,
                ' the same range as the one-point case.
                If sng角度 > 180 Then
                    sng角度 = -180 + (sng角度 - 180)
                End If
            End If

            ' Example: points (0, 0) and (10, 4) give an anchor at (5, 2).
            If rdo二点指定方法_1.Checked = False Then
                '二点間が記号中心の場合は中心にする
                sng基準点X = (gsng基準点2X - gsng基準点1X) * 0.5 + gsng基準点1X
                sng基準点Y = (gsng基準点2Y - gsng基準点1Y) * 0.5 + gsng基準点1Y
                int基準位置 = gcon仕上基準位置_中央
            End If
        End If

        int命令構築 = 命令準備()
        If int命令構築 = 0 Then
            Exit Sub
        End If

        '仕上ポイント情報をセット
        pt2ポイント情報.byt記号数 = cbo記号数.SelectedIndex
        pt2ポイント情報.byt表記 = cbo表記.SelectedIndex
        pt2ポイント情報.sng粗さ = msng粗さ
        pt2ポイント情報.str上記述 = ""
        pt2ポイント情報.str下記述 = ""

        ' Same bundle offset as in frmLoad: combo index k reads gstu一括寸法(k − 1).
        If cbo一括寸法.SelectedIndex = 0 Then
            pt2ポイント情報.sng文字サイズ = msng文字サイズ
            pt2ポイント情報.sng文字オフセット = msng文字オフセット
            pt2ポイント情報.sng記号サイズ = msng記号サイズ
        Else
            pt2ポイント情報.sng文字サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng仕上_文字サイズ
            pt2ポイント情報.sng文字オフセット = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng仕上_文字オフセット
            pt2ポイント情報.sng記号サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng仕上_記号サイズ
        End If
        pt2ポイント情報.bln記号で出力 = True

        gstu現在スタイルデータ.bln出力済み = False
        bln = 文字スタイル設定(int命令構築, gconスタイル_仕上記号)
        If bln = False Then
            Exit Sub
        End If

        仕上記号JIS70出力(int命令構築, sng基準点X, sng基準点Y, int基準位置, pt2ポイント情報, sng角度)

    End Sub

    ''' <summary>
    ''' The form is disabled while 基準点指定 runs, so no other control can be used until it returns. The
    ''' clicked button decides whether point 1 or point 2 is being set.
    ''' </summary>
    Private Sub btn基準点_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn基準点2.Click, btn基準点1.Click
        Dim byt基準位置 As Byte

        Me.Enabled = False
        If sender Is btn基準点1 Then
            byt基準位置 = 1
        Else
            byt基準位置 = 2
        End If
        基準点指定(Me, byt基準位置)
        Me.Enabled = True

    End Sub
End Class

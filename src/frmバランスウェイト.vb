' Edits the settings for one drawing kept in row 作図番号 1 of table TM_バランスウェイト, shows a preview of
' the chosen shape at fixed pixel positions, and sends drawing command strings for it. データ読込
' copies a row (row 1 normally, row 0 when 初期化 is confirmed) into the msng fields and the controls
' while mblnイベント停止 keeps the change handler quiet, and 状態変更 then shows only the controls and
' reference-point button of the mode chosen by rdo形状_1 or rdo形状_2. Typed values reach the fields
' only through テキスト更新, which runs on Enter and on Validating, clamps each value and rewrites the
' text. 戻る and 作図 both first save the fields back to row 1 with データ書込 and call 基準点書込; 作図 then
' builds lines, solids and text around gsng基準点1X and gsng基準点1Y from the saved values.
Imports System.Data.OleDb

Public Class frmバランスウェイト
    ''' <summary>
    ''' Gets its connection string in frmLoad; the data adapters below open and close it themselves
    ''' inside Fill and Update.
    ''' </summary>
    Private Connection As New OleDbConnection

    ''' <summary>
    ''' Starts True so that setting SelectedIndex and Checked during load does not run
    ''' 変更_SelectedIndexChanged; データ読込 sets it True again and clears it only after every control has
    ''' been filled.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Set True by any TextChanged of the numeric boxes or cbo皿ビス長さ and reset to False at the end
    ''' of frmLoad; while it is False, テキスト更新 leaves both the fields and the text untouched.
    ''' </summary>
    Private mbln編集中 As Boolean = False
    ''' <summary>
    ''' Name of the text box that the last mouse click selected all in; cleared when that box loses
    ''' focus, so only the first click into a box selects its whole text.
    ''' </summary>
    Private mstrTarget As String

    '編集中量
    Private msng余分長さ As Single
    ''' <summary>
    ''' Current numeric values for the inputs. テキスト更新 is their only writer after loading and keeps
    ''' them inside their clamp ranges; データ書込 saves them and btn作図_Click computes every coordinate
    ''' from them rather than from the text.
    ''' </summary>
    Private msng横幅 As Single
    Private msng縦幅 As Single
    Private msngパイプ厚さ As Single
    Private msng文字サイズ As Single
    Private msng溶接サイズ As Single
    Private msng皿ビス長さ As Single

    '状態変更
    Private Sub 状態変更()

        ' True means the rdo形状_1 layout; the flag shows that layout's controls, is then inverted
        ' to show the rdo形状_2 controls, and is finally reused for the chk基準線使用 state.
        Dim ソリッド選択 As Boolean

        ' btn基準点1 is moved here because frmPaint draws its leader line from the button's position
        ' to the preview.
        If rdo形状_1.Checked Then

            btn基準点1.Left = txt縦幅.Left + 8
            btn基準点1.Top = txt溶接サイズ.Top + 40
            ソリッド選択 = True

        Else

            ' For the other layout the button follows cbo左右基準位置: index 0 puts it 20 pixels right
            ' of txt横幅.Left, 1 puts it 40 pixels left, 2 puts it 80 pixels right; an index of -1
            ' leaves Left where it was.
            Select Case cbo左右基準位置.SelectedIndex
                Case 0 '中心
                    btn基準点1.Left = txt横幅.Left + 20
                Case 1 '左
                    btn基準点1.Left = txt横幅.Left - 40
                Case 2 '右
                    btn基準点1.Left = txt横幅.Left + 80
            End Select
            btn基準点1.Top = txt溶接サイズ.Top + 48
            ソリッド選択 = False

        End If

        ' These controls belong only to the rdo形状_1 layout; frmLoad placed the second group at the
        ' same spots, so only one group may be visible at a time.
        grp溶接方向.Visible = ソリッド選択
        lbl文字サイズ.Visible = ソリッド選択
        txt文字サイズ.Visible = ソリッド選択
        lbl溶接サイズ.Visible = ソリッド選択
        txt溶接サイズ.Visible = ソリッド選択
        cbo上下基準位置.Visible = ソリッド選択

        ソリッド選択 = CType(IIf(ソリッド選択, False, True), Boolean)

        ' The flag now holds the opposite value, so these controls are visible only in the rdo形状_2
        ' layout.
        chk基準線使用.Visible = ソリッド選択
        lbl余分長さ.Visible = ソリッド選択
        txt余分長さ.Visible = ソリッド選択
        grpビス止め方向.Visible = ソリッド選択
        lbl横幅.Visible = ソリッド選択
        txt横幅.Visible = ソリッド選択
        lblパイプ厚さ.Visible = ソリッド選択
        txtパイプ厚さ.Visible = ソリッド選択
        lblビス止め数.Visible = ソリッド選択
        cboビス止め数.Visible = ソリッド選択
        lbl皿ビス呼び.Visible = ソリッド選択
        cbo皿ビス呼び.Visible = ソリッド選択
        lbl皿ビス長さ.Visible = ソリッド選択
        cbo皿ビス長さ.Visible = ソリッド選択
        cbo左右基準位置.Visible = ソリッド選択

        ' 余分長さ is used by btn作図_Click only when the reference line is added, so its box is enabled
        ' only while chk基準線使用 is checked.
        If chk基準線使用.Checked Then
            ソリッド選択 = True
        Else
            ソリッド選択 = False
        End If

        ' Disabled controls report CanFocus False, which タブ管理 uses to skip txt余分長さ.
        lbl余分長さ.Enabled = ソリッド選択
        txt余分長さ.Enabled = ソリッド選択

    End Sub

    '長さ候補
    Private Sub 長さ候補()

        ' Rebuilds the length list for the current screw size; called on load, after 初期化, and when
        ' cbo皿ビス呼び changes.
        cbo皿ビス長さ.Items.Clear()

        With cbo皿ビス長さ.Items
            ' Indexes match the order of items added to cbo皿ビス呼び in frmLoad; Case Else covers
            ' index 8 and also -1 when nothing is selected.
            Select Case cbo皿ビス呼び.SelectedIndex
                Case 0 'M3
                    .Add("8")
                    .Add("10")
                    .Add("12")
                    .Add("16")
                    .Add("20")
                    .Add("25")
                    .Add("30")
                Case 1 'M4
                    .Add("8")
                    .Add("10")
                    .Add("12")
                    .Add("16")
                    .Add("20")
                    .Add("25")
                    .Add("30")
                    .Add("35")
                    .Add("40")
                Case 2 'M5
                    .Add("8")
                    .Add("10")
                    .Add("12")
                    .Add("16")
                    .Add("20")
                    .Add("25")
                    .Add("30")
                    .Add("35")
                    .Add("40")
                    .Add("45")
                    .Add("50")
                Case 3 'M6
                    .Add("8")
                    .Add("10")
                    .Add("12")
                    .Add("16")
                    .Add("20")
                    .Add("25")
                    .Add("30")
                    .Add("35")
                    .Add("40")
                    .Add("45")
                    .Add("50")
                    .Add("55")
                    .Add("60")
                Case 4 'M8
                    .Add("10")
                    .Add("12")
                    .Add("16")
                    .Add("20")
                    .Add("25")
                    .Add("30")
                    .Add("35")
                    .Add("40")
                    .Add("45")
                    .Add("50")
                    .Add("55")
                    .Add("60")
                    .Add("65")
                    .Add("70")
                    .Add("80")
                Case 5 'M10
                    .Add("12")
                    .Add("16")
                    .Add("20")
                    .Add("25")
                    .Add("30")
                    .Add("35")
                    .Add("40")
                    .Add("45")
                    .Add("50")
                    .Add("55")
                    .Add("60")
                    .Add("65")
                    .Add("70")
                    .Add("80")
                    .Add("90")
                    .Add("100")
                Case 6 'M12
                    .Add("20")
                    .Add("25")
                    .Add("30")
                    .Add("35")
                    .Add("40")
                    .Add("45")
                    .Add("50")
                    .Add("55")
                    .Add("60")
                    .Add("65")
                    .Add("70")
                    .Add("80")
                    .Add("90")
                    .Add("100")
                Case 7 'M16
                    .Add("30")
                    .Add("35")
                    .Add("40")
                    .Add("45")
                    .Add("50")
                    .Add("55")
                    .Add("60")
                    .Add("65")
                    .Add("70")
                    .Add("80")
                    .Add("90")
                    .Add("100")
                Case Else 'M20
                    .Add("35")
                    .Add("40")
                    .Add("45")
                    .Add("50")
                    .Add("55")
                    .Add("60")
                    .Add("65")
                    .Add("70")
                    .Add("80")
                    .Add("90")
                    .Add("100")
            End Select
        End With

        ' Puts the stored length back as text even when it is not among the new candidates, so
        ' changing the size alone does not change msng皿ビス長さ.
        cbo皿ビス長さ.Text = CStr(msng皿ビス長さ)

    End Sub

    '戻る
    Private Sub btn戻る_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn戻る.Click

        '処理中カーソル
        Me.Cursor = Cursors.WaitCursor

        '変更データ書込
        データ書込()

        '基準点書込
        基準点書込()

        'メニュー
        Dim フォーム As New frmメインメニュー
        フォーム.Show()

        '自フォームクローズ
        Me.Close()

    End Sub

    'フォームロード時
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'ヘルプ処理
        Dim パートヘルプ As New System.Windows.Forms.HelpProvider
        パートヘルプ.HelpNamespace = Application.StartupPath & "\kurara.chm"
        パートヘルプ.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        パートヘルプ.SetHelpKeyword(Me, "114000")

        '上下基準位置コンボボックスの初期化
        With cbo上下基準位置.Items
            ' Item order matters: the SelectedIndex (0, 1, 2) is what gets stored in the table and
            ' tested by 状態変更, frmPaint and btn作図_Click.
            .Add("中心")
            .Add("上")
            .Add("下")
        End With

        '左右基準位置コンボボックスの初期化
        With cbo左右基準位置.Items
            ' Same rule: index 0, 1, 2 is saved and is what frmPaint and btn作図_Click branch on.
            .Add("中心")
            .Add("左")
            .Add("右")
        End With

        'ビス止め数コンボボックスの初期化
        With cboビス止め数.Items
            ' btn作図_Click takes SelectedIndex + 2 as the number of screws, so these three items
            ' must stay in this order.
            .Add("2")
            .Add("3")
            .Add("4")
        End With

        '皿ビス呼びコンボボックスの初期化
        With cbo皿ビス呼び.Items
            ' The index of this list selects both the length candidates in 長さ候補 and the per-size
            ' dimension table in btn作図_Click; all three must keep the same order.
            .Add("M3")
            .Add("M4")
            .Add("M5")
            .Add("M6")
            .Add("M8")
            .Add("M10")
            .Add("M12")
            .Add("M16")
            .Add("M20")
        End With

        '場所修正
        grpビス止め方向.Top = grp溶接方向.Top
        ' The screw-mode controls are moved onto the weld-mode positions; this only works because
        ' 状態変更 never shows both groups together.
        grpビス止め方向.Left = grp溶接方向.Left
        cbo左右基準位置.Left = cbo上下基準位置.Left
        ' Stacks the three screw combo boxes 24 pixels apart, each label 3 pixels below its box
        ' top.
        cboビス止め数.Top = txt文字サイズ.Top - 8
        lblビス止め数.Top = cboビス止め数.Top + 3
        cbo皿ビス呼び.Top = cboビス止め数.Top + 24
        lbl皿ビス呼び.Top = cbo皿ビス呼び.Top + 3
        cbo皿ビス長さ.Top = cbo皿ビス呼び.Top + 24
        lbl皿ビス長さ.Top = cbo皿ビス長さ.Top + 3

        ' Must be set before データ読込, which is the first user of the connection.
        Connection.ConnectionString = gstr接続文字列

        ' Empty target means the next mouse click into any text box selects all of it.
        mstrTarget = ""

        'データ読込
        データ読込(False)

        '状態変更
        状態変更()

        '長さ候補
        長さ候補()

        '処理終了
        mbln編集中 = False

        ' mbln編集中 was set False just above because loading the text boxes raised TextChanged.
        Me.Cursor = Cursors.Default

    End Sub

    'データ読込み
    Private Sub データ読込(ByVal bln初期化 As Boolean)

        ' Reads one row into the fields and controls; bln初期化 chooses the row of defaults (作図番号 0)
        ' over the saved row (作図番号 1).
        Dim DS As New DataSet
        Dim DA As New OleDbDataAdapter
        Dim DV As New DataView
        Dim DRV As DataRowView
        Dim lng番号 As Long

        ' Suppresses 変更_SelectedIndexChanged while radios, combo boxes and the check box are set
        ' below.
        mblnイベント停止 = True

        Try

            '初期化の場合
            If bln初期化 Then
                ' データ書込 only ever updates row 1, so row 0 stays as the fixed defaults that 初期化
                ' reloads.
                lng番号 = 0
            Else
                lng番号 = 1
            End If

            'データセット
            DA = New OleDbDataAdapter("SELECT * FROM TM_バランスウェイト WHERE 作図番号 = " & lng番号, Connection)
            ' Fill opens and closes the connection itself when it is closed.
            DA.Fill(DS, "TM_バランスウェイト")
            DV.Table = DS.Tables("TM_バランスウェイト")

            ' Only the first returned row is used; an empty result throws here and ends up in the
            ' Catch below.
            DRV = DV.Item(0)

            ' The column values are assigned with implicit conversion, so a Null column throws and
            ' is handled by the Catch.
            msng余分長さ = DRV("余分長さ")
            msng横幅 = DRV("横幅")
            msng縦幅 = DRV("縦幅")
            msngパイプ厚さ = DRV("パイプ厚さ")
            msng文字サイズ = DRV("文字サイズ")
            msng溶接サイズ = DRV("溶接サイズ")
            msng皿ビス長さ = DRV("皿ビス長さ")

            ' Each Boolean column picks one radio button of its pair, so exactly one of each pair
            ' is checked after loading.
            If DRV("形状") = True Then
                rdo形状_1.Checked = True
            Else
                rdo形状_2.Checked = True
            End If
            If DRV("溶接方向") = True Then
                rdo溶接方向_1.Checked = True
            Else
                rdo溶接方向_2.Checked = True
            End If
            If DRV("ビス止め方向") = True Then
                rdoビス止め方向_1.Checked = True
            Else
                rdoビス止め方向_2.Checked = True
            End If

            ' The stored integers are used directly as SelectedIndex, so they must lie within the
            ' items added in frmLoad or an exception is thrown.
            cbo上下基準位置.SelectedIndex = DRV("上下基準位置")
            cbo左右基準位置.SelectedIndex = DRV("左右基準位置")
            chk基準線使用.Checked = DRV("基準線使用")

            ' "0.####" shows at most four decimals with no trailing zeros, for example 12.5 as
            ' "12.5" and 20 as "20".
            txt余分長さ.Text = msng余分長さ.ToString("0.####")
            txt横幅.Text = msng横幅.ToString("0.####")
            txt縦幅.Text = msng縦幅.ToString("0.####")
            txtパイプ厚さ.Text = msngパイプ厚さ.ToString("0.####")
            txt文字サイズ.Text = msng文字サイズ.ToString("0.####")
            txt溶接サイズ.Text = msng溶接サイズ.ToString("0.####")

            cboビス止め数.SelectedIndex = DRV("ビス止め数")
            cbo皿ビス呼び.SelectedIndex = DRV("皿ビス呼び")
            ' 長さ候補 later refills this combo box and sets its text again from msng皿ビス長さ.
            cbo皿ビス長さ.Text = msng皿ビス長さ.ToString("0.####")

            ' Reached only when every value above loaded without an exception.
            mblnイベント停止 = False

        Catch ex As Exception
            ' Any failure shows the message and End then stops the whole application.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    'データ書込
    Private Sub データ書込()

        ' Saves the fields and the control states into row 作図番号 1; called by 戻る and 作図 before
        ' anything else.
        Dim DS As New DataSet
        Dim DA As New OleDbDataAdapter
        Dim DV As New DataView
        Dim DRV As DataRowView
        Dim OCB As New OleDbCommandBuilder

        Try

            '初期化番号の存在チェック
            DA = New OleDbDataAdapter("SELECT * FROM TM_バランスウェイト WHERE 作図番号 = 1;", Connection)
            ' The SELECT must return the table's primary key so that OleDbCommandBuilder can build
            ' the UPDATE command.
            DA.Fill(DS, "TM_バランスウェイト")

            DV.Table = DS.Tables("TM_バランスウェイト")

            ' An empty result throws here and ends the program through the Catch, the same as in
            ' データ読込.
            DRV = DV.Item(0)

            ' Radio pairs are saved as whether the first button is checked, matching how データ読込
            ' reads them back.
            DRV("形状") = rdo形状_1.Checked
            DRV("溶接方向") = rdo溶接方向_1.Checked
            DRV("ビス止め方向") = rdoビス止め方向_1.Checked
            DRV("上下基準位置") = cbo上下基準位置.SelectedIndex
            DRV("左右基準位置") = cbo左右基準位置.SelectedIndex
            DRV("基準線使用") = chk基準線使用.Checked
            DRV("余分長さ") = msng余分長さ
            DRV("横幅") = msng横幅
            DRV("縦幅") = msng縦幅
            DRV("パイプ厚さ") = msngパイプ厚さ
            DRV("文字サイズ") = msng文字サイズ
            DRV("溶接サイズ") = msng溶接サイズ
            DRV("ビス止め数") = cboビス止め数.SelectedIndex
            DRV("皿ビス呼び") = cbo皿ビス呼び.SelectedIndex
            DRV("皿ビス長さ") = msng皿ビス長さ

            ' Attaching the builder lets Update generate the UPDATE statement from the SELECT
            ' above.
            OCB.DataAdapter = DA

            ' Writes the single changed row back to the table.
            DA.Update(DS, "TM_バランスウェイト")

        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    'キーイベント
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbo上下基準位置.KeyPress, cbo皿ビス呼び.KeyPress, cbo左右基準位置.KeyPress, cboビス止め数.KeyPress, txt横幅.KeyPress, txt縦幅.KeyPress, txtパイプ厚さ.KeyPress, rdoビス止め方向_1.KeyPress, txt余分長さ.KeyPress, txt文字サイズ.KeyPress, txt溶接サイズ.KeyPress, cbo皿ビス長さ.KeyPress, chk基準線使用.KeyPress, rdoビス止め方向_2.KeyPress, rdo溶接方向_2.KeyPress, rdo形状_2.KeyPress, rdo形状_1.KeyPress, rdo溶接方向_1.KeyPress

        ' 13 is the carriage return that the Enter key produces; every other key passes through
        ' unchanged.
        Dim intKeyAsc As Short = CType(Asc(e.KeyChar), Short)

        'エンターキーのみ処理
        If intKeyAsc = 13 Then

            ' In a text box the first Enter commits the value and selects the whole text; a second
            ' Enter, with everything already selected, moves focus on through タブ管理.
            If TypeOf sender Is TextBox Then

                With CType(sender, TextBox)

                    'テキストボックスの値を更新
                    テキスト更新(sender)

                    '選択文字全てでない場合
                    If .SelectionLength <> Len(.Text) Then

                        ' The value was just rewritten by テキスト更新, so selecting it all lets the
                        ' user overtype it at once.
                        .SelectionStart = 0
                        .SelectionLength = Len(.Text)

                    Else

                        'タブ管理
                        タブ管理(sender)

                    End If

                End With

            Else

                'タブ管理
                タブ管理(sender)

            End If

            ' Marks the Enter key as handled so the control does not process it further.
            e.Handled = True

        End If

    End Sub

    'テキストにフォーカスが来たとき
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt縦幅.Enter, txt文字サイズ.Enter, txtパイプ厚さ.Enter, txt溶接サイズ.Enter, txt横幅.Enter, txt余分長さ.Enter

        ' Selects the whole text whenever a numeric box receives focus, by keyboard or by mouse.
        CType(sender, TextBox).SelectAll()

    End Sub

    '選択文字列変更
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt縦幅.MouseDown, txt文字サイズ.MouseDown, txtパイプ厚さ.MouseDown, txt溶接サイズ.MouseDown, txt横幅.MouseDown, txt余分長さ.MouseDown

        ' A mouse click would otherwise drop the selection made in テキスト_Enter; the first click
        ' into a box selects everything again, and later clicks in the same box only place the
        ' caret.
        Dim テキスト As TextBox = CType(sender, TextBox)

        ' mstrTarget is cleared in テキスト_Leave, so coming back to a box counts as a first click
        ' again.
        If mstrTarget <> テキスト.Name Then

            mstrTarget = テキスト.Name
            テキスト.SelectAll()

        End If

    End Sub

    '対象でなくなった時
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt縦幅.Leave, txt文字サイズ.Leave, txtパイプ厚さ.Leave, txt溶接サイズ.Leave, txt横幅.Leave, txt余分長さ.Leave

        Dim テキスト As TextBox = CType(sender, TextBox)

        ' Clears the target only if it is this box, so a stale name left by another box stays as
        ' it is.
        If mstrTarget = テキスト.Name Then
            mstrTarget = ""
        End If

    End Sub

    'テキスト内容変更時
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt縦幅.TextChanged, txt文字サイズ.TextChanged, txtパイプ厚さ.TextChanged, txt溶接サイズ.TextChanged, txt横幅.TextChanged, txt余分長さ.TextChanged, cbo皿ビス長さ.TextChanged
        ' Any change to the text, typed or set in code, marks the values as edited so that テキスト更新
        ' will parse them.
        mbln編集中 = True
    End Sub

    'テキスト範囲外
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt縦幅.Validating, txt文字サイズ.Validating, txtパイプ厚さ.Validating, txt溶接サイズ.Validating, txt横幅.Validating, txt余分長さ.Validating, cbo皿ビス長さ.Validating
        テキスト更新(sender)
    End Sub

    '値更新
    Private Sub テキスト更新(ByVal sender As Object)

        ' Copies the text of sender into its field after clamping and writes the formatted value
        ' back; non-numeric text leaves the field unchanged and restores its previous value as
        ' text.
        If mbln編集中 Then

            Dim sng As Single
            Dim txt As TextBox
            Dim cbo As ComboBox

            ' Only TextBox senders and cbo皿ビス長さ reach here, so the Else branch treats any other
            ' sender as that combo box.
            If TypeOf sender Is TextBox Then

                txt = CType(sender, TextBox)

                Select Case txt.Name

                    ' 余分長さ may be zero: values are clamped to 0..9999.999, so "-5" becomes 0 and
                    ' "12000" becomes 9999.999.
                    Case "txt余分長さ"
                        If IsNumeric(txt.Text) Then
                            If CType(txt.Text, Double) > CSng(9999.999) Then
                                msng余分長さ = CType(9999.999, Single)
                            Else
                                If CType(txt.Text, Double) < 0 Then
                                    msng余分長さ = CType(0, Single)
                                Else
                                    msng余分長さ = CType(txt.Text, Single)
                                End If
                            End If
                        End If
                        txt.Text = msng余分長さ.ToString("0.####")
                    Case Else
                        ' The other boxes have a lower limit of 0.001 instead of 0; the current
                        ' field value is loaded first so that non-numeric text leaves it as it
                        ' was.
                        Select Case txt.Name
                            Case "txt横幅"
                                sng = msng横幅
                            Case "txt縦幅"
                                sng = msng縦幅
                            Case "txtパイプ厚さ"
                                sng = msngパイプ厚さ
                            Case "txt文字サイズ"
                                sng = msng文字サイズ
                            Case Else
                                sng = msng溶接サイズ
                        End Select
                        ' For example "0" in txt縦幅 becomes 0.001, "abc" keeps the old value, and
                        ' "25.5" is stored as typed.
                        If IsNumeric(txt.Text) Then
                            If CType(txt.Text, Double) > CSng(9999.999) Then
                                sng = CType(9999.999, Single)
                            Else
                                If CType(txt.Text, Double) < CSng(0.001) Then
                                    sng = CType(0.001, Single)
                                Else
                                    sng = CType(txt.Text, Single)
                                End If
                            End If
                        End If
                        ' Rewriting the text raises TextChanged again, so mbln編集中 stays True.
                        txt.Text = sng.ToString("0.####")
                        ' The name test here must match the one above so that each value goes back
                        ' into the field it was read from.
                        Select Case txt.Name
                            Case "txt横幅"
                                msng横幅 = sng
                            Case "txt縦幅"
                                msng縦幅 = sng
                            Case "txtパイプ厚さ"
                                msngパイプ厚さ = sng
                            Case "txt文字サイズ"
                                msng文字サイズ = sng
                            Case Else
                                msng溶接サイズ = sng
                        End Select
                End Select


            Else

                ' cbo皿ビス長さ uses the same 0.001..9999.999 clamp; a length typed outside the
                ' candidate list is kept as long as it is numeric.
                cbo = CType(sender, ComboBox)

                If IsNumeric(cbo.Text) Then
                    If CType(cbo.Text, Double) > CSng(9999.999) Then
                        msng皿ビス長さ = CType(9999.999, Single)
                    Else
                        If CType(cbo.Text, Double) < CSng(0.001) Then
                            msng皿ビス長さ = CType(0.001, Single)
                        Else
                            msng皿ビス長さ = CType(cbo.Text, Single)
                        End If
                    End If
                End If
                cbo.Text = msng皿ビス長さ.ToString("0.####")

            End If

        End If

    End Sub

    '次のテキストボックスにタブを移動
    Private Sub タブ管理(ByVal sender As Object)

        ' Fixed focus order for the Enter key, using CanFocus to skip controls hidden in the
        ' current mode: for rdo形状_1 it runs 形状, 溶接方向, 上下基準位置, 縦幅, 文字サイズ, 溶接サイズ; for rdo形状_2 it
        ' runs 形状, ビス止め方向, 左右基準位置, 基準線使用, 余分長さ when enabled, 横幅, 縦幅, パイプ厚さ, ビス止め数, 皿ビス呼び, 皿ビス長さ,
        ' and both orders then return to 形状.
        If sender Is rdo形状_1 Or sender Is rdo形状_2 Then

            ' A hidden group makes its radio buttons unable to take focus, so this test shows
            ' which mode is active; focus goes to whichever radio of the pair is checked.
            If rdo溶接方向_1.CanFocus Then

                If rdo溶接方向_1.Checked Then
                    rdo溶接方向_1.Focus()
                Else
                    rdo溶接方向_2.Focus()
                End If

            Else

                If rdoビス止め方向_1.Checked Then
                    rdoビス止め方向_1.Focus()
                Else
                    rdoビス止め方向_2.Focus()
                End If

            End If

        ElseIf sender Is rdo溶接方向_1 Or sender Is rdo溶接方向_2 Then

            cbo上下基準位置.Focus()

        ElseIf sender Is rdoビス止め方向_1 Or sender Is rdoビス止め方向_2 Then

            cbo左右基準位置.Focus()

        ElseIf sender Is cbo左右基準位置 Then

            chk基準線使用.Focus()

        ElseIf sender Is chk基準線使用 Then

            ' txt余分長さ is disabled while chk基準線使用 is unchecked, which makes CanFocus False.
            If txt余分長さ.CanFocus Then
                txt余分長さ.Focus()
            Else
                txt横幅.Focus()
            End If

        ElseIf sender Is txt余分長さ Then

            txt横幅.Focus()

        ElseIf sender Is cbo上下基準位置 Or sender Is txt横幅 Then

            txt縦幅.Focus()

        ElseIf sender Is txt縦幅 Then

            ' txtパイプ厚さ is visible only in the rdo形状_2 layout, so its CanFocus separates the two
            ' orders after 縦幅.
            If txtパイプ厚さ.CanFocus Then
                txtパイプ厚さ.Focus()
            Else
                txt文字サイズ.Focus()
            End If

        ElseIf sender Is txtパイプ厚さ Then

            cboビス止め数.Focus()

        ElseIf sender Is cboビス止め数 Then

            cbo皿ビス呼び.Focus()

        ElseIf sender Is cbo皿ビス呼び Then

            cbo皿ビス長さ.Focus()

        ElseIf sender Is txt文字サイズ Then

            txt溶接サイズ.Focus()

        ElseIf sender Is cbo皿ビス長さ Or sender Is txt溶接サイズ Then

            ' The end of either order loops back to the checked shape radio.
            If rdo形状_1.Checked Then
                rdo形状_1.Focus()
            Else
                rdo形状_2.Focus()
            End If

        End If

    End Sub

    '選択変更
    Private Sub 変更_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo上下基準位置.SelectedIndexChanged, cbo左右基準位置.SelectedIndexChanged, rdo形状_1.CheckedChanged, rdo形状_2.CheckedChanged, cbo皿ビス呼び.SelectedIndexChanged, chk基準線使用.CheckedChanged

        ' Skipped while データ読込 is filling the controls; afterwards any change redraws the preview,
        ' re-lays out the controls, and refills the length list only when the screw size changed.
        If Not mblnイベント停止 Then

            '更新
            Me.Invalidate()

            '状態変更
            状態変更()

            '皿ビス呼び変更時
            If sender Is cbo皿ビス呼び Then
                長さ候補()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Draws a schematic of the current shape at fixed pixel coordinates, plus a leader line from
    ''' btn基準点1 to the point on the schematic that matches the chosen reference position.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        ' Most lines are drawn through a Graphics created from the form, while the filled
        ' triangles go through e.Graphics.
        Dim g As Graphics = Me.CreateGraphics()
        Dim gpa As New System.Drawing.Drawing2D.GraphicsPath
        Dim pen黒 As New Pen(Color.Black, 1)
        Dim pen赤 As New Pen(Color.Red, 1)
        Dim sb As New SolidBrush(Color.Black)

        ' The schematic body lies between y = 184 and y = 220; every other point derives from
        ' these, for example yA1 = 164, yA2 = 240, yB1 = 149, yB2 = 255 and yO = 250.
        Dim y1 As Single = 184
        Dim y2 As Single = 220

        'A点
        Dim yA1 As Single = y1 - 20
        ' x values worked out: xCo = 206, xE1 = 151, xE2 = 301, xF1 = 189, xF2 = 203, xG1 = 249,
        ' xG2 = 263, yD2 = 174 and yD2d = 178.039.
        Dim yA2 As Single = y2 + 20
        'B点
        Dim yB1 As Single = yA1 - 15
        Dim yB2 As Single = yA2 + 15
        'O点
        Dim yO As Single = y2 + 30
        'C点
        Dim xC As Single = 186
        Dim xCd As Single = 266
        Dim xCo As Single = xC + 20
        'D点
        Dim xD As Single = 166
        Dim xDd As Single = 286
        'E点
        Dim xE1 As Single = xD - 15
        Dim xE2 As Single = xDd + 15
        'F点
        Dim xF As Single = 196
        Dim xFd As Single = 256
        Dim xF1 As Single = xF - 7
        Dim xF2 As Single = xF + 7
        Dim xFE1 As Single = xF1 - 15
        Dim xFE2 As Single = xF2 + 15
        Dim xFE3 As Single = xFE1 + 2
        Dim xFE4 As Single = xFE2 - 2
        'G点
        Dim xG1 As Single = xFd - 7
        Dim xG2 As Single = xFd + 7
        Dim xGE1 As Single = xG1 - 15
        Dim xGE2 As Single = xG2 + 15
        Dim xGE3 As Single = xGE1 + 2
        Dim xGE4 As Single = xGE2 - 2
        'E2点
        Dim yE1 As Single = yO - 15
        Dim yE2 As Single = yO - 2
        'D2点
        Dim yD2 As Single = y1 - 10
        Dim yD2d As Single = yD2 + 4.039
        Dim yD2o As Single = yD2 - 10
        'G2点
        Dim yG2 As Single = yO + 10

        'モード別
        Dim xX2 As Single = txt縦幅.Left + txt縦幅.Width * 0.5
        ' These positions come from the text boxes and labels, so moving those controls in the
        ' designer also moves the reference lines.
        Dim yY2 As Single = xE1 - 7
        Dim xY2 As Single = xX2 - 7

        ' Although named with x, xS6 is used as a y value: the horizontal dimension line under
        ' txt横幅 and the top of its end ticks.
        Dim xS6 As Single = txt横幅.Top + txt縦幅.Height + 5
        Dim yS6 As Single = xS6 - 7
        Dim yR7 As Single = y1 - 7

        ' Lines are drawn from the schematic to the middle of the 文字サイズ and 溶接サイズ labels.
        Dim y文字 As Single = lbl文字サイズ.Top + lbl文字サイズ.Height * 0.5
        Dim xY7 As Single = xCd - 7
        Dim x文字 As Single = lbl文字サイズ.Left

        Dim y溶接 As Single = lbl溶接サイズ.Top + lbl溶接サイズ.Height * 0.5
        Dim xY8 As Single = xCo - 7
        Dim x溶接 As Single = lbl溶接サイズ.Left
        Dim xB1 As Single = xC + 2
        Dim yB1文字 As Single = y1
        ' Font used only for the "B.W" text inside the rdo形状_1 schematic.
        Dim fontB1 As New Font("MS P明朝", 25)

        ' The red pen draws dashes of 10 with gaps of 4 for the screw centre lines.
        pen赤.DashPattern = New Single() {10, 4}

        ' rdo形状_1: a rectangle from xC to xCd with two filled triangles on its left edge, one
        ' above and one below.
        If rdo形状_1.Checked Then

            Dim yC2 As Single = xC - 7

            'パイプ
            g.DrawLine(pen黒, xC, yB1, xC, yB2)
            g.DrawLine(pen黒, xCd, y1, xCd, y2)
            g.DrawLine(pen黒, xC, y1, xCd, y1)
            g.DrawLine(pen黒, xC, y2, xCd, y2)

            gpa.StartFigure()
            ' Triangle from (186,164) to (206,184) to (186,184), the upper mark; the second figure
            ' mirrors it below y = 220.
            gpa.AddLine(xC, yA1, xCo, y1)
            gpa.AddLine(xCo, y1, xC, y1)
            gpa.AddLine(xC, y1, xC, yA1)
            gpa.CloseFigure()

            gpa.StartFigure()
            gpa.AddLine(xC, yA2, xCo, y2)
            gpa.AddLine(xCo, y2, xC, y2)
            gpa.AddLine(xC, y2, xC, yA2)
            gpa.CloseFigure()

            ' Both closed figures are filled black in one call.
            e.Graphics.FillPath(Brushes.Black, gpa)
            gpa.Dispose()

            ' The text is drawn with its top-left corner at (188,184).
            g.DrawString("B.W", fontB1, sb, xB1, yB1文字)

            '基準線
            g.DrawLine(pen黒, xX2, y1, xX2, y2)
            g.DrawLine(pen黒, xY2, y1, yC2, y1)
            g.DrawLine(pen黒, xY2, y2, yC2, y2)

            '溶接方向
            g.DrawLine(pen黒, xY7, y文字, x文字, y文字)
            '溶接サイズ/溶接方向用
            g.DrawLine(pen黒, xY8, y溶接, x溶接, y溶接)

            ' The leader starts at the right edge of the button; its end is y = 209 for centre,
            ' yA1 + 7 = 171 for top, and yA2 + 7 = 247 for bottom.
            Dim 基準点Top As Single = btn基準点1.Top
            Dim 基準点Left As Single = btn基準点1.Left + btn基準点1.Width
            Dim 基準点X As Single = xC - 7
            Dim 基準点Y As Single

            Select Case cbo上下基準位置.SelectedIndex
                Case 0 '中心
                    基準点Y = 209
                Case 1 '上
                    基準点Y = yA1 + 7
                Case 2 '下
                    基準点Y = yA2 + 7
            End Select

            ' If cbo上下基準位置 has no selection, 基準点Y stays 0 and the line runs to the top of the
            ' form.
            g.DrawLine(pen黒, 基準点Left, 基準点Top, 基準点X, 基準点Y)

        Else

            ' rdo形状_2: outlines between xD = 166 and xDd = 286 with two countersunk screw shapes
            ' centred at xF = 196 and xFd = 256.
            Dim xP9 As Single = xD - 7

            ' The upper edge is drawn in three pieces so that it breaks at each screw opening.
            g.DrawLine(pen黒, xD, y1, xD, y2)
            g.DrawLine(pen黒, xDd, y1, xDd, y2)

            'パイプ
            g.DrawLine(pen黒, xD, y1, xF1, y1)
            g.DrawLine(pen黒, xF2, y1, xG1, y1)
            g.DrawLine(pen黒, xG2, y1, xDd, y1)
            g.DrawLine(pen黒, xE1, y2, xF1, y2)
            g.DrawLine(pen黒, xF2, y2, xG1, y2)
            g.DrawLine(pen黒, xG2, y2, xE2, y2)
            g.DrawLine(pen黒, xE1, yO, xE2, yO)

            'つらー
            g.DrawLine(pen黒, xF1, yD2d, xF1, yE1)
            g.DrawLine(pen黒, xF2, yD2d, xF2, yE1)
            g.DrawLine(pen黒, xG1, yD2d, xG1, yE1)
            g.DrawLine(pen黒, xG2, yD2d, xG2, yE1)
            g.DrawLine(pen黒, xF1, yE1, xFE1, yO)
            g.DrawLine(pen黒, xF2, yE1, xFE2, yO)
            g.DrawLine(pen黒, xG1, yE1, xGE1, yO)
            g.DrawLine(pen黒, xG2, yE1, xGE2, yO)
            'つら線
            g.DrawLine(pen黒, xFE3, yE2, xFE4, yE2)
            g.DrawLine(pen黒, xGE3, yE2, xGE4, yE2)

            g.DrawLine(pen黒, xF1, yD2d, xF, yD2)
            g.DrawLine(pen黒, xF2, yD2d, xF, yD2)
            g.DrawLine(pen黒, xG1, yD2d, xFd, yD2)
            g.DrawLine(pen黒, xG2, yD2d, xFd, yD2)

            ' Red dashed centre lines of the two screws, from y = 164 to y = 260.
            g.DrawLine(pen赤, xF, yD2o, xF, yG2)

            g.DrawLine(pen赤, xFd, yD2o, xFd, yG2)

            '基準線
            g.DrawLine(pen黒, xX2, y1, xX2, yO)
            g.DrawLine(pen黒, xY2, y1, xP9, y1)
            g.DrawLine(pen黒, xY2, y2, yY2, y2)
            g.DrawLine(pen黒, xY2, yO, yY2, yO)

            ' Horizontal dimension line for 横幅 with ticks at both ends down to y1 - 7 = 177.
            g.DrawLine(pen黒, xD, xS6, xDd, xS6)

            g.DrawLine(pen黒, xD, yS6, xD, yR7)
            g.DrawLine(pen黒, xDd, yS6, xDd, yR7)

            ' The leader starts at the left edge of the button and always ends 7 pixels below y2,
            ' at y = 227.
            Dim 基準点Top As Single = btn基準点1.Top
            Dim 基準点Left As Single = btn基準点1.Left
            Dim 基準点X As Single
            Dim 基準点Y As Single = y2 + 7

            ' The end x is 228 for centre, xD + 2 = 168 for left and xDd + 2 = 288 for right.
            Select Case cbo左右基準位置.SelectedIndex
                Case 0 '中心
                    基準点X = 228
                Case 1 '左
                    基準点X = xD + 2
                Case 2 '右
                    基準点X = xDd + 2
            End Select

            ' With no selection 基準点X stays 0 and the line runs to the left edge of the form.
            g.DrawLine(pen黒, 基準点Left, 基準点Top, 基準点X, 基準点Y)

        End If

        '処理終了
        pen黒.Dispose()
        pen赤.Dispose()
        sb.Dispose()
        gpa.Dispose()
        fontB1.Dispose()
        g.Dispose()

    End Sub

    '初期化
    Private Sub btn初期化_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn初期化.Click

        ' Asks for confirmation; only Yes reloads the defaults from row 0, and they reach row 1
        ' only when 戻る or 作図 saves them later.
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "初期化") Then
            Exit Sub
        End If

        'データ読込
        データ読込(True)

        '状態変更
        状態変更()

        '長さ候補
        長さ候補()

        '更新
        Me.Invalidate()

    End Sub

    '作図
    Private Sub btn作図_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn作図.Click

        '変更データ書込
        データ書込()

        '基準点書込
        基準点書込()

        ' The settings are saved above before any check, so a draw that stops early still keeps
        ' the edits in row 1.
        Dim bln As Boolean
        Dim str出力 As String
        Dim lngポインタ As Long
        Dim dblY As Double
        Dim dbl溶接方向 As Double
        Dim dbl基準点X1 As Double
        Dim dbl基準点X2 As Double
        Dim dbl基準点Y1 As Double
        Dim dbl基準点Y2 As Double
        Dim int向き As Integer
        Dim dblX As Double
        Dim dblY2 As Double
        Dim dblX2 As Double
        Dim dblY3 As Double

        'レイヤチェック
        If gstuオプション.blnレイヤーチェック Then
            ' The layer check runs only when the option is on; if it fails nothing is drawn.
            If Not レイヤーチェック(True, True, False, False, False) Then Exit Sub
        End If

        '準備
        lngポインタ = 命令準備()
        If lngポインタ = 0 Then
            Exit Sub
        End If

        If rdo形状_1.Checked Then

            ' dbl縦上 is half the spare height around the text; for 縦幅 20 and 文字サイズ 10 it is 5.
            Dim dbl縦上 As Double = (msng縦幅 - msng文字サイズ) * 0.5
            Dim dbl文字幅 As Double
            Dim intSign As Integer
            Dim dbl文字打点 As Double

            ' Text taller than the body would make dbl縦上 negative, so the draw stops with a
            ' message.
            If msng文字サイズ > msng縦幅 Then
                Result = MsgBox("縦幅が文字サイズより小さくなっています", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "バランスウェイト")
                Exit Sub
            End If

            ' The width of "B.W" at the chosen size sets the body length.
            dbl文字幅 = 文字幅計算(gconスタイル_文字, msng文字サイズ, "B.W")

            ' rdo溶接方向_1 makes the shape extend in +x from the reference point, the other radio in
            ' -x.
            If rdo溶接方向_1.Checked Then
                intSign = 1
            Else
                intSign = -1
            End If

            ' Worked example with reference X = 100, text width 30, dbl縦上 5 and 溶接サイズ 6 on the +
            ' side: the far end is at 140, the weld triangle base ends at 106 and the text starts
            ' at 105.
            dbl文字打点 = gsng基準点1X + intSign * (dbl文字幅 + dbl縦上 * 2)
            dbl基準点X2 = gsng基準点1X + intSign * msng溶接サイズ
            dbl基準点X1 = gsng基準点1X + intSign * dbl縦上

            ' The reference point lies at the centre or at a triangle tip: for 上 with reference Y
            ' 0, 縦幅 20 and 溶接サイズ 6, dblY = -16, the edges are at -6 and -26, and the upper tip at
            ' -6 + 6 = 0 meets the reference point; 下 mirrors this so the lower tip meets it.
            Select Case cbo上下基準位置.SelectedIndex
                Case 0 '中心
                    dblY = gsng基準点1Y
                Case 1 '上
                    dblY = gsng基準点1Y - msng溶接サイズ - msng縦幅 * 0.5
                Case 2 '下
                    dblY = gsng基準点1Y + msng溶接サイズ + msng縦幅 * 0.5
            End Select

            ' Y1 is the upper edge and Y2 the lower edge; dbl溶接方向 and dblY2 are the outer tips of
            ' the two weld triangles.
            dbl基準点Y1 = dblY + msng縦幅 * 0.5
            dbl基準点Y2 = dblY - msng縦幅 * 0.5
            dbl溶接方向 = dbl基準点Y1 + msng溶接サイズ
            dblY2 = dbl基準点Y2 - msng溶接サイズ

            'パイプ
            str出力 = "_LINE" & vbCr & gsng基準点1X.ToString("0.####") & "," & dbl基準点Y1.ToString("0.####") & _
                     vbCr & dbl文字打点.ToString("0.####") & "," & dbl基準点Y1.ToString("0.####") & vbCr & vbCr
            ' Each command is one string: vbCr separates the inputs, and the trailing empty inputs
            ' finish the command.
            MSG送信(lngポインタ, str出力)

            str出力 = "_LINE" & vbCr & gsng基準点1X.ToString("0.####") & "," & dbl基準点Y2.ToString("0.####") & _
                     vbCr & dbl文字打点.ToString("0.####") & "," & dbl基準点Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(lngポインタ, str出力)

            str出力 = "_LINE" & vbCr & dbl文字打点.ToString("0.####") & "," & dbl基準点Y1.ToString("0.####") & _
                     vbCr & dbl文字打点.ToString("0.####") & "," & dbl基準点Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(lngポインタ, str出力)

            ' Three points make each solid a filled triangle on the body edge, pointing away from
            ' it by 溶接サイズ.
            str出力 = "_SOLID" & vbCr & gsng基準点1X.ToString("0.####") & "," & dbl基準点Y1.ToString("0.####") & _
                     vbCr & dbl基準点X2.ToString("0.####") & "," & dbl基準点Y1.ToString("0.####") & vbCr & _
                     gsng基準点1X.ToString("0.####") & "," & dbl溶接方向.ToString("0.####") & vbCr & vbCr & vbCr
            MSG送信(lngポインタ, str出力)

            str出力 = "_SOLID" & vbCr & gsng基準点1X.ToString("0.####") & "," & dbl基準点Y2.ToString("0.####") & _
                     vbCr & dbl基準点X2.ToString("0.####") & "," & dbl基準点Y2.ToString("0.####") & vbCr & _
                     gsng基準点1X.ToString("0.####") & "," & dblY2.ToString("0.####") & vbCr & vbCr & vbCr
            MSG送信(lngポインタ, str出力)

            '書き込み
            gstu現在スタイルデータ.bln出力済み = False
            ' The flag is cleared just before the text style is set; if 文字スタイル設定 returns False the
            ' lines above stay drawn but the text is not.
            bln = 文字スタイル設定(lngポインタ, gconスタイル_文字)
            If Not bln Then Exit Sub

            ' The text is placed at (dbl基準点X1, dblY), middle-left or middle-right justified to
            ' match the drawing direction, so it starts dbl縦上 in from the reference edge.
            str出力 = "-MTEXT" & vbCr & dbl基準点X1.ToString("0.####") & "," & dblY.ToString("0.####") & vbCr & "J"
            If rdo溶接方向_1.Checked Then
                str出力 = str出力 & vbCr & "ML"
            Else
                str出力 = str出力 & vbCr & "MR"
            End If
            str出力 = str出力 & vbCr & "H" & vbCr & msng文字サイズ.ToString("0.####") & vbCr & dbl基準点X1.ToString("0.####") & "," & dblY.ToString("0.####") & vbCr & "B.W" & vbCr & vbCr
            MSG送信(lngポインタ, str出力)

        Else

            ' Index 0..2 gives 2..4 screws.
            Dim int本数 As Byte = CType(cboビス止め数.SelectedIndex + 2, Byte)
            ' Five slots, of which at most four are filled by the screw count.
            Dim abyPoint() As Double = New Double(4) {}
            Dim dblM As Double
            Dim dblD As Double
            Dim dblDd As Double
            Dim dblK As Double
            Dim dblKd As Double
            Dim dblP1 As Double
            Dim dblP2 As Double
            Dim byt配列 As Byte
            Dim dblP As Double
            Dim dblP2d As Double
            Dim dblP3 As Double
            Dim dblQ As Double
            Dim dblT As Double
            Dim dblP_ As Double
            Dim dblQ1 As Double
            Dim dblQ2 As Double
            Dim dblV As Double

            ' Per-size dimensions in the order of cbo皿ビス呼び: dblM is the shank width used for the
            ' straight part, dblD the tip width, dblDd the countersink's outer width, and dblK and
            ' dblKd the widths of the extra lines; with no selection all stay 0.
            Select Case cbo皿ビス呼び.SelectedIndex
                Case 0
                    dblM = 3.0
                    dblD = 2.5
                    dblDd = 8.0
                    dblK = 3.4
                    dblKd = 2.5
                Case 1
                    dblM = 4.0
                    dblD = 3.2
                    dblDd = 10.0
                    dblK = 4.5
                    dblKd = 3.3
                Case 2
                    dblM = 5
                    dblD = 4.1
                    dblDd = 12
                    dblK = 5.5
                    dblKd = 4.2
                Case 3
                    dblM = 6
                    dblD = 4.9
                    dblDd = 14
                    dblK = 6.5
                    dblKd = 5.1
                Case 4
                    dblM = 8
                    dblD = 6.6
                    dblDd = 18
                    dblK = 9
                    dblKd = 6.8
                Case 5
                    dblM = 10
                    dblD = 8.4
                    dblDd = 22
                    dblK = 11
                    dblKd = 8.6
                Case 6
                    dblM = 12
                    dblD = 10.1
                    dblDd = 26
                    dblK = 13.5
                    dblKd = 10.3
                Case 7
                    dblM = 16
                    dblD = 13.8
                    dblDd = 34
                    dblK = 17.5
                    dblKd = 14
                Case 8
                    dblM = 20
                    dblD = 17.3
                    dblDd = 42
                    dblK = 22
                    dblKd = 17.5
            End Select

            ' dblP3 is the length plus one, shortened by half of (dblKd - dblD) when dblKd is
            ' wider; for M4 it becomes length + 1 - 0.05.
            dblP3 = msng皿ビス長さ + 1
            If dblKd > dblD Then
                dblP3 = dblP3 - (dblKd - dblD) * 0.5
            End If
            'ビス同士の幅最大
            dblQ = (dblDd - dblM) * 0.5
            ' Screws are rejected when their combined countersink widths reach the width; for M6
            ' with 3 screws, 14 × 3 = 42, so 横幅 must be over 42 and the message asks for 43.
            If dblDd * int本数 >= msng横幅 Then
                Result = MsgBox("ビス同士が当たっています" & vbCrLf & "横幅を" & dblDd * int本数 + 1 & "以上にして下さい", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "バランスウェイト")
                Exit Sub
            End If
            'パイプ最低厚さ
            If dblQ > msngパイプ厚さ Then
                ' dblQ is the countersink depth, (dblDd - dblM) / 2, for example 4 for M6; the
                ' plate must be at least that thick.
                Result = MsgBox("パイプ厚さを" & dblQ & "以上にしてください", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "バランスウェイト")
                Exit Sub
            End If
            '皿ビスの長さ最低点
            If msng皿ビス長さ < msngパイプ厚さ Then
                ' A screw shorter than the plate thickness would not reach the body, so the draw
                ' stops.
                Result = MsgBox("皿ビス長さをパイプ厚さより大きくしてください", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "バランスウェイト")
                Exit Sub
            End If

            ' rdoビス止め方向_1 builds the part in -y from the reference point, the other radio in +y.
            If rdoビス止め方向_1.Checked Then
                int向き = -1
            Else
                int向き = 1
            End If

            'Y2=パイプ上
            dblP_ = gsng基準点1Y + int向き * msng縦幅
            'Y2d=パイプ下
            dblT = gsng基準点1Y - int向き * msngパイプ厚さ
            'P2 幅
            dblQ1 = (dblM - dblD) * 0.5
            ' dblQ1 is half the difference between shank and tip widths, for example 0.55 for M6;
            ' dblQ2 is half of (dblDd - dblK).
            dblQ2 = (dblDd - dblK) * 0.5
            'タップ長さ
            dblV = 0
            ' dblV is the width of the gap cut into the far edge where the screw passes through
            ' it; for M6, length 20, thickness 5 and 縦幅 12, the excess 21 - 17 = 4 is at least
            ' 0.55, so V = 6; an excess of 0.3 would give V = 4.9 + 0.6 = 5.5, and no excess gives
            ' 0.
            If msng皿ビス長さ + 1 > msngパイプ厚さ + msng縦幅 Then
                If msng皿ビス長さ + 1 - (msngパイプ厚さ + msng縦幅) >= dblQ1 Then
                    dblV = dblM
                Else
                    dblV = dblD + (msng皿ビス長さ + 1 - (msngパイプ厚さ + msng縦幅)) * 2
                End If
            End If

            ' 左 means the reference point is the left end, so the centre moves half the width to
            ' the right; 右 moves it left.
            Select Case cbo左右基準位置.SelectedIndex
                Case 0 '中心
                    dblX = gsng基準点1X
                Case 1 '左
                    dblX = gsng基準点1X + msng横幅 * 0.5
                Case 2 '右
                    dblX = gsng基準点1X - msng横幅 * 0.5
            End Select

            'X2
            dblX2 = dblX - msng横幅 * 0.5
            'X3
            dblY3 = dblX + msng横幅 * 0.5

            ' Screw positions: 2 screws at ±1/4 of the width, 3 at ±0.33 and the centre, 4 at ±3/8
            ' and ±1/8; for width 100 centred at 0, two screws sit at -25 and 25.
            Select Case int本数
                Case 2
                    abyPoint(0) = dblX - msng横幅 * 0.25
                    abyPoint(1) = dblX + msng横幅 * 0.25
                Case 3
                    abyPoint(0) = dblX - msng横幅 * 0.33
                    abyPoint(1) = dblX
                    abyPoint(2) = dblX + msng横幅 * 0.33
                Case 4
                    abyPoint(0) = dblX - msng横幅 * 0.375
                    abyPoint(1) = dblX - msng横幅 * 0.125
                    abyPoint(2) = dblX + msng横幅 * 0.125
                    abyPoint(3) = dblX + msng横幅 * 0.375
            End Select

            'パイプの線
            str出力 = "_LINE" & vbCr & dblX2.ToString("0.####") & "," & dblP_.ToString("0.####") & _
                     vbCr & dblX2.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr & vbCr
            ' The two side edges run from the far edge dblP_ to the reference line; the plate face
            ' at dblT is not drawn as a separate edge.
            MSG送信(lngポインタ, str出力)

            str出力 = "_LINE" & vbCr & dblY3.ToString("0.####") & "," & dblP_.ToString("0.####") & _
                     vbCr & dblY3.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr & vbCr
            MSG送信(lngポインタ, str出力)

            ' With no gap the far edge is one line; otherwise it is drawn between the gaps, for
            ' example from -50 to -28, -22 to 22, and 28 to 50 for screws at ±25 with V = 6.
            If dblV = 0 Then
                str出力 = "_LINE" & vbCr & dblX2.ToString("0.####") & "," & dblP_.ToString("0.####") & _
                         vbCr & dblY3.ToString("0.####") & "," & dblP_.ToString("0.####") & vbCr & vbCr
                MSG送信(lngポインタ, str出力)
            Else
                ' dblP1 carries the end of each gap forward as the start of the next segment, and
                ' the last segment runs to dblY3.
                dblP1 = dblX2
                For byt配列 = 0 To int本数 - 1
                    dblP2 = abyPoint(byt配列) - dblV * 0.5
                    str出力 = "_LINE" & vbCr & dblP1.ToString("0.####") & "," & dblP_.ToString("0.####") & vbCr & dblP2.ToString("0.####") & "," & dblP_.ToString("0.####") & vbCr & vbCr
                    MSG送信(lngポインタ, str出力)
                    dblP1 = abyPoint(byt配列) + dblV * 0.5
                Next


                dblP2 = dblY3
                str出力 = "_LINE" & vbCr & dblP1.ToString("0.####") & "," & dblP_.ToString("0.####") & vbCr & dblP2.ToString("0.####") & "," & dblP_.ToString("0.####") & vbCr & vbCr
                MSG送信(lngポインタ, str出力)
            End If

            ' Each screw is drawn around its own centre, with dblT as the plate's outer face and
            ' int向き pointing into the part.
            For byt配列 = 0 To int本数 - 1

                ' The countersink sides run from ±dblDd/2 at the face down to ±dblM/2 at depth
                ' dblQ.
                dblP1 = abyPoint(byt配列) - dblDd * 0.5
                dblP2d = dblT
                dblP2 = abyPoint(byt配列) - dblM * 0.5
                dblP = dblT + int向き * dblQ

                str出力 = "_LINE" & vbCr & dblP1.ToString("0.####") & "," & dblP2d.ToString("0.####") & vbCr & dblP2.ToString("0.####") & "," & dblP.ToString("0.####") & vbCr & vbCr
                MSG送信(lngポインタ, str出力)

                dblP1 = abyPoint(byt配列) + dblDd * 0.5
                dblP2 = abyPoint(byt配列) + dblM * 0.5

                str出力 = "_LINE" & vbCr & dblP1.ToString("0.####") & "," & dblP2d.ToString("0.####") & vbCr & dblP2.ToString("0.####") & "," & dblP.ToString("0.####") & vbCr & vbCr
                MSG送信(lngポインタ, str出力)

                'パイプ厚さが大きかった時
                If dblQ < msngパイプ厚さ Then

                    ' Drawn only when the plate is thicker than the countersink depth: lines at
                    ' ±dblK/2 from the reference line to depth dblQ2.
                    dblP1 = abyPoint(byt配列) - dblK * 0.5
                    dblP2d = gsng基準点1Y
                    dblP = dblT + int向き * dblQ2

                    str出力 = "_LINE" & vbCr & dblP1.ToString("0.####") & "," & dblP2d.ToString("0.####") & vbCr & dblP1.ToString("0.####") & "," & dblP.ToString("0.####") & vbCr & vbCr
                    MSG送信(lngポインタ, str出力)

                    dblP1 = abyPoint(byt配列) + dblK * 0.5
                    str出力 = "_LINE" & vbCr & dblP1.ToString("0.####") & "," & dblP2d.ToString("0.####") & vbCr & dblP1.ToString("0.####") & "," & dblP.ToString("0.####") & vbCr & vbCr
                    MSG送信(lngポインタ, str出力)

                End If

                ' A line twice the shank width, one unit inside the plate face.
                dblP1 = abyPoint(byt配列) - dblM
                dblP2 = abyPoint(byt配列) + dblM
                dblP2d = dblT + int向き * 1

                str出力 = "_LINE" & vbCr & dblP1.ToString("0.####") & "," & dblP2d.ToString("0.####") & vbCr & dblP2.ToString("0.####") & "," & dblP2d.ToString("0.####") & vbCr & vbCr
                MSG送信(lngポインタ, str出力)

                ' The straight shank ends at length + 1 - dblQ1 when that point reaches the far
                ' edge, otherwise it is cut off at the far edge dblP_.
                If msng皿ビス長さ + 1 - dblQ1 >= msngパイプ厚さ + msng縦幅 Then
                    dblP2d = dblT + int向き * (msng皿ビス長さ + 1 - dblQ1)
                Else
                    dblP2d = dblP_
                End If

                dblP = dblT + int向き * dblQ


                dblP1 = abyPoint(byt配列) - dblM * 0.5
                str出力 = "_LINE" & vbCr & dblP1.ToString("0.####") & "," & dblP2d.ToString("0.####") & vbCr & dblP1.ToString("0.####") & "," & dblP.ToString("0.####") & vbCr & vbCr
                MSG送信(lngポインタ, str出力)

                dblP1 = abyPoint(byt配列) + dblM * 0.5
                str出力 = "_LINE" & vbCr & dblP1.ToString("0.####") & "," & dblP2d.ToString("0.####") & vbCr & dblP1.ToString("0.####") & "," & dblP.ToString("0.####") & vbCr & vbCr
                MSG送信(lngポインタ, str出力)

                ' The taper runs from ±dblM/2 at length + 1 - dblQ1 to ±dblD/2 at the tip, length
                ' + 1 from the face.
                dblP1 = abyPoint(byt配列) - dblM * 0.5
                dblP2d = dblT + int向き * (msng皿ビス長さ + 1 - dblQ1)
                dblP2 = abyPoint(byt配列) - dblD * 0.5
                dblP = dblT + int向き * (msng皿ビス長さ + 1)

                str出力 = "_LINE" & vbCr & dblP1.ToString("0.####") & "," & dblP2d.ToString("0.####") & vbCr & dblP2.ToString("0.####") & "," & dblP.ToString("0.####") & vbCr & vbCr
                MSG送信(lngポインタ, str出力)

                dblP1 = abyPoint(byt配列) + dblM * 0.5
                dblP2 = abyPoint(byt配列) + dblD * 0.5
                str出力 = "_LINE" & vbCr & dblP1.ToString("0.####") & "," & dblP2d.ToString("0.####") & vbCr & dblP2.ToString("0.####") & "," & dblP.ToString("0.####") & vbCr & vbCr
                MSG送信(lngポインタ, str出力)

                'ちょうどでない時
                If msng皿ビス長さ + 1 <> msngパイプ厚さ + msng縦幅 Then
                    ' The flat tip line is skipped only when the tip lies exactly on the far edge.
                    dblP1 = abyPoint(byt配列) - dblD * 0.5
                    dblP2 = abyPoint(byt配列) + dblD * 0.5
                    str出力 = "_LINE" & vbCr & dblP1.ToString("0.####") & "," & dblP.ToString("0.####") & vbCr & dblP2.ToString("0.####") & "," & dblP.ToString("0.####") & vbCr & vbCr
                    MSG送信(lngポインタ, str出力)
                End If

                'スペース
                If dblP3 < (msngパイプ厚さ + msng縦幅) Then
                    ' When dblP3 falls short of the far edge, lines at ±dblKd/2 join the far edge
                    ' to depth dblP3.
                    dblP1 = abyPoint(byt配列) - dblKd * 0.5
                    dblP2 = abyPoint(byt配列) + dblKd * 0.5
                    dblP = dblT + int向き * dblP3
                    str出力 = "_LINE" & vbCr & dblP1.ToString("0.####") & "," & dblP_.ToString("0.####") & vbCr & dblP1.ToString("0.####") & "," & dblP.ToString("0.####") & vbCr & vbCr
                    MSG送信(lngポインタ, str出力)
                    str出力 = "_LINE" & vbCr & dblP2.ToString("0.####") & "," & dblP_.ToString("0.####") & vbCr & dblP2.ToString("0.####") & "," & dblP.ToString("0.####") & vbCr & vbCr
                    MSG送信(lngポインタ, str出力)
                End If

                '基準線追加
                If chk基準線使用.Checked Then
                    ' The reference line starts 余分長さ - 1 outside the face and ends 余分長さ past the
                    ' tip; with face 0, length 20 and 余分長さ 3 it runs from -2 to 24.
                    dblP1 = abyPoint(byt配列)
                    dblP2d = dblT - int向き * (msng余分長さ - 1)
                    dblP = dblT + int向き * (msng皿ビス長さ + msng余分長さ + 1)
                    基準線出力(lngポインタ, gcon基準線_直線, dblP1, dblP2d, dblP1, dblP, 0#, 0#)
                End If

            Next

        End If

    End Sub

    '基準点
    Private Sub btn基準点_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn基準点1.Click

        ' The form stays disabled while 基準点指定 runs, so no other input reaches it until that call
        ' returns.
        Me.Enabled = False

        基準点指定(Me, 1)

        Me.Enabled = True

    End Sub

End Class

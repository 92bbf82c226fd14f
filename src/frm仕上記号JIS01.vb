''' <summary>
''' Lets the user edit the settings of a JIS surface-finish symbol, draws a fixed sample of that
''' symbol on the form, and passes the settings on to draw the real symbol. Settings come from row
''' 作図番号 1 of table TM_仕上記号JIS01, or from row 0 when initialising, and are written back to row 1
''' before drawing or returning. Numeric text boxes are checked by テキスト更新 and kept in range in the
''' msng fields; those fields, not the box text, are what get saved and drawn. 状態変更 enables or shows
''' controls from the current selections, while mblnイベント停止 keeps 変更 from reacting while code fills
''' the controls. btn作図 works out the angle and reference point from the captured points and hands a
''' 仕上渡し structure to the drawing routine.
''' </summary>
Public Class frm仕上記号JIS01
#Region "変数、定数宣言"
    ''' <summary>
    ''' Pixel position of the symbol tip in the sample drawing; frmPaint draws from it and 状態変更
    ''' places btn基準点1 relative to it.
    ''' </summary>
    Private Const mcon基準位置X As Single = 230
    Private Const mcon基準位置Y As Single = 306
    ''' <summary>
    ''' Its connection string is set once in frmLoad; Fill and Update open and close it as needed,
    ''' so no code here opens it.
    ''' </summary>
    Private Connection As New OleDb.OleDbConnection

    ''' <summary>
    ''' Starts True so the SelectedIndexChanged events raised while frmLoad fills the combos are
    ''' ignored; データ読込 sets it False only after every control holds the loaded values.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Any TextChanged in the handled boxes sets it, including text set by code; while it is False,
    ''' テキスト更新 leaves the boxes and fields as they are.
    ''' </summary>
    Private mbln編集中 As Boolean = False
    ''' <summary>
    ''' Name of the text box a mouse click last selected in full; MouseDown compares against it so
    ''' only the first click into a box selects all.
    ''' </summary>
    Private mstrTarget As String

    ''' <summary>
    ''' Last accepted values of the numeric boxes; when a box holds non-numeric text, テキスト更新 writes
    ''' the stored value back into it.
    ''' </summary>
    Private msng記号サイズ As Single
    Private msng文字サイズ As Single
    Private msng文字オフセット As Single
    Private msng削り代 As Single
    Private msng上数値 As Single
    Private msng下数値 As Single
    Private msng角度 As Single
#End Region

#Region "状態変更処理"
    '   機能      : コントロールの状態を設定する 
    '   返り値    : なし
    '   機能説明  : 
    '   備考      : 
    Private Sub 状態変更()
        Dim bln角度位置 As Boolean
        Dim bln2点 As Boolean


        ' bln角度位置 is reused below as a plain enable flag for each group in turn. Index 0 of
        ' cbo一括寸法 is "指定無し"; only then can the three sizes be typed, because otherwise btn作図 takes
        ' them from the chosen gstu一括寸法 entry.
        If cbo一括寸法.SelectedIndex = 0 Then
            bln角度位置 = True
        Else
            bln角度位置 = False
        End If
        lbl文字サイズ.Enabled = bln角度位置
        txt文字サイズ.Enabled = bln角度位置
        lbl文字オフセット.Enabled = bln角度位置
        txt文字オフセット.Enabled = bln角度位置
        lbl記号サイズ.Enabled = bln角度位置
        txt記号サイズ.Enabled = bln角度位置

        ' Index 0 is one point: the angle box is shown, and the two-point group and second point
        ' button are hidden or disabled; index 1 reverses this.
        If cbo使用点数.SelectedIndex = 0 Then
            bln2点 = False
        Else
            bln2点 = True
        End If
        grp二点指定方法.Enabled = bln2点
        btn基準点2.Visible = bln2点
        lbl角度.Visible = IIf(bln2点, False, True)
        txt角度.Visible = IIf(bln2点, False, True)

        ' The reference position can be chosen with one point, or with two points under option 1;
        ' under option 2 btn作図 centres the symbol between the points and forces the centre
        ' position.
        If cbo使用点数.SelectedIndex = 0 Or rdo二点指定方法_1.Checked Then
            bln角度位置 = True
        Else
            bln角度位置 = False
        End If
        lbl基準点1.Enabled = bln角度位置
        cbo基準点1.Enabled = bln角度位置

        If cbo使用点数.SelectedIndex = 0 Or rdo二点指定方法_1.Checked Then
            ' Moves btn基準点1 next to the part of the sample that matches the chosen reference. For
            ' example, case 0 (tip) puts the button's right edge 30 px left of X = 230, so Left =
            ' 200 - Width.
            Select Case cbo基準点1.SelectedIndex
                Case 0
                    btn基準点1.Left = mcon基準位置X - btn基準点1.Width - 30
                Case 1
                    btn基準点1.Left = 190
                Case 2
                    btn基準点1.Left = mcon基準位置X - btn基準点1.Width - 85
                Case Else
                    btn基準点1.Left = 270
            End Select
        Else
            ' Two-point centre mode puts the button's right edge 100 px left of the tip.
            btn基準点1.Left = mcon基準位置X - btn基準点1.Width - 100
        End If

        If chk削り代出力.Checked Then
            bln角度位置 = True
        Else
            bln角度位置 = False
        End If
        lbl削り代.Enabled = bln角度位置
        txt削り代.Enabled = bln角度位置

        ' With upper parameter "無し" (index 0), the upper value and the whole lower parameter row
        ' are disabled, so a lower parameter can only be set together with an upper one.
        If cbo上パラメータ.SelectedIndex <> 0 Then
            bln角度位置 = True
        Else
            bln角度位置 = False
        End If
        lbl上数値.Enabled = bln角度位置
        txt上数値.Enabled = bln角度位置
        lbl下パラメータ.Enabled = bln角度位置
        cbo下パラメータ.Enabled = bln角度位置

        ' Index 4 "記述" swaps the numeric box for the free-text box in the same place and relabels
        ' it.
        If cbo上パラメータ.SelectedIndex = 4 Then '記述
            lbl上数値.Text = "記述"
            txt上記述.Visible = True
            txt上数値.Visible = False
        Else
            lbl上数値.Text = "数値"
            txt上記述.Visible = False
            txt上数値.Visible = True
        End If

        ' The lower value is editable only when both the upper and the lower parameter are chosen,
        ' which is the same condition the upper combo applies to the lower row.
        If cbo上パラメータ.SelectedIndex <> 0 And cbo下パラメータ.SelectedIndex <> 0 Then
            bln角度位置 = True
        Else
            bln角度位置 = False
        End If
        lbl下数値.Enabled = bln角度位置
        txt下数値.Enabled = bln角度位置

        If cbo下パラメータ.SelectedIndex = 4 Then '記述
            lbl下数値.Text = "記述"
            txt下記述.Visible = True
            txt下数値.Visible = False
        Else
            lbl下数値.Text = "数値"
            txt下記述.Visible = False
            txt下数値.Visible = True
        End If

        ' Visibility of txt下記述 follows the lower combo alone, but it is enabled only when an upper
        ' parameter is also chosen.
        If cbo上パラメータ.SelectedIndex <> 0 And cbo下パラメータ.SelectedIndex = 4 Then
            txt下記述.Enabled = True
        Else
            txt下記述.Enabled = False
        End If

    End Sub
#End Region

#Region "フォームロード処理"
    '   機能      : 画面表示時に発生する
    '   返り値    : なし
    '   機能説明  : 初期設定を行う
    '   備考      : 
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Ties F1 help for the form to a topic in kurara.chm in the application's startup folder.
        Dim hpv_画面情報 As New HelpProvider

        hpv_画面情報.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hpv_画面情報.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hpv_画面情報.SetHelpKeyword(Me, "105010")

        'コンボボックス設定
        cbo一括寸法.Items.Add("指定無し")
        ' Combo index i + 1 matches gstu一括寸法(i), with index 0 meaning none; btn作図 subtracts 1 when
        ' it reads the entry.
        Dim intCnt_cbo一括寸法 As Integer
        For intCnt_cbo一括寸法 = 0 To gbyt一括寸法数 - 1
            cbo一括寸法.Items.Add(gstu一括寸法(intCnt_cbo一括寸法).str名称)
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
        ' Indices 1 to 6 are turned into Ra values and index 7 "～" into the no-removal symbol by
        ' 変更, so the order here must stay in step with its Select Case.
        With cbo旧入力.Items
            .Add("使用しない")
            .Add("▽(25)")
            .Add("▽半(12.5)")
            .Add("▽▽(6.3)")
            .Add("▽▽半(3.2)")
            .Add("▽▽▽(1.6)")
            .Add("▽▽▽▽(0.2)")
            .Add("～")
        End With
        cbo加工方法.Items.Add("無し")
        Dim intCnt_cbo加工方法 As Integer
        ' Entries 1 to 24 of the global arrays, so combo index n shows entry n and the index is
        ' saved directly as 加工方法.
        For intCnt_cbo加工方法 = 1 To 24
            cbo加工方法.Items.Add(gstr仕上加工出力(intCnt_cbo加工方法) & ":" & gstr仕上加工言葉出力(intCnt_cbo加工方法))
        Next
        With cbo筋目方向.Items
            .Add("無し")
            .Add("＝:平行")
            .Add("⊥:直角")
            .Add("X:交差")
            .Add("M:多方向")
            .Add("C:同心円状")
            .Add("R:放射状")
        End With
        With cbo指示記号.Items
            .Add("除去加工有り")
            .Add("除去加工無し")
            .Add("除去加工不問")
        End With
        ' Index 4 "記述" of both parameter lists is tested by 状態変更, so the item order is fixed.
        With cbo上パラメータ.Items
            .Add("無し")
            .Add("Ra")
            .Add("Rz")
            .Add("Rzjis")
            .Add("記述")
        End With
        With cbo下パラメータ.Items
            .Add("無し")
            .Add("Ra")
            .Add("Rz")
            .Add("Rzjis")
            .Add("記述")
        End With
        'コネクション設定
        Connection.ConnectionString = gstr接続文字列

        'ターゲットクリア
        mstrTarget = ""

        データ読込(False)

        '状態変更
        状態変更()

        '編集中フラグクリア
        mbln編集中 = False
        Me.Cursor = Cursors.Default

    End Sub
#End Region

#Region "データ読込処理"
    '   機能      : データを読み込む処理
    '   返り値    : なし
    '   機能説明  : 初期化時は初期値のデータを、
    '               それ以外は現在値のデータを読込む
    '   備考      : 
    Private Sub データ読込(ByVal bln初期化 As Boolean)

        Dim DS As New DataSet
        Dim DA As New OleDb.OleDbDataAdapter
        Dim DV As New DataView
        Dim drv作図 As DataRowView

        mblnイベント停止 = True

        Try
            Dim lng作図番号 As Long
            ' True reads the default row 作図番号 0 and False reads row 1; only row 1 is ever written,
            ' so the defaults row is left unchanged and a reset is kept only after a later データ書込.
            If bln初期化 Then
                lng作図番号 = 0
            Else
                lng作図番号 = 1
            End If

            DA = New OleDb.OleDbDataAdapter("SELECT * FROM TM_仕上記号JIS01 WHERE 作図番号 = " & lng作図番号, Connection)

            DA.Fill(DS, "TM_仕上記号JIS01")
            DV.Table = DS.Tables("TM_仕上記号JIS01")
            ' Only the first matching row is used; if none matches, DV(0) throws and the Catch
            ' ends the program.
            drv作図 = DV(0)


            ' The numeric fields are loaded first so the text boxes below can be formatted from
            ' them; each database value is converted implicitly to Single.
            msng記号サイズ = drv作図.Item("記号サイズ")
            msng文字サイズ = drv作図.Item("文字サイズ")
            msng文字オフセット = drv作図.Item("文字オフセット")
            msng削り代 = drv作図.Item("削り代")
            msng上数値 = drv作図.Item("上数値")
            msng下数値 = drv作図.Item("下数値")
            msng角度 = drv作図.Item("角度")

            cbo一括寸法.SelectedIndex = drv作図.Item("一括寸法")
            cbo使用点数.SelectedIndex = drv作図.Item("使用点数")
            ' True selects option 1 (symbol placed at point 1) and False selects option 2 (centred
            ' between the points), matching what データ書込 stores from rdo二点指定方法_1.
            If drv作図.Item("二点指定方法") = True Then
                rdo二点指定方法_1.Checked = True
            Else
                rdo二点指定方法_2.Checked = True
            End If
            cbo基準点1.SelectedIndex = drv作図.Item("基準位置")


            ' Format "0.####" shows at most four decimals and drops trailing zeros, e.g. 2.5 shows
            ' "2.5" and 0.0001 shows "0.0001".
            txt記号サイズ.Text = msng記号サイズ.ToString("0.####")
            txt文字サイズ.Text = msng文字サイズ.ToString("0.####")
            txt文字オフセット.Text = msng文字オフセット.ToString("0.####")

            cbo筋目方向.SelectedIndex = drv作図.Item("筋目方向")
            cbo加工方法.SelectedIndex = drv作図.Item("加工方法")
            chk記号で出力.Checked = drv作図.Item("記号で出力")
            cbo指示記号.SelectedIndex = drv作図.Item("指示記号")
            chk全周面同一.Checked = drv作図.Item("全周面同一")
            chk削り代出力.Checked = drv作図.Item("削り代出力")
            txt削り代.Text = msng削り代.ToString("0.####")
            cbo上パラメータ.SelectedIndex = drv作図.Item("上パラメータ")
            txt上数値.Text = msng上数値.ToString("0.####")
            ' A Null text column shows as empty text; データ書込 saves empty text as DBNull, so a Null
            ' stays Null after a round trip.
            txt上記述.Text = IIf(IsDBNull(drv作図.Item("上記述")), "", drv作図.Item("上記述"))
            cbo下パラメータ.SelectedIndex = drv作図.Item("下パラメータ")
            txt下数値.Text = msng下数値.ToString("0.####")
            txt下記述.Text = IIf(IsDBNull(drv作図.Item("下記述")), "", drv作図.Item("下記述"))
            txt角度.Text = msng角度.ToString("0.####")

            ' cbo旧入力 is not stored and is reset to "使用しない" on every load; since events are still
            ' stopped, 変更 applies no preset here.
            cbo旧入力.SelectedIndex = 0

            ' Events are re-enabled only after every control is set; the Catch below leaves them
            ' stopped, but it also ends the program.
            mblnイベント停止 = False

        Catch ex As Exception
            ' Any failure, such as a missing row or column, shows the message and then End
            ' terminates the whole application.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub
#End Region

#Region "データ書込処理"
    '   機能      : データを書込む処理
    '   返り値    : なし
    '   機能説明  : 現在の設定値をデータベースに書込む
    '   備考      : 
    Private Sub データ書込()
        Dim DS As New DataSet
        Dim DA As New OleDb.OleDbDataAdapter
        Dim DV As New DataView
        Dim drv作図 As DataRowView
        Dim OCB As New OleDb.OleDbCommandBuilder


        Try
            ' Always updates the current-settings row 作図番号 1, even after an initialisation that
            ' loaded row 0.
            DA = New OleDb.OleDbDataAdapter("SELECT * FROM TM_仕上記号JIS01 WHERE 作図番号 = 1;", Connection)


            DA.Fill(DS, "TM_仕上記号JIS01")
            DV.Table = DS.Tables("TM_仕上記号JIS01")
            drv作図 = DV(0)
            drv作図.Item("一括寸法") = cbo一括寸法.SelectedIndex
            drv作図.Item("使用点数") = cbo使用点数.SelectedIndex
            drv作図.Item("二点指定方法") = rdo二点指定方法_1.Checked
            drv作図.Item("基準位置") = cbo基準点1.SelectedIndex
            ' Saves the msng fields, not the box text, so a value typed into a box is saved only
            ' once テキスト更新 has run for that box.
            drv作図.Item("記号サイズ") = msng記号サイズ
            drv作図.Item("文字サイズ") = msng文字サイズ
            drv作図.Item("文字オフセット") = msng文字オフセット

            drv作図.Item("筋目方向") = cbo筋目方向.SelectedIndex
            drv作図.Item("加工方法") = cbo加工方法.SelectedIndex
            drv作図.Item("記号で出力") = chk記号で出力.Checked
            drv作図.Item("指示記号") = cbo指示記号.SelectedIndex
            drv作図.Item("全周面同一") = chk全周面同一.Checked
            drv作図.Item("削り代出力") = chk削り代出力.Checked
            drv作図.Item("削り代") = msng削り代
            drv作図.Item("上パラメータ") = cbo上パラメータ.SelectedIndex
            drv作図.Item("上数値") = msng上数値
            ' Empty text is stored as DBNull, mirroring the load in データ読込.
            drv作図.Item("上記述") = IIf(txt上記述.Text = "", DBNull.Value, txt上記述.Text)
            drv作図.Item("下パラメータ") = cbo下パラメータ.SelectedIndex
            drv作図.Item("下数値") = msng下数値
            drv作図.Item("下記述") = IIf(txt下記述.Text = "", DBNull.Value, txt下記述.Text)
            drv作図.Item("角度") = msng角度

            ' The command builder builds the UPDATE statement from the SELECT, which needs the
            ' table to expose a primary key or unique column.
            OCB.DataAdapter = DA
            DA.Update(DS, "TM_仕上記号JIS01")
        Catch ex As Exception
            ' A failed write also ends the application after the message.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub
#End Region

#Region "コントロール間カーソル移動処理"
    '   機能      : Enter処理
    '   返り値    : なし
    '   機能説明  : Enterキーで次のコントロールへ移動する
    '   備考      : TextBoxで改行文字を無視する
    Private Sub コントロール_KeyPress _
    (ByVal sender As Object, _
     ByVal e As System.Windows.Forms.KeyPressEventArgs) _
     Handles cbo指示記号.KeyPress, cbo上パラメータ.KeyPress, cbo下パラメータ.KeyPress, _
             txt上数値.KeyPress, txt上記述.KeyPress, txt下数値.KeyPress, txt下記述.KeyPress, _
             cbo基準点1.KeyPress, cbo使用点数.KeyPress, cbo一括寸法.KeyPress, _
             txt文字サイズ.KeyPress, txt文字オフセット.KeyPress, txt記号サイズ.KeyPress, txt角度.KeyPress, _
             rdo二点指定方法_1.KeyPress, rdo二点指定方法_2.KeyPress, chk記号で出力.KeyPress, _
             cbo加工方法.KeyPress, cbo筋目方向.KeyPress, txt削り代.KeyPress, cbo旧入力.KeyPress, _
             chk全周面同一.KeyPress, chk削り代出力.KeyPress


        ' Enter arrives as KeyChar 13; other keys pass through unchanged.
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            ' For a text box, the first Enter commits and range-checks the value and selects all
            ' of it; a second Enter, with the text already fully selected, moves on. For example,
            ' typing "150" in txt削り代 then Enter shows "99.999" selected, and Enter again focuses
            ' cbo筋目方向.
            If TypeOf sender Is TextBox Then
                Dim txt As TextBox = sender
                テキスト更新(sender)
                If txt.SelectionLength <> Len(txt.Text) Then
                    txt.SelectionStart = 0
                    txt.SelectionLength = Len(txt.Text)
                Else
                    タブ管理(sender)
                End If
            Else
                タブ管理(sender)
            End If
            ' Marks the key handled so the Enter key is not passed on to the control.
            e.Handled = True
        End If

    End Sub

#End Region

#Region "テキスト全選択処理"
    '   機能      : Enter処理
    '   返り値    : なし
    '   機能説明  : 各コントロールにフォーカスが移ったときにTextの内容を全選択
    '   備考      : すべてのテキスト
    Private Sub テキスト_Enter( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs) _
    Handles _
            txt上記述.Enter, txt下記述.Enter, _
            txt上数値.Enter, txt下数値.Enter, _
            txt文字サイズ.Enter, txt文字オフセット.Enter, txt記号サイズ.Enter, _
            txt角度.Enter, _
            txt削り代.Enter
        ' Selects all text whenever a box gains focus, so typing replaces the old value.
        Dim txt As TextBox = sender
        txt.SelectAll()
    End Sub
#End Region

#Region "テキスト全選択処理"
    '   機能      : MouseDown時処理
    '   返り値    : なし
    '   機能説明  : 各コントロールでマウスClik時に同一ボックスの再度Clik時に全選択 
    '   備考      : すべてのテキスト
    Private Sub テキスト_MouseDown _
    (ByVal sender As Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles _
            txt上記述.MouseDown, txt下記述.MouseDown, _
            txt上数値.MouseDown, txt下数値.MouseDown, _
            txt文字サイズ.MouseDown, txt文字オフセット.MouseDown, txt記号サイズ.MouseDown, _
            txt角度.MouseDown, _
            txt削り代.MouseDown

        Dim txt As TextBox = sender

        ' Only the first click into a box selects all; later clicks in the same box find
        ' mstrTarget equal and place the caret normally.
        If mstrTarget <> txt.Name Then
            mstrTarget = txt.Name
            txt.SelectAll()
        End If

    End Sub
#End Region

#Region "ターゲットテキストクリア"
    '   機能      : Leavel時処理
    '   返り値    : なし
    '   機能説明  : ターゲットテキストをクリアする
    '   備考      : すべてのテキスト
    Private Sub テキスト_Leave _
    (ByVal sender As Object, _
    ByVal e As System.EventArgs) _
    Handles _
            txt上記述.Enter, txt下記述.Enter, _
            txt上数値.Enter, txt下数値.Enter, _
            txt文字サイズ.Enter, txt文字オフセット.Enter, txt記号サイズ.Enter, _
            txt角度.Enter, _
            txt削り代.Enter

        ' As wired to the boxes' Enter events, this runs when a box gains focus and clears
        ' mstrTarget if it still names that box, so the next MouseDown on that box selects all
        ' again.
        Dim txt As TextBox = sender

        If mstrTarget = txt.Name Then
            mstrTarget = ""
        End If

    End Sub
#End Region

#Region "数値変更処理"
    '   機能      : 数値変更
    '   返り値    : なし
    '   機能説明  : 数値のtextboxは編集中となったかどうか        
    '   備考      : 編集中にするだけ
    Private Sub テキスト_TextChanged _
    (ByVal sender As Object, _
    ByVal e As System.EventArgs) _
    Handles _
            txt上記述.TextChanged, txt下記述.TextChanged, _
            txt上数値.TextChanged, txt下数値.TextChanged, _
            txt文字サイズ.TextChanged, txt文字オフセット.TextChanged, txt記号サイズ.TextChanged, _
            txt角度.TextChanged, _
            txt削り代.TextChanged


        ' Only raises the flag; the range check and the copy into the msng fields wait for
        ' Validating or Enter.
        mbln編集中 = True

    End Sub
#End Region

#Region "テキスト検証処理"
    '   機能      : テキストBoxでEnter以外でコントロール間離動の場合
    '   返り値    : なし
    '   機能説明  : 数値テキストBoxならば範囲チェックし、範囲外ならば範囲内に補正する
    '               また、Textを更新する
    '   備考      : 
    Private Sub テキスト_Validating _
    (ByVal sender As Object, _
    ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles _
            txt上記述.Validating, txt下記述.Validating, _
            txt上数値.Validating, txt下数値.Validating, _
            txt文字サイズ.Validating, txt文字オフセット.Validating, txt記号サイズ.Validating, _
            txt角度.Validating, _
            txt削り代.Validating

        テキスト更新(sender)

    End Sub
#End Region

#Region "テキスト更新"
    '   機能      : テキストBoxでEnter以外でコントロール間離動の場合
    '   返り値    : なし
    '   機能説明  : 数値テキストBoxならば範囲チェックし、範囲外ならば範囲内に補正する
    '               また、Textを更新する
    '   備考      : 
    Private Sub テキスト更新(ByVal sender As Object)

        ' Before any edit since load, nothing is reparsed and the loaded values stand.
        If mbln編集中 = False Then Exit Sub

        ' Callers pass only TextBox senders: KeyPress checks the type first and Validating is
        ' wired only to text boxes.
        Dim txt As TextBox = sender
        Dim sng数値 As Single

        ' Branches on the control's Name string, so renaming a box changes its branch; any name
        ' not listed falls into Case Else and ends up in msng削り代.
        Select Case txt.Name

            Case "txt上記述", "txt下記述" '記述
                ' Free text is cut to its first 30 characters.
                txt.Text = Microsoft.VisualBasic.Left(txt.Text, 30)

            Case "txt文字オフセット" '距離0～99.999扱い
                ' Text that is not numeric leaves the field unchanged, and the line after the If
                ' rewrites the box with the old value. Comparing the String with a Single converts
                ' the text to a number, e.g. "150" gives 99.999 and "-3" gives 0.
                If IsNumeric(txt.Text) Then
                    If txt.Text > 99.999F Then
                        msng文字オフセット = 99.999
                    ElseIf txt.Text < 0 Then
                        msng文字オフセット = 0
                    Else
                        msng文字オフセット = txt.Text
                    End If
                End If
                txt.Text = msng文字オフセット.ToString("0.####")

            ' Clamped to -180 through 180, e.g. "200" gives 180 and "-190" gives -180.
            Case "txt角度" '角度-180～180度
                If IsNumeric(txt.Text) Then
                    If txt.Text > 180 Then
                        msng角度 = 180
                    ElseIf txt.Text < -180 Then
                        msng角度 = -180
                    Else
                        msng角度 = txt.Text
                    End If
                End If
                txt.Text = msng角度.ToString("0.####")

            Case "txt記号サイズ", "txt文字サイズ"
                Select Case txt.Name
                    Case "txt記号サイズ"
                        ' Starts from the stored value so that non-numeric text reverts to it.
                        sng数値 = msng記号サイズ
                    Case Else
                        sng数値 = msng文字サイズ
                End Select

                If IsNumeric(txt.Text) Then
                    ' The lower bound 0.0001 keeps sizes above zero, e.g. "0" becomes 0.0001.
                    If txt.Text > 99.999F Then
                        sng数値 = 99.999
                    ElseIf txt.Text < 0.0001F Then
                        sng数値 = 0.0001
                    Else
                        sng数値 = txt.Text
                    End If
                End If
                txt.Text = sng数値.ToString("0.####")
                Select Case txt.Name
                    Case "txt記号サイズ"
                        msng記号サイズ = sng数値
                    Case Else
                        msng文字サイズ = sng数値
                End Select

            ' Covers txt上数値, txt下数値 and txt削り代, with the same 0.0001 to 99.999 range.
            Case Else                      '寸法(0.0001～99.999)

                Select Case txt.Name
                    Case "txt上数値"
                        sng数値 = msng上数値
                    Case "txt下数値"
                        sng数値 = msng下数値
                    ' Here Case Else is txt削り代.
                    Case Else
                        sng数値 = msng削り代
                End Select

                If IsNumeric(txt.Text) Then
                    If txt.Text > 99.999F Then
                        sng数値 = 99.999
                    ElseIf txt.Text < 0.0001F Then
                        sng数値 = 0.0001
                    Else
                        sng数値 = txt.Text
                    End If
                End If
                txt.Text = sng数値.ToString("0.####")
                Select Case txt.Name
                    Case "txt上数値"
                        msng上数値 = sng数値
                    Case "txt下数値"
                        msng下数値 = sng数値
                    Case Else
                        msng削り代 = sng数値
                End Select
        End Select

    End Sub
#End Region

#Region "コントロール間カーソル移動処理"
    '   機能      : Enter処理
    '   返り値    : なし
    '   機能説明  : 
    '   備考      : 
    Private Sub タブ管理(ByVal sender As Object)

        ' Enter moves focus in a fixed order, and CanFocus checks skip controls that 状態変更 disabled
        ' or hid; txt角度 wraps around to cbo一括寸法.
        If sender Is cbo一括寸法 Then
            cbo使用点数.Focus()
        ElseIf sender Is cbo使用点数 Then
            ' In one-point mode the group is disabled, so focus goes straight to cbo基準点1;
            ' otherwise it goes to whichever option button is checked.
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
            ' cbo基準点1 is disabled in two-point centre mode and the size boxes are disabled when an
            ' entry of cbo一括寸法 is chosen, so the chain skips on to cbo旧入力.
            If cbo基準点1.CanFocus Then
                cbo基準点1.Focus()
            ElseIf txt文字サイズ.CanFocus Then
                txt文字サイズ.Focus()
            Else
                cbo旧入力.Focus()
            End If
        ElseIf sender Is cbo基準点1 Then
            If txt文字サイズ.CanFocus Then
                txt文字サイズ.Focus()
            Else
                cbo旧入力.Focus()
            End If
        ElseIf sender Is txt文字サイズ Then
            txt文字オフセット.Focus()
        ElseIf sender Is txt文字オフセット Then
            txt記号サイズ.Focus()
        ElseIf sender Is txt記号サイズ Then
            cbo旧入力.Focus()
        ElseIf sender Is cbo旧入力 Then
            cbo指示記号.Focus()
        ElseIf sender Is cbo指示記号 Then
            chk全周面同一.Focus()
        ElseIf sender Is chk全周面同一 Then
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
            chk記号で出力.Focus()
        ElseIf sender Is chk記号で出力 Then
            cbo上パラメータ.Focus()
        ElseIf sender Is cbo上パラメータ Then
            ' A hidden box also fails CanFocus, so only the visible one of txt上数値 and txt上記述 is
            ' taken. With upper "無し" everything after it is disabled, so focus goes to the angle
            ' when it is shown, otherwise back to cbo使用点数.
            If txt上数値.CanFocus Then
                txt上数値.Focus()
            ElseIf txt上記述.CanFocus Then
                txt上記述.Focus()
            ElseIf cbo下パラメータ.CanFocus Then
                cbo下パラメータ.Focus()
            ElseIf txt角度.CanFocus Then
                txt角度.Focus()
            Else
                cbo使用点数.Focus()
            End If
        ElseIf sender Is txt上数値 Or sender Is txt上記述 Then
            cbo下パラメータ.Focus()
        ElseIf sender Is cbo下パラメータ Then
            If txt下数値.CanFocus Then
                txt下数値.Focus()
            ElseIf txt下記述.CanFocus Then
                txt下記述.Focus()
            ElseIf txt角度.CanFocus Then
                txt角度.Focus()
            Else
                cbo使用点数.Focus()
            End If
        ElseIf sender Is txt下数値 Or sender Is txt下記述 Then
            ' The angle box is hidden in two-point mode, so focus then returns to cbo使用点数.
            If txt角度.CanFocus Then
                txt角度.Focus()
            Else
                cbo使用点数.Focus()
            End If
        ElseIf sender Is txt角度 Then
            cbo一括寸法.Focus()
        End If

    End Sub
#End Region

#Region "数値のコントロール値変更処理"
    '   機能      : 数値のコントロール値変更
    '   返り値    : なし
    '   機能説明  : コントロールの状態を更新し、必要なら再描画する
    '   備考      : 
    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cbo使用点数.SelectedIndexChanged, cbo一括寸法.SelectedIndexChanged, _
            chk削り代出力.CheckedChanged, _
            cbo基準点1.SelectedIndexChanged, cbo指示記号.SelectedIndexChanged, _
            cbo上パラメータ.SelectedIndexChanged, cbo下パラメータ.SelectedIndexChanged, _
            rdo二点指定方法_1.CheckedChanged, rdo二点指定方法_2.CheckedChanged, _
            cbo旧入力.SelectedIndexChanged

        ' Ignores changes made while データ読込 or the preset block below fills controls.
        If mblnイベント停止 Then Exit Sub

        ' A legacy finish choice replaces the current settings with an equivalent JIS setting: no
        ' lay direction, no method, no all-round mark, no allowance and no lower parameter.
        If sender Is cbo旧入力 Then
            If cbo旧入力.SelectedIndex <> 0 Then
                ' Stops events while the controls are set from code, so these assignments do not
                ' call back into this handler.
                mblnイベント停止 = True
                cbo筋目方向.SelectedIndex = 0
                cbo加工方法.SelectedIndex = 0
                chk全周面同一.Checked = False
                chk削り代出力.Checked = False

                cbo下パラメータ.SelectedIndex = 0

                ' Index 7 "～" gives the no-removal symbol (指示記号 index 1) and no parameter. Every
                ' other index gives the removal symbol with Ra and a value, e.g. index 4
                ' "▽▽半(3.2)" gives Ra 3.2.
                If cbo旧入力.SelectedIndex = 7 Then
                    cbo指示記号.SelectedIndex = 1
                    cbo上パラメータ.SelectedIndex = 0
                Else
                    cbo指示記号.SelectedIndex = 0
                    cbo上パラメータ.SelectedIndex = 1

                    Select Case cbo旧入力.SelectedIndex
                        Case 1
                            msng上数値 = 25
                        Case 2
                            msng上数値 = 12.5
                        Case 3
                            msng上数値 = 6.3
                        Case 4
                            msng上数値 = 3.2
                        Case 5
                            msng上数値 = 1.6
                        Case 6
                            msng上数値 = 0.2
                    End Select
                    ' Setting the text raises TextChanged, which marks the form as edited, so a
                    ' later validation reparses the same value.
                    txt上数値.Text = msng上数値

                End If

                mblnイベント停止 = False

            End If
        End If

        状態変更()


        '再描画が必要なら
        If sender Is cbo使用点数 Or sender Is rdo二点指定方法_1 Or _
           sender Is rdo二点指定方法_2 Or sender Is cbo基準点1 Or _
           sender Is cbo旧入力 Or sender Is cbo指示記号 Or _
           sender Is cbo上パラメータ Or sender Is cbo指示記号 Then

            ' Repaints only for selections that change the sample, such as the symbol type or the
            ' reference button position.
            Invalidate()

        End If

    End Sub
#End Region

#Region "ボタン「戻る」のClick処理"
    '   機能      : ボタン「戻る」のClick処理
    '   返り値    : なし
    '   機能説明  : フォームを閉じる
    '   備考      :
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click

        ' Saves the settings, opens frm仕上記号 and closes this form.
        Me.Cursor = Cursors.WaitCursor

        データ書込()

        Dim fm2 As New frm仕上記号
        fm2.Show()
        Close()

    End Sub
#End Region

#Region "再描画処理(Paintイベント)"
    '   機能      : 再描画時に発生するイベント ※Invalidateメソッドを呼んだとき
    '   返り値    : なし
    '   機能説明  : 仕上記号の見本を描画する
    '   備考      : 
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        ' Draws a fixed sample symbol with example texts; apart from the symbol type and button
        ' positions, it does not reflect the current values.
        Dim sf_図形 As System.Drawing.Graphics
        Dim sp_ペン As System.Drawing.Pen
        Dim sb_図形 As System.Drawing.SolidBrush
        sf_図形 = Me.CreateGraphics
        sp_ペン = New System.Drawing.Pen(Color.Black, 1)
        sb_図形 = New System.Drawing.SolidBrush(Color.Black)

        Dim sng_オフセット As Single
        Dim sng_記号左Y As Single
        Dim sng_記号左X As Single
        Dim sng_記号右X As Single
        Dim sng_記号爪X As Single
        Dim sng_記号爪Y As Single
        Dim sng_上線右X As Single
        Dim sng_削り代Y As Single
        Dim sng_基準線右X As Single
        Dim sng_加工X As Single
        Dim sng_加工Y As Single

        Dim sng左X As Single
        Dim sng左Y As Single
        Dim sng円左X As Single

        ' 10 / tan 30° ≈ 17.32 is the horizontal run of a leg that rises 30 px at 60° from
        ' horizontal. The tip (230, 306) goes to the left corner (212.68, 276), and the right leg
        ' runs on to the long arm at (264.64, 246).
        sng_オフセット = 10 / Math.Tan(30 * gconPi / 180)
        sng_記号左Y = 276
        sng_記号左X = mcon基準位置X - sng_オフセット
        sng_記号右X = mcon基準位置X + sng_オフセット
        sng_記号爪Y = sng_記号左Y - 30
        sng_記号爪X = sng_記号右X + sng_オフセット
        sng_上線右X = sng_記号爪X + 100
        ' Despite its name, this is used below as the left X end of the baseline, which runs from
        ' 160 to 380 at Y 306.
        sng_削り代Y = 160
        sng_基準線右X = 380

        Dim flt円サイズ As Single
        flt円サイズ = 20
        sng円左X = mcon基準位置X - (flt円サイズ * 0.5)

        Dim fnt_大 As New System.Drawing.Font("MS P明朝", 20)
        Dim fnt_斜体 As New System.Drawing.Font("MS P明朝", 20, FontStyle.Italic)


        sf_図形.DrawLine(sp_ペン, mcon基準位置X, mcon基準位置Y, sng_記号左X, sng_記号左Y)
        sf_図形.DrawLine(sp_ペン, mcon基準位置X, mcon基準位置Y, sng_記号爪X, sng_記号爪Y)
        sf_図形.DrawLine(sp_ペン, sng_記号爪X, sng_記号爪Y, sng_上線右X, sng_記号爪Y)
        sf_図形.DrawLine(sp_ペン, sng_削り代Y, mcon基準位置Y, sng_基準線右X, mcon基準位置Y)

        ' Index 0 closes the triangle with a bar and index 1 draws a 20 px circle below the corner
        ' line; index 2 leaves the symbol open.
        Select Case cbo指示記号.SelectedIndex
            Case 0
                sf_図形.DrawLine(sp_ペン, sng_記号左X, sng_記号左Y, sng_記号右X, sng_記号左Y)
            Case 1
                sf_図形.DrawArc(sp_ペン, sng円左X, sng_記号左Y, flt円サイズ, flt円サイズ, 0, 360)
        End Select

        ' Example texts placed around the sample: method "G" above the arm, allowance "0.1", lay
        ' "⊥", and the Ra and Rz rows under the arm.
        sng_加工X = sng_記号爪X
        sng_加工Y = sng_記号爪Y - 32
        sf_図形.DrawString("G", fnt_大, sb_図形, sng_加工X, sng_加工Y)
        sng_加工X = sng_記号左X - 45
        sng_加工Y = 274
        sf_図形.DrawString("0.1", fnt_大, sb_図形, sng_加工X, sng_加工Y)
        sng_加工X = sng_記号右X - 7
        sf_図形.DrawString("⊥", fnt_大, sb_図形, sng_加工X, sng_加工Y)

        sng_加工X = sng_記号右X + 25
        sng_加工Y = sng_記号爪Y
        sf_図形.DrawString("Ra", fnt_斜体, sb_図形, sng_加工X, sng_加工Y)
        sng_加工X = sng_記号右X + 70
        sf_図形.DrawString("1.6", fnt_大, sb_図形, sng_加工X, sng_加工Y)

        sng_加工X = sng_記号右X + 25
        sng_加工Y = sng_記号爪Y + 24
        sf_図形.DrawString("Rz", fnt_斜体, sb_図形, sng_加工X, sng_加工Y)
        sng_加工X = sng_記号右X + 70
        sf_図形.DrawString("0.2", fnt_大, sb_図形, sng_加工X, sng_加工Y)

        '加工方法
        sng_加工X = sng_記号爪X + 28
        sng_加工Y = sng_記号爪Y - 23
        ' Each leader runs from a part of the sample to the control that sets it; the end points
        ' follow the controls' positions, so moving a control in the designer moves its line.
        sng左X = lbl加工方法.Left
        sng左Y = lbl加工方法.Top + 14
        sf_図形.DrawLine(sp_ペン, sng_加工X, sng_加工Y, sng左X, sng左Y)

        '筋目方向
        sng_加工X = sng_記号右X + 12
        sng_加工Y = sng_記号左Y - 2
        sng左X = sng_記号右X + 12
        sng左Y = lbl筋目方向.Top + lbl筋目方向.Height + 2
        sf_図形.DrawLine(sp_ペン, sng_加工X, sng_加工Y, sng左X, sng左Y)

        '指示記号
        sng_加工X = mcon基準位置X
        sng_加工Y = sng_記号左Y - 5
        sng左X = cbo指示記号.Left + cbo指示記号.Width
        sng左Y = cbo指示記号.Top + cbo指示記号.Height
        sf_図形.DrawLine(sp_ペン, sng_加工X, sng_加工Y, sng左X, sng左Y)

        '削り代
        sng_加工X = sng_記号左X - 48
        sng_加工Y = sng_記号左Y + 10
        sng左X = chk削り代出力.Left + chk削り代出力.Width
        sng左Y = chk削り代出力.Top + 10
        sf_図形.DrawLine(sp_ペン, sng_加工X, sng_加工Y, sng左X, sng左Y)

        '上パラメータ
        sng_加工X = sng_上線右X + 3
        sng_加工Y = sng_記号爪Y + 25
        sng左X = lbl上パラメータ.Left
        sng左Y = lbl上パラメータ.Top + 14
        sf_図形.DrawLine(sp_ペン, sng_加工X, sng_加工Y, sng左X, sng左Y)

        ' Links btn基準点1's top-right corner to the baseline just below; the button's Left comes
        ' from 状態変更, so the line follows the chosen reference.
        sf_図形.DrawLine(sp_ペン, btn基準点1.Left + btn基準点1.Width, btn基準点1.Top, btn基準点1.Left + btn基準点1.Width + 25, 311)

        ' In one-point mode a leader runs from the baseline's right end to the angle label; in
        ' two-point mode it runs from btn基準点2 instead.
        If cbo使用点数.SelectedIndex = 0 Then
            sng_加工X = sng_基準線右X + 5
            sng_加工Y = 311
            sng左X = (lbl角度.Left - 2)
            sng左Y = lbl角度.Top
            sf_図形.DrawLine(sp_ペン, sng_加工X, sng_加工Y, sng左X, sng左Y)
        Else
            sf_図形.DrawLine(sp_ペン, btn基準点2.Left, btn基準点2.Top, sng_基準線右X + 5, 311)
        End If

        ' Fonts, brush, pen and the Graphics are created on each paint and disposed before
        ' returning.
        fnt_大.Dispose()
        fnt_斜体.Dispose()
        sb_図形.Dispose()
        sp_ペン.Dispose()
        sf_図形.Dispose()
    End Sub
#End Region

#Region "ボタン「初期化」のClick処理"
    '   機能      : ボタン「初期化」のClick処理
    '   返り値    : なし
    '   機能説明  : 初期値のデータを読み込む
    '   備考      :
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click

        ' Asks for confirmation; the defaults are loaded into the controls only, and reach the
        ' database at the next データ書込.
        If MsgBoxResult.No = MsgBox("初期化しますか？", _
                                    MsgBoxStyle.Question Or MsgBoxStyle.YesNo, _
                                    "初期化") Then
            Exit Sub
        End If

        データ読込(True)
        状態変更()
        ' Repaints because the symbol type and the reference button may have changed.
        Invalidate()

    End Sub
#End Region

#Region "ボタン作図のClick処理"
    '   機能      : ボタン作図のClick処理
    '   返り値    : なし
    '   機能説明  : 仕上記号を作図する
    '   備考      :
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click

        '別プログラムで必要となるデータをデータベースに登録する
        データ書込()

        '基準点があちこち移動しないように、基準点を描画する
        基準点書込()

        'このフォームに関連した変数定義
        Dim bln反時計 As Boolean    '左記号の向き
        ' cbo基準点1 index: 0 tip, 1 centre, 2 left, 3 right.
        Dim byt基準点位置 As Byte   'グリップ点と基準点の位置関係
        Dim sng基準点1座標X As Single
        Dim sng基準点1座標Y As Single
        Dim sng角度 As Single    '角度
        Dim lngコンテキスト As Long
        Dim uti仕上渡し As 仕上渡し

        Dim bln表示 As Boolean
        Dim bln結果 As Boolean

        ' In one-point mode the symbol is placed at point 1 with the chosen reference position and
        ' the typed angle.
        sng基準点1座標X = gsng基準点1X
        sng基準点1座標Y = gsng基準点1Y
        byt基準点位置 = cbo基準点1.SelectedIndex

        '角度の取得
        If cbo使用点数.SelectedIndex = 0 Then
            sng角度 = msng角度 '角度位置の場合
        Else
            '二点指定の場合は 左上角度と基準位置を求める

            If gsng基準点1X = gsng基準点2X Then
                If gsng基準点1Y = gsng基準点2Y Then
                    Result = MsgBox("基準点が同座標になっています", MsgBoxStyle.Information, "仕上記号JIS01")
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
                ' The general case uses 度数算出 with point 2 then point 1, and a result above 180 is
                ' folded into the negative range, e.g. 270 becomes -90.
                sng角度 = 度数算出(gsng基準点2Y, gsng基準点2X, gsng基準点1Y, gsng基準点1X)
                If sng角度 > 180 Then sng角度 = -180 + (sng角度 - 180)
            End If

            ' In option 2 the midpoint becomes the reference point with the centre position, e.g.
            ' points (0, 0) and (10, 4) give (5, 2).
            If rdo二点指定方法_1.Checked = False Then
                '二点間が記号中心の場合の基準点の算出
                sng基準点1座標X = ((gsng基準点2X - gsng基準点1X) * 0.5) + gsng基準点1X
                sng基準点1座標Y = ((gsng基準点2Y - gsng基準点1Y) * 0.5) + gsng基準点1Y
                byt基準点位置 = 1  '中央
            End If
        End If

        'コマンド受付終了
        lngコンテキスト = 命令準備()
        ' A zero context means the command could not be started, so nothing is drawn; the settings
        ' were already saved above.
        If lngコンテキスト = 0 Then Exit Sub

        '仕上記号に必要なデータをまとめる
        With uti仕上渡し
            ' Combo indices are passed unchanged, so the item order in frmLoad must match what the
            ' drawing routine expects.
            .byt記号数 = cbo指示記号.SelectedIndex
            .byt表記 = cbo加工方法.SelectedIndex
            .byt筋目方向 = cbo筋目方向.SelectedIndex
            .bln削り代出力 = chk削り代出力.Checked
            .sng粗さ = msng削り代
            .byt上パラメータ = cbo上パラメータ.SelectedIndex
            .sng上数値 = msng上数値
            .str上記述 = txt上記述.Text
            .byt下パラメータ = cbo下パラメータ.SelectedIndex
            .sng下数値 = msng下数値
            .str下記述 = txt下記述.Text
            ' Uses the individual sizes with "指定無し"; otherwise it uses the chosen batch entry,
            ' with index - 1 matching the list built in frmLoad.
            If cbo一括寸法.SelectedIndex = 0 Then
                .sng文字サイズ = msng文字サイズ
                .sng文字オフセット = msng文字オフセット
                .sng記号サイズ = msng記号サイズ
            Else
                .sng文字サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng仕上_文字サイズ
                .sng文字オフセット = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng仕上_文字オフセット
                .sng記号サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng仕上_記号サイズ
            End If
            .bln記号で出力 = chk記号で出力.Checked
        End With


        '全周面同一かどうか
        bln表示 = chk全周面同一.Checked

        'スタイルテーブルのデータ取得
        gstu現在スタイルデータ.bln出力済み = False

        ' Drawing stops when the style setup reports False.
        bln結果 = 文字スタイル設定(lngコンテキスト, 5)
        If bln結果 = False Then Exit Sub

        '仕上記号を作図する
        仕上記号JIS01出力(lngコンテキスト _
                        , sng基準点1座標X _
                        , sng基準点1座標Y _
                        , byt基準点位置 _
                        , uti仕上渡し _
                        , bln表示 _
                        , sng角度 _
                        )

    End Sub
#End Region

#Region "基準点クリックボタンの処理"
    '   機能      : 基準点を指定する 
    '   返り値    : なし
    '   機能説明  : 正常に移動が出来たなら座標を更新する
    '   備考      : 
    Private Sub btn基準点_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn基準点2.Click, btn基準点1.Click

        ' Disables the form while a point is picked, so no other control can fire during the pick;
        ' it is re-enabled afterwards.
        Me.Enabled = False

        If sender Is btn基準点1 Then
            基準点指定(Me, 1)
        Else
            基準点指定(Me, 2)
        End If

        Me.Enabled = True

    End Sub
#End Region

End Class

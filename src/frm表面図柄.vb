' Lets the user pick one of three patterns from cbo図柄 (index 0, 1 or 2) and edit its settings,
' showing or enabling only the fields that fit the current combo and checkbox choices. On load the
' combo items are filled first, then stored data is read, and only after that are the field states
' set and the arc radius shown. 状態変更 works out every control's visibility from the selected
' indexes alone, so it can be called again after any change. The back button saves the data and
' the base point before it opens the main menu and closes this form.
Partial Public Class frm表面図柄
    Inherits System.Windows.Forms.Form

#Region "コントロール状態変更"
    '	機能：	オブジェクトの状態変更
    '	引数：	なし
    '	戻値：	なし
    '	備考：

    Private Sub 状態変更()

        ' blnBV is reused for several groups of controls in turn, so each group takes the value
        ' set just before it.
        Dim blnBV As Boolean

        'オブジェクト状態設定

        '繰り返し項目表示
        If cbo図柄.SelectedIndex = 0 Then
            ' For index 0 the two radio buttons make exactly one of the lead and angle boxes
            ' editable.
            blnBV = True
            lbl中心半径.Text = "中心半径"
            If rdoネジ傾き_1.Checked = True Then
                txtリード.ReadOnly = False
                txt角度.ReadOnly = True
            Else
                txtリード.ReadOnly = True
                txt角度.ReadOnly = False
            End If
        Else
            blnBV = False
            lbl中心半径.Text = "穴径"
        End If

        lblネジ種類.Visible = blnBV
        cboネジ種類.Visible = blnBV
        grp優先事項.Visible = blnBV
        grp図柄上下反転.Visible = blnBV
        grpネジ傾き.Visible = blnBV
        lblリード.Visible = blnBV
        txtリード.Visible = blnBV
        lbl角度.Visible = blnBV
        txt角度.Visible = blnBV

        ' The radius box appears only for index 0 with the second thread type, or for index 2,
        ' where the label was changed to 穴径 above.
        If (cbo図柄.SelectedIndex = 0 And cboネジ種類.SelectedIndex = 1) _
        Or (cbo図柄.SelectedIndex = 2) Then
            lbl中心半径.Visible = True
            txt中心半径.Visible = True
        Else
            lbl中心半径.Visible = False
            txt中心半径.Visible = False
        End If

        If cbo図柄.SelectedIndex = 0 _
        Or cbo図柄.SelectedIndex = 1 Then
            blnBV = True
        Else
            blnBV = False
        End If

        lbl形状.Visible = blnBV
        cbo形状.Visible = blnBV
        lbl開先幅.Visible = blnBV
        txt開先幅.Visible = blnBV
        lbl深さ.Visible = blnBV
        txt深さ.Visible = blnBV

        ' The group is also hidden unless index 0 is chosen, so this enabling matters only for the
        ' first two thread types.
        If (cbo図柄.SelectedIndex = 0 And cboネジ種類.SelectedIndex <> 2) Then
            grp図柄上下反転.Enabled = True
        Else
            grp図柄上下反転.Enabled = False
        End If

        Dim blnBV2 As Boolean
        If cbo図柄.SelectedIndex = 1 Then
            blnBV = True
            blnBV2 = False
            ' The 条数 row is hidden for index 1, so 列数 moves up into its place; otherwise it sits
            ' one 24-pixel row below it.
            lbl列数.Top = lbl条数.Top
            txt列数.Top = txt条数.Top

        Else
            blnBV = False
            blnBV2 = True
            lbl列数.Top = lbl条数.Top + 24
            txt列数.Top = txt条数.Top + 24
        End If
        lbl条数.Visible = blnBV2
        txt条数.Visible = blnBV2
        lbl開始角度.Visible = blnBV2
        txt開始角度.Visible = blnBV2

        lbl開先角.Visible = blnBV
        cbo開先角.Visible = blnBV
        lbl開先角の大きさ.Visible = blnBV
        txt開先角の大きさ.Visible = blnBV

        ' The size box is editable only when a corner treatment other than the "none" index is
        ' chosen.
        If cbo図柄.SelectedIndex = 1 And cbo開先角.SelectedIndex <> gcon角処理_無し Then
            lbl開先角の大きさ.Enabled = True
            txt開先角の大きさ.Enabled = True
        Else
            lbl開先角の大きさ.Enabled = False
            txt開先角の大きさ.Enabled = False
        End If

        If cbo図柄.SelectedIndex = 1 _
        And (cbo形状.SelectedIndex = 0 _
        Or cbo形状.SelectedIndex = 1) Then
            blnBV = True
        Else
            blnBV = False
        End If

        lbl底角.Visible = blnBV
        cbo底角.Visible = blnBV
        lbl底角の大きさ.Visible = blnBV
        txt底角の大きさ.Visible = blnBV

        ' The shape combo keeps its index while hidden for holes, so the pattern selection is
        ' checked as well as the index.
        If (cbo図柄.SelectedIndex = 0 Or cbo図柄.SelectedIndex = 1) _
        And (cbo形状.SelectedIndex = 0 _
        Or cbo形状.SelectedIndex = 1) _
        And cbo底角.SelectedIndex <> gcon角処理_無し Then
            lbl底角の大きさ.Enabled = True
            txt底角の大きさ.Enabled = True
        Else
            lbl底角の大きさ.Enabled = False
            txt底角の大きさ.Enabled = False
        End If

        ' The bottom width applies only to the first shape index, which is the first item that
        ' frmLoad adds to cbo形状.
        If (cbo図柄.SelectedIndex = 0 Or cbo図柄.SelectedIndex = 1) And cbo形状.SelectedIndex = 0 Then
            lbl底幅.Visible = True
            txt底幅.Visible = True
        Else
            lbl底幅.Visible = False
            txt底幅.Visible = False
        End If

        ' These labels show the arc radius that 円弧半径計算 writes, so they appear only for the third
        ' shape.
        If (cbo図柄.SelectedIndex = 0 Or cbo図柄.SelectedIndex = 1) And cbo形状.SelectedIndex = 2 Then
            lbl半径_h.Visible = True
            lbl半径.Visible = True
        Else
            lbl半径_h.Visible = False
            lbl半径.Visible = False
        End If

        If cbo図柄.SelectedIndex = 1 _
        Or cbo図柄.SelectedIndex = 2 Then
            blnBV = True
        Else
            blnBV = False
        End If
        lblピッチ.Visible = blnBV
        txtピッチ.Visible = blnBV
        lbl開始距離.Visible = blnBV
        txt開始距離.Visible = blnBV
        lbl列数.Visible = blnBV
        txt列数.Visible = blnBV

        If chk基準線使用.Checked = True Then
            lbl余分長さ.Enabled = True
            txt余分長さ.Enabled = True
        Else
            lbl余分長さ.Enabled = False
            txt余分長さ.Enabled = False
        End If
    End Sub
#End Region

#Region "円弧半径表示サブ"
    '	機能：	円弧半径表示
    '	引数：	なし
    '	戻値：	なし
    '	備考：

    Private Sub 円弧半径計算()

        Dim dblR As Double = 0
        Dim dblW As Double

        ' dblW is half the groove width. When it is greater than the depth, the result equals
        ' (W²+d²)/(2d). For example, width 10 and depth 3 give (25+9)/6 ≈ 5.667. Otherwise the
        ' radius is just W.
        dblW = msng開先幅 * 0.5
        If dblW > msng深さ Then
            dblR = System.Math.Abs((System.Math.Pow(CDbl(msng深さ), 2) - System.Math.Pow(dblW, 2)) / (2.0F * msng深さ)) + msng深さ
        Else
            dblR = dblW
        End If

        ' Rounds to three decimals, so 5.6667 becomes 5667 × 0.001 = 5.667. Math.Round sends exact
        ' halves to the even integer.
        lbl半径_h.Text = CStr(CDbl(CStr(System.Math.Round(dblR * 1000))) * 0.001)
    End Sub
#End Region

    Private Sub btn戻る_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn戻る.Click
        Me.Cursor = Cursors.WaitCursor

        'データ書込
        Call データ書込()
        '基点・向き書き込み
        Call 基準点書込()

        ' Both writes finish before the menu opens and this form closes.
        Dim frmF As New frmメインメニュー
        frmF.Show()
        Close()
    End Sub

    Private Sub frmLoad(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'ヘルプコンテキストＩＤ設定
        Dim HelpProvider1 As System.Windows.Forms.HelpProvider
        HelpProvider1 = New System.Windows.Forms.HelpProvider
        HelpProvider1.HelpNamespace = Application.StartupPath & "\kurara.chm"
        HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)
        HelpProvider1.SetHelpKeyword(Me, "107000")

        '図柄コンボ設定
        With Me.cbo図柄.Items
            .Add("ネジ切り")
            .Add("溝切り")
            .Add("穴開け")
        End With
        'ネジ種類コンボ設定
        With Me.cboネジ種類.Items
            .Add("通常")
            .Add("反転")
            .Add("交差")
        End With
        '形状コンボ設定
        With Me.cbo形状.Items
            .Add("四角")
            .Add("三角")
            .Add("円弧")
        End With
        '開先角コンボ設定
        With Me.cbo開先角.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With
        '底角コンボ設定
        With Me.cbo底角.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With
        '円弧半径位置の調整
        lbl半径.Top = lbl底角.Top
        ' The radius labels share the rows of the bottom-angle controls. The two sets are never
        ' visible together, because 状態変更 shows the bottom angle only for shapes 0 and 1 and the
        ' radius only for shape 2.
        lbl半径_h.Top = Me.cbo底角.Top
        'データベース設定設定
        Connection.ConnectionString = gstr接続文字列

        mstrTarget = ""

        'データ読込
        Call データ読込(False)

        ' Runs after the data is read, so the visibility and the radius reflect the loaded combo
        ' indexes and the msng開先幅 and msng深さ values.
        Call 状態変更()
        Call 円弧半径計算()

        ' Cleared last, so the flag is false once all loading and setup are complete.
        mbln編集中 = False
        Me.Cursor = Cursors.Default

    End Sub

End Class

' A roll-drawing input form: it loads flange and shaft figure lists from the database, enables or
' hides input controls to match the current choices, and counts how many corner treatments are in
' effect. Its values live in the module-level m fields and global g structures. データ読込 fills them
' on load, and データ書込 plus 基準点書込 save them before the form switches to another screen or draws.
' Drawing runs a roll check, an optional layer check and command preparation in turn, and stops at
' the first failure.
Partial Public Class frmロール
    Inherits System.Windows.Forms.Form

    'データ用変数

#Region " 状態変更 "
    ''' <summary>
    ''' Sets each control group's Enabled, Visible or Text from the current selections. blnBack is a
    ''' scratch flag that every group assigns before using, so groups can be reordered without
    ''' carrying over a stale value.
    ''' </summary>
    Private Sub 状態変更()

        Dim blnBack As Boolean

        ' Indices 0 to 2 are the single views added in frmLoad. Indices 3 to 6 combine views, so
        ' only those enable the distance between views; for example 正面図と側面図 (index 3) enables it.
        Select Case cbo作図種類.SelectedIndex
            Case 0, 1, 2    '正,側,裏
                blnBack = False
            Case Else
                blnBack = True
        End Select

        lbl図間距離.Enabled = blnBack
        txt図間距離.Enabled = blnBack

        '断面
        With rdo本体内部_1
            blnBack = .Checked
            grp軸形状.Enabled = blnBack
            lbl内径.Enabled = blnBack
            txt内径.Enabled = blnBack
            chk左開先使用.Enabled = blnBack
            chk右開先使用.Enabled = blnBack
            lbl左フランジ番号.Enabled = blnBack
            cbo左フランジ番号.Enabled = blnBack
            lbl右フランジ番号.Enabled = blnBack
            cbo右フランジ番号.Enabled = blnBack
            chk溶接左パイプ.Enabled = blnBack
            chk溶接右パイプ.Enabled = blnBack
            lbl溶接半径.Enabled = blnBack
            txt溶接半径.Enabled = blnBack
            ' The outer and inner weld checkboxes need both the interior body option and shaft
            ' shape 1, which is stricter than the group enabled just above.
            If rdo本体内部_1.Checked And rdo軸形状_1.Checked Then
                blnBack = True
            Else
                blnBack = False
            End If
            chk溶接左外.Enabled = blnBack
            chk溶接左内.Enabled = blnBack
            lbl左溶接.Enabled = blnBack
            chk溶接右外.Enabled = blnBack
            chk溶接右内.Enabled = blnBack
            lbl右溶接.Enabled = blnBack
        End With

        ' Comparison binds tighter than And, so this reads Checked And (rdo軸形状_1.Checked = False).
        ' In that case only one shaft number applies: the label is renamed, the combo moves 130
        ' right of the flange combo, and the right shaft controls are hidden.
        If rdo本体内部_1.Checked And rdo軸形状_1.Checked = False Then
            blnBack = False
            lbl左軸番号.Text = "シャフト番号"
            cbo左軸番号.Left = cbo左フランジ番号.Left + 130
        Else
            blnBack = True
            lbl左軸番号.Text = "左軸番号"
            cbo左軸番号.Left = cbo左フランジ番号.Left
        End If
        ' Recomputed after the combo moves, so the label always ends 2 pixels left of the combo in
        ' either layout.
        lbl左軸番号.Left = cbo左軸番号.Left - lbl左軸番号.Width - 2
        lbl右軸番号.Visible = blnBack
        cbo右軸番号.Visible = blnBack

        '短縮
        If chk短縮表示.Checked = True Then
            blnBack = True
        Else
            blnBack = False
        End If
        lbl短縮長さ.Enabled = blnBack
        txt短縮長さ.Enabled = blnBack

        'ゴム巻無しの時
        If cboゴム巻.SelectedIndex = 0 Then
            blnBack = False
        Else
            blnBack = True
        End If
        lblゴム巻径.Enabled = blnBack
        txtゴム巻径.Enabled = blnBack
        lblゴム巻長さ.Enabled = blnBack
        txtゴム巻長さ.Enabled = blnBack
        chkハッチング.Enabled = blnBack

        ' Index 2 is 二重 (double wrap); only then does the first diameter become the upper wrap and
        ' the lower wrap diameter become editable.
        If cboゴム巻.SelectedIndex = 2 Then
            lblゴム巻径.Text = "ゴム上巻径"
            blnBack = True
        Else
            lblゴム巻径.Text = "ゴム巻径"
            blnBack = False
        End If
        lblゴム下巻径.Enabled = blnBack
        txtゴム下巻径.Enabled = blnBack

        'ハッチングボタン
        If cboゴム巻.SelectedIndex <> 0 And chkハッチング.Checked = True Then
            blnBack = True
        Else
            blnBack = False
        End If
        btnハッチング.Enabled = blnBack

        '左開先つき
        If rdo本体内部_1.Checked And chk左開先使用.Checked = True Then
            blnBack = True
        Else
            blnBack = False
        End If
        lbl左開先径.Enabled = blnBack
        txt左開先径.Enabled = blnBack
        lbl左開先長さ.Enabled = blnBack
        txt左開先長さ.Enabled = blnBack
        chk左二段目開先使用.Enabled = blnBack
        '右開先つき
        If rdo本体内部_1.Checked And chk右開先使用.Checked = True Then
            blnBack = True
        Else
            blnBack = False
        End If
        lbl右開先径.Enabled = blnBack
        txt右開先径.Enabled = blnBack
        lbl右開先長さ.Enabled = blnBack
        txt右開先長さ.Enabled = blnBack
        chk右二段目開先使用.Enabled = blnBack

        '左二段目開先
        If rdo本体内部_1.Checked And chk左開先使用.Checked = True And chk左二段目開先使用.Checked = True Then
            blnBack = True
        Else
            blnBack = False
        End If
        lbl左二段目開先径.Enabled = blnBack
        txt左二段目開先径.Enabled = blnBack
        lbl左二段目開先長さ.Enabled = blnBack
        txt左二段目開先長さ.Enabled = blnBack

        '右二段目開先
        If rdo本体内部_1.Checked And chk右開先使用.Checked = True And chk右二段目開先使用.Checked = True Then
            blnBack = True
        Else
            blnBack = False
        End If
        lbl右二段目開先径.Enabled = blnBack
        txt右二段目開先径.Enabled = blnBack
        lbl右二段目開先長さ.Enabled = blnBack
        txt右二段目開先長さ.Enabled = blnBack

        '基準線表示
        If chk基準線使用.Checked = True Then
            blnBack = True
        Else
            blnBack = False
        End If
        lbl余分長さ.Enabled = blnBack
        txt余分長さ.Enabled = blnBack

        'バルーン
        If chkバルーン使用.Checked = True Then
            blnBack = True
        Else
            blnBack = False
        End If
        lblバルーン余分.Enabled = blnBack
        txtバルーン余分.Enabled = blnBack
        btnバルーン.Enabled = blnBack

        '寸法
        If chk寸法使用.Checked = True Then
            blnBack = True
        Else
            blnBack = False
        End If
        lbl寸法開始縦余分.Enabled = blnBack
        txt寸法開始縦余分.Enabled = blnBack
        lbl寸法開始横余分.Enabled = blnBack
        txt寸法開始横余分.Enabled = blnBack
        lbl寸法間余分.Enabled = blnBack
        txt寸法間余分.Enabled = blnBack
        lbl一括寸法.Enabled = blnBack
        cbo一括寸法.Enabled = blnBack
        btn寸法.Enabled = blnBack

        ' Run last so the corner count shown always matches the state just applied.
        Call 角処理数カウント()

    End Sub

    ''' <summary>
    ''' Counts corner treatments whose type is nonzero and whose size is positive, only for corners
    ''' that exist under the current options, and shows the total in lbl角処理_h.
    ''' </summary>
    Private Sub 角処理数カウント()
        ' At most 14 corners can be counted (2 rubber, 2 outer, 2 inner, 4 per bevel side), well
        ' inside a Byte.
        Dim bytCount As Byte

        bytCount = 0

        If cboゴム巻.SelectedIndex <> 0 Then
            ' Example: with a single wrap, a left type of 1 with size 2.0 counts 1, while a right
            ' type of 0 adds nothing whatever its size.
            If mbytゴム巻左角処理 <> 0 And msngゴム巻左角の大きさ > 0.0# Then bytCount += 1
            If mbytゴム巻右角処理 <> 0 And msngゴム巻右角の大きさ > 0.0# Then bytCount += 1
        End If

        ' Outer corners count when there is a wrap or when the wrap length is shorter than the
        ' overall length; for example no wrap, wrap length 0 and length 100 still counts them.
        If cboゴム巻.SelectedIndex <> 0 Or msngゴム巻長さ < msng長さ Then
            If mbyt左外角処理 <> 0 And msng左外角の大きさ > 0.0# Then bytCount += 1
            If mbyt右外角処理 <> 0 And msng右外角の大きさ > 0.0# Then bytCount += 1
        End If

        ' Inner and bevel corners exist only for the interior body option; second-stage corners
        ' are nested under their first-stage bevel check.
        If rdo本体内部_1.Checked = True Then
            If mbyt左内角処理 <> 0 And msng左内角の大きさ > 0.0# Then bytCount += 1
            If mbyt右内角処理 <> 0 And msng右内角の大きさ > 0.0# Then bytCount += 1

            If chk左開先使用.Checked = True Then
                If mbyt左開先奥角処理 <> 0 And msng左開先奥角の大きさ > 0.0# Then bytCount += 1
                If mbyt中央左角処理 <> 0 And msng中央左角の大きさ > 0.0# Then bytCount += 1
                If chk左二段目開先使用.Checked = True Then
                    If mbyt左二段目開先手前角処理 <> 0 And msng左二段目開先手前角の大きさ > 0.0# Then bytCount += 1
                    If mbyt左二段目開先奥角処理 <> 0 And msng左二段目開先奥角の大きさ > 0.0# Then bytCount += 1
                End If
            End If

            If chk右開先使用.Checked = True Then
                If mbyt右開先奥角処理 <> 0 And msng右開先奥角の大きさ > 0.0# Then bytCount += 1
                If mbyt中央右角処理 <> 0 And msng中央右角の大きさ > 0.0# Then bytCount += 1
                If chk右二段目開先使用.Checked = True Then
                    If mbyt右二段目開先手前角処理 <> 0 And msng右二段目開先手前角の大きさ > 0.0# Then bytCount += 1
                    If mbyt右二段目開先奥角処理 <> 0 And msng右二段目開先奥角の大きさ > 0.0# Then bytCount += 1
                End If
            End If

        End If

        lbl角処理_h.Text = bytCount

    End Sub
#End Region

#Region " フォーム移動 "
    ''' <summary>
    ''' Shared handler for six buttons that routes on Button.Name, so renaming a button changes
    ''' where it leads; btn戻る falls to Case Else and opens frm図面作成. Input is saved before the next
    ''' form opens.
    ''' </summary>
    Private Sub フォーム移動(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btn戻る.Click, btn寸法.Click, btn角処理入力.Click, btn計算.Click, btn穴入力.Click, btnスナップリング溝入力.Click
        Dim btn As Button
        Dim frmFu As frm付属スナップ溝
        Dim frmF As frm付属穴

        btn = sender
        Me.Cursor = Cursors.WaitCursor

        Call データ書込()
        Call 基準点書込()

        Select Case btn.Name
            Case "btn角処理入力"
                Dim frm As New frmロール角処理
                frm.Show()
            Case "btnスナップリング溝入力"      '付属作成へとぶ
                ' Both attachment forms are opened with the sub serial number reset to 0; the snap
                ' ring path also clears the distance-update flag.
                gstuベアリング渡し.bln距離更新 = False
                gstu選択データ.lng図形サブ通し番号 = 0
                frmFu = New frm付属スナップ溝
                frmFu.Show()
            Case "btn穴入力"      '付属作成へとぶ
                gstu選択データ.lng図形サブ通し番号 = 0
                frmF = New frm付属穴
                frmF.Show()
            Case "btn寸法"
                Dim frm As New frmロール寸法
                frm.Show()
            Case "btn計算"
                Dim frm As New frmロール計算
                frm.Show()
            Case Else
                Dim frm As New frm図面作成
                frm.Show()
        End Select

        ' This form closes after the next one is shown; the wait cursor is not restored here.
        Me.Close()

    End Sub
#End Region

#Region " 作図 "
    ''' <summary>
    ''' Draws the roll. The form is disabled while a progress form is shown, and every exit path
    ''' re-enables it.
    ''' </summary>
    Private Sub btn作図_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn作図.Click
        Dim blnResult As Boolean
        Dim frmP As frm処理中
        Dim lngHandle As Long
        Dim blnRet As Boolean
        Dim udtチェック As ロールチェック用

        Me.Enabled = False
        gblnキャンセル = False
        frmP = New frm処理中
        frmP.Show()
        ' Lets the progress form paint before the long check and output steps run.
        Application.DoEvents()

        Call データ書込()
        Call 基準点書込()

        'ロールチェック
        '初期設定
        udtチェック.Initialize()
        udtチェック.strエラー場所 = "ロール"
        udtチェック.strエラー付加 = ""
        blnRet = ロールチェック(gstu選択データ.lng図形番号, udtチェック)
        If blnRet = False Or gblnキャンセル = True Then
            ' The progress form is closed here only when gblnキャンセル is False.
            If gblnキャンセル <> True Then frmP.Close()
            Me.Enabled = True
            Exit Sub
        End If

        If gstuオプション.blnレイヤーチェック = True Then
            blnResult = レイヤーチェック(True, True, True, True, True)
            If blnResult = False Then
                If gblnキャンセル <> True Then frmP.Close()
                Me.Enabled = True
                Exit Sub
            End If
        End If

        lngHandle = 命令準備()
        ' For a Long, Nothing equals 0, so a zero handle from 命令準備 is treated as failure.
        If lngHandle = Nothing Or gblnキャンセル = True Then
            If gblnキャンセル <> True Then frmP.Close()
            Me.Enabled = True
            Exit Sub
        End If

        '作図の準備完了
        gstu現在スタイルデータ.bln出力済み = False
        ' Output uses the first reference point written by 基準点書込 just above.
        blnRet = ロール出力(lngHandle, gsng基準点1X, gsng基準点1Y, gstu選択データ.lng図形番号, udtチェック)

        If gblnキャンセル <> True Then frmP.Close()
        Me.Enabled = True

    End Sub
#End Region

#Region " フォームロード "
    ''' <summary>
    ''' Sets the help topic, fills the choice lists, loads the figure lists, reads the stored data,
    ''' applies the control states and shows the attachment counts.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intCount As System.Windows.Forms.ButtonState
        Dim intRow As Integer
        Dim drwDrawing As System.Data.DataRowView
        Dim hlpヘルプ As New System.Windows.Forms.HelpProvider
        Dim dstData As New System.Data.DataSet
        Dim adpData As New System.Data.OleDb.OleDbDataAdapter
        Dim dtvData As New System.Data.DataView

        hlpヘルプ.HelpNamespace = System.Windows.Forms.Application.StartupPath & "\kurara.chm"
        hlpヘルプ.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        hlpヘルプ.SetHelpKeyword(Me, "101030")

        ' Item 0 is 指定無し, so list index n refers to gstu一括寸法(n - 1).
        With cbo一括寸法.Items
            .Add("指定無し")
            For intCount = 0 To gbyt一括寸法数 - 1
                .Add(gstu一括寸法(intCount).str名称)
            Next
        End With

        With cbo作図種類.Items
            .Add("正面図")
            .Add("側面図")
            .Add("裏面図")
            .Add("正面図と側面図")
            .Add("側面図と裏面図")
            .Add("正面図と裏面図")
            .Add("全図")
        End With

        With cboゴム巻.Items
            .Add("無し")
            .Add("一重")
            .Add("二重")
        End With

        '左右フランジ・シャフト番号
        cbo左フランジ番号.Items.Add("無し")
        cbo左軸番号.Items.Add("無し")
        cbo右フランジ番号.Items.Add("無し")
        cbo右軸番号.Items.Add("無し")

        Connection.ConnectionString = gstr接続文字列
        '図形データのセット
        'マスタ登録
        adpData = New System.Data.OleDb.OleDbDataAdapter _
        ("SELECT TM_図形.*, TS_図形種類.種類名 FROM TM_図形 LEFT JOIN TS_図形種類 ON TM_図形.種類 = TS_図形種類.種類 WHERE TM_図形.種類 = 2;", Connection)
        adpData.Fill(dstData, "TM_図形種類")
        '図形データテーブル作成
        dtvData.Table = dstData.Tables("TM_図形種類")
        ' Sorting by 図形番号 keeps the combo order and the array order the same.
        dtvData.Sort = "図形番号"
        mintフランジ図形数 = dtvData.Count
        If dtvData.Count > 0 Then
            ' ReDim to Count gives Count + 1 elements with element 0 unused; for example 3 flanges
            ' give elements 0 to 3 and combo items 0 to 3.
            ReDim mlngフランジ図形番号(dtvData.Count)
            For intRow = 0 To dtvData.Count - 1
                drwDrawing = dtvData.Item(intRow)
                mlngフランジ図形番号(intRow + 1) = drwDrawing.Item("図形番号")
                cbo左フランジ番号.Items.Add(drwDrawing.Item("図形番号") & " " & drwDrawing.Item("種類名") & " " & drwDrawing.Item("図形名"))
                cbo右フランジ番号.Items.Add(drwDrawing.Item("図形番号") & " " & drwDrawing.Item("種類名") & " " & drwDrawing.Item("図形名"))
            Next
        End If

        ' The dataset is cleared so the second fill holds only type 1 (shaft) rows under the same
        ' table name, and the view is then rebound to it.
        dstData.Reset()
        'マスタ登録
        adpData = New System.Data.OleDb.OleDbDataAdapter _
        ("SELECT TM_図形.*, TS_図形種類.種類名 FROM TM_図形 LEFT JOIN TS_図形種類 ON TM_図形.種類 = TS_図形種類.種類 WHERE TM_図形.種類 = 1;", Connection)
        adpData.Fill(dstData, "TM_図形種類")
        '図形データテーブル作成
        dtvData.Table = dstData.Tables("TM_図形種類")
        dtvData.Sort = "図形番号"
        mint軸図形数 = dtvData.Count
        If dtvData.Count > 0 Then
            ReDim mlng軸図形番号(dtvData.Count)
            For intRow = 0 To dtvData.Count - 1
                drwDrawing = dtvData.Item(intRow)
                mlng軸図形番号(intRow + 1) = drwDrawing.Item("図形番号")
                cbo左軸番号.Items.Add(drwDrawing.Item("図形番号") & " " & drwDrawing.Item("種類名") & " " & drwDrawing.Item("図形名"))
                cbo右軸番号.Items.Add(drwDrawing.Item("図形番号") & " " & drwDrawing.Item("種類名") & " " & drwDrawing.Item("図形名"))

            Next
        End If

        mstrTarget = ""
        ' Data is read before 状態変更 so the enabled states reflect the loaded values.
        Call データ読込(False)

        Call 状態変更()

        '図形データ
        lbl番号_h.Text = gstu選択データ.lng図形番号
        lbl図形名_h.Text = gstu選択データ.str図形名

        '付属存在種類数表示
        lblスナップリング溝_h.Text = 付属数カウント("TM_ロールスナップ", gstu選択データ.lng図形番号)
        lbl穴_h.Text = 付属数カウント("TM_ロール穴", gstu選択データ.lng図形番号)
        ' Cleared only after all the loading changes above have been applied.
        mbln編集中 = False

        Me.Cursor = Cursors.Default

    End Sub
#End Region

End Class

' Manages a flange form: it loads the record, fills the choice lists, enables each group of inputs
' only while its checkbox or drawing type calls for it, and shows how many corner treatments and
' attached items apply. frmLoad fills the lists and sets the connection before calling データ読込 and
' then 状態変更. 状態変更 always ends by calling 角処理数カウント, so the count follows every enable change.
Partial Public Class frmフランジ
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each group's label and input share one flag. The spacing field is disabled for the three
    ''' single-view types and enabled for the combined ones.
    ''' </summary>
    Private Sub 状態変更()
        Dim blnFlag As Boolean

        Select Case cbo作図種類.SelectedIndex
            Case gcon作図種類_正面図, gcon作図種類_側面図, gcon作図種類_裏面図
                blnFlag = False
            Case Else
                blnFlag = True
        End Select
        lbl図間距離.Enabled = blnFlag
        txt図間距離.Enabled = blnFlag

        If chk鍔使用.Checked Then
            blnFlag = True
        Else
            blnFlag = False
        End If
        lbl鍔径.Enabled = blnFlag
        txt鍔径.Enabled = blnFlag
        lbl鍔長さ.Enabled = blnFlag
        txt鍔長さ.Enabled = blnFlag

        If chk2段内径使用.Checked Then
            blnFlag = True
        Else
            blnFlag = False
        End If
        lbl2段目内径.Enabled = blnFlag
        txt2段目内径.Enabled = blnFlag
        lbl1段目長さ.Enabled = blnFlag
        txt1段目長さ.Enabled = blnFlag

        If chk中繰り使用.Checked Then
            blnFlag = True
        Else
            blnFlag = False
        End If
        lbl中繰り径.Enabled = blnFlag
        txt中繰り径.Enabled = blnFlag
        lbl中繰り長さ.Enabled = blnFlag
        txt中繰り長さ.Enabled = blnFlag
        ' The 前段から斜め checkbox follows the 中繰り group.
        chk前段から斜め.Enabled = blnFlag

        If chk基準線使用.Checked Then
            blnFlag = True
        Else
            blnFlag = False
        End If
        lbl余分長さ.Enabled = blnFlag
        txt余分長さ.Enabled = blnFlag

        If chk寸法使用.Checked Then
            blnFlag = True
        Else
            blnFlag = False
        End If
        lbl寸法開始縦余分.Enabled = blnFlag
        txt寸法開始縦余分.Enabled = blnFlag
        lbl寸法開始横余分.Enabled = blnFlag
        txt寸法開始横余分.Enabled = blnFlag
        lbl寸法間余分.Enabled = blnFlag
        txt寸法間余分.Enabled = blnFlag
        lbl一括寸法.Enabled = blnFlag
        cbo一括寸法.Enabled = blnFlag
        ' The count is recomputed because it depends on the same checkboxes.
        btn寸法.Enabled = blnFlag
        角処理数カウント()
    End Sub
	'*******************************************************************************
	' 処理概要 : 角処理数のカウントを行う
	' 返  値　 : なし
	' 備　 考 : なし
	'*******************************************************************************
	Private Sub 角処理数カウント()
		' A Byte is enough, since at most ten corners can be counted.
		Dim bytCount As Byte 'その他項目数

		'初期化
		bytCount = 0

        ' A corner counts only when its treatment is not 無し and its size is positive. A chosen
        ' treatment with size 0 is ignored.
        If mbyt左外角処理 <> gcon角処理_無し And msng左外角の大きさ > 0 Then
            bytCount += 1
        End If
        If mbyt左内角処理 <> gcon角処理_無し And msng左内角の大きさ > 0 Then
            bytCount += 1
        End If
        ' This corner exists when either the two-step bore or the counterbore is used. The 2段目右
        ' corner below needs both. With only the two-step bore checked, the corners checked here
        ' are 1段目奥 and 2段目左.
        If (chk2段内径使用.Checked = True Or chk中繰り使用.Checked = True) Then
            If mbyt1段目奥角処理 <> gcon角処理_無し And msng1段目奥角の大きさ > 0 Then
                bytCount += 1
            End If
        End If
        If chk2段内径使用.Checked = True Then
            If mbyt2段目左角処理 <> gcon角処理_無し And msng2段目左角の大きさ > 0 Then
                bytCount += 1
            End If
        End If
        If chk中繰り使用.Checked = True Then
            If mbyt中繰り奥角処理 <> gcon角処理_無し And msng中繰り奥角の大きさ > 0 Then
                bytCount += 1
            End If
        End If
        If chk2段内径使用.Checked = True And chk中繰り使用.Checked = True Then
            If mbyt2段目右角処理 <> gcon角処理_無し And msng2段目右角の大きさ > 0 Then
                bytCount += 1
            End If
        End If
        If mbyt右外角処理 <> gcon角処理_無し And msng右外角の大きさ > 0 Then
            bytCount += 1
        End If
        If mbyt右内角処理 <> gcon角処理_無し And msng右内角の大きさ > 0 Then
            bytCount += 1
        End If
        ' Corners on the 鍔 count only while the 鍔 is in use.
        If chk鍔使用.Checked = True Then
            If mbyt鍔右外角処理 <> gcon角処理_無し And msng鍔右外角の大きさ > 0 Then
                bytCount += 1
            End If
            If mbyt鍔右内角処理 <> gcon角処理_無し And msng鍔右内角の大きさ > 0 Then
                bytCount += 1
            End If
        End If

        'データ数をセット
        lbl角処理_h.Text = CType(bytCount, String)
    End Sub
    ''' <summary>
    ''' The load order matters: the lists must be filled before データ読込 can set selections, and 状態変更
    ''' runs afterwards so that enabling matches the loaded values.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'ヘルプを表示する設定
        Dim helpin As New HelpProvider()
        helpin.HelpNamespace = Application.StartupPath + "\kurara.chm"
        helpin.SetHelpNavigator(Me, HelpNavigator.TopicId)
        helpin.SetHelpKeyword(Me, "101020")

        '一括寸法のリストをセット
        cbo一括寸法.Items.Add("指定無し")
        ' The list has the 指定無し entry first, so each stored entry's list index is one more than
        ' its array index.
        For i As ButtonState = 0 To CType(gbyt一括寸法数 - 1, ButtonState)
            cbo一括寸法.Items.Add(gstu一括寸法(i).str名称)
        Next

		' Each entry's position becomes the SelectedIndex that 状態変更 compares with the 作図種類
		' constants, so this order must not change.
		With cbo作図種類.Items
			.Add("正面図")
			.Add("側面図")
			.Add("裏面図")
			.Add("正面図と側面図")
			.Add("側面図と裏面図")
			.Add("正面図と裏面図")
			.Add("全図")
		End With

		'材質コンボ作成
        For i As ButtonState = 0 To CType(gbyt材質数 - 1, ButtonState)
            ' Each entry shows the name with its specific gravity, for example a gravity of 7.85
            ' gives "name(7.85)".
            cbo材質.Items.Add(gstr材質名(i) & "(" & gsng比重(i) & ")")
        Next

		'データベースへの接続を行う
		Connection.ConnectionString = gstr接続文字列

		'初期化
		mstrTarget = ""

		'データの読込み
        データ読込(False)
        '状態の変更
        状態変更()
		'番号セット
		lbl番号_h.Text = CType(gstu選択データ.lng図形番号, String)
		lbl図形名_h.Text = gstu選択データ.str図形名

        ' These counts come from the TM_フランジスナップ and TM_フランジ穴 tables for this shape number.
        lblスナップリング溝_h.Text = CType(付属数カウント("TM_フランジスナップ", gstu選択データ.lng図形番号), String)
        lbl穴_h.Text = CType(付属数カウント("TM_フランジ穴", gstu選択データ.lng図形番号), String)

        ' The flag is cleared only after all loading and control updates have finished.
        mbln編集中 = False

        Me.Cursor = Cursors.Default
    End Sub
End Class

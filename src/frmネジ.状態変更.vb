' Keeps this form's controls in step with the cbo図形種類 selection and the drawing options, loads
' standard dimensions for the chosen size, and hands control back to frm部品. The cbo図形種類 index (0
' to 6) decides three things: which size combo 状態変更 shows, which table 基準サイズ変更 reads into the msng
' fields, and which length list 長さ候補 builds. 状態変更 only shows, hides, enables, relabels and moves
' controls and stores no values. 基準サイズ変更 sets msng首下長さ, and 長さ候補 writes that value back into the
' length box, so the box shows what the last 基準サイズ変更 call chose. btn戻る saves data and reference
' points, opens frm部品 and closes this form.
Partial Public Class frmネジ
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

#End Region

    Private Sub 状態変更()

        'ネジサイズコンボボックスの表示・非表示
        If cbo図形種類.SelectedIndex = 0 Then
            cbo基準サイズ_CS.Visible = True
        Else
            cbo基準サイズ_CS.Visible = False
        End If

        If cbo図形種類.SelectedIndex = 1 Then
            cbo基準サイズ_六角.Visible = True
        Else
            cbo基準サイズ_六角.Visible = False
        End If

        If cbo図形種類.SelectedIndex = 2 Then
            cbo基準サイズ_皿.Visible = True
        Else
            cbo基準サイズ_皿.Visible = False
        End If

        If cbo図形種類.SelectedIndex = 3 Then
            cbo基準サイズ_ホロ.Visible = True
        Else
            cbo基準サイズ_ホロ.Visible = False
        End If

        If cbo図形種類.SelectedIndex = 4 Then
            cbo基準サイズ_テーパ浮き.Visible = True
        Else
            cbo基準サイズ_テーパ浮き.Visible = False
        End If

        If cbo図形種類.SelectedIndex = 5 Then
            cbo基準サイズ_テーパ沈み.Visible = True
        Else
            cbo基準サイズ_テーパ沈み.Visible = False
        End If

        ' Index 6 relabels the ネジ径 and 底径 labels as 外径 and 内径, and every other index restores the
        ' original wording, so switching away from 6 undoes it.
        If cbo図形種類.SelectedIndex = 6 Then
            cbo基準サイズ_ロールピン.Visible = True
            lblネジ径.Text = "外径"
            lbl底径.Text = "内径"
        Else
            cbo基準サイズ_ロールピン.Visible = False
            lblネジ径.Text = "ネジ径"
            lbl底径.Text = "底径"
        End If

        'ヘッド長さの表示・非表示
        Dim blnボルト As Boolean
        ' For indices 0 and 1 the head length sits on the 首下長さ row. Otherwise it moves into the
        ' 山無し長さ slot, which blnボルト hides in the same case, so the two never overlap.
        Select Case cbo図形種類.SelectedIndex
            Case 0, 1
                blnボルト = True
                lbl首下長さ.Text = "首下長さ"
                lblヘッド長さ.Left = 127
                txtヘッド長さ.Left = 192
                lblヘッド長さ.Top = lbl首下長さ.Top
                txtヘッド長さ.Top = cbo首下長さ.Top
            Case Else
                blnボルト = False
                lbl首下長さ.Text = "長さ"
                lblヘッド長さ.Left = 142
                txtヘッド長さ.Left = 207
                lblヘッド長さ.Top = lbl山無し長さ.Top
                txtヘッド長さ.Top = txt山無し長さ.Top
        End Select
        ' Washers, 山無し長さ and lbl項目タイトル1 apply only to indices 0 and 1.
        lbl項目タイトル1.Enabled = blnボルト
        chkスプリングワッシャ.Enabled = blnボルト
        chk平ワッシャ.Enabled = blnボルト
        lbl山無し長さ.Visible = blnボルト
        txt山無し長さ.Visible = blnボルト

        '首下長さの表示・非表示
        Select Case cbo図形種類.SelectedIndex
            Case 0, 1
                lbl首下長さ.Left = 258
                cbo首下長さ.Left = 317
            Case 2
                lbl首下長さ.Left = 205
                cbo首下長さ.Left = 264
            Case Else
                lbl首下長さ.Left = 212
                cbo首下長さ.Left = 271
        End Select

        '断面図の表示・非表示
        Dim blnつば先端 As Boolean
        Dim blnつば先端表示 As Boolean
        ' blnつば先端 starts False, so 断面図使用 is enabled only for indices 0 to 2 with rdo作図向き_1
        ' checked.
        blnつば先端 = False
        Select Case cbo図形種類.SelectedIndex
            Case 0, 1, 2
                blnつば先端表示 = True
                If rdo作図向き_1.Checked = True Then
                    blnつば先端 = True
                End If
                lbl底径.Left = 359
                txt底径.Left = 395
                lblネジ径.Left = 463
                txtネジ径.Left = 510
            ' Indices 3 and above hide the head diameter and head length, and move the diameter
            ' fields left, with ネジ径 at 70 and 底径 at 174.
            Case Else
                blnつば先端表示 = False
                lbl底径.Left = 138
                txt底径.Left = 174
                lblネジ径.Left = 23
                txtネジ径.Left = 70
        End Select
        lblヘッド径.Visible = blnつば先端表示
        txtヘッド径.Visible = blnつば先端表示
        lblヘッド長さ.Visible = blnつば先端表示
        txtヘッド長さ.Visible = blnつば先端表示
        chk断面図使用.Enabled = blnつば先端

        '使用点数の表示・非表示
        If rdo作図向き_1.Checked = True And rdo作図数_1.Checked = True Then
            lbl使用点数.Enabled = True
            cbo使用点数.Enabled = True
        Else
            lbl使用点数.Enabled = False
            cbo使用点数.Enabled = False
        End If

        '出力方向の表示・非表示
        If rdo作図向き_2.Checked = True Or cbo使用点数.SelectedIndex = 1 Then
            grp出力方向.Enabled = False
        Else
            grp出力方向.Enabled = True
        End If

        '基準点変更ボタンの表示・非表示
        If rdo作図向き_1.Checked = True And rdo作図数_1.Checked = True And cbo使用点数.SelectedIndex = 1 Then
            btn基準点2.Visible = True
        Else
            btn基準点2.Visible = False
        End If

        '余分長さの表示・非表示
        If chk基準線使用.Checked = True Then
            lbl余分長さ.Enabled = True
            txt余分長さ.Enabled = True
        Else
            lbl余分長さ.Enabled = False
            txt余分長さ.Enabled = False
        End If

        '出力方向設定系の表示・非表示
        Dim blnVisible As Boolean
        Dim blnVisible2 As Boolean
        ' Orientation 1 shows the up and down output checks, and orientation 2 shows hole count
        ' and start angle in their place.
        If rdo作図向き_1.Checked = True Then
            blnVisible = True
            blnVisible2 = False
        Else
            blnVisible = False
            blnVisible2 = True
        End If

        btn基準点2.Enabled = blnVisible
        chk上出力.Visible = blnVisible
        chk下出力.Visible = blnVisible
        lbl穴数.Visible = blnVisible2
        txt穴数.Visible = blnVisible2
        lbl開始角度.Visible = blnVisible2
        txt開始角度.Visible = blnVisible2

        ' The flags are reused here. rdo作図数_2 now enables PCD, the output checks, hole count and
        ' start angle, and swaps which base-point button is enabled. Visibility from the block
        ' above still applies, so a control must pass both tests to be usable.
        If rdo作図数_2.Checked = True Then
            blnVisible = True
            blnVisible2 = False
        Else
            blnVisible = False
            blnVisible2 = True
        End If

        lblPCD.Enabled = blnVisible
        txtPCD.Enabled = blnVisible
        chk上出力.Enabled = blnVisible
        chk下出力.Enabled = blnVisible
        lbl穴数.Enabled = blnVisible
        txt穴数.Enabled = blnVisible
        lbl開始角度.Enabled = blnVisible
        txt開始角度.Enabled = blnVisible

        btn基準点1_1.Enabled = blnVisible2
        btn基準点1_2.Enabled = blnVisible

    End Sub

    Private Sub 基準サイズ変更()

        Select Case cbo図形種類.SelectedIndex
            Case 0
                ' Index 0 has no head-length column, so head length is set equal to the thread
                ' diameter; for example, a diameter of 6 gives 6.
                msngネジ径 = gstuネジサイズ(cbo基準サイズ_CS.SelectedIndex).sngネジ径
                msng底径 = gstuネジサイズ(cbo基準サイズ_CS.SelectedIndex).sng下穴径
                msngヘッド径 = gstuネジサイズ(cbo基準サイズ_CS.SelectedIndex).sngヘッド径
                msngヘッド長さ = msngネジ径
                ' Column 0 of each length table supplies the default length for the size.
                msng首下長さ = gsngCSボルト長さ(cbo基準サイズ_CS.SelectedIndex, 0)
            Case 1
                msngネジ径 = gstu六角サイズ(cbo基準サイズ_六角.SelectedIndex).sngネジ径
                msng底径 = gstu六角サイズ(cbo基準サイズ_六角.SelectedIndex).sng底径
                msngヘッド径 = gstu六角サイズ(cbo基準サイズ_六角.SelectedIndex).sngヘッド径
                msngヘッド長さ = gstu六角サイズ(cbo基準サイズ_六角.SelectedIndex).sngヘッド長さ
                msng首下長さ = gsng六角ボルト長さ(cbo基準サイズ_六角.SelectedIndex, 0)
            Case 2
                msngネジ径 = gstuネジサイズ皿ビス(cbo基準サイズ_皿.SelectedIndex).sngネジ径
                msng底径 = gstuネジサイズ皿ビス(cbo基準サイズ_皿.SelectedIndex).sng底径
                msngヘッド径 = gstuネジサイズ皿ビス(cbo基準サイズ_皿.SelectedIndex).sngヘッド径
                msngヘッド長さ = gstuネジサイズ皿ビス(cbo基準サイズ_皿.SelectedIndex).sngヘッド長さ
                msng首下長さ = gsng皿ビス長さ(cbo基準サイズ_皿.SelectedIndex, 0)
            ' Indices 3 to 6 leave msngヘッド径 and msngヘッド長さ unchanged, so the head boxes below get
            ' the last head-type values. 状態変更 hides those boxes for these indices.
            Case 3
                msngネジ径 = gstuホロセットサイズ(cbo基準サイズ_ホロ.SelectedIndex).sngネジ径
                msng底径 = gstuホロセットサイズ(cbo基準サイズ_ホロ.SelectedIndex).sng底径
                msng首下長さ = gsngホロセット長さ(cbo基準サイズ_ホロ.SelectedIndex, 0)
            Case 4
                ' Indices 4 and 5 read different fields of the same gstuテーパプラグ row, each using its
                ' own combo's index.
                msngネジ径 = gstuテーパプラグ(cbo基準サイズ_テーパ浮き.SelectedIndex).sngテーパ浮き穴径
                msng底径 = gstuテーパプラグ(cbo基準サイズ_テーパ浮き.SelectedIndex).sngテーパ浮き底径
                msng首下長さ = gstuテーパプラグ(cbo基準サイズ_テーパ浮き.SelectedIndex).sngテーパ浮き長さ
            Case 5
                msngネジ径 = gstuテーパプラグ(cbo基準サイズ_テーパ沈み.SelectedIndex).sngテーパ穴径
                msng底径 = gstuテーパプラグ(cbo基準サイズ_テーパ沈み.SelectedIndex).sngテーパ底径
                msng首下長さ = gstuテーパプラグ(cbo基準サイズ_テーパ沈み.SelectedIndex).sngテーパ沈み長さ
            Case 6
                msngネジ径 = gstuロールピン(cbo基準サイズ_ロールピン.SelectedIndex).sng外径
                msng底径 = gstuロールピン(cbo基準サイズ_ロールピン.SelectedIndex).sng内径
                msng首下長さ = gsngロールピン長さ(cbo基準サイズ_ロールピン.SelectedIndex, 0)
        End Select
        ' The Single values are converted to text implicitly by these assignments.
        txtヘッド長さ.Text = msngヘッド長さ
        txtヘッド径.Text = msngヘッド径
        cbo首下長さ.Text = msng首下長さ
        txtネジ径.Text = msngネジ径
        txt底径.Text = msng底径

    End Sub

    Private Sub 長さ候補()

        Dim i As Byte

        ' The list is cleared first so lengths from a previous size never remain.
        cbo首下長さ.Items.Clear()

        ' Indices 4 and 5 have no case, so the list stays empty and only the fixed length from
        ' 基準サイズ変更 is shown.
        Select Case cbo図形種類.SelectedIndex

            Case 0
                ' One entry is added per length in the selected size's row, and the count comes
                ' from that size's 長さ数 table.
                For i = 0 To gbytCSボルト長さ数(cbo基準サイズ_CS.SelectedIndex) - 1
                    cbo首下長さ.Items.Add(gsngCSボルト長さ(cbo基準サイズ_CS.SelectedIndex, i))
                Next
            Case 1
                For i = 0 To gbyt六角ボルト長さ数(cbo基準サイズ_六角.SelectedIndex) - 1
                    cbo首下長さ.Items.Add(gsng六角ボルト長さ(cbo基準サイズ_六角.SelectedIndex, i))
                Next
            Case 2
                For i = 0 To gbyt皿ビス長さ数(cbo基準サイズ_皿.SelectedIndex) - 1
                    cbo首下長さ.Items.Add(gsng皿ビス長さ(cbo基準サイズ_皿.SelectedIndex, i))
                Next
            Case 3
                For i = 0 To gbytホロセット長さ数(cbo基準サイズ_ホロ.SelectedIndex) - 1
                    cbo首下長さ.Items.Add(gsngホロセット長さ(cbo基準サイズ_ホロ.SelectedIndex, i))
                Next
            Case 6
                For i = 0 To gbytロールピン長さ数(cbo基準サイズ_ロールピン.SelectedIndex) - 1
                    cbo首下長さ.Items.Add(gsngロールピン長さ(cbo基準サイズ_ロールピン.SelectedIndex, i))
                Next
        End Select

        ' The length is written back after the rebuild, so the box shows msng首下長さ whether or not
        ' it is among the candidates.
        cbo首下長さ.Text = msng首下長さ

    End Sub

    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click

        ' The wait cursor is set before the two write calls. Those calls run while this form and
        ' its controls are still open, and only then is frm部品 shown and this form closed.
        Cursor = Cursors.WaitCursor

        データ書込()
        基準点書込()

        Dim f新 As New frm部品 'インスタンス生成
        f新.Show() '表示
        Me.Close()

    End Sub

End Class

' Keeps the shaft-diameter form's controls in step with its inputs and summarises the diameter
' rows. 状態変更 reads the drawing-type combo, the tip-hole, counterbore, reference-line and dimension
' checkboxes, and the grid's row count. From these it enables or disables the matching labels,
' inputs and buttons, and greys the grid's dimension columns. It also shows per-type attachment
' counts for the selected figure. 軸径計算 walks every row of mvie軸径 and writes the smallest and
' largest diameter and the total length to labels. Each section of both methods recomputes its
' values from current state, so the methods can be called again after any edit.
Partial Public Class frm軸
    Inherits System.Windows.Forms.Form

#Region " 定数 "
    '定数
#End Region

#Region " メンバー "
#End Region

#Region "内部関数(状態変更）"
    Private Sub 状態変更()

        Dim bln As Boolean

        '図間距離
        Select Case cbo作図種類.SelectedIndex
            ' Front, side and back views disable the inter-view distance. Any other selection
            ' enables it, including no selection (index -1).
            Case gcon作図種類_正面図, gcon作図種類_側面図, gcon作図種類_裏面図

                bln = False

            Case Else
                bln = True
        End Select
        lbl図間距離.Enabled = bln
        txt図間距離.Enabled = bln

        '先端穴径
        If chk先端穴使用.Checked = True Then
            bln = True
        Else
            bln = False
        End If
        lbl先端穴径.Enabled = bln
        txt先端穴径.Enabled = bln
        lbl先端穴長さ.Enabled = bln
        txt先端穴長さ.Enabled = bln
        lbl先端穴先角処理.Enabled = bln
        cbo先端穴先角処理.Enabled = bln
        lbl先端穴奥角処理.Enabled = bln
        cbo先端穴奥角処理.Enabled = bln

        ' The corner-size inputs need the tip hole checked and a corner combo index other than 0.
        ' An index of -1 also passes this test.
        If chk先端穴使用.Checked = True And cbo先端穴先角処理.SelectedIndex <> 0 Then
            bln = True
        Else
            bln = False
        End If
        lbl先端穴先角の大きさ.Enabled = bln
        txt先端穴先角の大きさ.Enabled = bln

        If chk先端穴使用.Checked = True And cbo先端穴奥角処理.SelectedIndex <> 0 Then
            bln = True
        Else
            bln = False
        End If
        lbl先端穴奥角の大きさ.Enabled = bln
        txt先端穴奥角の大きさ.Enabled = bln

        '中繰り
        If chk中繰り使用.Checked = True Then
            bln = True
        Else
            bln = False
        End If
        lbl中繰り径.Enabled = bln
        txt中繰り径.Enabled = bln
        lbl中繰り長さ.Enabled = bln
        txt中繰り長さ.Enabled = bln
        lbl中繰り先角処理.Enabled = bln
        cbo中繰り先角処理.Enabled = bln
        lbl中繰り奥角処理.Enabled = bln
        cbo中繰り奥角処理.Enabled = bln

        'ドリル先端
        chkドリル先端.Enabled = bln

        ' The drill-tip checkbox above takes bln from the counterbore check, so it has to stay
        ' before this line reassigns bln.
        If chk中繰り使用.Checked = True And cbo中繰り先角処理.SelectedIndex <> 0 Then
            bln = True
        Else
            bln = False
        End If
        lbl中繰り先角の大きさ.Enabled = bln
        txt中繰り先角の大きさ.Enabled = bln

        If chk中繰り使用.Checked = True And cbo中繰り奥角処理.SelectedIndex <> 0 Then
            bln = True
        Else
            bln = False
        End If
        lbl中繰り奥角の大きさ.Enabled = bln
        txt中繰り奥角の大きさ.Enabled = bln


        ' Drill depth needs both boxes checked. chkドリル先端 can stay checked while disabled, so the
        ' counterbore flag is tested here as well.
        If chk中繰り使用.Checked = True And chkドリル先端.Checked = True Then

            bln = True
        Else
            bln = False
        End If
        lblドリル深さ.Enabled = bln
        txtドリル深さ.Enabled = bln

        '余分長さ
        If chk基準線使用.Checked = True Then
            bln = True
        Else
            bln = False
        End If
        lbl余分長さ.Enabled = bln
        txt余分長さ.Enabled = bln

        '寸法値
        Dim clrColor As System.Drawing.Color
        ' The grid's dimension columns are dimmed through heading and cell fore colour rather than
        ' disabled. Black means active and DarkGray means unused.
        If chk寸法使用.Checked = True Then
            clrColor = Color.Black
            bln = True
        Else
            clrColor = Color.DarkGray
            bln = False
        End If
        With tdbg軸径.Splits(0)
            .DisplayColumns(mconCol_径寸法).HeadingStyle.ForeColor = clrColor
            .DisplayColumns(mconCol_長さ寸法).HeadingStyle.ForeColor = clrColor
            .DisplayColumns(mconCol_仕上記号).HeadingStyle.ForeColor = clrColor

            .DisplayColumns(mconCol_径寸法).Style.ForeColor = clrColor
            .DisplayColumns(mconCol_長さ寸法).Style.ForeColor = clrColor
            .DisplayColumns(mconCol_仕上記号).Style.ForeColor = clrColor
        End With
        lbl寸法開始縦余分.Enabled = bln
        txt寸法開始縦余分.Enabled = bln
        lbl寸法開始横余分.Enabled = bln
        txt寸法開始横余分.Enabled = bln
        lbl寸法間余分.Enabled = bln
        txt寸法間余分.Enabled = bln
        lbl一括寸法.Enabled = bln
        cbo一括寸法.Enabled = bln
        btn寸法.Enabled = bln

        '移動
        If tdbg軸径.RowCount = 0 Then
            bln = False
        Else
            bln = True
        End If
        ' Moving, deleting and the attachment-entry buttons all need at least one grid row.
        btn上移動.Enabled = bln
        btn下移動.Enabled = bln
        btn削除.Enabled = bln
        btnナット下ネジ入力.Enabled = bln
        btnキー入力.Enabled = bln
        btnDカット入力.Enabled = bln
        btnスナップリング溝入力.Enabled = bln
        btn穴入力.Enabled = bln

        ' The per-column dimension buttons need at least one row and dimensions switched on.
        If tdbg軸径.RowCount = 0 Or chk寸法使用.Checked = False Then
            bln = False
        Else
            bln = True
        End If
        btn径寸法.Enabled = bln
        btn長さ寸法.Enabled = bln
        btn仕上記号.Enabled = bln

        ' New rows can be added only while the row count is below gcon軸径最大値.
        If tdbg軸径.RowCount >= gcon軸径最大値 Then
            tdbg軸径.AllowAddNew = False
        Else
            tdbg軸径.AllowAddNew = True
        End If

        ' Copy and insert use a fixed limit of 30 rows. For example, 29 rows enables them, while 0
        ' or 30 rows disables them.
        If tdbg軸径.RowCount = 0 Or tdbg軸径.RowCount >= 30 Then
            bln = False
        Else
            bln = True
        End If
        btnコピー.Enabled = bln
        btn挿入.Enabled = bln

        ' Each label shows the count that 付属数カウント returns for one table name and the selected
        ' figure number.
        lblナット下ネジ_h.Text = 付属数カウント("TM_軸ナット下ネジ", gstu選択データ.lng図形番号)
        lblキー_h.Text = 付属数カウント("TM_軸キー", gstu選択データ.lng図形番号)
        lblDカット_h.Text = 付属数カウント("TM_軸Dカット", gstu選択データ.lng図形番号)
        lblスナップリング溝_h.Text = 付属数カウント("TM_軸スナップ", gstu選択データ.lng図形番号)
        lbl穴_h.Text = 付属数カウント("TM_軸穴", gstu選択データ.lng図形番号)

    End Sub
#End Region

#Region "内部関数(軸径計算)"
    ''' <summary>
    ''' The first row sets min and max from its two diameters, and later rows only widen that range.
    ''' An empty view leaves min, max and length at 0.
    ''' </summary>
    Private Sub 軸径計算()

        Dim ii As Integer

        Dim drvCurDR As DataRowView
        Dim sng径1 As Single
        Dim sng径2 As Single
        Dim sng長 As Single

        Dim sng最小径 As Single = 0
        Dim sng最大径 As Single = 0
        Dim sng全長 As Single = 0

        For ii = 0 To mvie軸径.Count - 1

            drvCurDR = mvie軸径(ii)

            If ii = 0 Then
                If drvCurDR.Item("先端側径") < drvCurDR.Item("根元側径") Then
                    sng最小径 = drvCurDR.Item("先端側径")
                    sng最大径 = drvCurDR.Item("根元側径")
                Else
                    sng最小径 = drvCurDR.Item("根元側径")
                    sng最大径 = drvCurDR.Item("先端側径")
                End If
            Else
                ' ElseIf is enough here because min ≤ max holds after the first row. With a range
                ' of 10–20, a diameter of 25 raises max to 25, and a diameter of 5 lowers min to
                ' 5.
                If sng最大径 < drvCurDR.Item("先端側径") Then
                    sng最大径 = drvCurDR.Item("先端側径")
                ElseIf sng最小径 > drvCurDR.Item("先端側径") Then
                    sng最小径 = drvCurDR.Item("先端側径")
                End If

                If sng最大径 < drvCurDR.Item("根元側径") Then
                    sng最大径 = drvCurDR.Item("根元側径")
                ElseIf sng最小径 > drvCurDR.Item("根元側径") Then
                    sng最小径 = drvCurDR.Item("根元側径")
                End If
            End If

            ' Row lengths are summed, so rows of 30 and 45.5 give 75.5.
            sng全長 += drvCurDR.Item("長さ")
        Next

        ' The format "0.####" keeps up to four decimals and drops trailing zeros, so 12.5 shows
        ' "12.5" and 12 shows "12".
        lbl最小径_h.Text = sng最小径.ToString("0.####")
        lbl最大径_h.Text = sng最大径.ToString("0.####")
        lbl全長_h.Text = sng全長.ToString("0.####")

    End Sub

#End Region

End Class

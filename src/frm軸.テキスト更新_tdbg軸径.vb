' Manages a shaft-drawing form. It commits numeric text-box edits into the form's msng fields,
' chains keyboard focus through the controls, and re-runs 状態変更 and 軸径計算 after option changes. It
' also edits the diameter grid tdbg軸径, whose rows are saved through mada軸径 into msetクララ table
' "TM_軸径". Three flags carry state between handlers: mbln編集中 gates テキスト更新, mblnイベント停止 suppresses
' change handlers while code writes controls, and mbln新規軸径 marks a freshly added grid row until
' its first column update or cell move. Deleting a row first saves the grid, removes that row's
' dependent records in five child tables, shifts higher 軸径番号 values down by one, and renumbers
' grid column 2.
Partial Public Class frm軸
    Inherits System.Windows.Forms.Form

    '****************************************
    'テキスト更新
    '****************************************
    Private Sub テキスト更新(ByVal sender As Object)

        Dim txtBox As TextBox
        Dim sngDefault As Single

        ' sender must be a TextBox; any other control makes CType throw.
        txtBox = CType(sender, TextBox)

        ' Nothing happens unless mbln編集中 is set, and the flag is cleared at the end, so a second
        ' call without setting it again leaves text and fields alone.
        If mbln編集中 = True Then
            Select Case txtBox.Name
                ' These six boxes are clamped to 0.001..9999.999, so zero is rejected; every other
                ' box goes to the branch below, which allows zero.
                Case "txt比重", "txt先端穴径", "txt先端穴長さ", _
                    "txt中繰り径", "txt中繰り長さ", "txtドリル深さ"
                    ' Starting from the stored field means text that is not numeric falls back to
                    ' the last accepted value, e.g. "abc" in txt比重 restores msng比重.
                    Select Case txtBox.Name
                        Case "txt比重"
                            sngDefault = msng比重
                        Case "txt先端穴径"
                            sngDefault = msng先端穴径
                        Case "txt先端穴長さ"
                            sngDefault = msng先端穴長さ
                        Case "txt中繰り径"
                            sngDefault = msng中繰り径
                        Case "txt中繰り長さ"
                            sngDefault = msng中繰り長さ
                        ' The outer Case limits this branch to six names, so Else here can only be
                        ' txtドリル深さ.
                        Case Else
                            sngDefault = msngドリル深さ
                    End Select
                    ' Worked cases: "12345" gives 9999.999, "0" or "-2" gives 0.001, "12.5" is
                    ' kept as 12.5.
                    If IsNumeric(txtBox.Text) = True Then
                        If CDbl(txtBox.Text) > 9999.999F Then
                            sngDefault = 9999.999F
                        ElseIf CDbl(txtBox.Text) < 0.001F Then
                            sngDefault = 0.001F
                        Else
                            sngDefault = CSng(txtBox.Text)
                        End If
                    End If
                    ' The box is rewritten with the clamped value, formatted with at most four
                    ' decimals and no trailing zeros (12.50 shows as "12.5").
                    txtBox.Text = sngDefault.ToString("0.####")
                    Select Case txtBox.Name
                        Case "txt比重"
                            msng比重 = sngDefault
                        Case "txt先端穴径"
                            msng先端穴径 = sngDefault
                        Case "txt先端穴長さ"
                            msng先端穴長さ = sngDefault
                        Case "txt中繰り径"
                            msng中繰り径 = sngDefault
                        Case "txt中繰り長さ"
                            msng中繰り長さ = sngDefault
                        Case Else
                            msngドリル深さ = sngDefault
                    End Select

                ' Every other name lands here and the inner Case Else writes msng寸法間余分, so the
                ' method must only be called for the fifteen boxes named in this method, or an
                ' unrelated box would overwrite that field.
                Case Else
                    Select Case txtBox.Name
                        Case "txt図間距離"
                            sngDefault = msng図間距離
                        Case "txt先端穴先角の大きさ"
                            sngDefault = msng先端穴先角の大きさ
                        Case "txt先端穴奥角の大きさ"
                            sngDefault = msng先端穴奥角の大きさ
                        Case "txt中繰り先角の大きさ"
                            sngDefault = msng中繰り先角の大きさ
                        Case "txt中繰り奥角の大きさ"
                            sngDefault = msng中繰り奥角の大きさ
                        Case "txt余分長さ"
                            sngDefault = msng余分長さ
                        Case "txt寸法開始縦余分"
                            sngDefault = msng寸法開始縦余分
                        Case "txt寸法開始横余分"
                            sngDefault = msng寸法開始横余分
                        Case Else
                            sngDefault = msng寸法間余分
                    End Select
                    If IsNumeric(txtBox.Text) = True Then
                        If CDbl(txtBox.Text) > 9999.999F Then
                            sngDefault = 9999.999F
                        ElseIf CDbl(txtBox.Text) < 0 Then
                            sngDefault = 0
                        Else
                            sngDefault = CSng(txtBox.Text)
                        End If
                    End If
                    txtBox.Text = sngDefault.ToString("0.####")
                    Select Case txtBox.Name
                        Case "txt図間距離"
                            msng図間距離 = sngDefault
                        Case "txt先端穴先角の大きさ"
                            msng先端穴先角の大きさ = sngDefault
                        Case "txt先端穴奥角の大きさ"
                            msng先端穴奥角の大きさ = sngDefault
                        Case "txt中繰り先角の大きさ"
                            msng中繰り先角の大きさ = sngDefault
                        Case "txt中繰り奥角の大きさ"
                            msng中繰り奥角の大きさ = sngDefault
                        Case "txt余分長さ"
                            msng余分長さ = sngDefault
                        Case "txt寸法開始縦余分"
                            msng寸法開始縦余分 = sngDefault
                        Case "txt寸法開始横余分"
                            msng寸法開始横余分 = sngDefault
                        Case Else
                            msng寸法間余分 = sngDefault
                    End Select
            End Select
            mbln編集中 = False
        End If

    End Sub

    '****************************************
    'タブ管理
    '****************************************
    Private Sub タブ管理(ByVal sender As Object)

        ' Maps each control to the next one in the entry order. When the next text box cannot take
        ' focus, it jumps to the following group's control instead. A sender not listed here
        ' leaves focus where it is.
        If sender Is rdo出力向き_1 Or _
           sender Is rdo出力向き_2 Then
            cbo作図種類.Focus()
        ElseIf sender Is cbo作図種類 Then
            ' CanFocus is false when a box is disabled or hidden, so boxes switched off by the
            ' current options are skipped.
            If txt図間距離.CanFocus Then
                txt図間距離.Focus()
            Else
                cbo材質.Focus()
            End If
        ElseIf sender Is txt図間距離 Then
            cbo材質.Focus()
        ElseIf sender Is cbo材質 Then
            txt比重.Focus()
        ElseIf sender Is txt比重 Then
            chk先端穴使用.Focus()
        ElseIf sender Is chk先端穴使用 Then
            ' If the 先端穴 boxes cannot take focus, the whole 先端穴 group is skipped and focus goes to
            ' chk中繰り使用.
            If txt先端穴径.CanFocus Then
                txt先端穴径.Focus()
            Else
                chk中繰り使用.Focus()
            End If
        ElseIf sender Is txt先端穴径 Then
            txt先端穴長さ.Focus()
        ElseIf sender Is txt先端穴長さ Then
            cbo先端穴先角処理.Focus()
        ElseIf sender Is cbo先端穴先角処理 Then
            If txt先端穴先角の大きさ.CanFocus Then
                txt先端穴先角の大きさ.Focus()
            Else
                cbo先端穴奥角処理.Focus()
            End If
        ElseIf sender Is txt先端穴先角の大きさ Then
            cbo先端穴奥角処理.Focus()
        ElseIf sender Is cbo先端穴奥角処理 Then
            If txt先端穴奥角の大きさ.CanFocus Then
                txt先端穴奥角の大きさ.Focus()
            Else
                chk中繰り使用.Focus()
            End If
        ElseIf sender Is txt先端穴奥角の大きさ Then
            chk中繰り使用.Focus()

        ElseIf sender Is chk中繰り使用 Then
            ' If the 中繰り boxes cannot take focus, focus goes straight to chk基準線使用, so the chkドリル先端
            ' group is skipped as well.
            If txt中繰り径.CanFocus Then
                txt中繰り径.Focus()
            Else
                chk基準線使用.Focus()
            End If
        ElseIf sender Is txt中繰り径 Then
            txt中繰り長さ.Focus()
        ElseIf sender Is txt中繰り長さ Then
            cbo中繰り先角処理.Focus()
        ElseIf sender Is cbo中繰り先角処理 Then
            If txt中繰り先角の大きさ.CanFocus Then
                txt中繰り先角の大きさ.Focus()
            Else
                cbo中繰り奥角処理.Focus()
            End If
        ElseIf sender Is txt中繰り先角の大きさ Then
            cbo中繰り奥角処理.Focus()
        ElseIf sender Is cbo中繰り奥角処理 Then
            If txt中繰り奥角の大きさ.CanFocus Then
                txt中繰り奥角の大きさ.Focus()
            Else
                chkドリル先端.Focus()
            End If
        ElseIf sender Is txt中繰り奥角の大きさ Then
            chkドリル先端.Focus()

        ElseIf sender Is chkドリル先端 Then
            If txtドリル深さ.CanFocus Then
                txtドリル深さ.Focus()
            Else
                chk基準線使用.Focus()
            End If
        ElseIf sender Is txtドリル深さ Then
            chk基準線使用.Focus()
        ElseIf sender Is chk基準線使用 Then
            If txt余分長さ.CanFocus Then
                txt余分長さ.Focus()
            Else
                chk寸法使用.Focus()
            End If

        ElseIf sender Is txt余分長さ Then
            chk寸法使用.Focus()
        ElseIf sender Is chk寸法使用 Then
            ' With the dimension boxes unavailable, focus leaves the chain for the grid.
            If txt寸法開始縦余分.CanFocus Then
                txt寸法開始縦余分.Focus()
            Else
                tdbg軸径.Focus()
            End If
        ElseIf sender Is txt寸法開始縦余分 Then
            txt寸法開始横余分.Focus()
        ElseIf sender Is txt寸法開始横余分 Then
            txt寸法間余分.Focus()
        ElseIf sender Is txt寸法間余分 Then
            cbo一括寸法.Focus()
        ElseIf sender Is cbo一括寸法 Then
            ' The chain ends at the grid; tdbg軸径_KeyPress below leads back to the orientation
            ' radio buttons.
            tdbg軸径.Focus()
        End If

    End Sub

    '****************************************
    '変更
    '****************************************
    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles cbo先端穴先角処理.SelectedIndexChanged, _
                    cbo先端穴奥角処理.SelectedIndexChanged, _
                    cbo中繰り先角処理.SelectedIndexChanged, _
                    cbo中繰り奥角処理.SelectedIndexChanged, _
                    cbo材質.SelectedIndexChanged, _
                    cbo作図種類.SelectedIndexChanged, _
                    chk先端穴使用.CheckedChanged, _
                    chk中繰り使用.CheckedChanged, _
                    chkドリル先端.CheckedChanged, _
                    chk基準線使用.CheckedChanged, _
                    chk寸法使用.CheckedChanged

        ' While code is filling controls, mblnイベント停止 is True, so those programmatic changes do not
        ' trigger a state refresh.
        If mblnイベント停止 = False Then
            状態変更()
        End If

    End Sub

    '****************************************
    '初期化
    '****************************************
    Private Sub btn初期化_Click(sender As System.Object, e As System.EventArgs) Handles btn初期化.Click

        ' Only an explicit Yes reloads; No returns before anything changes.
        If MsgBoxResult.No = MsgBox("初期化しますか？", _
                                    MsgBoxStyle.YesNo + _
                                    MsgBoxStyle.Question, _
                                    "初期化") Then
            Exit Sub
        End If
        データ読込(True)
        ' After データ読込(True) refreshes the data, control states are updated first and the shaft
        ' calculation runs last.
        Call 状態変更()
        Call 軸径計算()

    End Sub

    '****************************************
    '基準点指定
    '****************************************
    Private Sub btn基準点1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn基準点1.Click

        ' The whole form is disabled while 基準点指定 runs for point 1, so no other control can be used
        ' until it returns.
        Enabled = False
        基準点指定(Me, 1)
        Enabled = True

    End Sub

    '****************************************
    '材質に連動して比重取得
    '****************************************
    Private Sub cbo材質_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles cbo材質.SelectedIndexChanged

        ' cbo材質.SelectedIndexChanged is also handled by 変更, so a material change both refreshes
        ' state and sets the specific gravity.
        If mblnイベント停止 = False Then

            ' The flag is raised around the write so handlers gated on mblnイベント停止 ignore this
            ' programmatic change.
            mblnイベント停止 = True
            ' gsng比重 is indexed by cbo材質.SelectedIndex, so the combo's item order must match that
            ' array.
            msng比重 = gsng比重(cbo材質.SelectedIndex)
            ' txt比重 and msng比重 are set directly here, so テキスト更新 is not needed for this path.
            txt比重.Text = msng比重.ToString("0.####")
            mblnイベント停止 = False

        End If

    End Sub

    '****************************************
    '数値範囲選出
    '****************************************
    Private Sub tdbg軸径_AfterColUpdate(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) _
            Handles tdbg軸径.AfterColUpdate

        Dim bytNum As Byte
        Dim sngNum As Single

        With tdbg軸径
            ' Column groups: 5 is clamped to 0.001..9999.999; 3, 4, 7 and 9 to 0..9999.999; 6 and
            ' 8 to the whole numbers 0..3.
            Select Case e.ColIndex
                Case 5
                    If .Columns(e.ColIndex).Value > 9999.999F Then
                        sngNum = 9999.999F
                    ElseIf .Columns(e.ColIndex).Value < 0.001F Then
                        sngNum = 0.001F
                    Else
                        sngNum = .Columns(e.ColIndex).Value
                    End If
                    ' The clamped value is written back as text with up to four decimals, e.g. 0
                    ' in column 5 becomes "0.001".
                    .Columns(e.ColIndex).Value = sngNum.ToString("0.####")
                Case 3, _
                     4, _
                     7, _
                     9
                    If .Columns(e.ColIndex).Value > 9999.999F Then
                        sngNum = 9999.999F
                    ElseIf .Columns(e.ColIndex).Value < 0 Then
                        sngNum = 0
                    Else
                        sngNum = .Columns(e.ColIndex).Value
                    End If
                    .Columns(e.ColIndex).Value = sngNum.ToString("0.####")
                    ' On a newly added row, the first value entered in column 3 or 4 is copied to
                    ' the other, e.g. typing 20 in column 3 also sets column 4 to "20".
                    If mbln新規軸径 = True Then
                        If e.ColIndex = 3 Then
                            .Columns(4).Value = sngNum.ToString("0.####")
                        ElseIf e.ColIndex = 4 Then
                            .Columns(3).Value = sngNum.ToString("0.####")
                        End If
                    End If
                Case 6, _
                     8
                    ' Worked cases: 7 becomes 3, -1 becomes 0, 2 stays 2.
                    If .Columns(e.ColIndex).Value > CByte(3) Then
                        bytNum = 3
                    ElseIf .Columns(e.ColIndex).Value < 0 Then
                        bytNum = 0
                    Else
                        bytNum = .Columns(e.ColIndex).Value
                    End If
                    .Columns(e.ColIndex).Value = bytNum
            End Select
            ' Cleared after any column update, so only the first edit of a new row mirrors columns
            ' 3 and 4.
            mbln新規軸径 = False
            ' Commits the edited row to the grid's data source once the clamping is done.
            .Update()
        End With

    End Sub

    '****************************************
    '数値以外は入力不可
    '****************************************
    Private Sub tdbg軸径_BeforeColUpdate(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) _
            Handles tdbg軸径.BeforeColUpdate

        ' A non-numeric entry is replaced by the cell's previous value and marked unchanged, which
        ' throws away the typed text.
        If IsNumeric(tdbg軸径.Columns(e.ColIndex).Value) = False Then
            e.Cancel = False
            tdbg軸径.Columns(e.ColIndex).Value = e.OldValue
            tdbg軸径.Columns(e.ColIndex).DataChanged = False
        End If

    End Sub

    '****************************************
    '変更開始
    '****************************************
    Private Sub tdbg軸径_BeforeColEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColEditEventArgs) _
            Handles tdbg軸径.BeforeColEdit

        Dim bytData As Byte

        ' In columns 6 and 8, a digit keystroke that starts the edit becomes the cell value at
        ' once when it is 0..3; "5" or a letter leaves the cell as it was.
        Select Case e.ColIndex
            Case 6, _
                 8
                If IsNumeric(e.KeyChar) = True Then
                    bytData = Val(e.KeyChar)
                    If bytData <= 3 Then
                        tdbg軸径.Columns(e.ColIndex).Value = bytData
                    End If
                End If
        End Select

    End Sub

    '****************************************
    '連動軸図リフレッシュ
    '****************************************
    Private Sub tdbg軸径_RowColChange(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) _
            Handles tdbg軸径.RowColChange

        ' Moving to another cell or row ends the window in which a new row mirrors columns 3 and
        ' 4.
        mbln新規軸径 = False

    End Sub

    '****************************************
    'リフレッシュ
    '****************************************
    Private Sub tdbg軸径_AfterUpdate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tdbg軸径.AfterUpdate
        軸径計算()
    End Sub

    '****************************************
    '操作後キー処理
    '****************************************
    Private Sub tdbg軸径_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tdbg軸径.KeyPress
        ' Enter in the last displayed column of the last row sends focus back to whichever
        ' orientation radio button is checked, which is the start of the タブ管理 chain.
        If tdbg軸径.Col = tdbg軸径.Splits(0).DisplayColumns.Count - 1 And tdbg軸径.Row = tdbg軸径.Splits(0).Rows.Count - 1 _
            AndAlso e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            If rdo出力向き_1.Checked = True Then
                rdo出力向き_1.Focus()
            Else
                rdo出力向き_2.Focus()
            End If
        End If
    End Sub

    Private Sub tdbg軸径_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbg軸径.OnAddNew
        ' The command builder gives mada軸径 generated commands, so pending grid edits are saved
        ' before the new row is numbered from the database.
        Dim cb As New OleDb.OleDbCommandBuilder
        cb.DataAdapter = mada軸径
        mada軸径.Update(msetクララ, "TM_軸径")
        With tdbg軸径
            ' Column 0 comes from 番号検索 over "TM_軸径"/"通し番号". Column 2 comes from 絞込み番号検索 over "番号",
            ' limited to the rows of the selected 図形番号.
            .Columns(0).Value = 番号検索("TM_軸径", "通し番号")
            .Columns(1).Value = gstu選択データ.lng図形番号
            .Columns(2).Value = 絞込み番号検索("TM_軸径", "番号", "図形番号", gstu選択データ.lng図形番号)
            ' Columns 3 to 9 start at 0. AfterColUpdate only raises column 5 to its 0.001 floor
            ' once that cell is edited.
            .Columns(3).Value = 0
            .Columns(4).Value = 0
            .Columns(5).Value = 0
            .Columns(6).Value = 0
            .Columns(7).Value = 0
            .Columns(8).Value = 0
            .Columns(9).Value = 0
            .Columns(mconCol_径寸法_前文字).Value = "φ"
            .Columns(mconCol_径寸法_後文字).Value = DBNull.Value
            .Columns(mconCol_径寸法_公差入力).Value = True
            .Columns(mconCol_径寸法_規格_頭).Value = 0
            .Columns(mconCol_径寸法_規格_数値).Value = 6
            .Columns(mconCol_径寸法_公差).Value = CByte(0)
            .Columns(16).Value = 0
            .Columns(mconCol_径寸法_下数値).Value = 0
            .Columns(mconCol_径寸法_中文字).Value = DBNull.Value
            .Columns(mconCol_長さ寸法_前文字).Value = DBNull.Value
            .Columns(mconCol_長さ寸法_後文字).Value = DBNull.Value
            .Columns(mconCol_長さ寸法_公差).Value = CByte(0)
            .Columns(mconCol_長さ寸法_上数値).Value = 0
            .Columns(mconCol_長さ寸法_下数値).Value = 0
            .Columns(mconCol_長さ寸法_中文字).Value = DBNull.Value
            '径情報
            .Columns(mconCol_径_仕上げ使用).Value = False
            .Columns(mconCol_径_記号数).Value = 0
            .Columns(mconCol_径_表記).Value = 0
            .Columns(mconCol_径_粗さ).Value = 0.1
            .Columns(mconCol_径_筋目方向).Value = CByte(0)
            .Columns(mconCol_径_削り代出力).Value = False
            .Columns(mconCol_径_上パラメータ).Value = CByte(1)
            .Columns(mconCol_径_上数値).Value = 1.6
            .Columns(mconCol_径_上記述).Value = DBNull.Value
            .Columns(mconCol_径_下パラメータ).Value = CByte(0)
            .Columns(mconCol_径_下数値).Value = 0.2
            .Columns(mconCol_径_下記述).Value = DBNull.Value
        End With
        ' Set after all defaults are written, so the user's first entry in column 3 or 4 is
        ' mirrored by AfterColUpdate.
        mbln新規軸径 = True
        状態変更()
        軸径計算()
    End Sub

    '****************************************
    '軸削除
    '****************************************
    Private Sub btn削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn削除.Click

        Dim cb As OleDb.OleDbCommandBuilder
        Dim da As OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim dv As New DataView
        Dim Cmd As OleDb.OleDbCommand
        Dim i, lngNo As Integer

        cb = New OleDb.OleDbCommandBuilder

        ' A non-zero AddNewMode means the current row is the unsaved add-new row, which has no
        ' database record to delete.
        If tdbg軸径.AddNewMode <> 0 Then
            Result = MsgBox("未入力軸径は削除できません", _
                            MsgBoxStyle.OkOnly + _
                            MsgBoxStyle.Information, _
                            "削除")
            Exit Sub
        End If

        ' The prompt shows the row's column 2 number, which is also the 軸径番号 used by the child
        ' tables below.
        If MsgBoxResult.No = MsgBox(tdbg軸径.Columns(2).Value & "番軸を削除しますか？", _
                                    MsgBoxStyle.YesNo + _
                                    MsgBoxStyle.Exclamation, _
                                    "削除") Then
            Exit Sub
        End If

        ' Grid changes are saved first so the database matches the grid before related rows are
        ' deleted and renumbered.
        cb.DataAdapter = mada軸径
        mada軸径.Update(msetクララ, "TM_軸径")
        lngNo = tdbg軸径.Columns(2).Value

        ' The shared Connection is opened once for all five deletes. The Finally block closes it
        ' even if one DELETE fails, and any deletes already run are not undone.
        Connection.ConnectionString = gstr接続文字列
        Connection.Open()
        Try
        '軸ナット下ネジ
        Cmd = New OleDb.OleDbCommand("DELETE * " & _
                                     "FROM TM_軸ナット下ネジ " & _
                                     "WHERE 図形番号 = " & gstu選択データ.lng図形番号 & " " & _
                                       "AND 軸径番号 = " & lngNo & ";", Connection)
        Cmd.ExecuteNonQuery()
        'キー
        Cmd = New OleDb.OleDbCommand("DELETE * " & _
                                     "FROM TM_軸キー " & _
                                     "WHERE 図形番号 = " & gstu選択データ.lng図形番号 & " " & _
                                       "AND 軸径番号 = " & lngNo & ";", Connection)
        Cmd.ExecuteNonQuery()
        'Ｄカット
        Cmd = New OleDb.OleDbCommand("DELETE * " & _
                                     "FROM TM_軸Dカット " & _
                                     "WHERE 図形番号 = " & gstu選択データ.lng図形番号 & " " & _
                                       "AND 軸径番号 = " & lngNo & ";", Connection)
        Cmd.ExecuteNonQuery()
        'スナップリング
        Cmd = New OleDb.OleDbCommand("DELETE * " & _
                                     "FROM TM_軸スナップ " & _
                                     "WHERE 図形番号 = " & gstu選択データ.lng図形番号 & " " & _
                                       "AND 軸径番号 = " & lngNo & ";", Connection)
        Cmd.ExecuteNonQuery()
        '穴
        Cmd = New OleDb.OleDbCommand("DELETE * " & _
                                     "FROM TM_軸穴 " & _
                                     "WHERE 図形番号 = " & gstu選択データ.lng図形番号 & " " & _
                                       "AND 軸径番号 = " & lngNo & ";", Connection)
        Cmd.ExecuteNonQuery()
        Finally
        Connection.Close()
        End Try

        'ナット下ネジデータベース
        da = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸ナット下ネジ " & _
                                        "WHERE 図形番号 = " & gstu選択データ.lng図形番号 & " " & _
                                          "AND 軸径番号 > " & lngNo & ";", Connection)
        ' Fill and Update open the closed Connection themselves and close it again afterwards.
        da.Fill(ds, "TM_軸ナット下ネジ")
        dv.Table = ds.Tables("TM_軸ナット下ネジ")
        If dv.Count > 0 Then
            For i = 0 To dv.Count - 1
                dv(i)("軸径番号") = dv(i)("軸径番号") - 1
            Next i
            ' Pointing the same command builder at each new adapter lets it generate the UPDATE
            ' used to save the shifted numbers.
            cb.DataAdapter = da
            da.Update(ds, "TM_軸ナット下ネジ")
        End If
        ' Reset empties the DataSet so the next table is filled into a fresh DataSet.
        ds.Reset()
        'キーデータベース
        da = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸キー " & _
                                        "WHERE 図形番号 = " & gstu選択データ.lng図形番号 & " " & _
                                          "AND 軸径番号 > " & lngNo & ";", Connection)
        da.Fill(ds, "TM_軸キー")
        dv.Table = ds.Tables("TM_軸キー")
        If dv.Count > 0 Then
            For i = 0 To dv.Count - 1
                dv(i)("軸径番号") = dv(i)("軸径番号") - 1
            Next i
            cb.DataAdapter = da
            da.Update(ds, "TM_軸キー")
        End If
        ds.Reset()
        'Ｄカットデータベース
        da = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸Dカット " & _
                                        "WHERE 図形番号 = " & gstu選択データ.lng図形番号 & " " & _
                                          "AND 軸径番号 > " & lngNo & ";", Connection)
        da.Fill(ds, "TM_軸Dカット")
        dv.Table = ds.Tables("TM_軸Dカット")
        If dv.Count > 0 Then
            For i = 0 To dv.Count - 1
                dv(i)("軸径番号") = dv(i)("軸径番号") - 1
            Next i
            cb.DataAdapter = da
            da.Update(ds, "TM_軸Dカット")
        End If
        ds.Reset()
        'スナップリングデータベース
        da = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸スナップ " & _
                                        "WHERE 図形番号 = " & gstu選択データ.lng図形番号 & " " & _
                                          "AND 軸径番号 > " & lngNo & ";", Connection)
        da.Fill(ds, "TM_軸スナップ")
        dv.Table = ds.Tables("TM_軸スナップ")
        If dv.Count > 0 Then
            For i = 0 To dv.Count - 1
                dv(i)("軸径番号") = dv(i)("軸径番号") - 1
            Next i
            cb.DataAdapter = da
            da.Update(ds, "TM_軸スナップ")
        End If
        ds.Reset()
        '穴データベース
        da = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸穴 " & _
                                        "WHERE 図形番号 = " & gstu選択データ.lng図形番号 & " " & _
                                          "AND 軸径番号 > " & lngNo & ";", Connection)
        da.Fill(ds, "TM_軸穴")
        dv.Table = ds.Tables("TM_軸穴")
        If dv.Count > 0 Then
            For i = 0 To dv.Count - 1
                dv(i)("軸径番号") = dv(i)("軸径番号") - 1
            Next i
            cb.DataAdapter = da
            da.Update(ds, "TM_軸穴")
        End If
        ds.Reset()

        ' The grid row is removed only after its child records are gone and the higher numbers are
        ' shifted.
        tdbg軸径.Delete()

        ' Column 2 is renumbered 1..RowCount in grid order, matching the child tables' shift: rows
        ' 1,3,4 become 1,2,3.
        For i = 0 To tdbg軸径.RowCount - 1
            tdbg軸径.Item(i, 2) = i + 1
        Next i

        状態変更()
        軸径計算()

    End Sub

End Class

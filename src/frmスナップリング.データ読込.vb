' Reads one row of the TM_スナップリング table, chosen by 作図番号, into the form's m-prefixed fields and its
' controls, and writes those fields and control states back to the same table. The text boxes only
' display the fields: テキスト更新 turns typed text into a clamped value, stores it in the field and
' rewrites the box, and データ書込 saves the fields rather than the box text. mblnイベント停止 keeps the
' change handlers quiet while データ読込 fills the controls, and mbln編集中 gates whether text is
' processed at all. Enter moves focus along a fixed chain through the controls, and frmPaint draws
' a fixed-coordinate preview of the ring and its dimension lines from the current selections.
Imports System.Data.OleDb
Partial Public Class frmスナップリング
    Inherits System.Windows.Forms.Form

    '寸法

    ''' <summary>
    ''' データの読込
    ''' </summary>
    ''' <param name="bln初期化">初期化ボタンが押された時True</param>
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        Dim OleDbDataAdapter As OleDb.OleDbDataAdapter
        OleDbDataAdapter = New OleDb.OleDbDataAdapter()

        Dim DataSet As New DataSet()
        Dim Data1 As DataView = New DataView()

        Dim rowData As DataRowView

        ' Selects the row to read: 0 when the initialise button is used, 1 otherwise. データ書込 always
        ' writes row 1, so after initialising, the next save copies row 0's values into row 1.
        Dim lngNum As Long

        ' Raised before any control is set, so the SelectedIndexChanged and CheckedChanged
        ' handlers return at once instead of reacting to each loaded value. It is lowered again
        ' only after the whole row has been applied.
        mblnイベント停止 = True

        Try

            If bln初期化 Then
                lngNum = 0
            Else
                lngNum = 1
            End If

            ' The query text is built by concatenation, but lngNum can only be 0 or 1 here, so the
            ' WHERE clause is one of two fixed forms.
            OleDbDataAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM TM_スナップリング WHERE 作図番号 = " & lngNum & ";", Connection)
            OleDbDataAdapter.Fill(DataSet, "TM_スナップリング")
            ' Only the first row of the result is used. If no row matches, Item(0) throws, and the
            ' Catch below ends the program.
            Data1.Table = DataSet.Tables("TM_スナップリング")
            '最初の行のデータを取得
            rowData = Data1.Item(0)

            'データの設定
            msng寸法開始縦余分 = rowData("寸法開始縦余分")
            ' These fields are the real values. The text boxes further down are filled by
            ' formatting them, and データ書込 saves the fields rather than the text.
            msng寸法開始横余分 = rowData("寸法開始横余分")
            msng寸法間余分 = rowData("寸法間余分")

            msng距離 = rowData("距離")

            msng上数値 = rowData("上数値")
            msng下数値 = rowData("下数値")

            msng基準径_E入力 = rowData("基準径_E入力")

            ' Stored integers are used directly as combo indexes. A value outside a combo's item
            ' range throws and ends the program through the Catch.
            cbo一括寸法.SelectedIndex = rowData("一括寸法")
            cbo図形種類.SelectedIndex = rowData("図形種類")

            cbo呼び_穴C.SelectedIndex = rowData("基準径_穴C")
            cbo呼び_軸C.SelectedIndex = rowData("基準径_軸C")
            cbo呼び_E.SelectedIndex = rowData("基準径_E")

            '       出力方向　　TRUE = ①　　FALSE = ②
            If rowData("出力方向") = True Then
                ' A True column selects option ①. データ書込 stores rdo…_1.Checked, so a read followed
                ' by a write keeps the same choice.
                rdo出力方向_1.Checked = True
            Else
                rdo出力方向_2.Checked = True
            End If

            '       溝位置　　　TRUE = ①　　FALSE = ②
            If rowData("溝位置") = True Then
                rdo溝位置_1.Checked = True
            Else
                rdo溝位置_2.Checked = True
            End If

            'リング方向
            '       TRUE = ① = 軸スナップリング
            '       FALSE = ② = 穴スナップリング
            If rowData("リング方向") = True Then
                rdoリング方向_1.Checked = True
            Else
                rdoリング方向_2.Checked = True
            End If

            'スナップ状態
            '       TRUE = ① = 自由
            '       FALSE = ② = 装着
            If rowData("スナップ状態") = True Then
                rdoスナップ状態_1.Checked = True
            Else
                rdoスナップ状態_2.Checked = True
            End If

            chk寸法使用.Checked = rowData("寸法使用")

            ' "0.####" shows at most four decimals and drops trailing zeros: 2.5 becomes "2.5", 3
            ' becomes "3" and 1.23456 becomes "1.2346".
            txt寸法開始縦余分.Text = msng寸法開始縦余分.ToString("0.####")
            txt寸法開始横余分.Text = msng寸法開始横余分.ToString("0.####")
            txt寸法間余分.Text = msng寸法間余分.ToString("0.####")

            cbo寸法方向.SelectedIndex = rowData("寸法方向")

            txt距離.Text = msng距離.ToString("0.####")

            cbo公差.SelectedIndex = rowData("公差")

            txt上数値.Text = msng上数値.ToString("0.####")

            txt下数値.Text = msng下数値.ToString("0.####")

            txt基準径_E入力.Text = msng基準径_E入力.ToString("0.####")

            '寸法データ

            mstu寸法.str名称 = "スナップリング寸法設定"
            ' The dimension-style values come from the row, but bln公差有り is set to True whatever
            ' the row holds.
            mstu寸法.sng文字サイズ = rowData("寸法_文字サイズ")
            mstu寸法.bln公差有り = True
            mstu寸法.sng文字サイズ尺度 = rowData("寸法_文字サイズ尺度")
            mstu寸法.sng文字オフセット = rowData("寸法_文字オフセット")
            mstu寸法.byt矢印種類 = rowData("寸法_矢印種類")
            mstu寸法.sng矢印サイズ = rowData("寸法_矢印サイズ")
            mstu寸法.sng寸法線延長長さ = rowData("寸法_寸法線延長長さ")
            mstu寸法.sng起点オフセット = rowData("寸法_起点オフセット")
            mstu寸法.sng延長線長さ = rowData("寸法_延長線長さ")

            mblnイベント停止 = False

        Catch ex As Exception
            ' Any failure in reading or applying the row shows the message and then End terminates
            ' the whole application, not just this form.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    ''' <summary>
    ''' データの書込
    ''' </summary>
    Private Sub データ書込()

        Dim OleDbDataAdapter As New OleDb.OleDbDataAdapter
        Dim DataSet As New DataSet()
        Dim Data1 As DataView = New DataView()
        Dim rowData As DataRowView
        Dim CommandBuilder As New OleDb.OleDbCommandBuilder()

        Try

            ' Always updates the 作図番号 = 1 row. Row 0 is never changed by this method.
            OleDbDataAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM TM_スナップリング WHERE 作図番号 = 1;", Connection)
            OleDbDataAdapter.Fill(DataSet, "TM_スナップリング")
            Data1.Table = DataSet.Tables("TM_スナップリング")
            '最初の行のデータを取得
            rowData = Data1.Item(0)

            'データの設定
            rowData("一括寸法") = cbo一括寸法.SelectedIndex
            ' Combo indexes and radio or check states are taken straight from the controls.
            ' Numeric values come from the fields below.
            rowData("図形種類") = cbo図形種類.SelectedIndex

            rowData("基準径_穴C") = cbo呼び_穴C.SelectedIndex
            rowData("基準径_軸C") = cbo呼び_軸C.SelectedIndex
            rowData("基準径_E") = cbo呼び_E.SelectedIndex

            ' Each True/False pair is saved as the state of option ①. This matches the mapping
            ' データ読込 uses when it reads the row back.
            rowData("出力方向") = rdo出力方向_1.Checked
            rowData("溝位置") = rdo溝位置_1.Checked
            rowData("リング方向") = rdoリング方向_1.Checked
            rowData("スナップ状態") = rdoスナップ状態_1.Checked

            rowData("寸法使用") = chk寸法使用.Checked

            ' Only the fields are saved, so text typed into a box that has not yet gone through
            ' テキスト更新 (by Enter or Validating) is not written.
            rowData("寸法開始縦余分") = msng寸法開始縦余分
            rowData("寸法開始横余分") = msng寸法開始横余分
            rowData("寸法間余分") = msng寸法間余分

            rowData("寸法方向") = cbo寸法方向.SelectedIndex

            rowData("距離") = msng距離
            rowData("公差") = cbo公差.SelectedIndex

            rowData("上数値") = msng上数値
            rowData("下数値") = msng下数値

            rowData("基準径_E入力") = msng基準径_E入力

            rowData("寸法_文字サイズ") = mstu寸法.sng文字サイズ
            rowData("寸法_文字サイズ尺度") = mstu寸法.sng文字サイズ尺度
            rowData("寸法_文字オフセット") = mstu寸法.sng文字オフセット
            rowData("寸法_矢印種類") = mstu寸法.byt矢印種類
            rowData("寸法_矢印サイズ") = mstu寸法.sng矢印サイズ
            rowData("寸法_寸法線延長長さ") = mstu寸法.sng寸法線延長長さ
            rowData("寸法_起点オフセット") = mstu寸法.sng起点オフセット
            rowData("寸法_延長線長さ") = mstu寸法.sng延長線長さ

            ' The command builder creates the UPDATE statement from the adapter's SELECT.
            ' OleDbCommandBuilder needs a key or unique column in that SELECT to do this.
            CommandBuilder.DataAdapter = OleDbDataAdapter
            ' Update sends only rows whose state changed. Here that is the single edited row.
            OleDbDataAdapter.Update(DataSet, "TM_スナップリング")


        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub


    ''' <summary>
    ''' コントロールでENTERキー入力時にTAB動作
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbo呼び_E.KeyPress, cbo呼び_軸C.KeyPress, cbo呼び_穴C.KeyPress, txt基準径_E入力.KeyPress, txt距離.KeyPress, cbo一括寸法.KeyPress, cbo図形種類.KeyPress, cbo公差.KeyPress, cbo寸法方向.KeyPress, rdo出力方向_1.KeyPress, rdo出力方向_2.KeyPress, rdo溝位置_1.KeyPress, rdo溝位置_2.KeyPress, rdoリング方向_1.KeyPress, rdoリング方向_2.KeyPress, rdoスナップ状態_1.KeyPress, rdoスナップ状態_2.KeyPress, chk寸法使用.KeyPress, txt寸法開始縦余分.KeyPress, txt寸法開始横余分.KeyPress, txt寸法間余分.KeyPress, txt上数値.KeyPress, txt下数値.KeyPress
        ' Asc gives the character code. Enter arrives as 13, which equals the numeric value of
        ' Keys.Enter, so the Case matches.
        Dim keyAscii As Short = Asc(e.KeyChar)

        Select Case keyAscii

            Case Keys.Enter
                ' In a text box the first Enter commits and normalises the value, then selects all
                ' of it. A second Enter, with the whole text already selected, moves focus on. For
                ' example, typing "12", Enter, Enter leaves "12" stored and moves to the next
                ' control.
                If TypeOf sender Is TextBox Then

                    With DirectCast(sender, TextBox)
                        テキスト更新(sender)
                        If .SelectionLength <> Len(.Text) Then
                            .SelectionStart = 0
                            .SelectionLength = Len(.Text)
                        Else
                            タブ管理(sender)
                        End If
                    End With
                Else

                    タブ管理(sender)

                End If

                ' Marks the key as handled so the Enter character does not reach the control.
                e.Handled = True

        End Select

    End Sub


#Region "TEXTBOX"

    ''' <summary>
    ''' テキストGotFocusイベント
    ''' </summary>
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt基準径_E入力.Enter, txt上数値.Enter, txt下数値.Enter, txt寸法開始縦余分.Enter, txt寸法開始横余分.Enter, txt寸法間余分.Enter, txt距離.Enter
        Dim ctl As TextBox = CType(sender, TextBox)
        ' Selecting everything on entry lets a new value replace the old one without deleting it
        ' first.
        ctl.SelectAll()

    End Sub

    ''' <summary>
    ''' A mouse click would place the caret and cancel the selection made on entry. Selecting only
    ''' on the first click into a box, while mstrTarget still names another control, lets later
    ''' clicks position the caret normally.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt基準径_E入力.MouseDown, txt上数値.MouseDown, txt下数値.MouseDown, txt寸法開始縦余分.MouseDown, txt寸法開始横余分.MouseDown, txt寸法間余分.MouseDown, txt距離.MouseDown
        Dim ctl As TextBox = CType(sender, TextBox)
        If mstrTarget <> ctl.Name Then
            mstrTarget = ctl.Name
            ctl.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' テキストLostFocusイベント
    ''' </summary>
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt基準径_E入力.Leave, txt上数値.Leave, txt下数値.Leave, txt寸法開始縦余分.Leave, txt寸法開始横余分.Leave, txt寸法間余分.Leave, txt距離.Leave

        ' Clearing the name on leave makes the next click into this box select all again.
        Dim ctl As TextBox = CType(sender, TextBox)
        If mstrTarget = ctl.Name Then
            mstrTarget = ""
        End If

    End Sub

    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt基準径_E入力.TextChanged, txt上数値.TextChanged, txt下数値.TextChanged, txt寸法開始縦余分.TextChanged, txt寸法開始横余分.TextChanged, txt寸法間余分.TextChanged, txt距離.TextChanged
        ' TextChanged also fires when code assigns Text, so loading or reformatting a value also
        ' sets the editing flag.
        mbln編集中 = True
    End Sub

    ''' <summary>
    ''' テキストValidatingイベント
    ''' </summary>
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt基準径_E入力.Validating, txt上数値.Validating, txt下数値.Validating, txt寸法開始縦余分.Validating, txt寸法開始横余分.Validating, txt寸法間余分.Validating, txt距離.Validating

        テキスト更新(sender)

    End Sub

    ''' <summary>
    ''' テキスト更新
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)

        ' The working value starts from the current field. A non-numeric entry therefore restores
        ' the previous value when the text is rewritten.
        Dim sng数値 As Single

        Dim ctlTextBox As TextBox = CType(sender, TextBox)

        ' Nothing is parsed or rewritten unless an edit has been flagged.
        If mbln編集中 Then
            Select Case ctlTextBox.Name
                Case "txt基準径_E入力"

                    ' Limits the value to the range of the mstuE型寸法 entry picked by cbo呼び_E: at
                    ' least sng基準径 and at most sng基準径上限 − 0.001. With 基準径 8 and 上限 10, "12"
                    ' becomes 9.999, "7" becomes 8 and "9" stays 9.
                    If IsNumeric(ctlTextBox.Text) Then
                        '上限の基準径より大きかったら
                        If CDbl(ctlTextBox.Text) > mstuE型寸法(cbo呼び_E.SelectedIndex).sng基準径上限 - 0.001 Then
                            msng基準径_E入力 = mstuE型寸法(cbo呼び_E.SelectedIndex).sng基準径上限 - 0.001
                            '基準径より小さかったら
                        ElseIf CDbl(ctlTextBox.Text) < mstuE型寸法(cbo呼び_E.SelectedIndex).sng基準径 Then
                            msng基準径_E入力 = mstuE型寸法(cbo呼び_E.SelectedIndex).sng基準径
                        Else
                            msng基準径_E入力 = CSng(ctlTextBox.Text)
                        End If
                    End If

                    ' Rewriting the box shows the clamped or restored value. Text that is not a
                    ' number reverts to the last stored value.
                    ctlTextBox.Text = msng基準径_E入力.ToString("0.####")

                '上、下
                Case "txt上数値", "txt下数値"

                    Select Case ctlTextBox.Name
                        Case "txt上数値"

                            ' The upper and lower tolerance boxes share one clamp. The field
                            ' matching the box is copied in here and written back after clamping.
                            sng数値 = msng上数値

                        Case "txt下数値"
                            sng数値 = msng下数値
                    End Select


                    If IsNumeric(ctlTextBox.Text) Then
                        ' Outside the bounds the literal ±99.9999 is used, not the bound constants
                        ' themselves.
                        If CDbl(ctlTextBox.Text) > gcon単精度_2桁4桁_上限 Then
                            sng数値 = 99.9999
                        ElseIf CDbl(ctlTextBox.Text) < gcon単精度_負数2桁4桁_下限 Then
                            sng数値 = -99.9999
                        Else
                            sng数値 = CSng(ctlTextBox.Text)
                        End If
                    End If

                    ' For example, "abc" reverts to the stored number, and "1.50" is shown as
                    ' "1.5".
                    ctlTextBox.Text = sng数値.ToString("0.####")

                    Select Case ctlTextBox.Name
                        Case "txt上数値"
                            msng上数値 = sng数値

                        Case "txt下数値"
                            msng下数値 = sng数値
                    End Select

                Case Else

                    ' Case Else stands for txt距離: it is the only remaining box among the seven
                    ' whose events call this method.
                    Select Case ctlTextBox.Name
                        Case "txt寸法開始縦余分"
                            sng数値 = msng寸法開始縦余分
                        Case "txt寸法開始横余分"
                            sng数値 = msng寸法開始横余分
                        Case "txt寸法間余分"
                            sng数値 = msng寸法間余分
                        Case Else
                            sng数値 = msng距離
                    End Select

                    If IsNumeric(ctlTextBox.Text) Then
                        ' Values above the bound become 9999.999 and negative ones become 0. For
                        ' example, "-3" is stored and shown as "0".
                        If CDbl(ctlTextBox.Text) > gcon単精度_4桁_上限 Then
                            sng数値 = 9999.999
                        ElseIf CDbl(ctlTextBox.Text) < 0 Then
                            sng数値 = 0
                        Else
                            sng数値 = CSng(ctlTextBox.Text)
                        End If
                    End If

                    ctlTextBox.Text = sng数値.ToString("0.####")

                    Select Case ctlTextBox.Name
                        Case "txt寸法開始縦余分"
                            msng寸法開始縦余分 = sng数値
                        Case "txt寸法開始横余分"
                            msng寸法開始横余分 = sng数値
                        Case "txt寸法間余分"
                            msng寸法間余分 = sng数値
                        Case Else
                            msng距離 = sng数値

                    End Select

            End Select

        End If


    End Sub

    ''' <summary>
    ''' ENTER時のタブ管理
    ''' </summary>
    ''' <param name="sender"></param>
    Private Sub タブ管理(ByVal sender As Object)

        '寸法一括設定
        If sender Is cbo一括寸法 Then
            ' Enter moves focus along a fixed chain: bulk dimension, figure type, nominal size,
            ' output direction, groove position, ring direction, snap state, distance, tolerance
            ' values, E diameter, and back to bulk dimension.
            cbo図形種類.Focus()

            '図形種類

        ElseIf sender Is cbo図形種類 Then
            ' The figure type picks which nominal-size combo comes next: types 0 and 1 go to the
            ' hole C list, 2 and 3 to the shaft C list, and any other type to the E list.
            Select Case cbo図形種類.SelectedIndex
                Case 0, 1
                    cbo呼び_穴C.Focus()
                Case 2, 3
                    cbo呼び_軸C.Focus()
                Case Else
                    cbo呼び_E.Focus()

            End Select
            '呼び
        ElseIf sender Is cbo呼び_穴C Or sender Is cbo呼び_軸C Or sender Is cbo呼び_E Then
            '出力方向
            If rdo出力方向_1.Checked = True Then
                ' Within a radio group, focus goes to the checked option so that Enter lands on
                ' the current choice.
                rdo出力方向_1.Focus()
            Else
                rdo出力方向_2.Focus()
            End If

        ElseIf sender Is rdo出力方向_1 Or sender Is rdo出力方向_2 Then
            '溝位置
            If rdo溝位置_1.Checked = True Then
                rdo溝位置_1.Focus()
            Else
                rdo溝位置_2.Focus()
            End If

        ElseIf sender Is rdo溝位置_1 Or sender Is rdo溝位置_2 Then
            'リング方向
            If rdoリング方向_1.CanFocus Then
                If rdoリング方向_1.Checked Then
                    rdoリング方向_1.Focus()
                Else
                    rdoリング方向_2.Focus()
                End If
            Else
                chk寸法使用.Focus()
            End If
        ElseIf sender Is rdoリング方向_1 Or sender Is rdoリング方向_2 Then
            '状態
            If rdoスナップ状態_1.Checked Then
                rdoスナップ状態_1.Focus()
            Else
                rdoスナップ状態_2.Focus()
            End If

        ElseIf sender Is chk寸法使用 Then
            ' If the margin boxes cannot take focus, focus skips straight to the distance box.
            If txt寸法開始縦余分.CanFocus Then
                txt寸法開始縦余分.Focus()
            Else
                txt距離.Focus()
            End If

        ElseIf sender Is txt寸法開始縦余分 Then
            txt寸法開始横余分.Focus()

        ElseIf sender Is txt寸法開始横余分 Then
            txt寸法間余分.Focus()

        ElseIf sender Is txt寸法間余分 Then
            cbo寸法方向.Focus()

        ElseIf sender Is cbo寸法方向 Or sender Is rdoスナップ状態_1 Or sender Is rdoスナップ状態_2 Then
            ' The dimension-direction combo and both snap-state options lead to the distance box.
            ' The chain joins here from two places.
            txt距離.Focus()

        ElseIf sender Is txt距離 Then

            '公差
            If cbo公差.CanFocus Then
                cbo公差.Focus()
                '基準径
            ElseIf txt基準径_E入力.CanFocus Then
                txt基準径_E入力.Focus()
                '寸法一括設定
            Else
                cbo一括寸法.Focus()
            End If

        ElseIf sender Is cbo公差 Then

            '上
            If txt上数値.CanFocus Then
                txt上数値.Focus()
                '基準径
            ElseIf txt基準径_E入力.CanFocus Then
                txt基準径_E入力.Focus()
                '寸法一括設定
            Else
                cbo一括寸法.Focus()
            End If

        ElseIf sender Is txt上数値 Then

            '下
            If txt下数値.CanFocus Then
                txt下数値.Focus()
                '基準径
            ElseIf txt基準径_E入力.CanFocus Then
                txt基準径_E入力.Focus()
                '寸法一括設定
            Else
                cbo一括寸法.Focus()
            End If

        ElseIf sender Is txt下数値 Then

            '基準径
            If txt基準径_E入力.CanFocus Then
                txt基準径_E入力.Focus()
                '寸法一括設定
            Else
                cbo一括寸法.Focus()
            End If

        ElseIf sender Is txt基準径_E入力 Then
            cbo一括寸法.Focus()

        End If

    End Sub

#End Region

#Region "COMBOBOX"
    ''' <summary>
    ''' コンボボックス(SelectedIndexChanged)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub 変更_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo一括寸法.SelectedIndexChanged, cbo図形種類.SelectedIndexChanged, cbo呼び_穴C.SelectedIndexChanged, cbo呼び_軸C.SelectedIndexChanged, cbo呼び_E.SelectedIndexChanged, chk寸法使用.CheckedChanged, rdoスナップ状態_1.CheckedChanged, rdoスナップ状態_2.CheckedChanged, rdoリング方向_1.CheckedChanged, rdoリング方向_2.CheckedChanged, cbo寸法方向.SelectedIndexChanged, cbo公差.SelectedIndexChanged, rdo溝位置_1.CheckedChanged, rdo溝位置_2.CheckedChanged

        'イベント停止中
        If mblnイベント停止 Then
            ' Changes made while データ読込 runs are ignored, so loaded values do not trigger repaints
            ' or recalculation part-way through.
            Exit Sub
        End If

        If sender Is cbo図形種類 Or sender Is rdo溝位置_1 Or sender Is rdo溝位置_2 Or sender Is rdoリング方向_1 Or sender Is rdoリング方向_2 Then
            ' Only these controls change the preview geometry in frmPaint, so only they request a
            ' repaint.
            Me.Invalidate()
        End If

        ' 状態変更 runs for the bulk, figure, nominal-size, snap-state, use-dimension and tolerance
        ' controls.
        If sender Is cbo一括寸法 Or _
            sender Is cbo図形種類 Or _
            sender Is cbo呼び_穴C Or _
            sender Is cbo呼び_軸C Or _
            sender Is cbo呼び_E Or _
            sender Is rdoスナップ状態_1 Or _
            sender Is rdoスナップ状態_2 Or _
            sender Is chk寸法使用 Or _
            sender Is cbo公差 Then
            状態変更()
        End If

        ' 基準サイズ変更 runs only when the figure type or a nominal size changes.
        If sender Is cbo図形種類 Or _
            sender Is cbo呼び_穴C Or _
            sender Is cbo呼び_軸C Or _
            sender Is cbo呼び_E Then
            基準サイズ変更()
        End If

        If sender Is cbo呼び_E Then
            ' Choosing another E size resets the E input to that size's base diameter, the lower
            ' bound that テキスト更新 enforces. Setting Text also marks the box as edited.
            msng基準径_E入力 = mstuE型寸法(cbo呼び_E.SelectedIndex).sng基準径
            txt基準径_E入力.Text = msng基準径_E入力.ToString("0.####")
        End If

    End Sub
#End Region

    ''' <summary>
    ''' 描画
    ''' </summary>
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' These flags decide which ring face stops at the base-diameter lines instead of running
        ' to the large-diameter lines.
        Dim bln右端外径 As Boolean, bln左端外径 As Boolean

        Dim gr As Graphics
        ' All drawing goes through this Graphics object, which is disposed at the end of the
        ' method.
        gr = Me.CreateGraphics()

        Dim imgPen As Pen
        Dim blackPen As New Pen(Color.Black, 1)
        imgPen = New Pen(Color.Red, 1)

        '半幅
        Dim sng半幅右 As Single, sng半幅左 As Single
        '幅寸法
        Dim sng幅寸法線 As Single, sng幅寸法補助端 As Single, sng幅寸法線端 As Single, sng幅寸法補助始 As Single
        Dim sng半幅上 As Single, sng半幅下 As Single
        Dim sng中心線右 As Single

        ' The layout is in fixed pixels and is symmetric about y = 314, where the centre line is
        ' drawn. Base diameter is 274/354, large diameter 264/364 and small diameter 284/344, each
        ' pair centred on 314.
        Dim sng基準径上 As Single = 274
        Dim sng基準径下 As Single = 354
        Dim sngリング左 As Single = 248

        '外径寸法
        Dim sng外径寸法線 As Single, sng外径寸法補助端 As Single, sng外径寸法補助始 As Single
        '基準点
        Dim sngボタン横 As Single, sngボタン縦 As Single
        Dim sng引出線横 As Single, sng引出線縦 As Single
        Dim sng基準点上 As Single, sng基準点下 As Single, sng基準点右 As Single, sng基準点左 As Single
        Dim sng大径上 As Single, sng大径下 As Single
        '外形
        Dim sng外形上 As Single, sng外形下 As Single
        Dim sng中心線左 As Single
        Dim sng端面上 As Single, sng端面下 As Single

        ' The ring spans x = 248 to 263 with its centre at 255.5. The right end of the centre line
        ' is 263 + 15 = 278.
        Dim sngリング中心 As Single = sngリング左 + 7.5
        Dim sngリング右 As Single = sngリング左 + 15
        sng中心線右 = sngリング右 + 15
        sng中心線左 = 153
        sng大径上 = 264
        sng大径下 = 364

        Dim sng右端上 As Single, sng右端下 As Single, sng左端上 As Single, sng左端下 As Single
        '位置寸法
        Dim sng位置寸法線 As Single, sng位置寸法補助始_右 As Single, sng位置寸法補助始_左 As Single
        Dim sng位置寸法補助端 As Single, sng位置寸法線端 As Single
        Dim sngリング上 As Single, sngリング下 As Single
        '内径寸法
        Dim sng内径寸法線 As Single, sng内径寸法補助端 As Single, sng内径寸法補助始 As Single

        Dim sng小径上 As Single = 284
        Dim sng小径下 As Single = 344

        '溝寸法
        Dim sng溝寸法線 As Single = sng基準径上 - 32
        Dim sng溝位置横 As Single, sng溝寸法補助始_溝 As Single, sng溝寸法補助始_端 As Single
        ' The groove dimension line lies at y = 274 − 32 = 242, and its extension lines end 7
        ' pixels higher, at 235.
        Dim sng溝寸法補助端 As Single = sng溝寸法線 - 7

        sng外径寸法補助始 = 161
        sng外径寸法線 = 116
        ' The outer-diameter dimension line is at x = 116, and its extension lines run from x =
        ' 161 to 109.
        sng外径寸法補助端 = sng外径寸法線 - 7

        sng内径寸法補助始 = sngリング右 + 7
        ' The inner-diameter dimension line is at x = 263 + 115 = 378, and its extension lines run
        ' from 270 to 385.
        sng内径寸法線 = sngリング右 + 115
        sng内径寸法補助端 = sng内径寸法線 + 7

        sng幅寸法補助始 = sng大径下 + 7
        ' The width dimension line is at y = 364 + 45 = 409. Its extension lines run from 371 to
        ' 416, and the line reaches left to x = 248 − 165 = 83.
        sng幅寸法線 = sng大径下 + 45
        sng幅寸法補助端 = sng幅寸法線 + 7
        sng幅寸法線端 = sngリング左 - 165

        ' The position dimension line is at y = 422, its extensions end at 429, and the line runs
        ' right to x = 263 + 170 = 433.
        sng位置寸法線 = sng大径下 + 58
        sng位置寸法補助端 = sng位置寸法線 + 7
        sng位置寸法線端 = sngリング右 + 170

        '基準点マーク
        sng基準点左 = 161
        sng基準点右 = 175
        sng基準点上 = 307
        sng基準点下 = 321
        sng引出線横 = sng基準点左 - 7
        sng引出線縦 = sng基準点上 - 7
        ' The leader runs from the reference-point cross to the bottom-right corner of btn基準点1, so
        ' it follows the button wherever the button is placed.
        sngボタン横 = btn基準点1.Left + btn基準点1.Width
        sngボタン縦 = btn基準点1.Top + btn基準点1.Height

        '中心線は破線
        With imgPen
            ' The dash pattern is 10 units drawn and 4 units blank, in units of pen width, which
            ' is 1 here.
            .DashPattern = New Single() {10, 4}
        End With

        bln右端外径 = False
        bln左端外径 = False

        ' Types 0 and 1 draw the outline at the small diameter and the ring edges at the large
        ' diameter. Every other type swaps them, and ring direction then chooses which face is cut
        ' short at the base diameter.
        Select Case cbo図形種類.SelectedIndex
            Case 0, 1
                sng外形上 = sng小径上
                sng外形下 = sng小径下
                sngリング上 = sng大径上
                sngリング下 = sng大径下
                sng半幅上 = sng小径上
                sng半幅下 = sng小径下
                sng溝寸法補助始_端 = sng基準径上 - 7
                sng端面上 = sng基準径上
                sng端面下 = sng基準径下
            Case Else
                sng外形上 = sng大径上
                sng外形下 = sng大径下
                sngリング上 = sng小径上
                sngリング下 = sng小径下
                sng半幅上 = sng大径上
                sng半幅下 = sng大径下
                sng端面上 = sng大径上
                sng端面下 = sng大径下
                sng溝寸法補助始_端 = sng大径上 - 7
                If Not rdoリング方向_1.Checked Then
                    bln右端外径 = True
                Else
                    bln左端外径 = True
                End If
        End Select

        ' A shortened face is drawn only from 274 to 354, and its position extension starts at
        ' 361. A full face runs from 264 to 364 and its extension starts at 371.
        If bln右端外径 Then
            sng位置寸法補助始_右 = sng基準径下 + 7
            sng右端上 = sng基準径上
            sng右端下 = sng基準径下
        Else
            sng位置寸法補助始_右 = sng大径下 + 7
            sng右端上 = sng大径上
            sng右端下 = sng大径下
        End If

        If bln左端外径 Then
            sng位置寸法補助始_左 = sng基準径下 + 7
            sng左端上 = sng基準径上
            sng左端下 = sng基準径下
        Else
            sng位置寸法補助始_左 = sng大径下 + 7
            sng左端上 = sng大径上
            sng左端下 = sng大径下
        End If

        'リング方向
        If rdoリング方向_1.Checked Then
            ' Option ① draws the half-width step from the ring centre to its right edge (255.5 to
            ' 263). Otherwise the step runs from the left edge to the centre (248 to 255.5).
            sng半幅左 = sngリング中心
            sng半幅右 = sngリング右
        Else
            sng半幅左 = sngリング左
            sng半幅右 = sngリング中心
        End If

        '溝位置
        If rdo溝位置_1.Checked Then
            ' The groove dimension runs from the end face at x = 168 to whichever ring edge the
            ' groove-position option selects. Its extension starts 7 pixels above that face's top.
            sng溝位置横 = sngリング左
            sng溝寸法補助始_溝 = sng左端上 - 7
        Else
            sng溝位置横 = sngリング右
            sng溝寸法補助始_溝 = sng右端上 - 7
        End If

        '外形
        gr.DrawLine(blackPen, sng中心線左, sng外形上, 168, sng外形上)
        gr.DrawLine(blackPen, sng中心線左, sng外形下, 168, sng外形下)
        gr.DrawLine(blackPen, 168, sng端面上, 168, sng端面下)
        gr.DrawLine(blackPen, 168, sng基準径上, sngリング左, sng基準径上)
        gr.DrawLine(blackPen, 168, sng基準径下, sngリング左, sng基準径下)

        'リング
        gr.DrawLine(blackPen, sngリング左, sng左端上, sngリング左, sng左端下)
        gr.DrawLine(blackPen, sngリング右, sng右端上, sngリング右, sng右端下)
        gr.DrawLine(blackPen, sngリング右, sng基準径上, sng中心線右, sng基準径上)
        gr.DrawLine(blackPen, sngリング右, sng基準径下, sng中心線右, sng基準径下)
        gr.DrawLine(blackPen, sngリング左, sngリング上, sngリング右, sngリング上)
        gr.DrawLine(blackPen, sngリング左, sngリング下, sngリング右, sngリング下)
        gr.DrawLine(blackPen, sng半幅左, sng半幅上, sng半幅右, sng半幅上)
        gr.DrawLine(blackPen, sng半幅左, sng半幅下, sng半幅右, sng半幅下)
        ' Short vertical ticks at the ring centre join the half-width lines to the ring's top and
        ' bottom edges.
        gr.DrawLine(blackPen, sngリング中心, sng半幅上, sngリング中心, sngリング上)
        gr.DrawLine(blackPen, sngリング中心, sng半幅下, sngリング中心, sngリング下)

        '基準点
        gr.DrawLine(blackPen, sng基準点左, sng基準点上, sng基準点右, sng基準点下)
        gr.DrawLine(blackPen, sng基準点左, sng基準点下, sng基準点右, sng基準点上)
        gr.DrawLine(blackPen, sng引出線横, sng引出線縦, sngボタン横, sngボタン縦)

        '溝寸法
        gr.DrawLine(blackPen, 168, sng溝寸法補助始_端, 168, sng溝寸法補助端)
        gr.DrawLine(blackPen, sng溝位置横, sng溝寸法補助始_溝, sng溝位置横, sng溝寸法補助端)
        gr.DrawLine(blackPen, 168, sng溝寸法線, sng溝位置横, sng溝寸法線)

        '外径寸法
        gr.DrawLine(blackPen, sng外径寸法補助始, sng基準径上, sng外径寸法補助端, sng基準径上)
        gr.DrawLine(blackPen, sng外径寸法補助始, sng基準径下, sng外径寸法補助端, sng基準径下)
        gr.DrawLine(blackPen, sng外径寸法線, sng基準径上, sng外径寸法線, sng基準径下)

        '内径寸法
        gr.DrawLine(blackPen, sng内径寸法補助始, sngリング上, sng内径寸法補助端, sngリング上)
        gr.DrawLine(blackPen, sng内径寸法補助始, sngリング下, sng内径寸法補助端, sngリング下)
        gr.DrawLine(blackPen, sng内径寸法線, sngリング上, sng内径寸法線, sngリング下)

        '幅寸法
        gr.DrawLine(blackPen, sng半幅左, sng幅寸法補助始, sng半幅左, sng幅寸法補助端)
        gr.DrawLine(blackPen, sng半幅右, sng幅寸法補助始, sng半幅右, sng幅寸法補助端)
        gr.DrawLine(blackPen, sng半幅右, sng幅寸法線, sng幅寸法線端, sng幅寸法線)

        '位置寸法
        gr.DrawLine(blackPen, sngリング左, sng位置寸法補助始_左, sngリング左, sng位置寸法補助端)
        gr.DrawLine(blackPen, sngリング右, sng位置寸法補助始_右, sngリング右, sng位置寸法補助端)
        gr.DrawLine(blackPen, sngリング左, sng位置寸法線, sng位置寸法線端, sng位置寸法線)

        '中心線
        gr.DrawLine(imgPen, sng中心線左, 314, sng中心線右, 314)

        ' The pens and the Graphics object created in this method are released before it returns.
        blackPen.Dispose()

        imgPen.Dispose()

        gr.Dispose()

    End Sub

    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click

        ' Answering No leaves every value as it is.
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "初期化") Then
            Exit Sub
        End If

        データ読込(True)
        状態変更()
        ' The change handlers were suppressed while the row was loaded, so 状態変更 and the repaint
        ' are requested here explicitly.
        Me.Invalidate()

    End Sub

    Private Sub btn基準点_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn基準点1.Click

        ' The form is disabled while 基準点指定 runs and enabled again once that call returns.
        Me.Enabled = False
        基準点指定(Me, 1)
        Me.Enabled = True

    End Sub

End Class

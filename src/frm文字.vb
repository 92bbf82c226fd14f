' Edits the text-placement settings kept in row 作図番号 1 of TM_文字, and builds the text and optional
' box commands that btn作図 sends through MSG送信. Row 0 of TM_文字 holds the values that btn初期化
' reloads. frmLoad fills the combo items, loads row 1 and runs 状態変更. Changing the area checkbox,
' the point count or the 基準点2 mode repaints the diagram and re-runs 状態変更 to enable or disable the
' inputs. Numeric entries reach the msng fields only through テキスト更新, on Enter or Validating. データ書込
' and btn作図 read those fields, not the text boxes.
Imports C1.Win.C1TrueDBGrid

Public Class frm文字
    'ADO関係------------------------------------------------------------------
    Private Connection As New OleDb.OleDbConnection
    '-------------------------------------------------------------------------

    Private Const mcon基準点2_対角線 As Byte = 0
    Private Const mcon基準点2_角度 As Byte = 1
    Private Const mcon基準点2_角度と距離 As Byte = 2

    ''' <summary>
    ''' These values follow the order of the items in both 形式 combos, which btn作図 maps to the stack
    ''' symbols ^, / and #.
    ''' </summary>
    Private Const mcon形式_上下 As Byte = 0
    Private Const mcon形式_分数 As Byte = 1
    Private Const mcon形式_斜め As Byte = 2

    ''' <summary>
    ''' Starts True so that the change events raised while frmLoad adds items and データ読込 sets the
    ''' controls do not reach 状態変更 or Invalidate. Only a load that completes sets it back to False.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Every TextChanged on a handled text box sets this flag. テキスト更新 does its work only while the
    ''' flag is True and then clears it, so an Enter followed by Validating on the same edit runs
    ''' the update once.
    ''' </summary>
    Private mbln編集中 As Boolean = False

    ''' <summary>
    ''' Holds the name of the text box that a mouse press last entered. MouseDown selects all text
    ''' only when this name changes, so later clicks in the same box can place the caret. Leave
    ''' clears it.
    ''' </summary>
    Private mstrTarget As String

    ''' <summary>
    ''' These fields hold the last accepted, clamped values. The text boxes are re-rendered from
    ''' them, and データ書込 and btn作図 read the fields, not the box text.
    ''' </summary>
    Private msng回転角度 As Single
    Private msng幅 As Single
    Private msng高さ As Single
    Private msng文字サイズ As Single
    Private msng上下文字サイズ尺度 As Single
    Private msng傾斜角度 As Single
    Private msng文字間隔尺度 As Single
    Private msng幅尺度 As Single

    ''' <summary>
    ''' Enables, shows and colours the inputs to match the area checkbox, the point count and the
    ''' 基準点2 mode. 変更, frmLoad and btn初期化 call it after the values change.
    ''' </summary>
    Private Sub 状態変更()
        Dim bln基準点1 As Boolean, bln基準点2 As Boolean

        If chk文字領域指定.Checked = True Then
            bln基準点1 = True
        Else
            bln基準点1 = False
        End If
        lbl基準点1.Enabled = bln基準点1
        chkボックス使用.Enabled = bln基準点1

        ' Index 0 means one point: cbo基準点1 and the rotation box are used. Index 1 means two
        ' points: btn作図 takes the rotation from the two points, so the rotation box is disabled.
        ' bln基準点1 is reused here with this new meaning.
        If cbo使用点数.SelectedIndex = 0 Then
            lbl基準点1.Text = "基準点1"
            bln基準点1 = True
            bln基準点2 = False
            txt回転角度.BackColor = SystemColors.Window
        Else
            lbl基準点1.Text = "基準点2"
            bln基準点1 = False
            bln基準点2 = True
            txt回転角度.BackColor = SystemColors.Control
        End If

        cbo基準点1.Visible = bln基準点1
        cbo基準点2.Visible = bln基準点2
        btn基準点2.Visible = bln基準点2
        lbl回転角度.Enabled = bln基準点1
        txt回転角度.Enabled = bln基準点1

        If chk文字領域指定.Checked = True And cbo使用点数.SelectedIndex = 0 Then
            cbo基準点1.Enabled = True
            cbo基準点1.BackColor = SystemColors.Window
        Else
            cbo基準点1.Enabled = False
            cbo基準点1.BackColor = SystemColors.Control
        End If
        If chk文字領域指定.Checked = True And cbo使用点数.SelectedIndex = 1 Then
            cbo基準点2.Enabled = True
            cbo基準点2.BackColor = SystemColors.Window
        Else
            cbo基準点2.Enabled = False
            cbo基準点2.BackColor = SystemColors.Control
        End If

        ' In diagonal mode the second button is raised 100 pixels above btn基準点1. frmPaint draws
        ' its leader line to this position.
        If cbo基準点2.SelectedIndex = 0 Then
            btn基準点2.Top = btn基準点1.Top - 100
        Else
            btn基準点2.Top = btn基準点1.Top
        End If

        ' In VB, And binds tighter than Or, so the width box is enabled when the area is on and
        ' either one point is used or two points use the angle-only mode.
        If chk文字領域指定.Checked = True And (cbo使用点数.SelectedIndex = 0 Or cbo使用点数.SelectedIndex = 1 And cbo基準点2.SelectedIndex = 1) Then
            lbl幅.Enabled = True
            txt幅.Enabled = True
            txt幅.BackColor = SystemColors.Window
        Else
            lbl幅.Enabled = False
            txt幅.Enabled = False
            txt幅.BackColor = SystemColors.Control
        End If
        ' Height has a wider rule than width: it is also enabled for the angle-and-distance mode,
        ' where only the width comes from the points. Whenever width is enabled, height is enabled
        ' too, and タブ管理 relies on that.
        If chk文字領域指定.Checked = True And (cbo使用点数.SelectedIndex = 0 Or cbo使用点数.SelectedIndex = 1 And (cbo基準点2.SelectedIndex = 1 Or cbo基準点2.SelectedIndex = 2)) Then
            lbl高さ.Enabled = True
            txt高さ.Enabled = True
            txt高さ.BackColor = SystemColors.Window
        Else
            lbl高さ.Enabled = False
            txt高さ.Enabled = False
            txt高さ.BackColor = SystemColors.Control
        End If
    End Sub

    ''' <summary>
    ''' Saves the settings and the reference points before it opens the main menu and closes this
    ''' form.
    ''' </summary>
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Dim frm新規 As frmメインメニュー
        Me.Cursor = Cursors.WaitCursor
        データ書込()
        Call 基準点書込()
        frm新規 = New frmメインメニュー
        frm新規.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the help topic, fills every combo and loads the saved row. The items must exist before
    ''' データ読込 sets SelectedIndex, because an index past the item count throws, and the catch there
    ''' ends the program.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim hlp As New HelpProvider

        'ヘルプファイルを関連付ける
        hlp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hlp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hlp.SetHelpKeyword(Me, "117000")

        With cbo使用点数.Items
            .Add("1")
            .Add("2")
        End With

        With cbo基準点1.Items
            .Add("左上")
            .Add("上中心")
            .Add("右上")
            .Add("左中央")
            .Add("中央")
            .Add("右中央")
            .Add("左下")
            .Add("下中心")
            .Add("右下")
        End With

        With cbo基準点2.Items
            .Add("対角点指定")
            .Add("角度だけ使用")
            .Add("角度と距離を使用")
        End With

        With cbo合わせ位置.Items
            .Add("左上")
            .Add("上中心")
            .Add("右上")
            .Add("左中央")
            .Add("中央")
            .Add("右中央")
            .Add("左下")
            .Add("下中心")
            .Add("右下")
        End With

        With cbo文字_左_形式.Items
            .Add("上下")
            .Add("分数")
            .Add("斜め")
        End With

        With cbo文字_右_形式.Items
            .Add("上下")
            .Add("分数")
            .Add("斜め")
        End With

        ' データ読込 and データ書込 need this string to be set before their first Fill.
        Connection.ConnectionString = gstr接続文字列     '接続文字列を設定

        mstrTarget = ""
        データ読込(False)
        状態変更()
        ' Setting the text boxes in データ読込 raised TextChanged, so the edit flag is cleared.
        ' Otherwise the first Validating would reprocess the unchanged values.
        mbln編集中 = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' bln初期化 True reads row 作図番号 0 (the defaults). False reads row 1 (the saved settings). Only
    ''' the first row of the result is used. The msng fields are filled first, and each text box is
    ''' rendered from its field with "0.####", so 12.34567 shows as "12.3457". Any failure,
    ''' including an empty result at View.Item(0), shows the message and ends the program.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        Dim DataSet As New DataSet
        Dim Adapter As New OleDb.OleDbDataAdapter
        Dim View As New DataView
        Dim lng As Long
        Dim drv As DataRowView

        mblnイベント停止 = True
        Try
            If bln初期化 Then
                lng = 0
            Else
                lng = 1
            End If
            Adapter = New OleDb.OleDbDataAdapter("SELECT * FROM TM_文字 WHERE 作図番号 = " & lng, Connection)
            Adapter.Fill(DataSet, "TM_文字")
            View.Table = DataSet.Tables("TM_文字")
            drv = View.Item(0)

            msng回転角度 = drv.Item("回転角度")
            msng幅 = drv.Item("幅")
            msng高さ = drv.Item("高さ")
            msng文字サイズ = drv.Item("文字サイズ")
            msng上下文字サイズ尺度 = drv.Item("上下文字サイズ尺度")
            msng傾斜角度 = drv.Item("傾斜角度")
            msng文字間隔尺度 = drv.Item("文字間隔尺度")
            msng幅尺度 = drv.Item("幅尺度")

            ' These assignments raise CheckedChanged and SelectedIndexChanged, and 変更 ignores them
            ' because mblnイベント停止 is still True.
            chk文字領域指定.Checked = drv.Item("文字領域指定")
            cbo使用点数.SelectedIndex = drv.Item("使用点数")
            cbo基準点1.SelectedIndex = drv.Item("基準点1")
            cbo基準点2.SelectedIndex = drv.Item("基準点2")
            txt回転角度.Text = msng回転角度.ToString("0.####")
            txt幅.Text = msng幅.ToString("0.####")
            txt高さ.Text = msng高さ.ToString("0.####")
            chkボックス使用.Checked = drv.Item("ボックス使用")
            cbo合わせ位置.SelectedIndex = drv.Item("合わせ位置")
            txt文字サイズ.Text = msng文字サイズ.ToString("0.####")
            txt上下文字サイズ尺度.Text = msng上下文字サイズ尺度.ToString("0.####")
            txt傾斜角度.Text = msng傾斜角度.ToString("0.####")
            txt文字間隔尺度.Text = msng文字間隔尺度.ToString("0.####")
            txt幅尺度.Text = msng幅尺度.ToString("0.####")

            ' A null text column is shown as an empty box. データ書込 turns an empty box back into
            ' null.
            txt文字_左.Text = IIf(IsDBNull(drv.Item("文字_左")), "", drv.Item("文字_左"))
            cbo文字_左_形式.SelectedIndex = drv.Item("文字_左_形式")
            txt文字_左_上付き.Text = IIf(IsDBNull(drv.Item("文字_左_上付き")), "", drv.Item("文字_左_上付き"))
            txt文字_左_下付き.Text = IIf(IsDBNull(drv.Item("文字_左_下付き")), "", drv.Item("文字_左_下付き"))
            txt文字_中.Text = IIf(IsDBNull(drv.Item("文字_中")), "", drv.Item("文字_中"))
            cbo文字_右_形式.SelectedIndex = drv.Item("文字_右_形式")
            txt文字_右_上付き.Text = IIf(IsDBNull(drv.Item("文字_右_上付き")), "", drv.Item("文字_右_上付き"))
            txt文字_右_下付き.Text = IIf(IsDBNull(drv.Item("文字_右_下付き")), "", drv.Item("文字_右_下付き"))
            txt文字_右.Text = IIf(IsDBNull(drv.Item("文字_右")), "", drv.Item("文字_右"))
            mblnイベント停止 = False
            Exit Sub

        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    ''' <summary>
    ''' Always writes to row 作図番号 1, even after btn初期化 has shown the row 0 values. Numeric columns
    ''' come from the msng fields, and the other columns come straight from the controls. A failure
    ''' shows the message and ends the program.
    ''' </summary>
    Private Sub データ書込()
        Dim DataSet As New DataSet
        Dim Adapter As New OleDb.OleDbDataAdapter
        Dim View As New DataView
        Dim Builder As New OleDb.OleDbCommandBuilder
        Dim drv As DataRowView

        Try
            Adapter = New OleDb.OleDbDataAdapter("SELECT * FROM TM_文字 WHERE 作図番号 = 1;", Connection)
            Adapter.Fill(DataSet, "TM_文字")
            View.Table = DataSet.Tables("TM_文字")
            drv = View.Item(0)

            drv.Item("文字領域指定") = chk文字領域指定.Checked
            drv.Item("使用点数") = cbo使用点数.SelectedIndex
            drv.Item("基準点1") = cbo基準点1.SelectedIndex
            drv.Item("基準点2") = cbo基準点2.SelectedIndex
            drv.Item("回転角度") = msng回転角度
            drv.Item("幅") = msng幅
            drv.Item("高さ") = msng高さ
            drv.Item("ボックス使用") = chkボックス使用.Checked
            drv.Item("合わせ位置") = cbo合わせ位置.SelectedIndex
            drv.Item("文字サイズ") = msng文字サイズ
            drv.Item("上下文字サイズ尺度") = msng上下文字サイズ尺度
            drv.Item("傾斜角度") = msng傾斜角度
            drv.Item("文字間隔尺度") = msng文字間隔尺度
            drv.Item("幅尺度") = msng幅尺度
            ' An empty text box is stored as DBNull, which is the reverse of the mapping in データ読込.
            drv.Item("文字_左") = IIf(txt文字_左.Text = "", DBNull.Value, txt文字_左.Text)
            drv.Item("文字_左_形式") = cbo文字_左_形式.SelectedIndex
            drv.Item("文字_左_上付き") = IIf(txt文字_左_上付き.Text = "", DBNull.Value, txt文字_左_上付き.Text)
            drv.Item("文字_左_下付き") = IIf(txt文字_左_下付き.Text = "", DBNull.Value, txt文字_左_下付き.Text)
            drv.Item("文字_中") = IIf(txt文字_中.Text = "", DBNull.Value, txt文字_中.Text)
            drv.Item("文字_右_形式") = cbo文字_右_形式.SelectedIndex
            drv.Item("文字_右_上付き") = IIf(txt文字_右_上付き.Text = "", DBNull.Value, txt文字_右_上付き.Text)
            drv.Item("文字_右_下付き") = IIf(txt文字_右_下付き.Text = "", DBNull.Value, txt文字_右_下付き.Text)
            drv.Item("文字_右") = IIf(txt文字_右.Text = "", DBNull.Value, txt文字_右.Text)
            ' The command builder generates the UPDATE from the SELECT. This needs TM_文字 to expose
            ' a primary key or unique column.
            Builder.DataAdapter = Adapter
            Adapter.Update(DataSet, "TM_文字")
            Exit Sub

        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    ''' <summary>
    ''' Enter (code 13) in a text box first commits the value through テキスト更新 and selects the whole
    ''' text. A second Enter, with everything already selected, moves focus through タブ管理. On a
    ''' checkbox or combo, one Enter moves on at once. Handled stops the default key handling.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chk文字領域指定.KeyPress, cbo使用点数.KeyPress, cbo基準点1.KeyPress, cbo基準点2.KeyPress, txt回転角度.KeyPress, txt幅.KeyPress, txt高さ.KeyPress, chkボックス使用.KeyPress, cbo合わせ位置.KeyPress, txt文字サイズ.KeyPress, txt上下文字サイズ尺度.KeyPress, txt傾斜角度.KeyPress, txt文字間隔尺度.KeyPress, txt幅尺度.KeyPress, txt文字_左.KeyPress, cbo文字_左_形式.KeyPress, txt文字_左_上付き.KeyPress, txt文字_左_下付き.KeyPress, txt文字_中.KeyPress, cbo文字_右_形式.KeyPress, txt文字_右_上付き.KeyPress, txt文字_右_下付き.KeyPress, txt文字_右.KeyPress

        Dim keyascii As Short = Asc(e.KeyChar)

        If keyascii = 13 Then
            If TypeOf sender Is TextBox Then
                With CType(sender, TextBox)
                    Call テキスト更新(sender)
                    If .SelectionLength <> Len(.Text) Then
                        .SelectionStart = 0
                        .SelectionLength = Len(.Text)
                    Else
                        Call タブ管理(sender)
                    End If
                End With
            Else
                Call タブ管理(sender)
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Selects the whole text when a box gains focus, so typing replaces the value.
    ''' </summary>
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt回転角度.Enter, txt幅.Enter, txt高さ.Enter, txt文字サイズ.Enter, txt上下文字サイズ尺度.Enter, txt傾斜角度.Enter, txt文字間隔尺度.Enter, txt幅尺度.Enter, txt文字_左.Enter, txt文字_左_上付き.Enter, txt文字_左_下付き.Enter, txt文字_中.Enter, txt文字_右_上付き.Enter, txt文字_右_下付き.Enter, txt文字_右.Enter
        Dim txtBox As TextBox
        txtBox = CType(sender, TextBox)
        txtBox.SelectAll()
    End Sub

    ''' <summary>
    ''' Only the first press in a box selects all. Later presses leave the caret where the mouse
    ''' puts it, until Leave clears mstrTarget.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt回転角度.MouseDown, txt幅.MouseDown, txt高さ.MouseDown, txt文字サイズ.MouseDown, txt上下文字サイズ尺度.MouseDown, txt傾斜角度.MouseDown, txt文字間隔尺度.MouseDown, txt幅尺度.MouseDown, txt文字_左.MouseDown, txt文字_左_上付き.MouseDown, txt文字_左_下付き.MouseDown, txt文字_中.MouseDown, txt文字_右_上付き.MouseDown, txt文字_右_下付き.MouseDown, txt文字_右.MouseDown
        Dim txtBox As TextBox
        txtBox = CType(sender, TextBox)
        If mstrTarget <> txtBox.Name Then
            mstrTarget = txtBox.Name
            txtBox.SelectAll()
        End If
    End Sub

    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt回転角度.Leave, txt幅.Leave, txt高さ.Leave, txt文字サイズ.Leave, txt上下文字サイズ尺度.Leave, txt傾斜角度.Leave, txt文字間隔尺度.Leave, txt幅尺度.Leave, txt文字_左.Leave, txt文字_左_上付き.Leave, txt文字_左_下付き.Leave, txt文字_中.Leave, txt文字_右_上付き.Leave, txt文字_右_下付き.Leave, txt文字_右.Leave
        Dim txtBox As TextBox
        txtBox = CType(sender, TextBox)
        If mstrTarget = txtBox.Name Then
            mstrTarget = ""
        End If
    End Sub

    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt回転角度.TextChanged, txt幅.TextChanged, txt高さ.TextChanged, txt文字サイズ.TextChanged, txt上下文字サイズ尺度.TextChanged, txt傾斜角度.TextChanged, txt文字間隔尺度.TextChanged, txt幅尺度.TextChanged, txt文字_左.TextChanged, txt文字_左_上付き.TextChanged, txt文字_左_下付き.TextChanged, txt文字_中.TextChanged, txt文字_右_上付き.TextChanged, txt文字_右_下付き.TextChanged, txt文字_右.TextChanged
        mbln編集中 = True
    End Sub

    ''' <summary>
    ''' Commits the value when focus leaves a box. Cancel is never set, so focus always moves on.
    ''' </summary>
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt回転角度.Validating, txt幅.Validating, txt高さ.Validating, txt文字サイズ.Validating, txt上下文字サイズ尺度.Validating, txt傾斜角度.Validating, txt文字間隔尺度.Validating, txt幅尺度.Validating, txt文字_左.Validating, txt文字_左_上付き.Validating, txt文字_左_下付き.Validating, txt文字_中.Validating, txt文字_右_上付き.Validating, txt文字_右_下付き.Validating, txt文字_右.Validating
        Call テキスト更新(sender)
    End Sub

    ''' <summary>
    ''' Applies a pending edit only when mbln編集中 is set. Free-text boxes are cut to 50 characters. A
    ''' numeric box is clamped into its range and written to its field. Text that is not numeric
    ''' leaves the field unchanged, and the box is rewritten from it, so "abc" in a rotation box
    ''' holding 30 goes back to "30".
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        Dim txtBox As TextBox
        Dim sng As Single

        txtBox = CType(sender, TextBox)
        If mbln編集中 = True Then
            Select Case txtBox.Name
                Case "txt文字_左", "txt文字_左_上付き", "txt文字_左_下付き", "txt文字_中", "txt文字_右_上付き", "txt文字_右_下付き", "txt文字_右"
                    txtBox.Text = Strings.Left(txtBox.Text, 50)
                ' Rotation is limited to -360..360, so 400 becomes 360. btn作図 later shifts
                ' negative values into 0..360.
                Case "txt回転角度"
                    If IsNumeric(txtBox.Text) Then
                        If CDbl(txtBox.Text) > 360 Then
                            msng回転角度 = 360
                        ElseIf CDbl(txtBox.Text) < -360 Then
                            msng回転角度 = -360
                        Else
                            msng回転角度 = CSng(txtBox.Text)
                        End If
                    End If
                    txtBox.Text = msng回転角度.ToString("0.####")
                ' Slant is limited to -85..85.
                Case "txt傾斜角度"
                    If IsNumeric(txtBox.Text) Then
                        If CDbl(txtBox.Text) > 85 Then
                            msng傾斜角度 = 85
                        ElseIf CDbl(txtBox.Text) < -85 Then
                            msng傾斜角度 = -85
                        Else
                            msng傾斜角度 = CSng(txtBox.Text)
                        End If
                    End If
                    txtBox.Text = msng傾斜角度.ToString("0.####")
                ' Spacing scale is limited to 0.75..4, so 0.5 becomes 0.75.
                Case "txt文字間隔尺度"
                    If IsNumeric(txtBox.Text) Then
                        If CDbl(txtBox.Text) > 4 Then
                            msng文字間隔尺度 = 4
                        ElseIf CDbl(txtBox.Text) < 0.75 Then
                            msng文字間隔尺度 = 0.75
                        Else
                            msng文字間隔尺度 = CSng(txtBox.Text)
                        End If
                    End If
                    txtBox.Text = msng文字間隔尺度.ToString("0.####")
                ' Width scale is limited to 0.1..10.
                Case "txt幅尺度"
                    If IsNumeric(txtBox.Text) Then
                        If CDbl(txtBox.Text) > 10 Then
                            msng幅尺度 = 10
                        ElseIf CDbl(txtBox.Text) < 0.1 Then
                            msng幅尺度 = 0.1
                        Else
                            msng幅尺度 = CSng(txtBox.Text)
                        End If
                    End If
                    txtBox.Text = msng幅尺度.ToString("0.####")
                ' sng starts from the current field so that non-numeric input falls back to it.
                ' Both sizes are limited to ±99.9999.
                Case "txt文字サイズ", "txt上下文字サイズ尺度"
                    Select Case txtBox.Name
                        Case "txt文字サイズ"
                            sng = msng文字サイズ
                        Case Else
                            sng = msng上下文字サイズ尺度
                    End Select
                    If IsNumeric(txtBox.Text) Then
                        If CDbl(txtBox.Text) > 99.9999F Then
                            sng = 99.9999
                        ElseIf CDbl(txtBox.Text) < -99.9999F Then
                            sng = -99.9999
                        Else
                            sng = CSng(txtBox.Text)
                        End If
                    End If
                    txtBox.Text = sng.ToString("0.####")
                    Select Case txtBox.Name
                        Case "txt文字サイズ"
                            msng文字サイズ = sng
                        Case Else
                            msng上下文字サイズ尺度 = sng
                    End Select
                ' Only txt幅 and txt高さ reach this branch, because every other handled box has its
                ' own case. Both are limited to 0..9999.999, so -5 becomes 0.
                Case Else
                    Select Case txtBox.Name
                        Case "txt幅"
                            sng = msng幅
                        Case Else
                            sng = msng高さ
                    End Select
                    If IsNumeric(txtBox.Text) Then
                        If CDbl(txtBox.Text) > 9999.999F Then
                            sng = 9999.999
                        ElseIf CDbl(txtBox.Text) < 0 Then
                            sng = 0
                        Else
                            sng = CSng(txtBox.Text)
                        End If
                    End If
                    txtBox.Text = sng.ToString("0.####")
                    Select Case txtBox.Name
                        Case "txt幅"
                            msng幅 = sng
                        Case Else
                            msng高さ = sng
                    End Select
            End Select
            ' Cleared after any handled box, so a later Enter or Validating without a new edit
            ' does nothing.
            mbln編集中 = False
        End If
    End Sub

    ''' <summary>
    ''' Fixed order for moving focus on Enter. It skips controls whose CanFocus is False, meaning
    ''' they are hidden or disabled by 状態変更. The last text box leads back to chk文字領域指定.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)
        If sender Is chk文字領域指定 Then
            cbo使用点数.Focus()
        ElseIf sender Is cbo使用点数 Then
            ' From the point count, focus goes to the first input that is usable: cbo基準点1 in
            ' one-point mode, cbo基準点2 in two-point mode, then rotation, else 合わせ位置.
            If cbo基準点1.CanFocus = True Then
                cbo基準点1.Focus()
            ElseIf cbo基準点2.CanFocus = True Then
                cbo基準点2.Focus()
            ElseIf txt回転角度.CanFocus = True Then
                txt回転角度.Focus()
            Else
                cbo合わせ位置.Focus()
            End If
        ElseIf sender Is cbo基準点1 Or sender Is cbo基準点2 Then
            If txt回転角度.CanFocus = True Then
                txt回転角度.Focus()
            ElseIf txt幅.CanFocus = True Then
                txt幅.Focus()
            ElseIf txt高さ.CanFocus = True Then
                txt高さ.Focus()
            Else
                chkボックス使用.Focus()
            End If
        ElseIf sender Is txt回転角度 Then
            ' Width can be disabled while rotation is enabled (area off, one point). In that case
            ' focus skips the whole area group.
            If txt幅.CanFocus = True Then
                txt幅.Focus()
            Else
                cbo合わせ位置.Focus()
            End If
        ElseIf sender Is txt幅 Then
            ' No check is needed here: 状態変更 never enables width without height.
            txt高さ.Focus()
        ElseIf sender Is txt高さ Then
            chkボックス使用.Focus()
        ElseIf sender Is chkボックス使用 Then
            cbo合わせ位置.Focus()
        ElseIf sender Is cbo合わせ位置 Then
            txt文字サイズ.Focus()
        ElseIf sender Is txt文字サイズ Then
            txt上下文字サイズ尺度.Focus()
        ElseIf sender Is txt上下文字サイズ尺度 Then
            txt傾斜角度.Focus()
        ElseIf sender Is txt傾斜角度 Then
            txt文字間隔尺度.Focus()
        ElseIf sender Is txt文字間隔尺度 Then
            txt幅尺度.Focus()
        ElseIf sender Is txt幅尺度 Then
            txt文字_左.Focus()
        ElseIf sender Is txt文字_左 Then
            cbo文字_左_形式.Focus()
        ElseIf sender Is cbo文字_左_形式 Then
            txt文字_左_上付き.Focus()
        ElseIf sender Is txt文字_左_上付き Then
            txt文字_左_下付き.Focus()
        ElseIf sender Is txt文字_左_下付き Then
            txt文字_中.Focus()
        ElseIf sender Is txt文字_中 Then
            cbo文字_右_形式.Focus()
        ElseIf sender Is cbo文字_右_形式 Then
            txt文字_右_上付き.Focus()
        ElseIf sender Is txt文字_右_上付き Then
            txt文字_右_下付き.Focus()
        ElseIf sender Is txt文字_右_下付き Then
            txt文字_右.Focus()
        ElseIf sender Is txt文字_右 Then
            chk文字領域指定.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Repaints the diagram, because line colours and btn基準点2's position depend on these three
    ''' controls, and then updates the inputs. Both are skipped while data is loading.
    ''' </summary>
    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk文字領域指定.CheckedChanged, cbo使用点数.SelectedIndexChanged, cbo基準点2.SelectedIndexChanged
        If mblnイベント停止 = False Then
            Me.Invalidate()
            Call 状態変更()
        End If
    End Sub

    ''' <summary>
    ''' Draws a sample 100×50 box at (252,73) with dimension marks. The width mark uses vertical
    ''' ticks from y 66 to 46 and a line at y 56. The height mark uses horizontal lines from x 359
    ''' to 439 and a vertical line at x 429. Each mark is black when its text box is enabled, by the
    ''' same rules as 状態変更, and grey otherwise. It then draws leader lines to the point buttons.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Const mcon左 As Single = 252
        Const mcon右 As Single = 352
        Const mcon上 As Single = 73
        Const mcon下 As Single = 123
        Dim x0 As Single, y0 As Single '原点座標
        Dim y上 As Single, y中央 As Single, y下 As Single         '座標
        Dim x左 As Single, x中央 As Single, x右 As Single         '座標
        Dim gra As Graphics, pen As Pen   'オブジェクトポインタ

        gra = Me.CreateGraphics
        pen = New Pen(Color.Black, 1)

        x右 = mcon右 + 7
        x中央 = x右 + 70
        x左 = x中央 + 10
        y上 = mcon上 - 7
        y中央 = y上 - 10
        y下 = y中央 - 10

        gra.DrawRectangle(pen, mcon左, mcon上, 100, 50)
        If chk文字領域指定.Checked = True And (cbo使用点数.SelectedIndex = 0 Or cbo使用点数.SelectedIndex = 1 And cbo基準点2.SelectedIndex = 1) Then
            pen.Color = Color.Black
        Else
            pen.Color = Color.Gray
        End If
        gra.DrawLine(pen, mcon左, y上, mcon左, y下)
        gra.DrawLine(pen, mcon右, y上, mcon右, y下)
        gra.DrawLine(pen, mcon左, y中央, mcon右, y中央)
        If chk文字領域指定.Checked = True And (cbo使用点数.SelectedIndex = 0 Or cbo使用点数.SelectedIndex = 1 And (cbo基準点2.SelectedIndex = 1 Or cbo基準点2.SelectedIndex = 2)) Then
            pen.Color = Color.Black
        Else
            pen.Color = Color.Gray
        End If
        gra.DrawLine(pen, x右, mcon上, x左, mcon上)
        gra.DrawLine(pen, x右, mcon下, x左, mcon下)
        gra.DrawLine(pen, x中央, mcon上, x中央, mcon下)

        pen.Color = Color.Black
        ' Leader from just below-left of the sample box at (245,130) to the top-right corner of
        ' btn基準点1.
        gra.DrawLine(pen, mcon左 - 7, mcon下 + 7, btn基準点1.Left + btn基準点1.Width, btn基準点1.Top)
        ' In two-point mode a second leader starts at (359,66) and goes to the bottom of btn基準点2
        ' for the diagonal mode. In the other modes it starts at (359,130) and goes to the top of
        ' the button, to match the button height that 状態変更 set.
        If cbo使用点数.SelectedIndex = 1 Then
            x右 = mcon右 + 7
            x左 = btn基準点2.Left
            If cbo基準点2.SelectedIndex = 0 Then
                y上 = mcon上 - 7
                y下 = btn基準点2.Top + btn基準点2.Height
            Else
                y上 = mcon下 + 7
                y下 = btn基準点2.Top
            End If
            gra.DrawLine(pen, x右, y上, x左, y下)
        End If

        pen.Dispose()
        gra.Dispose()
    End Sub

    ''' <summary>
    ''' After confirmation, loads the default row 0 into the controls and fields. Nothing is saved
    ''' until データ書込 runs from 戻る or 作図.
    ''' </summary>
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "初期化") Then
            Exit Sub
        End If
        データ読込(True)
        Call 状態変更()
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Saves the settings, works out the insertion point, rotation and area vectors, then sends
    ''' three command strings: the text command with its options, the formatted text, and, when
    ''' asked, a closed box around the area.
    ''' </summary>
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click
        Dim lng命令 As Long
        Dim bln戻り値 As Boolean
        Dim i As Integer, j As Integer, k As Integer, l As Integer, lng As Long
        Dim str As String, sng As Single, bln始点 As Boolean
        Dim str記号 As String
        Dim dbl1 As Double, dbl2 As Double, dbl3 As Double, dbl4 As Double
        Dim dbl傾き As Double, dbl直行 As Double
        Dim byt基準点1 As Byte
        Dim sng1 As Single, sng2 As Single, sng回転 As Single, sng幅再 As Single, sng高さ再 As Single, sng文字幅 As Single
        Dim strL1 As String, strL2 As String, strL3 As String
        Dim strM1 As String
        Dim strR1 As String, strR2 As String, strR3 As String

        データ書込()
        Call 基準点書込()

        strL1 = txt文字_左.Text
        strL2 = txt文字_左_上付き.Text
        strL3 = txt文字_左_下付き.Text
        strM1 = txt文字_中.Text
        strR2 = txt文字_右_上付き.Text
        strR3 = txt文字_右_下付き.Text
        strR1 = txt文字_右.Text

        ' If all seven text parts are empty, nothing is sent.
        If strL1 = "" And strL2 = "" And strL3 = "" And strM1 = "" And strR2 = "" And strR3 = "" And strR1 = "" Then
            Result = MsgBox("文字がありません", MsgBoxStyle.Information, "文字")
            Exit Sub
        End If

        '基準点①
        byt基準点1 = cbo基準点1.SelectedIndex
        '基準点②が角度と距離の時は距離
        sng幅再 = msng幅
        '基準点②が角度と距離の時は角度
        sng高さ再 = msng高さ
        '回転角度
        sng回転 = msng回転角度
        ' Moves negative angles into 0..360 so that the exact cases below match. For example, -90
        ' becomes 270.
        If sng回転 < 0 Then
            sng回転 = 360 + sng回転
        End If

        '基準点①×基準点②の時
        If cbo使用点数.SelectedIndex = 1 Then
            ' Two identical points give no direction, so drawing stops. Otherwise the rotation
            ' comes from 度数算出 on the two points, and the first point is treated as the bottom-left
            ' corner (6).
            If gsng基準点1X = gsng基準点2X And gsng基準点1Y = gsng基準点2Y Then
                Result = MsgBox("2点が同座標になっています", MsgBoxStyle.Information, "文字")
                Exit Sub
            End If
            sng回転 = 度数算出(gsng基準点2Y, gsng基準点2X, gsng基準点1Y, gsng基準点1X)
            byt基準点1 = 6

            If chk文字領域指定.Checked = True Then
                ' Diagonal mode: no rotation, and the box size is the absolute X and Y difference
                ' of the points. The corner of point 1 follows from its position. Point 1 (0,0)
                ' with point 2 (10,5) is left and lower, so 6. Point 1 (10,5) with point 2 (0,0)
                ' is right and upper, so 2.
                If cbo基準点2.SelectedIndex = 0 Then
                    '基準点②が対角点の時
                    sng回転 = 0
                    '基準点②から基準点①の距離
                    sng幅再 = Math.Abs(gsng基準点1X - gsng基準点2X)
                    sng高さ再 = Math.Abs(gsng基準点1Y - gsng基準点2Y)
                    If sng幅再 = 0 Then
                        Result = MsgBox("2点の横座標が同じになっています", MsgBoxStyle.Information, "文字")
                        Exit Sub
                    ElseIf sng高さ再 = 0 Then
                        Result = MsgBox("2点の縦座標が同じになっています", MsgBoxStyle.Information, "文字")
                        Exit Sub
                    End If
                    If gsng基準点1X < gsng基準点2X Then
                        '基準点①が左の時
                        If gsng基準点1Y < gsng基準点2Y Then
                            '基準点①が下の時
                            byt基準点1 = 6
                        Else
                            '基準点①が上の時
                            byt基準点1 = 0
                        End If
                    Else
                        '基準点①が右の時
                        If gsng基準点1Y < gsng基準点2Y Then
                            '基準点①が下の時
                            byt基準点1 = 8
                        Else
                            '基準点①が上の時
                            byt基準点1 = 2
                        End If
                    End If
                ElseIf cbo基準点2.SelectedIndex = 2 Then
                    '基準点②が角度と距離の時
                    sng幅再 = 距離計算(gsng基準点1Y, gsng基準点1X, gsng基準点2Y, gsng基準点2X)
                End If
            End If
        End If

        ' Reciprocal of the stack scale, used to bring the height back after a stack. With scale
        ' 0.5, "\H0.5x;" is later undone by "\H2x;".
        sng文字幅 = 1 / msng上下文字サイズ尺度

        '基準点のXY(始点設定のXY)
        sng1 = gsng基準点1X
        sng2 = gsng基準点1Y
        If chk文字領域指定.Checked = True Then
            '回転角度から幅と高さの振り幅(範囲)を算出
            Select Case sng回転
                Case 0, 360
                    dbl1 = sng幅再
                    dbl2 = 0
                    dbl3 = 0
                    dbl4 = sng高さ再
                Case 90
                    dbl1 = 0
                    dbl2 = sng幅再
                    dbl3 = -sng高さ再
                    dbl4 = 0
                Case 180
                    dbl1 = -sng幅再
                    dbl2 = 0
                    dbl3 = 0
                    dbl4 = -sng高さ再
                Case 270
                    dbl1 = 0
                    dbl2 = -sng幅再
                    dbl3 = sng高さ再
                    dbl4 = 0
                Case Else
                    '傾き
                    dbl傾き = Math.Tan(2 * gconPi / 360 * sng回転)
                    '直行傾き
                    dbl直行 = -1 / dbl傾き
                    ' i sets the sign of the width's X part: positive when the angle is below 90
                    ' or above 270. l sets the sign of the height's X part: negative between 0 and
                    ' 180.
                    If sng回転 < 90 Or sng回転 > 270 Then
                        i = 1
                        j = 1
                    Else
                        i = -1
                        j = -1
                    End If
                    If sng回転 > 0 And sng回転 < 180 Then
                        '回転角度0から180の時は、高さのX座標は左に設定
                        k = 1
                        l = -1
                    Else
                        '回転角度180から360の時は、高さのX座標は右
                        k = -1
                        l = 1
                    End If
                    '幅のX座標とY座標を計算
                    dbl1 = i * Math.Sqrt((sng幅再 ^ 2) / (dbl傾き ^ 2 + 1))
                    dbl2 = dbl傾き * dbl1
                    '高さのX座標とY座標を計算
                    dbl3 = l * Math.Sqrt((sng高さ再 ^ 2) / (dbl直行 ^ 2 + 1))
                    dbl4 = dbl直行 * dbl3
            End Select
            ' Moves the point from the reference corner byt基準点1 to the justification point. Both
            ' lists use index = row * 3 + column, with rows top, middle, bottom and columns left,
            ' center, right. This block shifts by columns along (dbl1, dbl2). The next block
            ' shifts by rows along (dbl3, dbl4), where the top row is one height vector above the
            ' bottom. Example: byt基準点1 6 with 合わせ位置 4 adds half of each vector and reaches the box
            ' centre.
            Select Case byt基準点1
                Case 0, 3, 6
                    Select Case cbo合わせ位置.SelectedIndex
                        Case 0, 3, 6
                        Case 1, 4, 7
                            sng1 = sng1 + (dbl1 * 0.5)
                            sng2 = sng2 + (dbl2 * 0.5)
                        Case 2, 5, 8
                            sng1 = sng1 + (dbl1)
                            sng2 = sng2 + (dbl2)
                    End Select
                Case 1, 4, 7
                    Select Case cbo合わせ位置.SelectedIndex
                        Case 0, 3, 6
                            sng1 = sng1 - (dbl1 * 0.5)
                            sng2 = sng2 - (dbl2 * 0.5)
                        Case 1, 4, 7
                        Case 2, 5, 8
                            sng1 = sng1 + (dbl1 * 0.5)
                            sng2 = sng2 + (dbl2 * 0.5)
                    End Select
                Case 2, 5, 8
                    Select Case cbo合わせ位置.SelectedIndex
                        Case 0, 3, 6
                            sng1 = sng1 - dbl1
                            sng2 = sng2 - dbl2
                        Case 1, 4, 7
                            sng1 = sng1 - (dbl1 * 0.5)
                            sng2 = sng2 - (dbl2 * 0.5)
                        Case 2, 5, 8
                    End Select
            End Select

            Select Case byt基準点1
                Case 0, 1, 2
                    Select Case cbo合わせ位置.SelectedIndex
                        Case 0, 1, 2
                        Case 3, 4, 5
                            sng1 = sng1 - (dbl3 * 0.5)
                            sng2 = sng2 - (dbl4 * 0.5)
                        Case 6, 7, 8
                            sng1 = sng1 - (dbl3)
                            sng2 = sng2 - (dbl4)
                    End Select
                Case 3, 4, 5
                    Select Case cbo合わせ位置.SelectedIndex
                        Case 0, 1, 2
                            sng1 = sng1 + (dbl3 * 0.5)
                            sng2 = sng2 + (dbl4 * 0.5)
                        Case 3, 4, 5
                        Case 6, 7, 8
                            sng1 = sng1 - (dbl3 * 0.5)
                            sng2 = sng2 - (dbl4 * 0.5)
                    End Select
                Case 6, 7, 8
                    Select Case cbo合わせ位置.SelectedIndex
                        Case 6, 7, 8
                        Case 0, 1, 2
                            sng1 = sng1 + (dbl3)
                            sng2 = sng2 + (dbl4)
                        Case 3, 4, 5
                            sng1 = sng1 + (dbl3 * 0.5)
                            sng2 = sng2 + (dbl4 * 0.5)
                    End Select
            End Select
        End If

        ' If 命令準備 returns 0, the method stops without a message.
        lng命令 = 命令準備()
        If lng命令 = 0 Then
            Exit Sub
        End If

        ' Clears the output flag before 文字スタイル設定 is called. If that call reports False, nothing is
        ' sent.
        gstu現在スタイルデータ.bln出力済み = False
        bln戻り値 = 文字スタイル設定(lng命令, gconスタイル_文字)

        If bln戻り値 = False Then
            Exit Sub
        End If

        ' Builds the text command: insertion point, "J", then the justification code for cbo合わせ位置
        ' (0 TL through 8 BR), an optional rotation, the height, and the same point again as the
        ' second corner. For (12.5,3), MC, rotation 0 and size 2.5 the parts are 12.5,3 / J / MC /
        ' H / 2.5 / 12.5,3, each ending in a carriage return.
        str = "-MTEXT" & vbCr & sng1.ToString("0.####") & "," & sng2.ToString("0.####") & vbCr & "J" & vbCr
        Select Case cbo合わせ位置.SelectedIndex
            Case 0
                str = str & "TL" & vbCr
            Case 1
                str = str & "TC" & vbCr
            Case 2
                str = str & "TR" & vbCr
            Case 3
                str = str & "ML" & vbCr
            Case 4
                str = str & "MC" & vbCr
            Case 5
                str = str & "MR" & vbCr
            Case 6
                str = str & "BL" & vbCr
            Case 7
                str = str & "BC" & vbCr
            Case 8
                str = str & "BR" & vbCr
        End Select
        If sng回転 <> 0 Then
            ' Skipped at 0. This value uses default formatting instead of "0.####".
            str = str & "R" & vbCr & sng回転 & vbCr
        End If
        str = str & "H" & vbCr & msng文字サイズ.ToString("0.####") & vbCr & sng1.ToString("0.####") & "," & sng2.ToString("0.####") & vbCr
        MSG送信(lng命令, str)

        '末尾の空白を\~に置換
        i = 0
        Do While Strings.Right(strL1, 1) = " "
            strL1 = Strings.Left(strL1, Len(strL1) - 1)
            i = i + 1
        Loop
        For lng = 0 To i - 1
            strL1 = strL1 & "\~"
        Next
        i = 0
        Do While Strings.Right(strM1, 1) = " "
            strM1 = Strings.Left(strM1, Len(strM1) - 1)
            i = i + 1
        Loop
        For lng = 0 To i - 1
            strM1 = strM1 & "\~"
        Next
        i = 0
        Do While Strings.Right(strR1, 1) = " "
            strR1 = Strings.Left(strR1, Len(strR1) - 1)
            i = i + 1
        Loop
        For lng = 0 To i - 1
            strR1 = strR1 & "\~"
        Next

        ' "\A1;" is added only when some stacked part exists, so that the stacks and plain text
        ' line up.
        If strL2 <> "" Or strL3 <> "" Or strR2 <> "" Or strR3 <> "" Then
            str = "\A1;"
        Else
            str = ""
        End If

        ' Slant, spacing and width codes are written only when they differ from their neutral
        ' values 0, 1 and 1.
        If msng傾斜角度 <> 0 Then
            '傾斜角度の設定
            str = str & "\Q" & msng傾斜角度.ToString("0.####") & ";"
        End If
        If msng文字間隔尺度 <> 1 Then
            '文字間隔尺度の設定
            str = str & "\T" & msng文字間隔尺度.ToString("0.####") & ";"
        End If
        If msng幅尺度 <> 1 Then
            '幅尺度の設定
            str = str & "\W" & msng幅尺度.ToString("0.####") & ";"
        End If

        str = str & strL1

        ' The left stack sets the relative height to the stack scale and then stacks the upper and
        ' lower parts with the chosen symbol. The height is reset with the reciprocal only when
        ' plain text follows at full height: a middle text, or a right text with no right stack in
        ' between.
        If strL2 <> "" Or strL3 <> "" Then
            Select Case cbo文字_左_形式.SelectedIndex
                Case 0
                    str記号 = "^"
                Case 1
                    str記号 = "/"
                Case Else
                    str記号 = "#"
            End Select
            '上下付'上下文字サイズ尺度
            str = str & "\H" & msng上下文字サイズ尺度.ToString("0.####") & "x;" & "\S" & strL2 & str記号 & strL3 & ";"
            If strM1 <> "" Or (strR2 = "" And strR3 = "" And strR1 <> "") Then
                '再度文字幅の設定
                str = str & "\H" & sng文字幅.ToString("0.####") & "x;"
            End If
        End If

        str = str & strM1


        ' The right stack sets the stack height only if it is not already in force. That is when a
        ' middle text came before it, which reset the height, or when there was no left stack. A
        ' left stack followed directly by a right stack keeps the reduced height.
        If strR2 <> "" Or strR3 <> "" Then
            If (strM1 = "" And strL2 = "" And strL3 = "") Or strM1 <> "" Then
                'サイズの設定
                str = str & "\H" & msng上下文字サイズ尺度.ToString("0.####") & "x;"
            End If
            Select Case cbo文字_右_形式.SelectedIndex
                Case 0
                    str記号 = "^"
                Case 1
                    str記号 = "/"
                Case Else
                    str記号 = "#"
            End Select
            '上下付
            str = str & "\S" & strR2 & str記号 & strR3 & ";"
            ' The reset is needed only when a right text follows the stack.
            If strR1 <> "" Then
                '再度文字幅の設定
                str = str & "\H" & sng文字幅.ToString("0.####") & "x;"
            End If
        End If

        ' A second carriage return ends the text input.
        str = str & strR1 & vbCr & vbCr
        MSG送信(lng命令, str)

        ' The box is drawn from the reference point and byt基準点1, not from the justified insertion
        ' point, so it stays in place whatever 合わせ位置 is. Each case walks back to the bottom-left
        ' corner, so 6 needs no offset.
        If chk文字領域指定.Checked = True And chkボックス使用.Checked = True Then
            'ボックスを書く
            Select Case byt基準点1
                ' dbl1..dbl4 are always set here, because the box is drawn only when the area
                ' checkbox is on, and the vectors are computed under the same condition.
                Case 0
                    sng1 = gsng基準点1X - dbl3
                    sng2 = gsng基準点1Y - dbl4
                Case 1
                    sng1 = gsng基準点1X - (dbl1 * 0.5) - dbl3
                    sng2 = gsng基準点1Y - (dbl2 * 0.5) - dbl4
                Case 2
                    sng1 = gsng基準点1X - dbl1 - dbl3
                    sng2 = gsng基準点1Y - dbl2 - dbl4
                Case 3
                    sng1 = gsng基準点1X - (dbl3 * 0.5)
                    sng2 = gsng基準点1Y - (dbl4 * 0.5)
                Case 4
                    sng1 = gsng基準点1X - (dbl1 * 0.5) - (dbl3 * 0.5)
                    sng2 = gsng基準点1Y - (dbl2 * 0.5) - (dbl4 * 0.5)
                Case 5
                    sng1 = gsng基準点1X - dbl1 - (dbl3 * 0.5)
                    sng2 = gsng基準点1Y - dbl2 - (dbl4 * 0.5)
                Case 6
                    sng1 = gsng基準点1X
                    sng2 = gsng基準点1Y
                Case 7
                    sng1 = gsng基準点1X - (dbl1 * 0.5)
                    sng2 = gsng基準点1Y - (dbl2 * 0.5)
                Case 8
                    sng1 = gsng基準点1X - dbl1
                    sng2 = gsng基準点1Y - dbl2
            End Select
            ' Corners go in this order: bottom-left, + baseline, + both, + height, back to start,
            ' and the empty input ends LINE. Example at rotation 0, width 10, height 5, byt基準点1 0 at
            ' (0, 5): (0,0) (10,0) (10,5) (0,5) (0,0).
            str = "_LINE" & vbCr & sng1.ToString("0.####") & "," & sng2.ToString("0.####") & vbCr & _
                  (sng1 + dbl1).ToString("0.####") & "," & (sng2 + dbl2).ToString("0.####") & vbCr & _
                  (sng1 + dbl1 + dbl3).ToString("0.####") & "," & (sng2 + dbl2 + dbl4).ToString("0.####") & vbCr & _
                  (sng1 + dbl3).ToString("0.####") & "," & (sng2 + dbl4).ToString("0.####") & vbCr & _
                  sng1.ToString("0.####") & "," & sng2.ToString("0.####") & vbCr & vbCr
            MSG送信(lng命令, str)
        End If
    End Sub


    ''' <summary>
    ''' Disables this form while 基準点指定 runs for point 1 or 2, so no other clicks on the form are
    ''' handled until it returns.
    ''' </summary>
    Private Sub btn基準点_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn基準点1.Click, btn基準点2.Click
        Me.Enabled = False
        If sender Is btn基準点1 Then
            Call 基準点指定(Me, 1)
        Else
            Call 基準点指定(Me, 2)
        End If
        Me.Enabled = True
    End Sub
End Class

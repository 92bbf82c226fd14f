'=========================================================
'クラス名：frmボックス
'説　　明：ボックスの作図を行う
'---------------------------------------------------------
Public Class frmボックス

#Region " 宣言 "

    ''' <summary>
    ''' Each 基準点1 constant equals the index of the matching entry that frmLoad adds to cbo基準点1, in
    ''' the same order from top-left to bottom-right. The Select Case blocks in frmPaint and btn作図
    ''' compare SelectedIndex directly against these values, so reordering the combo items without
    ''' renumbering the constants would misplace the reference point.
    ''' </summary>
    Private Const mcon基準点1_左上 As Byte = 0
    Private Const mcon基準点1_上中心 As Byte = 1
    Private Const mcon基準点1_右上 As Byte = 2
    Private Const mcon基準点1_左中央 As Byte = 3
    Private Const mcon基準点1_中央 As Byte = 4
    Private Const mcon基準点1_右中央 As Byte = 5
    Private Const mcon基準点1_左下 As Byte = 6
    Private Const mcon基準点1_下中心 As Byte = 7
    Private Const mcon基準点1_右下 As Byte = 8

    ''' <summary>
    ''' The 寸法方向 constants follow the order of the four cbo寸法方向 items added in frmLoad. btn作図 tests
    ''' them in two pairings: 右上 and 左上 (0, 1) against 左下 and 右下 (2, 3) for which side gets the
    ''' length text, and 右上 and 右下 (0, 3) against the other two for which way the diameter text is
    ''' moved.
    ''' </summary>
    Private Const mcon寸法方向_右上 As Byte = 0
    Private Const mcon寸法方向_左上 As Byte = 1
    Private Const mcon寸法方向_左下 As Byte = 2
    Private Const mcon寸法方向_右下 As Byte = 3

#End Region

#Region " 変数定義 "

    ''' <summary>
    ''' The connection only gets its connection string in frmLoad and is never opened here. The data
    ''' adapters in データ読込 and データ書込 open and close it around each Fill and Update.
    ''' </summary>
    Private Connection As New System.Data.OleDb.OleDbConnection

    ''' <summary>
    ''' Starts True so that 変更 ignores the SelectedIndexChanged and CheckedChanged events fired
    ''' while frmLoad and データ読込 fill the controls. データ読込 clears it only after every control has been
    ''' loaded.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' One flag is shared by all five numeric text boxes. テキスト_TextChanged sets it on any edit, and
    ''' テキスト更新 parses the text only while it is set and then clears it, so a box that was not edited
    ''' keeps its stored value.
    ''' </summary>
    Private mbln編集中 As Boolean = False
    ''' <summary>
    ''' Holds the name of the text box that last took a mouse click. テキスト_MouseDown compares against
    ''' it so that only the first click into a box selects the whole text, and テキスト_Leave clears it.
    ''' </summary>
    Private mstrTarget As String

    ''' <summary>
    ''' These fields hold the validated numbers behind the five text boxes. テキスト更新 writes them after
    ''' clamping, データ書込 saves them, and btn作図 calculates from them rather than from the text, so an
    ''' unparseable entry never reaches the drawing.
    ''' </summary>
    Private msng余分長さ As Single
    Private msng寸法縦余分 As Single
    Private msng寸法横余分 As Single
    Private msng径 As Single
    Private msng長さ As Single

    ''' <summary>
    ''' These dimension settings are loaded from the TM_ボックス row and saved back to the same row.
    ''' btn作図 takes mstu寸法 into stu寸法 and may override its style values from the selected 一括寸法
    ''' preset.
    ''' </summary>
    Private mstu寸法 As 作図ツール.寸法
    Private mstu径寸法 As 作図ツール.寸法渡し
    Private mstu長さ寸法 As 作図ツール.寸法渡し

#End Region

#Region " 状態変更 "
    '=========================================================
    '機能　　：コントロールの状態変更
    '---------------------------------------------------------
    Private Sub 状態変更()
        ' Derives the visibility and enabled state of the option controls from the current
        ' selections. It is called after loading, after initialising, and from 変更 whenever a mode
        ' control changes. bln基準点1 is reused below as a scratch flag for each group in turn.
        Dim bln基準点1 As Boolean
        Dim bln基準点2 As Boolean

        ' Index 0 of cbo使用点数 is "1" (one reference point) and shows only the position combo; index
        ' 1 ("2") shows the two-point group instead, so exactly one of the two is visible at a
        ' time.
        If cbo使用点数.SelectedIndex = 0 Then
            bln基準点1 = True
        Else
            bln基準点1 = False
        End If

        bln基準点2 = IIf(bln基準点1, False, True)

        Me.lbl基準点1.Visible = bln基準点1
        Me.cbo基準点1.Visible = bln基準点1

        ' frmLoad moves grp基準点2 onto the place of cbo基準点1, which is why the two must never be
        ' visible together.
        Me.grp基準点2.Visible = bln基準点2
        Me.rdo基準点2_1.Visible = bln基準点2
        Me.rdo基準点2_2.Visible = bln基準点2
        Me.btn基準点2.Visible = bln基準点2

        ' Length can be typed only when one point is used or when rdo基準点2_1 is chosen. With
        ' rdo基準点2_2, btn作図 keeps both picked points and never reads msng長さ for the end, so the
        ' field is disabled and given the Control back colour.
        If (cbo使用点数.SelectedIndex = 0) Or (Me.rdo基準点2_1.Checked = True) Then
            bln基準点1 = True
            Me.txt長さ.BackColor = System.Drawing.SystemColors.Window
        Else
            bln基準点1 = False
            Me.txt長さ.BackColor = System.Drawing.SystemColors.Control
        End If
        Me.lbl長さ.Enabled = bln基準点1
        Me.txt長さ.Enabled = bln基準点1

        ' The extension length field matters only when the centre line is drawn. The margin
        ' fields, direction combo and dimension button matter only when dimensions are drawn,
        ' matching the chk checks in btn作図.
        If Me.chk基準線使用.Checked = True Then
            bln基準点1 = True
        Else
            bln基準点1 = False
        End If
        Me.lbl余分長さ.Enabled = bln基準点1
        Me.txt余分長さ.Enabled = bln基準点1

        If Me.chk寸法使用.Checked = True Then
            bln基準点1 = True
        Else
            bln基準点1 = False
        End If
        Me.lbl寸法縦余分.Enabled = bln基準点1
        Me.txt寸法縦余分.Enabled = bln基準点1
        Me.lbl寸法横余分.Enabled = bln基準点1
        Me.txt寸法横余分.Enabled = bln基準点1
        Me.lbl寸法方向.Enabled = bln基準点1
        Me.cbo寸法方向.Enabled = bln基準点1
        Me.btn寸法.Enabled = bln基準点1
    End Sub
#End Region

#Region " 戻る・寸法入力ボタン処理 "
    '=========================================================
    '機能　　：戻る・寸法入力ボタン処理
    '---------------------------------------------------------
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click, btn寸法.Click
        ' One handler serves both the back button and the dimension button; the sender's Name
        ' decides which form opens next.
        Dim btn As Button = CType(sender, Button)

        ' Both paths save the form's state first, so the values outlive this form. A failure
        ' inside データ書込 ends the application before any new form is shown.
        Me.Cursor = Cursors.WaitCursor

        データ書込()
        基準点書込()

        If btn.Name = "btn寸法" Then
            Dim frm As New frmボックス寸法
            frm.Show()
        Else
            Dim frm As New frmメインメニュー
            frm.Show()
        End If

        ' This form closes only after the next form has been shown.
        Me.Close()
    End Sub
#End Region

#Region " フォームロード処理 "
    '=========================================================
    '機能　　：フォームロード処理
    '---------------------------------------------------------
    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim byti As Integer
        ' The help provider points at a compiled help file in the application folder and opens the
        ' topic whose id is the keyword string when help is requested on this form.
        Dim obj As New System.Windows.Forms.HelpProvider

        obj.HelpNamespace = Application.StartupPath & "\kurara.chm"
        obj.SetHelpNavigator(Me, HelpNavigator.TopicId)
        obj.SetHelpKeyword(Me, "106000")

        Me.cbo一括寸法.Items.Add("指定無し")
        ' Index 0 of cbo一括寸法 is the fixed "指定無し" entry, so preset i in gstu一括寸法 sits at combo
        ' index i+1, and btn作図 reverses this with SelectedIndex - 1. With a preset count of 0 the
        ' loop body never runs and only 指定無し remains.
        For byti = 0 To gbyt一括寸法数 - 1
            Me.cbo一括寸法.Items.Add(gstu一括寸法(byti).str名称)
        Next byti

        ' The items must exist before データ読込 sets each SelectedIndex from the stored row. A stored
        ' index beyond the list throws there and ends the application through its Catch.
        Me.cbo使用点数.Items.Add("1")
        Me.cbo使用点数.Items.Add("2")

        With Me.cbo基準点1.Items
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
        With Me.cbo寸法方向.Items
            .Add("右上")
            .Add("左上")
            .Add("左下")
            .Add("右下")
        End With

        ' The two-point group is laid over the position combo, 48 pixels to its left and 16 from
        ' the top. This works only because 状態変更 never shows both.
        Me.grp基準点2.Left = Me.cbo基準点1.Left - 48
        Me.grp基準点2.Top = 16

        ' The connection string comes from gstr接続文字列 and must be set before データ読込 runs its query
        ' below.
        Me.Connection.ConnectionString = gstr接続文字列

        ' No text box has been clicked yet, so the first click into any box selects its whole
        ' text.
        Me.mstrTarget = ""

        データ読込(False)

        状態変更()

        ' Loading the text boxes fired TextChanged, which set mbln編集中. Clearing it here stops the
        ' first Validating from re-parsing values that came straight from the database.
        Me.mbln編集中 = False
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region " データ読込 "
    '=========================================================
    '機能　　：データ読込
    '---------------------------------------------------------
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        ' bln初期化 selects which row of TM_ボックス to load: 作図番号 0 when True (the 初期化 button) and 1
        ' otherwise. データ書込 always writes row 1, so initialising copies row 0 into the form, and
        ' those values reach row 1 only on the next write.
        Dim lng作図番号 As Long
        Dim rowCurrent As System.Data.DataRowView
        Dim ds As New System.Data.DataSet
        Dim da As New System.Data.OleDb.OleDbDataAdapter
        Dim dv As New System.Data.DataView

        ' Blocks 変更 while the controls are being assigned. If anything throws, the Catch ends the
        ' application, so the flag is cleared only on success.
        Me.mblnイベント停止 = True

        Try
            If bln初期化 = True Then
                lng作図番号 = 0
            Else
                lng作図番号 = 1
            End If
            ' The drawing number, 0 or 1, is concatenated into the SQL text as a Long.
            da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_ボックス WHERE 作図番号 = " & lng作図番号, Me.Connection)
            da.Fill(ds, "TM_ボックス")
            dv.Table = ds.Tables("TM_ボックス")
            ' Only the first row of the result is used. An empty result makes this throw, and the
            ' Catch below reports it.
            rowCurrent = dv.Item(0)

            ' The numbers go into the msng fields first. The text boxes are then filled from those
            ' fields with "0.####", so 12.5 shows as "12.5" and 3 as "3".
            Me.msng余分長さ = rowCurrent.Item("余分長さ")
            Me.msng寸法縦余分 = rowCurrent.Item("寸法縦余分")
            Me.msng寸法横余分 = rowCurrent.Item("寸法横余分")
            Me.msng径 = rowCurrent.Item("径")
            Me.msng長さ = rowCurrent.Item("長さ")

            ' These assignments fire SelectedIndexChanged and CheckedChanged, which 変更 ignores
            ' because mblnイベント停止 is set.
            Me.cbo一括寸法.SelectedIndex = rowCurrent.Item("一括寸法")
            Me.cbo使用点数.SelectedIndex = rowCurrent.Item("使用点数")
            Me.cbo基準点1.SelectedIndex = rowCurrent.Item("基準点1")
            ' The Boolean 基準点2 column chooses between the two radio buttons: True means rdo基準点2_1.
            If rowCurrent.Item("基準点2") = True Then
                Me.rdo基準点2_1.Checked = True
            Else
                Me.rdo基準点2_2.Checked = True
            End If
            Me.chk基準線使用.Checked = rowCurrent.Item("基準線使用")
            Me.txt余分長さ.Text = Me.msng余分長さ.ToString("0.####")
            Me.chk寸法使用.Checked = rowCurrent.Item("寸法使用")
            Me.txt寸法縦余分.Text = Me.msng寸法縦余分.ToString("0.####")
            Me.txt寸法横余分.Text = Me.msng寸法横余分.ToString("0.####")
            Me.cbo寸法方向.SelectedIndex = rowCurrent.Item("寸法方向")

            Me.txt径.Text = Me.msng径.ToString("0.####")
            Me.txt長さ.Text = Me.msng長さ.ToString("0.####")

            Me.chk基準側線使用.Checked = rowCurrent.Item("基準側線使用")
            Me.chk閉じ側線使用.Checked = rowCurrent.Item("閉じ側線使用")
            Me.chk基準点移動.Checked = rowCurrent.Item("基準点移動")

            With Me.mstu寸法
                .sng文字サイズ = rowCurrent.Item("寸法_文字サイズ")
                .sng文字サイズ尺度 = rowCurrent.Item("寸法_文字サイズ尺度")
                .sng文字オフセット = rowCurrent.Item("寸法_文字オフセット")
                .byt矢印種類 = rowCurrent.Item("寸法_矢印種類")
                .sng矢印サイズ = rowCurrent.Item("寸法_矢印サイズ")
                .sng寸法線延長長さ = rowCurrent.Item("寸法_寸法線延長長さ")
                .sng起点オフセット = rowCurrent.Item("寸法_起点オフセット")
                .sng延長線長さ = rowCurrent.Item("寸法_延長線長さ")
            End With

            With Me.mstu径寸法
                ' Null text columns become empty strings here, and データ書込 turns empty strings back
                ' into DBNull, so nulls survive the round trip.
                .str前文字 = IIf(IsDBNull(rowCurrent.Item("径寸法_前文字")), "", rowCurrent.Item("径寸法_前文字"))
                .str中文字 = IIf(IsDBNull(rowCurrent.Item("径寸法_中文字")), "", rowCurrent.Item("径寸法_中文字"))
                .str後文字 = IIf(IsDBNull(rowCurrent.Item("径寸法_後文字")), "", rowCurrent.Item("径寸法_後文字"))
                .bln公差入力 = rowCurrent.Item("径寸法_公差入力")
                .byt規格_頭 = rowCurrent.Item("径寸法_規格_頭")
                .byt規格_数値 = rowCurrent.Item("径寸法_規格_数値")
                .byt公差 = rowCurrent.Item("径寸法_公差")
                .sng上数値 = rowCurrent.Item("径寸法_上数値")
                .sng下数値 = rowCurrent.Item("径寸法_下数値")
            End With

            With Me.mstu長さ寸法
                .str前文字 = IIf(IsDBNull(rowCurrent.Item("長さ寸法_前文字")), "", rowCurrent.Item("長さ寸法_前文字"))
                .str中文字 = IIf(IsDBNull(rowCurrent.Item("長さ寸法_中文字")), "", rowCurrent.Item("長さ寸法_中文字"))
                .str後文字 = IIf(IsDBNull(rowCurrent.Item("長さ寸法_後文字")), "", rowCurrent.Item("長さ寸法_後文字"))
                .byt公差 = rowCurrent.Item("長さ寸法_公差")
                .sng上数値 = rowCurrent.Item("長さ寸法_上数値")
                .sng下数値 = rowCurrent.Item("長さ寸法_下数値")
            End With

            ' Reached only when every column was read. From here on, mode changes made by the user
            ' reach 変更.
            Me.mblnイベント停止 = False

        Catch exp As Exception
            ' End stops the whole application right after the message box, so no caller continues
            ' with a half-loaded form.
            Result = MsgBox(exp.Message, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "異常終了")
            End
        End Try
    End Sub
#End Region

#Region " データ書込み "
    '=========================================================
    '機能　　：データ書込み
    '---------------------------------------------------------
    Private Sub データ書込()
        ' Saves every control and field into row 作図番号 1, using the same read, modify and update
        ' pattern as データ読込. It is called before leaving the form and before every drawing.
        Dim rowCurrent As System.Data.DataRowView
        Dim ds As New System.Data.DataSet
        Dim da As New System.Data.OleDb.OleDbDataAdapter
        Dim dv As New System.Data.DataView
        Dim cb As New System.Data.OleDb.OleDbCommandBuilder

        Try
            ' The row is read again on each call rather than kept from データ読込, so the update always
            ' starts from what the database currently holds.
            da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_ボックス WHERE 作図番号 = 1;", Me.Connection)
            da.Fill(ds, "TM_ボックス")
            dv.Table = ds.Tables("TM_ボックス")
            rowCurrent = dv.Item(0)

            ' Combo and radio states are stored as indexes and Booleans, in the same layout that
            ' データ読込 reads back.
            rowCurrent.Item("一括寸法") = Me.cbo一括寸法.SelectedIndex
            rowCurrent.Item("使用点数") = Me.cbo使用点数.SelectedIndex
            rowCurrent.Item("基準点1") = Me.cbo基準点1.SelectedIndex
            rowCurrent.Item("基準点2") = Me.rdo基準点2_1.Checked
            rowCurrent.Item("基準線使用") = Me.chk基準線使用.Checked
            ' The stored numbers come from the validated msng fields, not from the text in the
            ' boxes.
            rowCurrent.Item("余分長さ") = Me.msng余分長さ
            rowCurrent.Item("寸法使用") = Me.chk寸法使用.Checked
            rowCurrent.Item("寸法縦余分") = Me.msng寸法縦余分
            rowCurrent.Item("寸法横余分") = Me.msng寸法横余分
            rowCurrent.Item("寸法方向") = Me.cbo寸法方向.SelectedIndex

            rowCurrent.Item("径") = Me.msng径
            rowCurrent.Item("長さ") = Me.msng長さ

            rowCurrent.Item("基準側線使用") = Me.chk基準側線使用.Checked
            rowCurrent.Item("閉じ側線使用") = Me.chk閉じ側線使用.Checked
            rowCurrent.Item("基準点移動") = Me.chk基準点移動.Checked

            With Me.mstu寸法
                rowCurrent.Item("寸法_文字サイズ") = .sng文字サイズ
                rowCurrent.Item("寸法_文字サイズ尺度") = .sng文字サイズ尺度
                rowCurrent.Item("寸法_文字オフセット") = .sng文字オフセット
                rowCurrent.Item("寸法_矢印種類") = .byt矢印種類
                rowCurrent.Item("寸法_矢印サイズ") = .sng矢印サイズ
                rowCurrent.Item("寸法_寸法線延長長さ") = .sng寸法線延長長さ
                rowCurrent.Item("寸法_起点オフセット") = .sng起点オフセット
                rowCurrent.Item("寸法_延長線長さ") = .sng延長線長さ
            End With

            With Me.mstu径寸法
                ' Empty prefix, middle and suffix strings are saved as DBNull, matching the
                ' IsDBNull handling in データ読込.
                rowCurrent.Item("径寸法_前文字") = IIf(.str前文字 = "", System.DBNull.Value, .str前文字)
                rowCurrent.Item("径寸法_中文字") = IIf(.str中文字 = "", System.DBNull.Value, .str中文字)
                rowCurrent.Item("径寸法_後文字") = IIf(.str後文字 = "", System.DBNull.Value, .str後文字)
                rowCurrent.Item("径寸法_公差入力") = .bln公差入力
                rowCurrent.Item("径寸法_規格_頭") = .byt規格_頭
                rowCurrent.Item("径寸法_規格_数値") = .byt規格_数値
                rowCurrent.Item("径寸法_公差") = .byt公差
                rowCurrent.Item("径寸法_上数値") = .sng上数値
                rowCurrent.Item("径寸法_下数値") = .sng下数値
            End With

            With Me.mstu長さ寸法
                rowCurrent.Item("長さ寸法_前文字") = IIf(.str前文字 = "", System.DBNull.Value, .str前文字)
                rowCurrent.Item("長さ寸法_中文字") = IIf(.str中文字 = "", System.DBNull.Value, .str中文字)
                rowCurrent.Item("長さ寸法_後文字") = IIf(.str後文字 = "", System.DBNull.Value, .str後文字)
                rowCurrent.Item("長さ寸法_公差") = .byt公差
                rowCurrent.Item("長さ寸法_上数値") = .sng上数値
                rowCurrent.Item("長さ寸法_下数値") = .sng下数値
            End With

            ' Assigning the adapter to the command builder lets it generate the UPDATE statement
            ' from the SELECT. Update then uses that statement to write the one modified row.
            cb.DataAdapter = da
            da.Update(ds, "TM_ボックス")

        Catch exp As Exception
            Result = MsgBox(exp.Message, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "異常終了")
            End
        End Try
    End Sub
#End Region

#Region " コントロール KeyPress "
    '=========================================================
    '機能　　：コントロール KeyPress
    '---------------------------------------------------------
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles cbo寸法方向.KeyPress, cbo一括寸法.KeyPress, _
            cbo基準点1.KeyPress, cbo使用点数.KeyPress, _
            rdo基準点2_1.KeyPress, rdo基準点2_2.KeyPress, _
            txt長さ.KeyPress, txt径.KeyPress, _
            txt余分長さ.KeyPress, txt寸法縦余分.KeyPress, txt寸法横余分.KeyPress, _
            chk基準側線使用.KeyPress, chk閉じ側線使用.KeyPress, _
            chk基準点移動.KeyPress, chk基準線使用.KeyPress, chk寸法使用.KeyPress

        ' Only Enter (character code 13) is handled; every other key passes through unchanged.
        Select Case Asc(e.KeyChar)
            Case 13
                ' In a text box, the first Enter commits the value through テキスト更新 and selects the
                ' whole text. A second Enter, with the text already fully selected, moves focus on
                ' through タブ管理. For example, "12.5" with the caret after the 5 has SelectionLength
                ' 0 against a length of 4, so it is selected rather than left. Other controls move
                ' on at once.
                If TypeOf sender Is TextBox Then
                    Dim txt As TextBox = CType(sender, TextBox)
                    With txt
                        テキスト更新(sender)
                        If .SelectionLength <> Len(.Text) Then
                            .SelectionStart = 0
                            .SelectionLength = Len(.Text)
                        Else
                            タブ管理((sender))
                        End If
                    End With
                Else
                    タブ管理((sender))
                End If
                ' Marking the key handled stops the control from processing Enter itself.
                e.Handled = True
        End Select
    End Sub
#End Region

#Region " テキスト Enter "
    '=========================================================
    '機能　　：テキスト Enter
    '---------------------------------------------------------
    Private Sub テキスト_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt径.Enter, txt長さ.Enter, txt余分長さ.Enter, txt寸法縦余分.Enter, txt寸法横余分.Enter
        ' Entering a box by keyboard selects its whole content, so typing replaces the value.
        Dim txt As TextBox = CType(sender, TextBox)

        txt.SelectAll()
    End Sub
#End Region

#Region " テキスト MouseDown "
    '=========================================================
    '機能　　：テキスト MouseDown
    '---------------------------------------------------------
    Private Sub テキスト_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
            Handles txt径.MouseDown, txt長さ.MouseDown, txt余分長さ.MouseDown, txt寸法縦余分.MouseDown, txt寸法横余分.MouseDown
        ' A click places the caret, which would undo the selection made on Enter. Selecting all
        ' only when the box differs from mstrTarget means the first click selects everything, and
        ' later clicks in the same box position the caret normally.
        Dim txt As TextBox = CType(sender, TextBox)

        If Me.mstrTarget <> txt.Name Then
            Me.mstrTarget = txt.Name
            txt.SelectAll()
        End If
    End Sub

#End Region

#Region " テキスト Leave "
    '=========================================================
    '機能　　：テキスト Leave
    '---------------------------------------------------------
    Private Sub テキスト_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt径.Leave, txt長さ.Leave, txt余分長さ.Leave, txt寸法縦余分.Leave, txt寸法横余分.Leave
        Dim txt As TextBox = CType(sender, TextBox)

        ' The target is cleared only for the box being left, so the next click into it again
        ' counts as a first click.
        If Me.mstrTarget = txt.Name Then
            Me.mstrTarget = ""
        End If
    End Sub
#End Region

#Region " テキスト Validating "
    '=========================================================
    '機能　　：テキスト Validating
    '---------------------------------------------------------
    Private Sub テキスト_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) _
            Handles txt径.Validating, txt長さ.Validating, txt余分長さ.Validating, txt寸法縦余分.Validating, txt寸法横余分.Validating
        テキスト更新(sender)
    End Sub
#End Region

#Region " テキスト TextChanged "
    '=========================================================
    '機能　　：テキスト TextChanged
    '---------------------------------------------------------
    Private Sub テキスト_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt径.TextChanged, txt長さ.TextChanged, txt余分長さ.TextChanged, txt寸法縦余分.TextChanged, txt寸法横余分.TextChanged
        ' Any text change, including one made by code, marks the value as needing a parse.
        Me.mbln編集中 = True
    End Sub

#End Region

#Region " テキスト更新 "
    '=========================================================
    '機能　　：テキスト更新
    '---------------------------------------------------------
    Private Sub テキスト更新(ByVal sender As System.Object)
        ' Parses and clamps the text of one of the five numeric boxes into its msng field and
        ' rewrites the text in "0.####" form. It is used by Validating and by Enter in
        ' コントロール_KeyPress. Nothing happens unless the text changed since the last parse.
        Dim sng値 As Single
        Dim txt As TextBox = CType(sender, TextBox)

        If Me.mbln編集中 = True Then
            Select Case txt.Name
                ' The three margin boxes accept values from 0 to 9999.999. The diameter and length
                ' boxes below use 0.001 as their lower limit instead.
                Case "txt余分長さ", "txt寸法縦余分", "txt寸法横余分"
                    Select Case txt.Name
                        Case "txt余分長さ"
                            ' The current field value is the fallback: non-numeric text such as
                            ' "abc" leaves the field unchanged, and the box is rewritten with the
                            ' old value.
                            sng値 = Me.msng余分長さ
                        Case "txt寸法縦余分"
                            sng値 = Me.msng寸法縦余分
                        Case Else
                            sng値 = Me.msng寸法横余分
                    End Select
                    If IsNumeric(txt.Text) = True Then
                        ' Examples: "12345" becomes 9999.999, "-3" becomes 0, and "2.5" is kept as
                        ' 2.5.
                        If CDbl(txt.Text) > 9999.999F Then
                            sng値 = 9999.999F
                        ElseIf CDbl(txt.Text) < 0 Then
                            sng値 = 0
                        Else
                            sng値 = txt.Text
                        End If
                    End If
                    ' Rewriting the text fires TextChanged and sets mbln編集中 again. The reset at
                    ' the end of this method must therefore come after this assignment.
                    txt.Text = sng値.ToString("0.####")
                    Select Case txt.Name
                        Case "txt余分長さ"
                            Me.msng余分長さ = sng値
                        Case "txt寸法縦余分"
                            Me.msng寸法縦余分 = sng値
                        Case Else
                            Me.msng寸法横余分 = sng値
                    End Select
                Case Else
                    ' Anything sent here that is not txt径 is treated as the length box.
                    If sender Is txt径 Then
                        sng値 = Me.msng径
                    Else
                        sng値 = Me.msng長さ
                    End If
                    If IsNumeric(txt.Text) = True Then
                        If CDbl(txt.Text) > 9999.999F Then
                            sng値 = 9999.999F
                        ElseIf CDbl(txt.Text) < 0.001F Then
                            sng値 = 0.001F
                        Else
                            sng値 = txt.Text
                        End If
                    End If
                    txt.Text = sng値.ToString("0.####")
                    If sender Is txt径 Then
                        Me.msng径 = sng値
                    Else
                        Me.msng長さ = sng値
                    End If
            End Select
            ' Clearing the flag last undoes the flag raised by the text rewrite above, so the next
            ' Validating skips the box until the user types again.
            Me.mbln編集中 = False
        End If
    End Sub
#End Region

#Region " タブ管理 "
    '=========================================================
    '機能　　：タブ管理
    '---------------------------------------------------------
    Private Sub タブ管理(ByVal sender As System.Object)
        ' Sets a fixed Enter-key focus order through the form: each control names its successor,
        ' and chk閉じ側線使用 wraps round to cbo一括寸法. Senders not listed here move nowhere.
        If sender Is Me.cbo一括寸法 Then
            Me.cbo使用点数.Focus()
        ElseIf sender Is Me.cbo使用点数 Then
            ' One-point mode jumps to the position combo. Two-point mode jumps to whichever radio
            ' button is checked, since only those are visible.
            If Me.cbo使用点数.SelectedIndex = 0 Then
                Me.cbo基準点1.Focus()
            Else
                If Me.rdo基準点2_1.Checked = True Then
                    Me.rdo基準点2_1.Focus()
                Else
                    Me.rdo基準点2_2.Focus()
                End If
            End If
        ElseIf sender Is Me.cbo基準点1 Or sender Is Me.rdo基準点2_1 Or sender Is Me.rdo基準点2_2 Then
            Me.chk基準点移動.Focus()
        ElseIf sender Is Me.chk基準点移動 Then
            Me.chk基準線使用.Focus()
        ElseIf sender Is Me.chk基準線使用 Then
            ' CanFocus is False while 状態変更 has disabled the field, so disabled boxes are skipped.
            ' For example, with the centre line off, focus goes straight to chk寸法使用.
            If Me.txt余分長さ.CanFocus = True Then
                Me.txt余分長さ.Focus()
            Else
                Me.chk寸法使用.Focus()
            End If
        ElseIf sender Is Me.txt余分長さ Then
            Me.chk寸法使用.Focus()
        ElseIf sender Is Me.chk寸法使用 Then
            If Me.txt寸法縦余分.CanFocus = True Then
                Me.txt寸法縦余分.Focus()
            Else
                Me.txt径.Focus()
            End If
        ElseIf sender Is Me.txt寸法縦余分 Then
            Me.txt寸法横余分.Focus()
        ElseIf sender Is Me.txt寸法横余分 Then
            Me.cbo寸法方向.Focus()
        ElseIf sender Is Me.cbo寸法方向 Then
            Me.txt径.Focus()
        ElseIf sender Is Me.txt径 Then
            ' The length box is skipped when it is disabled, which happens in two-point mode with
            ' rdo基準点2_2.
            If Me.txt長さ.Enabled = True Then
                Me.txt長さ.Focus()
            Else
                Me.chk基準側線使用.Focus()
            End If
        ElseIf sender Is Me.txt長さ Then
            Me.chk基準側線使用.Focus()
        ElseIf sender Is Me.chk基準側線使用 Then
            Me.chk閉じ側線使用.Focus()
        ElseIf sender Is Me.chk閉じ側線使用 Then
            Me.cbo一括寸法.Focus()
        End If
    End Sub
#End Region

#Region " 変更　***** SelectedIndexChanged, CheckedChanged "
    '=========================================================
    '機能　　：変更　***** SelectedIndexChanged, CheckedChanged
    '---------------------------------------------------------
    Private Sub 変更(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles cbo一括寸法.SelectedIndexChanged, _
            cbo使用点数.SelectedIndexChanged, cbo基準点1.SelectedIndexChanged, _
            rdo基準点2_1.CheckedChanged, rdo基準点2_2.CheckedChanged, _
            chk基準線使用.CheckedChanged, chk寸法使用.CheckedChanged

        ' Ignored while データ読込 is filling the controls.
        If Me.mblnイベント停止 = False Then
            ' Only these two selections change the preview drawn in frmPaint, so only they request
            ' a repaint.
            If sender Is Me.cbo使用点数 Or sender Is Me.cbo基準点1 Then
                Me.Invalidate()
            End If
            ' The position combo changes no enabled or visible state, so 状態変更 is skipped for it.
            If sender IsNot Me.cbo基準点1 Then
                状態変更()
            End If
        End If
    End Sub
#End Region

#Region " 作図 "

    '=========================================================
    '機能　　：画面再描画
    '---------------------------------------------------------
    Private Sub frmPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
            Handles Me.Paint
        ' Draws a fixed-size sketch of the box with its dimension lines. A leader runs from the
        ' chosen reference position to the corner of btn基準点1 and, in two-point mode, a second one
        ' to btn基準点2. Drawing goes through a Graphics from CreateGraphics, which is disposed
        ' together with both pens at the end.
        Dim objグラフィックス As Graphics = Me.CreateGraphics
        Dim obj破線 As Pen
        Dim obj実線 As Pen = New Pen(Color.Black, 1)
        obj破線 = New Pen(Color.Red, 1)

        Dim sng基準点1X As Single
        Dim sng基準点1Y As Single
        Dim sng基準点2X As Single
        Dim sng基準点2Y As Single
        Dim sng基準線終了X As Single
        Dim sng基準線開始X As Single
        Dim sng寸法線X As Single
        Dim sng補助線終了X As Single
        Dim sng補助線開始X As Single
        ' These are the pixel coordinates of the preview square. Its left edge is at 157, so with
        ' a 70-pixel side the right edge is at 227, the bottom at 238 and the horizontal centre at
        ' 192.
        Dim sng上端Y As Single = 168
        Dim sng下端Y As Single = 238
        Dim sng中心X As Single = 192
        Dim sng右端X As Single = 227

        ' The side dimension line stands 80 pixels right of the square, at x = 307. Its extension
        ' lines run from 7 pixels outside the square (234) to 7 pixels past the dimension line
        ' (314). The bottom dimension line is 25 pixels below the square, at y = 263.
        sng基準線開始X = 147
        sng基準線終了X = sng右端X + 10
        sng寸法線X = sng右端X + 80
        sng補助線開始X = sng右端X + 7
        sng補助線終了X = sng寸法線X + 7
        Dim sng寸法線Y As Single = sng下端Y + 25
        Dim sng補助線開始Y As Single = sng下端Y + 7
        Dim sng補助線終了Y As Single = sng寸法線Y + 7

        ' Leaders end at the lower-right corner of btn基準点1 and the lower-left corner of btn基準点2,
        ' so moving those buttons in the designer moves the leaders with them.
        sng基準点1X = Me.btn基準点1.Left + Me.btn基準点1.Width
        sng基準点1Y = Me.btn基準点1.Top + Me.btn基準点1.Height
        sng基準点2X = Me.btn基準点2.Left
        sng基準点2Y = Me.btn基準点2.Top + Me.btn基準点2.Height

        ' The dash pattern draws 10 pixels and skips 4, so the centre line appears dashed in red.
        obj破線.DashPattern = New Single() {10, 4}
        objグラフィックス.DrawRectangle(obj実線, 157.0F, sng上端Y, 70.0F, 70.0F)
        objグラフィックス.DrawLine(obj実線, sng寸法線X, sng上端Y, sng寸法線X, sng下端Y)
        objグラフィックス.DrawLine(obj実線, sng補助線開始X, sng上端Y, sng補助線終了X, sng上端Y)
        objグラフィックス.DrawLine(obj実線, sng補助線開始X, sng下端Y, sng補助線終了X, sng下端Y)
        objグラフィックス.DrawLine(obj実線, 157.0F, sng寸法線Y, sng右端X, sng寸法線Y)
        objグラフィックス.DrawLine(obj実線, 157.0F, sng補助線開始Y, 157.0F, sng補助線終了Y)
        objグラフィックス.DrawLine(obj実線, sng右端X, sng補助線開始Y, sng右端X, sng補助線終了Y)
        ' Two fixed diagonals run outward from near the lower corners: one down-left from (150,
        ' 228) and one down-right from (234, 228).
        objグラフィックス.DrawLine(obj実線, 150.0F, 228.0F, 125.0F, 253.0F)
        objグラフィックス.DrawLine(obj実線, sng右端X + 7, 228.0F, sng右端X + 32, 253.0F)
        ' In one-point mode the leader starts just outside the chosen position on the square. Any
        ' index that is not 0 to 7 falls into Case Else and is drawn as bottom-right.
        If Me.cbo使用点数.SelectedIndex = 0 Then
            Select Case Me.cbo基準点1.SelectedIndex
                Case mcon基準点1_左上
                    objグラフィックス.DrawLine(obj実線, 152.0F, sng上端Y - 5, sng基準点1X, sng基準点1Y)
                Case mcon基準点1_上中心
                    objグラフィックス.DrawLine(obj実線, sng中心X - 7, sng上端Y - 5, sng基準点1X, sng基準点1Y)
                Case mcon基準点1_右上
                    objグラフィックス.DrawLine(obj実線, sng右端X - 7, sng上端Y - 5, sng基準点1X, sng基準点1Y)
                Case mcon基準点1_左中央
                    objグラフィックス.DrawLine(obj実線, 152.0F, 196.0F, sng基準点1X, sng基準点1Y)
                Case mcon基準点1_中央
                    objグラフィックス.DrawLine(obj実線, sng中心X - 5, 198.0F, sng基準点1X, sng基準点1Y)
                Case mcon基準点1_右中央
                    objグラフィックス.DrawLine(obj実線, sng右端X - 5, 198.0F, sng基準点1X, sng基準点1Y)
                Case mcon基準点1_左下
                    objグラフィックス.DrawLine(obj実線, 152.0F, sng下端Y - 7, sng基準点1X, sng基準点1Y)
                Case mcon基準点1_下中心
                    objグラフィックス.DrawLine(obj実線, sng中心X - 5, sng下端Y - 5, sng基準点1X, sng基準点1Y)
                Case Else
                    objグラフィックス.DrawLine(obj実線, sng右端X - 5, sng下端Y - 5, sng基準点1X, sng基準点1Y)
            End Select
        Else
            ' In two-point mode the leaders start at the left and right middle of the square,
            ' whichever radio button is selected.
            objグラフィックス.DrawLine(obj実線, 152.0F, 196.0F, sng基準点1X, sng基準点1Y)
            objグラフィックス.DrawLine(obj実線, sng右端X + 5, 196.0F, sng基準点2X, sng基準点2Y)
        End If
        ' The centre line crosses the square at y = 203, running from x = 147 to 10 pixels past
        ' the right edge.
        objグラフィックス.DrawLine(obj破線, sng基準線開始X, 203.0F, sng基準線終了X, 203.0F)
        obj実線.Dispose()
        obj破線.Dispose()
        objグラフィックス.Dispose()
    End Sub

    '=========================================================
    '機能　　：初期化ボタン処理
    '---------------------------------------------------------
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click
        ' Asks first; answering No leaves everything as it is, and Yes reloads the form from row
        ' 0.
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "初期化") Then Exit Sub

        データ読込(True)

        状態変更()
        ' データ読込 held mblnイベント停止, so 変更 neither repainted nor updated the control states during the
        ' reload. Both are done here explicitly.
        Invalidate()
    End Sub

    '=========================================================
    '機能　　：作図ボタン処理
    '---------------------------------------------------------
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click
        Dim bln作図 As Boolean
        Dim str命令 As String

        Dim dbl径 As Double
        Dim dbl長さ As Double
        Dim dbl垂直勾配 As Double
        Dim dbl寸法起点1前X As Double
        Dim dbl寸法起点1前Y As Double
        Dim dbl寸法起点1後X As Double
        Dim dbl寸法起点1後Y As Double
        Dim dbl基準点1X As Double
        Dim dbl基準点1Y As Double
        Dim dbl基準線1X As Double
        Dim dbl基準線1Y As Double
        Dim dbl基準線2X As Double
        Dim dbl基準線2Y As Double
        Dim dbl寸法点3X As Double
        Dim dbl寸法点3Y As Double
        Dim dbl寸法点4X As Double
        Dim dbl寸法点4Y As Double
        Dim dbl寸法文字2X As Double
        Dim dbl寸法文字2Y As Double
        Dim dbl寸法点1X As Double
        Dim dbl寸法点1Y As Double
        Dim dbl寸法点2X As Double
        Dim dbl寸法点2Y As Double
        Dim dbl寸法文字1X As Double
        Dim dbl寸法文字1Y As Double
        Dim dbl余分 As Double
        Dim dbl勾配X As Double
        Dim dbl勾配Y As Double
        Dim dbl勾配角度 As Double
        Dim dbl距離 As Double
        Dim dbl基準点2X As Double
        Dim dbl基準点2Y As Double
        Dim dbl寸法起点2前X As Double
        Dim dbl寸法起点2前Y As Double
        Dim dbl寸法起点2後X As Double
        Dim dbl寸法起点2後Y As Double
        Dim int垂直符号X As Integer
        Dim int垂直符号Y As Integer
        Dim int符号X As Integer
        Dim int符号Y As Integer
        Dim long編集用 As Long
        Dim bln編集済 As Boolean
        Dim sng余白Y As Single
        Dim sng余白X As Single
        Dim str後文字 As String
        Dim str前文字 As String
        Dim str中文字 As String

        Dim stu寸法 As 作図ツール.寸法
        Dim stu径寸法 As 作図ツール.寸法公差
        Dim stu長さ寸法 As 作図ツール.寸法公差

        ' Computes the box geometry in drawing units from the gsng基準点 globals and the validated
        ' fields, then sends line and dimension commands through MSG送信. Any exception ends the
        ' application after a message.
        stu径寸法 = New 作図ツール.寸法公差
        stu長さ寸法 = New 作図ツール.寸法公差

        ' dbl径 and dbl長さ hold half the diameter and half the length. The two side lines lie dbl径
        ' either side of the axis, so a diameter of 20 gives offsets of ±10.
        dbl径 = Me.msng径 * 0.5
        dbl長さ = Me.msng長さ * 0.5

        データ書込()
        基準点書込()

        ' The settings were saved by データ書込 and 基準点書込 before any geometry is computed, so they
        ' persist even when drawing stops early.
        stu寸法 = Me.mstu寸法
        ' A preset selection above 0 replaces the eight style values from mstu寸法 with those of
        ' gstu一括寸法(SelectedIndex - 1), matching the list built in frmLoad.
        If Me.cbo一括寸法.SelectedIndex > 0 Then
            stu寸法.sng文字サイズ = gstu一括寸法(Me.cbo一括寸法.SelectedIndex - 1).sng寸法_文字サイズ
            stu寸法.sng文字サイズ尺度 = gstu一括寸法(Me.cbo一括寸法.SelectedIndex - 1).sng寸法_文字サイズ尺度
            stu寸法.sng文字オフセット = gstu一括寸法(Me.cbo一括寸法.SelectedIndex - 1).sng寸法_文字オフセット
            stu寸法.byt矢印種類 = gstu一括寸法(Me.cbo一括寸法.SelectedIndex - 1).byt寸法_矢印種類
            stu寸法.sng寸法線延長長さ = gstu一括寸法(Me.cbo一括寸法.SelectedIndex - 1).sng寸法_寸法線延長長さ
            stu寸法.sng矢印サイズ = gstu一括寸法(Me.cbo一括寸法.SelectedIndex - 1).sng寸法_矢印サイズ
            stu寸法.sng起点オフセット = gstu一括寸法(Me.cbo一括寸法.SelectedIndex - 1).sng寸法_起点オフセット
            stu寸法.sng延長線長さ = gstu一括寸法(Me.cbo一括寸法.SelectedIndex - 1).sng寸法_延長線長さ
        End If
        Try
            ' These margins push dimension text clear of the lines. For example, text size 2.5,
            ' scale 1 and offset 1 give sng余白X = 3.5 and sng余白Y = (2.5 * 2 + 3.3) * 1 + 1 = 9.3.
            ' The larger sng余白Y is used wherever the relevant tolerance code equals 2.
            sng余白X = stu寸法.sng文字サイズ + stu寸法.sng文字オフセット
            sng余白Y = (stu寸法.sng文字サイズ * 2 + 3.3) * stu寸法.sng文字サイズ尺度 + stu寸法.sng文字オフセット
            With stu径寸法
                .str前文字 = Me.mstu径寸法.str前文字
                .str後文字 = Me.mstu径寸法.str後文字
                .str中文字 = Me.mstu径寸法.str中文字
                .bln数値置き換え使用 = False
                .sng置き換え = 0

                ' With 公差入力 on, 規格公差 fills the tolerance values from the stored standard codes and
                ' the diameter. Otherwise the stored tolerance code and limits are used as they
                ' are.
                If Me.mstu径寸法.bln公差入力 = True Then
                    規格公差(Me.mstu径寸法.byt規格_分類, Me.mstu径寸法.byt規格_頭, Me.mstu径寸法.byt規格_数値, Me.msng径, stu径寸法)
                Else
                    .byt公差 = Me.mstu径寸法.byt公差
                    .sng上数値 = Me.mstu径寸法.sng上数値
                    .sng下数値 = Me.mstu径寸法.sng下数値
                End If
            End With
            With stu長さ寸法
                .str前文字 = Me.mstu長さ寸法.str前文字
                .str後文字 = Me.mstu長さ寸法.str後文字
                .str中文字 = Me.mstu長さ寸法.str中文字

                .byt公差 = Me.mstu長さ寸法.byt公差
                .sng上数値 = Me.mstu長さ寸法.sng上数値
                .sng下数値 = Me.mstu長さ寸法.sng下数値
                .bln数値置き換え使用 = False
                .sng置き換え = 0
            End With

            ' The distance defaults to the full length; two-point mode may replace it.
            dbl距離 = Me.msng長さ

            If Me.cbo使用点数.SelectedIndex = 0 Then
                ' In one-point mode the picked point is a corner, an edge midpoint or the centre
                ' of the box, and this block works back to the axis start. For example, point
                ' (100, 50), length 40, diameter 20 and 右下 give X = 100 - 40 = 60 and Y = 50 + 10
                ' = 60, so the axis runs from (60, 60) to (100, 60).
                Select Case Me.cbo基準点1.SelectedIndex
                    Case mcon基準点1_左上, mcon基準点1_左中央, mcon基準点1_左下
                        dbl基準点1X = gsng基準点1X
                    Case mcon基準点1_上中心, mcon基準点1_中央, mcon基準点1_下中心
                        dbl基準点1X = gsng基準点1X - dbl長さ
                    Case Else
                        dbl基準点1X = gsng基準点1X - Me.msng長さ
                End Select
                Select Case Me.cbo基準点1.SelectedIndex
                    Case mcon基準点1_左上, mcon基準点1_上中心, mcon基準点1_右上
                        dbl基準点1Y = gsng基準点1Y - dbl径
                    Case mcon基準点1_左中央, mcon基準点1_中央, mcon基準点1_右中央
                        dbl基準点1Y = gsng基準点1Y
                    Case Else
                        dbl基準点1Y = gsng基準点1Y + dbl径
                End Select
                ' One-point mode always produces a horizontal axis running toward increasing X, so
                ' the horizontal branch below is the one taken.
                dbl基準点2Y = dbl基準点1Y
                dbl基準点2X = dbl基準点1X + Me.msng長さ
            Else
                ' Two coincident points give no direction, so the command stops with a message
                ' before anything is drawn.
                If Math.Abs(gsng基準点1X - gsng基準点2X) <= 0.00001 And Math.Abs(gsng基準点1Y - gsng基準点2Y) <= 0.00001 Then
                    Result = MsgBox("基準点が同座標になっています", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "ボックス")
                    Exit Sub
                End If
                dbl基準点1X = gsng基準点1X
                dbl基準点1Y = gsng基準点1Y
                dbl基準点2X = gsng基準点2X
                dbl基準点2Y = gsng基準点2Y
                ' With rdo基準点2_1, point 2 gives only the direction and the length comes from
                ' msng長さ. Otherwise the second point is the actual end.
                If Me.rdo基準点2_1.Checked = True Then
                    If Math.Abs(dbl基準点1Y - dbl基準点2Y) <= 0.00001 Then
                        If dbl基準点1X < dbl基準点2X Then
                            dbl基準点2X = dbl基準点1X + Me.msng長さ
                        Else
                            dbl基準点2X = dbl基準点1X - Me.msng長さ
                        End If
                    ElseIf Math.Abs(dbl基準点1X - dbl基準点2X) <= 0.00001 Then
                        If dbl基準点1Y < dbl基準点2Y Then
                            dbl基準点2Y = dbl基準点1Y + dbl距離
                        Else
                            dbl基準点2Y = dbl基準点1Y - dbl距離
                        End If
                    Else
                        ' For the oblique case, the end is placed dbl距離 along the line from point
                        ' 1 toward point 2. For example, (0, 0) toward (30, 40) with length 10
                        ' gives slope 4/3, an X step of sqrt(100 / (16/9 + 1)) = 6 and a Y step of
                        ' 8, so the end becomes (6, 8).
                        dbl勾配角度 = (dbl基準点2Y - dbl基準点1Y) / (dbl基準点2X - dbl基準点1X)
                        If dbl基準点1X < dbl基準点2X Then
                            int符号X = 1
                        Else
                            int符号X = -1
                        End If
                        dbl勾配X = int符号X * Math.Sqrt(Math.Abs(Math.Pow(dbl距離, 2) / (Math.Pow(dbl勾配角度, 2) + 1)))
                        dbl勾配Y = dbl勾配角度 * dbl勾配X
                        dbl基準点2X = dbl基準点1X + dbl勾配X
                        dbl基準点2Y = dbl基準点1Y + dbl勾配Y
                    End If
                Else
                    ' With rdo基準点2_2, both picked points are kept and dbl距離 is taken from 距離計算.
                    dbl距離 = 距離計算(dbl基準点1Y, dbl基準点1X, dbl基準点2Y, dbl基準点2X)
                End If
            End If
            ' Three geometry branches follow: horizontal axis, vertical axis and any other angle.
            ' Each fills the side-line ends (寸法起点), the centre-line ends (基準線), dimension points 1
            ' to 4 and text positions 1 and 2.
            If Math.Abs(dbl基準点1Y - dbl基準点2Y) <= 0.00001 Then
                dbl寸法起点1前X = dbl基準点1X
                dbl寸法起点1後X = dbl基準点1X
                dbl寸法起点2前X = dbl基準点2X
                dbl寸法起点2後X = dbl基準点2X
                dbl基準線1Y = dbl基準点1Y
                dbl基準線2Y = dbl基準点1Y
                ' The signs tie front and rear to the drawing direction. With point 1 left of
                ' point 2 the front side line lies at Y - dbl径; drawn right to left, it lies at Y
                ' + dbl径.
                If dbl基準点1X < dbl基準点2X Then
                    int符号X = 1
                    int垂直符号Y = -1
                Else
                    int符号X = -1
                    int垂直符号Y = 1
                End If
                ' The centre line overshoots both ends by 余分長さ. For example, an axis from 60 to
                ' 100 with 5 extra runs from 55 to 105.
                dbl基準線1X = dbl基準点1X - int符号X * Me.msng余分長さ
                dbl基準線2X = dbl基準点2X + int符号X * Me.msng余分長さ
                dbl寸法起点1前Y = dbl基準点1Y + int垂直符号Y * dbl径
                dbl寸法起点1後Y = dbl基準点1Y - int垂直符号Y * dbl径
                dbl寸法起点2前Y = dbl寸法起点1前Y
                dbl寸法起点2後Y = dbl寸法起点1後Y
                ' Directions 右上 and 左上 put the length text dbl径 + 縦余分 on the +Y side of the axis.
                ' The other two put it on the -Y side and also subtract a margin chosen by the
                ' length tolerance code.
                If Me.cbo寸法方向.SelectedIndex = mcon寸法方向_右上 Or Me.cbo寸法方向.SelectedIndex = mcon寸法方向_左上 Then
                    dbl寸法点1Y = dbl基準点1Y - dbl径
                    dbl寸法点2Y = dbl基準点1Y + dbl径
                    dbl寸法文字2Y = dbl基準点1Y + dbl径 + Me.msng寸法縦余分
                Else
                    dbl寸法点1Y = dbl基準点1Y + dbl径
                    dbl寸法点2Y = dbl基準点1Y - dbl径
                    dbl寸法文字2Y = dbl基準点1Y - dbl径 - Me.msng寸法縦余分
                    If stu長さ寸法.byt公差 = 2 Then
                        dbl寸法文字2Y = dbl寸法文字2Y - sng余白Y
                    Else
                        dbl寸法文字2Y = dbl寸法文字2Y - sng余白X
                    End If
                End If
                dbl寸法点3Y = dbl寸法点2Y
                dbl寸法点4Y = dbl寸法点2Y
                ' The diameter dimension goes on the end lying toward the chosen horizontal side.
                ' With point 1 left of point 2, 右上 or 右下 picks the point 2 end and 左上 or 左下 the
                ' point 1 end. The length dimension then spans from the other end to that one.
                If dbl基準点1X < dbl基準点2X And (Me.cbo寸法方向.SelectedIndex = mcon寸法方向_右上 Or Me.cbo寸法方向.SelectedIndex = mcon寸法方向_右下) _
                        Or dbl基準点1X > dbl基準点2X And (Me.cbo寸法方向.SelectedIndex = mcon寸法方向_左上 Or Me.cbo寸法方向.SelectedIndex = mcon寸法方向_左下) Then
                    dbl寸法点1X = dbl基準点2X
                    dbl寸法点3X = dbl基準点1X
                Else
                    dbl寸法点1X = dbl基準点1X
                    dbl寸法点3X = dbl基準点2X
                End If
                dbl寸法点2X = dbl寸法点1X
                dbl寸法点4X = dbl寸法点1X
                ' Rightward directions move the diameter text past the dimension by 横余分 plus a
                ' margin picked by the diameter tolerance code. Leftward directions subtract only
                ' 横余分.
                If Me.cbo寸法方向.SelectedIndex = mcon寸法方向_右上 Or Me.cbo寸法方向.SelectedIndex = mcon寸法方向_右下 Then
                    dbl寸法文字1X = dbl寸法点1X + Me.msng寸法横余分
                    If stu径寸法.byt公差 = 2 Then
                        dbl寸法文字1X = dbl寸法文字1X + sng余白Y
                    Else
                        dbl寸法文字1X = dbl寸法文字1X + sng余白X
                    End If
                Else
                    dbl寸法文字1X = dbl寸法点1X - Me.msng寸法横余分
                End If
                dbl寸法文字1Y = dbl寸法起点1前Y
                dbl寸法文字2X = dbl寸法起点1前X
            ElseIf Math.Abs(dbl基準点1X - dbl基準点2X) <= 0.00001 Then
                dbl寸法起点1前Y = dbl基準点1Y
                dbl寸法起点1後Y = dbl基準点1Y
                dbl寸法起点2前Y = dbl基準点2Y
                dbl寸法起点2後Y = dbl基準点2Y
                dbl基準線1X = dbl基準点1X
                dbl基準線2X = dbl基準点1X
                ' An axis rising in Y gives 垂直符号X = 1, which puts the front side line at X + dbl径.
                If dbl基準点1Y < dbl基準点2Y Then
                    int符号Y = 1
                    int垂直符号X = 1
                Else
                    int符号Y = -1
                    int垂直符号X = -1
                End If
                dbl基準線1Y = dbl基準点1Y - int符号Y * Me.msng余分長さ
                dbl基準線2Y = dbl基準点2Y + int符号Y * Me.msng余分長さ
                dbl寸法起点1前X = dbl基準点1X + int垂直符号X * dbl径
                dbl寸法起点1後X = dbl基準点1X - int垂直符号X * dbl径
                dbl寸法起点2前X = dbl寸法起点1前X
                dbl寸法起点2後X = dbl寸法起点1後X
                ' The diameter end is point 2 when the axis rises with a rightward direction, or
                ' falls with a leftward one. Text placed toward -Y subtracts 横余分 plus the
                ' tolerance-dependent margin, while text toward +Y adds only 横余分.
                If dbl基準点1Y < dbl基準点2Y And (Me.cbo寸法方向.SelectedIndex = mcon寸法方向_右上 Or Me.cbo寸法方向.SelectedIndex = mcon寸法方向_右下) _
                        Or dbl基準点1Y > dbl基準点2Y And (Me.cbo寸法方向.SelectedIndex = mcon寸法方向_左上 Or Me.cbo寸法方向.SelectedIndex = mcon寸法方向_左下) Then
                    dbl寸法点1Y = dbl基準点2Y
                    dbl寸法点3Y = dbl基準点1Y
                    dbl寸法文字1Y = dbl寸法点1Y + Me.msng寸法横余分
                Else
                    dbl寸法点1Y = dbl基準点1Y
                    dbl寸法点3Y = dbl基準点2Y
                    dbl寸法文字1Y = dbl寸法点1Y - Me.msng寸法横余分
                    If stu径寸法.byt公差 = 2 Then
                        dbl寸法文字1Y = dbl寸法文字1Y - sng余白Y
                    Else
                        dbl寸法文字1Y = dbl寸法文字1Y - sng余白X
                    End If
                End If
                dbl寸法点2Y = dbl寸法点1Y
                dbl寸法点4Y = dbl寸法点1Y
                ' Directions 右上 and 左上 place the length text at X - dbl径 - 縦余分. The others place
                ' it at X + dbl径 + 縦余分, plus the margin from the length tolerance code.
                If Me.cbo寸法方向.SelectedIndex = mcon寸法方向_右上 Or Me.cbo寸法方向.SelectedIndex = mcon寸法方向_左上 Then
                    dbl寸法点1X = dbl基準点1X + dbl径
                    dbl寸法点2X = dbl基準点1X - dbl径
                    dbl寸法文字2X = dbl基準点1X - dbl径 - Me.msng寸法縦余分
                Else
                    dbl寸法点1X = dbl基準点1X - dbl径
                    dbl寸法点2X = dbl基準点1X + dbl径
                    dbl寸法文字2X = dbl基準点1X + dbl径 + Me.msng寸法縦余分
                    If stu長さ寸法.byt公差 = 2 Then
                        dbl寸法文字2X = dbl寸法文字2X + sng余白Y
                    Else
                        dbl寸法文字2X = dbl寸法文字2X + sng余白X
                    End If
                End If
                dbl寸法点3X = dbl寸法点2X
                dbl寸法点4X = dbl寸法点2X
                dbl寸法文字1X = dbl寸法起点1前X
                dbl寸法文字2Y = dbl基準点1Y
            Else
                ' For a general angle, this computes the axis slope and its perpendicular slope
                ' -1/slope. Both are finite because the horizontal and vertical cases were handled
                ' above.
                dbl勾配角度 = (dbl基準点2Y - dbl基準点1Y) / (dbl基準点2X - dbl基準点1X)
                dbl垂直勾配 = -1 / dbl勾配角度
                If dbl基準点1X < dbl基準点2X Then
                    int符号X = 1
                Else
                    int符号X = -1
                End If
                ' The centre line is extended along the axis. With slope 4/3 and 余分長さ 5 the step
                ' is (3, 4), so for an axis running toward increasing X the line starts at point 1
                ' minus (3, 4) and ends at point 2 plus (3, 4).
                dbl勾配X = int符号X * Math.Sqrt(Math.Abs(Math.Pow(Me.msng余分長さ, 2) / (Math.Pow(dbl勾配角度, 2) + 1)))
                dbl勾配Y = dbl勾配角度 * dbl勾配X
                dbl基準線1X = dbl基準点1X - dbl勾配X
                dbl基準線1Y = dbl基準点1Y - dbl勾配Y
                dbl基準線2X = dbl基準点2X + dbl勾配X
                dbl基準線2Y = dbl基準点2Y + dbl勾配Y
                ' Side lines are offset along the perpendicular by dbl径. For example, axis (0, 0)
                ' to (6, 8) with dbl径 5 and perpendicular slope -3/4 gives a step of (4, -3), so
                ' at point 1 the front line starts at (4, -3) and the rear at (-4, 3).
                If dbl基準点1Y < dbl基準点2Y Then
                    int垂直符号X = 1
                Else
                    int垂直符号X = -1
                End If
                dbl勾配X = int垂直符号X * Math.Sqrt(Math.Abs(Math.Pow(dbl径, 2) / (Math.Pow(dbl垂直勾配, 2) + 1)))
                dbl勾配Y = dbl垂直勾配 * dbl勾配X
                dbl寸法起点1前X = dbl基準点1X + dbl勾配X
                dbl寸法起点1前Y = dbl基準点1Y + dbl勾配Y
                dbl寸法起点1後X = dbl基準点1X - dbl勾配X
                dbl寸法起点1後Y = dbl基準点1Y - dbl勾配Y
                dbl寸法起点2前X = dbl基準点2X + dbl勾配X
                dbl寸法起点2前Y = dbl基準点2Y + dbl勾配Y
                dbl寸法起点2後X = dbl基準点2X - dbl勾配X
                dbl寸法起点2後Y = dbl基準点2Y - dbl勾配Y

                ' This uses the same end-selection rule as the horizontal case, so the diameter
                ' spans the point 2 end between front and rear. The length runs along the rear
                ' side for 右上 and 左下, and along the front side otherwise.
                If dbl基準点1X < dbl基準点2X And (Me.cbo寸法方向.SelectedIndex = mcon寸法方向_右上 Or Me.cbo寸法方向.SelectedIndex = mcon寸法方向_右下) _
                        Or dbl基準点1X > dbl基準点2X And (Me.cbo寸法方向.SelectedIndex = mcon寸法方向_左上 Or Me.cbo寸法方向.SelectedIndex = mcon寸法方向_左下) Then
                    If Me.cbo寸法方向.SelectedIndex = mcon寸法方向_右上 Or Me.cbo寸法方向.SelectedIndex = mcon寸法方向_左下 Then
                        dbl寸法点1X = dbl寸法起点2前X
                        dbl寸法点1Y = dbl寸法起点2前Y
                        dbl寸法点2X = dbl寸法起点2後X
                        dbl寸法点2Y = dbl寸法起点2後Y
                        dbl寸法点3X = dbl寸法起点1後X
                        dbl寸法点3Y = dbl寸法起点1後Y
                        dbl寸法点4X = dbl寸法起点2後X
                        dbl寸法点4Y = dbl寸法起点2後Y
                    Else
                        dbl寸法点1X = dbl寸法起点2後X
                        dbl寸法点1Y = dbl寸法起点2後Y
                        dbl寸法点2X = dbl寸法起点2前X
                        dbl寸法点2Y = dbl寸法起点2前Y
                        dbl寸法点3X = dbl寸法起点1前X
                        dbl寸法点3Y = dbl寸法起点1前Y
                        dbl寸法点4X = dbl寸法起点2前X
                        dbl寸法点4Y = dbl寸法起点2前Y
                    End If
                    dbl勾配X = Math.Sqrt(Math.Abs(Math.Pow(Me.msng寸法横余分, 2) / (Math.Pow(dbl勾配角度, 2) + 1)))
                    dbl勾配Y = dbl勾配角度 * dbl勾配X
                    dbl寸法文字1X = dbl寸法点1X + dbl勾配X
                    dbl寸法文字1Y = dbl寸法点1Y + dbl勾配Y
                ElseIf Me.cbo寸法方向.SelectedIndex = mcon寸法方向_左上 Or Me.cbo寸法方向.SelectedIndex = mcon寸法方向_右下 Then
                    dbl寸法点1X = dbl寸法起点1前X
                    dbl寸法点1Y = dbl寸法起点1前Y
                    dbl寸法点2X = dbl寸法起点1後X
                    dbl寸法点2Y = dbl寸法起点1後Y
                    dbl寸法点3X = dbl寸法起点2後X
                    dbl寸法点3Y = dbl寸法起点2後Y
                    dbl寸法点4X = dbl寸法起点1後X
                    dbl寸法点4Y = dbl寸法起点1後Y
                Else
                    dbl寸法点1X = dbl寸法起点1後X
                    dbl寸法点1Y = dbl寸法起点1後Y
                    dbl寸法点2X = dbl寸法起点1前X
                    dbl寸法点2Y = dbl寸法起点1前Y
                    dbl寸法点3X = dbl寸法起点2前X
                    dbl寸法点3Y = dbl寸法起点2前Y
                    dbl寸法点4X = dbl寸法起点1前X
                    dbl寸法点4Y = dbl寸法起点1前Y
                End If
                ' The diameter text moves along the axis from dimension point 1: toward increasing
                ' X by 横余分 for rightward directions, and toward decreasing X by 横余分 plus the
                ' tolerance-dependent margin for leftward ones.
                If Me.cbo寸法方向.SelectedIndex = mcon寸法方向_右上 Or Me.cbo寸法方向.SelectedIndex = mcon寸法方向_右下 Then
                    dbl勾配X = Math.Sqrt(Math.Abs(Math.Pow(Me.msng寸法横余分, 2) / (Math.Pow(dbl勾配角度, 2) + 1)))
                    dbl勾配Y = dbl勾配角度 * dbl勾配X
                    dbl寸法文字1X = dbl寸法点1X + dbl勾配X
                    dbl寸法文字1Y = dbl寸法点1Y + dbl勾配Y
                Else
                    If stu径寸法.byt公差 = 2 Then
                        dbl余分 = Me.msng寸法横余分 + sng余白Y
                    Else
                        dbl余分 = Me.msng寸法横余分 + sng余白X
                    End If
                    dbl勾配X = -Math.Sqrt(Math.Abs(Math.Pow(dbl余分, 2) / (Math.Pow(dbl勾配角度, 2) + 1)))
                    dbl勾配Y = dbl勾配角度 * dbl勾配X
                    dbl寸法文字1X = dbl寸法点1X + dbl勾配X
                    dbl寸法文字1Y = dbl寸法点1Y + dbl勾配Y
                End If
                ' The length text is moved off dimension point 3 along the perpendicular by 縦余分,
                ' plus a margin when moved toward -Y. The Y step is |perp| * d / sqrt(1 + perp²),
                ' and the X step follows by dividing by the perpendicular slope. For example, a
                ' perpendicular slope of -3/4 and d = 5 give a Y step of 3 and an X step of -4.
                If Me.cbo寸法方向.SelectedIndex = mcon寸法方向_右上 Or Me.cbo寸法方向.SelectedIndex = mcon寸法方向_左上 Then
                    dbl勾配Y = Math.Sqrt(Math.Abs(Math.Pow(dbl垂直勾配, 2) * Math.Pow(Me.msng寸法縦余分, 2) / (1 + Math.Pow(dbl垂直勾配, 2))))
                Else
                    If stu長さ寸法.byt公差 = 2 Then
                        dbl余分 = Me.msng寸法縦余分 + sng余白Y
                    Else
                        dbl余分 = Me.msng寸法縦余分 + sng余白X
                    End If
                    dbl勾配Y = -Math.Sqrt(Math.Abs(Math.Pow(dbl垂直勾配, 2) * Math.Pow(dbl余分, 2) / (1 + Math.Pow(dbl垂直勾配, 2))))
                End If

                dbl勾配X = dbl勾配Y / dbl垂直勾配
                dbl寸法文字2X = dbl寸法点3X + dbl勾配X
                dbl寸法文字2Y = dbl寸法点3Y + dbl勾配Y
            End If
            ' When the layer-check option is on, drawing stops if レイヤーチェック returns False.
            If gstuオプション.blnレイヤーチェック Then
                bln作図 = レイヤーチェック(True, True, False, False, True)
                If Not bln作図 Then
                    Exit Sub
                End If
            End If
            ' 命令準備 returns the value passed to every MSG送信 call; 0 stops the command before
            ' anything is sent.
            long編集用 = 命令準備()
            If long編集用 = 0 Then Exit Sub
            ' With the figure-layer option on, the layer and line-type scale are set before the
            ' outline is drawn. Each answer in a command string ends with vbCr.
            If gstuオプション.bln図形線レイヤー使用 = True Then
                str命令 = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
                MSG送信(long編集用, str命令)
                str命令 = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
                MSG送信(long編集用, str命令)
            End If
            ' Moving the reference point lets boxes be chained. Point 1 becomes this box's end,
            ' and in two-point mode point 2 is pushed on by the same vector. For example, an axis
            ' from (0, 0) to (6, 8) leaves point 1 at (6, 8) and point 2 at (12, 16).
            If Me.chk基準点移動.Checked = True Then
                gsng基準点1X = dbl基準点2X
                gsng基準点1Y = dbl基準点2Y
                If Me.cbo使用点数.SelectedIndex = 1 Then
                    gsng基準点2X = dbl基準点2X + (dbl基準点2X - dbl基準点1X)
                    gsng基準点2Y = dbl基準点2Y + (dbl基準点2Y - dbl基準点1Y)
                End If
            End If
            ' The two side lines always run between the ends of the box. Coordinates are written
            ' with up to four decimals, and the extra vbCr sends an empty answer after the last
            ' point.
            str命令 = "_LINE" & vbCr & dbl寸法起点1前X.ToString("0.####") & "," & dbl寸法起点1前Y.ToString("0.####") & vbCr _
                    & dbl寸法起点2前X.ToString("0.####") & "," & dbl寸法起点2前Y.ToString("0.####") & vbCr & vbCr
            MSG送信(long編集用, str命令)
            str命令 = "_LINE" & vbCr & dbl寸法起点1後X.ToString("0.####") & "," & dbl寸法起点1後Y.ToString("0.####") & vbCr _
                    & dbl寸法起点2後X.ToString("0.####") & "," & dbl寸法起点2後Y.ToString("0.####") & vbCr & vbCr
            MSG送信(long編集用, str命令)
            ' The optional end lines close the box at the point 1 end and at the point 2 end.
            If Me.chk基準側線使用.Checked = True Then
                str命令 = "_LINE" & vbCr & dbl寸法起点1前X.ToString("0.####") & "," & dbl寸法起点1前Y.ToString("0.####") & vbCr _
                        & dbl寸法起点1後X.ToString("0.####") & "," & dbl寸法起点1後Y.ToString("0.####") & vbCr & vbCr
                MSG送信(long編集用, str命令)
            End If
            If Me.chk閉じ側線使用.Checked = True Then
                str命令 = "_LINE" & vbCr & dbl寸法起点2前X.ToString("0.####") & "," & dbl寸法起点2前Y.ToString("0.####") & vbCr _
                        & dbl寸法起点2後X.ToString("0.####") & "," & dbl寸法起点2後Y.ToString("0.####") & vbCr & vbCr
                MSG送信(long編集用, str命令)
            End If
            ' The centre line is drawn through 基準線出力 with the overshooting ends computed above.
            If Me.chk基準線使用.Checked = True Then
                基準線出力(long編集用, 0, dbl基準線1X, dbl基準線1Y, dbl基準線2X, dbl基準線2Y, 0, 0)
            End If
            ' This block optionally switches to the dimension layer, then sets the text style and
            ' dimension settings. It stops if any of these calls returns False.
            If Me.chk寸法使用.Checked = True Then
                If gstuオプション.bln寸法線レイヤー使用 = True Then
                    str命令 = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str寸法線レイヤー名 & vbCr & vbCr
                    MSG送信(long編集用, str命令)
                    str命令 = "CELTSCALE" & vbCr & gstuオプション.sng寸法線線種尺度.ToString("0.####") & vbCr
                    MSG送信(long編集用, str命令)
                End If
                gstu現在スタイルデータ.bln出力済み = False
                bln編集済 = 文字スタイル設定(long編集用, 4)
                If Not bln編集済 Then Exit Sub
                bln編集済 = 設定出力_寸法サブ(long編集用)
                If Not bln編集済 Then Exit Sub
                bln編集済 = 設定出力_寸法(long編集用, stu寸法, 0)
                If Not bln編集済 Then Exit Sub
                ' The three strings are reset before each call to 寸法出力作成. They then supply the
                ' _DIMPOST prefix and middle text and the text given after the T option.
                str前文字 = ""
                str後文字 = ""
                str中文字 = ""
                寸法出力作成(stu径寸法, stu寸法.sng文字サイズ尺度, str前文字, str後文字, str中文字)
                ' In the _DIMPOST answer, "<>" stands for the measured value, so the prefix comes
                ' before it and str中文字 after it.
                str命令 = "_DIMPOST" & vbCr & str前文字 & "<>" & str中文字 & vbCr
                MSG送信(long編集用, str命令)
                ' Axis-parallel boxes use a linear dimension with a forced orientation; any other
                ' angle uses an aligned dimension.
                If Math.Abs(dbl基準点1Y - dbl基準点2Y) <= 0.00001 Or Math.Abs(dbl基準点1X - dbl基準点2X) <= 0.00001 Then
                    str命令 = "_DIMLINEAR" & vbCr
                Else
                    str命令 = "_DIMALIGNED" & vbCr
                End If
                str命令 = str命令 & dbl寸法点1X.ToString("0.####") & "," & dbl寸法点1Y.ToString("0.####") & vbCr _
                        & dbl寸法点2X.ToString("0.####") & "," & dbl寸法点2Y.ToString("0.####") & vbCr
                ' For a horizontal axis the diameter is measured vertically ("V") and the length
                ' horizontally ("H"); a vertical axis swaps them. The oblique case adds no
                ' orientation answer.
                If Math.Abs(dbl基準点1Y - dbl基準点2Y) <= 0.00001 Then
                    str命令 = str命令 & "V" & vbCr
                ElseIf Math.Abs(dbl基準点1X - dbl基準点2X) <= 0.00001 Then
                    str命令 = str命令 & "H" & vbCr
                End If
                ' The T option supplies str後文字 as the text, and the final point places it at the
                ' computed text position.
                str命令 = str命令 & "T" & vbCr & str後文字 & vbCr _
                        & dbl寸法文字1X.ToString("0.####") & "," & dbl寸法文字1Y.ToString("0.####") & vbCr
                MSG送信(long編集用, str命令)
                str前文字 = ""
                str後文字 = ""
                str中文字 = ""
                寸法出力作成(stu長さ寸法, stu寸法.sng文字サイズ尺度, str前文字, str後文字, str中文字)
                ' The length dimension repeats the same sequence using points 3 and 4 and text
                ' position 2.
                str命令 = "_DIMPOST" & vbCr & str前文字 & "<>" & str中文字 & vbCr
                MSG送信(long編集用, str命令)
                If Math.Abs(dbl基準点1Y - dbl基準点2Y) <= 0.00001 Or Math.Abs(dbl基準点1X - dbl基準点2X) <= 0.00001 Then
                    str命令 = "_DIMLINEAR" & vbCr
                Else
                    str命令 = "_DIMALIGNED" & vbCr
                End If
                str命令 = str命令 & dbl寸法点3X.ToString("0.####") & "," & dbl寸法点3Y.ToString("0.####") & vbCr _
                        & dbl寸法点4X.ToString("0.####") & "," & dbl寸法点4Y.ToString("0.####") & vbCr
                If Math.Abs(dbl基準点1Y - dbl基準点2Y) <= 0.00001 Then
                    str命令 = str命令 & "H" & vbCr
                ElseIf Math.Abs(dbl基準点1X - dbl基準点2X) <= 0.00001 Then
                    str命令 = str命令 & "V" & vbCr
                End If
                str命令 = str命令 & "T" & vbCr & str後文字 & vbCr _
                        & dbl寸法文字2X.ToString("0.####") & "," & dbl寸法文字2Y.ToString("0.####") & vbCr
                MSG送信(long編集用, str命令)
                ' After dimensioning, the figure layer and its line-type scale are restored when
                ' that option is on.
                If gstuオプション.bln図形線レイヤー使用 = True Then
                    str命令 = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
                    MSG送信(long編集用, str命令)
                    str命令 = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
                    MSG送信(long編集用, str命令)
                End If
            End If
        Catch exp As Exception
            ' Any exception in the computation or in sending ends the application after the
            ' message.
            Result = MsgBox(exp.Message, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "異常終了")
            End
        End Try
    End Sub

#End Region

#Region " 基準点ボタン処理 "
    '=========================================================
    '機能　　：基準点ボタン処理
    '---------------------------------------------------------
    Private Sub btn基準点_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btn基準点1.Click, btn基準点2.Click
        ' The form is disabled while 基準点指定 runs for point 1 or 2, so no other control can be used
        ' meanwhile. It is enabled again once the call returns.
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

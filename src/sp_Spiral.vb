' Edits, stores and draws a spiral fin on a tube. Stored values load from row 作図番号 1 of
' TM_スパイラルフィン (row 0 on reset) into Single/Byte fields and into the controls. Text edits are
' clamped into the fields by テキスト更新, after which 状態変更 re-derives lead or angle and switches which
' inputs are usable. データ書込 saves the fields, not the text boxes. frmPaint shows a fixed schematic,
' and btn作図_Click saves, checks the geometry, then sends arcs, lines, circles and ellipses as
' command text to a CAD window, laid out from reference point 1.
Option Explicit On

Public Class frmスパイラルフィン

    ''' <summary>
    ''' Shared by データ読込 and データ書込. Only its connection string is set, in frmLoad; the data adapters
    ''' open and close it themselves around Fill and Update.
    ''' </summary>
    Private Connection As New OleDb.OleDbConnection

    ''' <summary>
    ''' True while データ読込 pushes stored values into the controls, so 変更 ignores the CheckedChanged
    ''' events this raises. It starts True so that events raised while the form is being built are
    ''' ignored as well. It is set back to False only after a successful load; a failed load ends
    ''' the program.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Set by every TextChanged and cleared at the end of テキスト更新, so a box is parsed only when its
    ''' text changed since the last commit. A box that was merely entered and left keeps its field
    ''' as it is.
    ''' </summary>
    Private mbln編集中 As Boolean = False
    ''' <summary>
    ''' Name of the text box that already got its select-all from a mouse click. It is cleared on
    ''' Leave, so the next first click into that box selects all again.
    ''' </summary>
    Private mstrTarget As String


    'データベースのフィールドに対応
    Private msng余分長さ As Single
    Private msng長さ As Single
    Private msng丸棒径 As Single
    Private msng外径 As Single
    Private msng内筒径 As Single
    ''' <summary>
    ''' Lead and angle are kept consistent by 状態変更. Whichever one the フィン傾き radio marks as the input
    ''' is kept, and the other is recomputed from the fin circumference.
    ''' </summary>
    Private msngリード As Single
    Private msng角度 As Single
    Private mbyt条数 As Byte
    Private msng開始角度 As Single
    ''' <summary>
    ''' A fin-free width of 0 on a side disables the hole option on that side. In the machined
    ''' drawing it also makes that end's vertical line follow the fin outline instead of a
    ''' per-strand boundary line.
    ''' </summary>
    Private msng左フィン無し幅 As Single
    Private msng右フィン無し幅 As Single
    Private msng左穴位置幅 As Single
    Private msng右穴位置幅 As Single
    Private msng穴径 As Single
    Private mbyt穴条数 As Byte
    Private msng穴開始角度 As Single

    ''' <summary>
    ''' Brings the dialog in line with the current fields and radio buttons. It relabels, shows or
    ''' hides inputs, enables the hole inputs and recomputes whichever of lead and angle is derived.
    ''' bln外径 is reused as a general visible/enabled flag for every block below, not only for the
    ''' outer diameter.
    ''' </summary>
    Private Sub 状態変更()

        Dim bln外径 As Boolean
        Dim bln角度 As Boolean

        ' The round-bar type (_1) relabels the two diameter boxes and hides the outer diameter,
        ' because for that type the outer size follows from 内筒径 plus 丸棒径. The machined type
        ' relabels 丸棒径 as fin width and 内筒径 as root diameter, and shows 外径.
        If (rdoフィン種別_1.Checked = True) Then
            lbl丸棒径.Text = "丸棒径"
            lbl内筒径.Text = "内筒径"
            bln外径 = False
        Else
            lbl丸棒径.Text = "フィン幅"
            lbl内筒径.Text = "底径"
            bln外径 = True
        End If
        lbl外径.Visible = bln外径
        txt外径.Visible = bln外径

        If (rdoフィン傾き_1.Checked = True) Then
            'チェックがついている―＞[リード]入力
            bln外径 = True
            bln角度 = False
        Else
            bln外径 = False
            bln角度 = True
        End If
        ' Lead and angle share one spot on the form, because frmLoad moves each read-only label
        ' onto its text box's top. With lead as the input, txtリード and lbl角度_h are shown; otherwise
        ' txt角度 and lblリード_h are shown.
        txtリード.Visible = bln外径
        lblリード_h.Visible = bln角度
        txt角度.Visible = bln角度
        lbl角度_h.Visible = bln外径

        ' Extra length only affects the reference lines, so its input is enabled only while 基準線使用
        ' is checked.
        If (chk基準線使用.Checked = True) Then
            bln外径 = True
        Else
            bln外径 = False
        End If
        lbl余分長さ.Enabled = bln外径
        txt余分長さ.Enabled = bln外径

        ' A hole can only sit inside a fin-free end, so each side's hole checkbox is disabled
        ' while that side's width is 0. The checkbox keeps its checked state, which is why the
        ' tests below and in btn作図_Click also check the width.
        If (msng左フィン無し幅 = 0) Then
            chk左穴使用.Enabled = False
        Else
            chk左穴使用.Enabled = True
        End If
        If (msng右フィン無し幅 = 0) Then
            chk右穴使用.Enabled = False
        Else
            chk右穴使用.Enabled = True
        End If

        ' Each side's hole position is enabled only when that side's hole is checked and its
        ' fin-free width is positive.
        If ((chk左穴使用.Checked = True) And (msng左フィン無し幅 > 0)) Then
            bln外径 = True
        Else
            bln外径 = False
        End If
        lbl左穴位置幅.Enabled = bln外径
        txt左穴位置幅.Enabled = bln外径

        If ((chk右穴使用.Checked = True) And (msng右フィン無し幅 > 0)) Then
            bln外径 = True
        Else
            bln外径 = False
        End If
        lbl右穴位置幅.Enabled = bln外径
        txt右穴位置幅.Enabled = bln外径

        ' Hole diameter, count and start angle are shared by both sides, so they are enabled as
        ' soon as either side has an active hole.
        If ((chk左穴使用.Checked = True) And (msng左フィン無し幅 > 0)) Or ((chk右穴使用.Checked = True) And (msng右フィン無し幅 > 0)) Then
            bln外径 = True
        Else
            bln外径 = False
        End If
        lbl穴径.Enabled = (bln外径)
        txt穴径.Enabled = (bln外径)
        lbl穴条数.Enabled = (bln外径)
        txt穴条数.Enabled = (bln外径)
        lbl穴開始角度.Enabled = (bln外径)
        txt穴開始角度.Enabled = (bln外径)

        ' Circumference used for lead and angle. For the round-bar type it is π times (内筒径 + 丸棒径),
        ' the diameter through the bar centres; for the machined type it is π times 外径. The
        ' 2·π·(d/2) form equals π·d.
        Dim dblフィン幅 As Double

        If (rdoフィン種別_1.Checked = True) Then
            dblフィン幅 = (2 * gconPi * ((msng内筒径 + msng丸棒径) / 2))
        Else
            dblフィン幅 = (2 * gconPi * (msng外径 / 2))
        End If

        ' When lead is the input, the angle comes from bas共通処理.度数算出 applied to the circumference
        ' and the lead, and both angle displays are refreshed.
        If (rdoフィン傾き_1.Checked = True) Then
            msng角度 = CType(bas共通処理.度数算出(dblフィン幅, msngリード, 0, 0), Single)
            txt角度.Text = msng角度.ToString("0.####")
            lbl角度_h.Text = msng角度.ToString("0.####")
        Else
            ' When the angle is the input, lead = circumference / tan(angle in radians). Example:
            ' machined, 外径 100, angle 45 → 314.1593 / 1 → lead 314.1593. テキスト更新 clamps the angle
            ' to 0.001–89.999, so tan is never 0 or infinite here.
            msngリード = CType(dblフィン幅 / System.Math.Tan(msng角度 * (gconPi / 180)), Single)
            txtリード.Text = msngリード.ToString("0.####")
            lblリード_h.Text = msngリード.ToString("0.####")
        End If

    End Sub

    ''' <summary>
    ''' Saves the fields and the reference point before opening the main menu and closing this form.
    ''' A write failure ends the program inside データ書込, so the menu is reached only after a
    ''' successful save.
    ''' </summary>
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Dim frm As frmメインメニュー

        Me.Cursor = Cursors.WaitCursor

        データ書込()
        bas共通処理.基準点書込()

        frm = New frmメインメニュー
        frm.Show()
        Me.Close()

    End Sub

    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim hp As System.Windows.Forms.HelpProvider

        hp = New HelpProvider
        ' F1 on this form opens topic ID 109000 of kurara.chm in the application folder.
        hp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hp.SetHelpKeyword(Me, "109000")

        Connection.ConnectionString = bas共通変数.gstr接続文字列

        ' Stacks each read-only lead/angle label onto its text box, so that when 状態変更 swaps
        ' visibility the value appears in the same place.
        lblリード_h.Top = txtリード.Top
        lbl角度_h.Top = txt角度.Top

        mstrTarget = ""

        データ読込(False)
        状態変更()
        ' Loading writes every text box, which fires TextChanged and sets this flag. Clearing it
        ' afterwards stops the first Validating from re-parsing values that the user never
        ' changed.
        mbln編集中 = False

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Reads one row of TM_スパイラルフィン into the fields and the controls. Row 作図番号 0 holds the initial
    ''' values (bln初期化 True) and row 1 the working values. Only the first matching row is used. If
    ''' no row exists or a column cannot be converted, the message is shown and End terminates the
    ''' whole program.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)

        Dim adpAdapter1 As New OleDb.OleDbDataAdapter
        Dim dsDataSet1 As New DataSet
        Dim dviView1 As New DataView
        Dim drwView1 As DataRowView

        Dim lng図番 As Long

        ' Muted first so that radio and check changes made here do not run 状態変更 with a half-loaded
        ' set of fields.
        mblnイベント停止 = True

        Try
            If (bln初期化 = True) Then
                lng図番 = 0
            Else
                lng図番 = 1
            End If

            'データアダプタの初期化
            adpAdapter1 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_スパイラルフィン WHERE 作図番号 = " & lng図番, Connection)
            adpAdapter1.Fill(dsDataSet1, "TM_スパイラルフィン")
            dviView1.Table = dsDataSet1.Tables("TM_スパイラルフィン")
            ' The query filters only on 作図番号, so the first row of the result is taken as the
            ' settings row.
            drwView1 = dviView1.Item(0)

            msng余分長さ = CType(drwView1.Item("余分長さ"), Single)
            msng長さ = CType(drwView1.Item("長さ"), Single)
            msng外径 = CType(drwView1.Item("外径"), Single)
            msng内筒径 = CType(drwView1.Item("内筒径"), Single)
            msng丸棒径 = CType(drwView1.Item("丸棒径"), Single)
            msngリード = CType(drwView1.Item("リード"), Single)
            msng角度 = CType(drwView1.Item("角度"), Single)
            msng左フィン無し幅 = CType(drwView1.Item("左フィン無し幅"), Single)
            msng右フィン無し幅 = CType(drwView1.Item("右フィン無し幅"), Single)
            mbyt条数 = CType(drwView1.Item("条数"), Byte)
            msng開始角度 = CType(drwView1.Item("開始角度"), Single)
            msng左穴位置幅 = CType(drwView1.Item("左穴位置幅"), Single)
            msng右穴位置幅 = CType(drwView1.Item("右穴位置幅"), Single)
            msng穴径 = CType(drwView1.Item("穴径"), Single)
            msng穴径 = CType(drwView1.Item("穴径"), Single)
            mbyt穴条数 = CType(drwView1.Item("穴条数"), Byte)
            msng穴開始角度 = CType(drwView1.Item("穴開始角度"), Single)

            ' Boolean columns select one radio of each pair: True selects the _1 button, False the
            ' _2 button. データ書込 writes back the _1 button's Checked, so the pair round-trips.
            If (drwView1.Item("基準点1") = True) Then
                rdo基準点1_1.Checked = True
            Else
                rdo基準点1_2.Checked = True
            End If
            If (drwView1.Item("フィン種別") = True) Then
                rdoフィン種別_1.Checked = True
            Else
                rdoフィン種別_2.Checked = True
            End If
            If (drwView1.Item("優先事項") = True) Then
                rdo優先事項_1.Checked = True
            Else
                rdo優先事項_2.Checked = True
            End If
            If (drwView1.Item("図柄上下反転") = True) Then
                rdo図柄上下反転_1.Checked = True
            Else
                rdo図柄上下反転_2.Checked = True
            End If
            chk基準線使用.Checked = CType(drwView1.Item("基準線使用"), Boolean)
            ' Numbers are shown with up to four decimals and no trailing zeros ("0.####"), e.g.
            ' 12.5 → "12.5" and 3 → "3". The same format is used wherever a field is echoed to a
            ' box, a label or a CAD command.
            txt余分長さ.Text = msng余分長さ.ToString("0.####")
            txt長さ.Text = msng長さ.ToString("0.####")
            txt外径.Text = msng外径.ToString("0.####")
            txt内筒径.Text = msng内筒径.ToString("0.####")
            txt丸棒径.Text = msng丸棒径.ToString("0.####")
            If (drwView1.Item("フィン傾き") = True) Then
                rdoフィン傾き_1.Checked = True
            Else
                rdoフィン傾き_2.Checked = True
            End If
            txtリード.Text = msngリード.ToString("0.####")
            txt角度.Text = msng角度.ToString("0.####")
            txt左フィン無し幅.Text = msng左フィン無し幅.ToString("0.####")
            txt右フィン無し幅.Text = msng右フィン無し幅.ToString("0.####")
            txt条数.Text = CType(mbyt条数, String)
            txt開始角度.Text = msng開始角度.ToString("0.####")
            chk左穴使用.Checked = CType(drwView1.Item("左穴使用"), Boolean)
            txt左穴位置幅.Text = msng左穴位置幅.ToString("0.####")
            chk右穴使用.Checked = CType(drwView1.Item("右穴使用"), Boolean)
            txt右穴位置幅.Text = msng右穴位置幅.ToString("0.####")
            txt穴径.Text = msng穴径.ToString("0.####")
            txt穴条数.Text = CType(mbyt穴条数, String)
            txt穴開始角度.Text = msng穴開始角度.ToString("0.####")

            ' The labels copy the texts just set, so whichever of lead and angle is read-only
            ' shows the stored value until 状態変更 recomputes it.
            lblリード_h.Text = txtリード.Text
            lbl角度_h.Text = txt角度.Text

            ' Reached only when every column was read, so events are re-enabled only with a
            ' complete set of fields.
            mblnイベント停止 = False

        Catch excError As Exception

            ' Any failure ends the application with End after the message, so no caller ever
            ' continues with partially loaded fields.
            Result = MsgBox(excError.Message, MsgBoxStyle.Critical, "異常終了")

            End

        End Try

    End Sub

    ''' <summary>
    ''' Writes the fields and the radio/check states back to row 作図番号 1, whichever row was loaded.
    ''' The row is fetched, its columns are overwritten in memory, and the adapter sends the change.
    ''' A failure shows the message and ends the program.
    ''' </summary>
    Private Sub データ書込()

        Dim adpAdapter1 As New OleDb.OleDbDataAdapter
        Dim bldBuilder1 As New OleDb.OleDbCommandBuilder
        Dim dsDataSet1 As New DataSet
        Dim dviView1 As New DataView
        Dim drwView1 As DataRowView

        Try
            adpAdapter1 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_スパイラルフィン WHERE 作図番号 = " & "1" & ";", Connection)
            adpAdapter1.Fill(dsDataSet1, "TM_スパイラルフィン")
            dviView1.Table = dsDataSet1.Tables("TM_スパイラルフィン")
            drwView1 = dviView1.Item(0)

            ' Each pair stores its _1 button's state; the _2 button is implied by the False value.
            drwView1.Item("基準点1") = rdo基準点1_1.Checked
            drwView1.Item("フィン種別") = rdoフィン種別_1.Checked
            drwView1.Item("優先事項") = rdo優先事項_1.Checked
            drwView1.Item("図柄上下反転") = rdo図柄上下反転_1.Checked
            drwView1.Item("基準線使用") = chk基準線使用.Checked
            drwView1.Item("余分長さ") = msng余分長さ
            drwView1.Item("長さ") = msng長さ
            drwView1.Item("外径") = msng外径
            drwView1.Item("内筒径") = msng内筒径
            drwView1.Item("丸棒径") = msng丸棒径
            drwView1.Item("フィン傾き") = rdoフィン傾き_1.Checked
            drwView1.Item("リード") = msngリード
            drwView1.Item("角度") = msng角度
            drwView1.Item("左フィン無し幅") = msng左フィン無し幅
            drwView1.Item("右フィン無し幅") = msng右フィン無し幅
            drwView1.Item("条数") = mbyt条数
            drwView1.Item("開始角度") = msng開始角度
            drwView1.Item("左穴使用") = chk左穴使用.Checked
            drwView1.Item("左穴位置幅") = msng左穴位置幅
            drwView1.Item("右穴使用") = chk右穴使用.Checked
            drwView1.Item("右穴位置幅") = msng右穴位置幅
            drwView1.Item("穴径") = msng穴径
            drwView1.Item("穴条数") = mbyt穴条数
            drwView1.Item("穴開始角度") = msng穴開始角度

            ' Attaching the adapter to the OleDbCommandBuilder lets the builder generate the
            ' UPDATE command that Update needs for the modified row.
            bldBuilder1.DataAdapter = adpAdapter1
            adpAdapter1.Update(dsDataSet1, "TM_スパイラルフィン")

        Catch excError As Exception

            Result = MsgBox(excError.Message, MsgBoxStyle.Critical, "異常終了")

            End

        End Try

    End Sub

    ''' <summary>
    ''' Enter-key handling for all inputs. In a text box, Enter first commits the value and, unless
    ''' the whole text is already selected, selects all and stays in the box. An Enter while
    ''' everything is selected moves focus through タブ管理, so two presses commit and advance. Other
    ''' controls advance at once. e.Handled keeps the Enter character from reaching the control.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt左穴位置幅.KeyPress, txt左フィン無し幅.KeyPress, txt丸棒径.KeyPress, txt内筒径.KeyPress, txt条数.KeyPress, txt右穴位置幅.KeyPress, txt右フィン無し幅.KeyPress, txt余分長さ.KeyPress, txt穴開始角度.KeyPress, txt穴条数.KeyPress, txt穴径.KeyPress, txt長さ.KeyPress, txt開始角度.KeyPress, txt角度.KeyPress, txtリード.KeyPress, txt外径.KeyPress, rdoフィン種別_2.KeyPress, rdoフィン種別_1.KeyPress, rdoフィン傾き_2.KeyPress, rdoフィン傾き_1.KeyPress, rdo優先事項_2.KeyPress, rdo優先事項_1.KeyPress, rdo図柄上下反転_2.KeyPress, rdo図柄上下反転_1.KeyPress, rdo基準点1_2.KeyPress, rdo基準点1_1.KeyPress, chk基準線使用.KeyPress, chk左穴使用.KeyPress, chk右穴使用.KeyPress

        ' Asc gives the character code of the key; Keys.Enter is 13, the carriage return that
        ' Enter produces.
        Dim intKey As Short = Asc(e.KeyChar)

        If (intKey = Keys.Enter) Then

            If (TypeOf sender Is TextBox) Then

                With CType(sender, TextBox)

                    テキスト更新(sender)

                    If (.SelectionLength <> Len(.Text)) Then

                        .SelectionStart = 0
                        .SelectionLength = Len(.Text)

                    Else

                        タブ管理(sender)

                    End If

                End With

            Else

                タブ管理(sender)

            End If

            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' Selects the whole text when a box gains focus, so typing replaces the old value.
    ''' </summary>
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt左穴位置幅.Enter, txt左フィン無し幅.Enter, txt丸棒径.Enter, txt内筒径.Enter, txt条数.Enter, txt右穴位置幅.Enter, txt右フィン無し幅.Enter, txt余分長さ.Enter, txt穴開始角度.Enter, txt穴条数.Enter, txt穴径.Enter, txt長さ.Enter, txt開始角度.Enter, txt角度.Enter, txtリード.Enter, txt外径.Enter

        Dim txt As TextBox

        txt = CType(sender, TextBox)

        txt.SelectAll()

    End Sub

    ''' <summary>
    ''' A mouse click would otherwise drop the caret and undo the select-all from Enter. Only the
    ''' first click into a box selects all; later clicks while the box keeps focus place the caret
    ''' normally.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt左穴位置幅.MouseDown, txt左フィン無し幅.MouseDown, txt丸棒径.MouseDown, txt内筒径.MouseDown, txt条数.MouseDown, txt右穴位置幅.MouseDown, txt右フィン無し幅.MouseDown, txt余分長さ.MouseDown, txt穴開始角度.MouseDown, txt穴条数.MouseDown, txt穴径.MouseDown, txt長さ.MouseDown, txt開始角度.MouseDown, txt角度.MouseDown, txtリード.MouseDown, txt外径.MouseDown

        Dim txt As TextBox

        txt = CType(sender, TextBox)

        If (mstrTarget <> txt.Name) Then

            mstrTarget = txt.Name

            txt.SelectAll()

        End If

    End Sub

    ''' <summary>
    ''' Forgets the box so that the next first click after returning selects all again.
    ''' </summary>
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt左穴位置幅.Leave, txt左フィン無し幅.Leave, txt丸棒径.Leave, txt内筒径.Leave, txt条数.Leave, txt右穴位置幅.Leave, txt右フィン無し幅.Leave, txt余分長さ.Leave, txt穴開始角度.Leave, txt穴条数.Leave, txt穴径.Leave, txt長さ.Leave, txt開始角度.Leave, txt角度.Leave, txtリード.Leave, txt外径.Leave

        Dim txt As TextBox

        txt = CType(sender, TextBox)

        If (mstrTarget = txt.Name) Then

            mstrTarget = ""

        End If

    End Sub

    ''' <summary>
    ''' Marks the text as needing a parse in テキスト更新.
    ''' </summary>
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt左穴位置幅.TextChanged, txt左フィン無し幅.TextChanged, txt丸棒径.TextChanged, txt内筒径.TextChanged, txt条数.TextChanged, txt右穴位置幅.TextChanged, txt右フィン無し幅.TextChanged, txt余分長さ.TextChanged, txt穴開始角度.TextChanged, txt穴条数.TextChanged, txt穴径.TextChanged, txt長さ.TextChanged, txt開始角度.TextChanged, txt角度.TextChanged, txtリード.TextChanged, txt外径.TextChanged

        mbln編集中 = True

    End Sub

    ''' <summary>
    ''' Commits the box's text when WinForms validates it on losing focus. Validation is never
    ''' cancelled; bad text is replaced by the previous value instead.
    ''' </summary>
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt左穴位置幅.Validating, txt左フィン無し幅.Validating, txt丸棒径.Validating, txt内筒径.Validating, txt条数.Validating, txt右穴位置幅.Validating, txt右フィン無し幅.Validating, txt余分長さ.Validating, txt穴開始角度.Validating, txt穴条数.Validating, txt穴径.Validating, txt長さ.Validating, txt開始角度.Validating, txt角度.Validating, txtリード.Validating, txt外径.Validating

        テキスト更新(sender)

    End Sub

    ''' <summary>
    ''' Parses the sender's text into its field, clamped to a range that depends on the box.
    ''' Non-numeric text leaves the field unchanged and writes its value back into the box. Dispatch
    ''' is by control name, so a box whose name matches no case falls into the final group and is
    ''' treated as lead. Afterwards 状態変更 refreshes the derived lead/angle and the enabled inputs.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)

        Dim byt条数 As Byte
        Dim txt As TextBox
        Dim sng As Single

        txt = CType(sender, TextBox)

        ' Assigning txt.Text below raises TextChanged, which sets the flag again; this is why the
        ' flag is cleared only at the very end.
        If (mbln編集中 = True) Then

            Select Case txt.Name

                ' Strand counts range from 1 to 250. The Double-to-Byte conversion rounds, e.g.
                ' "300" → 250, "0" → 1, "3.7" → 4. The lower bound also keeps the pitch, lead ÷
                ' count in btn作図_Click, from dividing by zero.
                Case "txt条数", "txt穴条数"
                    Select Case txt.Name
                        Case "txt条数"
                            byt条数 = mbyt条数
                        Case Else
                            byt条数 = mbyt穴条数
                    End Select
                    If (IsNumeric(txt.Text) = True) Then
                        If (CType(txt.Text, Double) > 250) Then
                            byt条数 = CType(250, Byte)
                        ElseIf (CType(txt.Text, Double) < 1) Then
                            byt条数 = CType(1, Byte)
                        Else
                            byt条数 = CType(CType(txt.Text, Double), Byte)
                        End If
                    End If
                    txt.Text = CType(byt条数, String)
                    Select Case txt.Name
                        Case "txt条数"
                            mbyt条数 = byt条数
                        Case Else
                            mbyt穴条数 = byt条数
                    End Select

                ' The angle is limited to 0.001–89.999 degrees so that tan() in 状態変更 stays finite
                ' and non-zero; e.g. "90" → 89.999 and "0" → 0.001.
                Case "txt角度"
                    If (IsNumeric(txt.Text) = True) Then
                        If (CType(txt.Text, Double) > 89.999!) Then
                            msng角度 = 89.999!
                        ElseIf (CType(txt.Text, Double) < 0.001!) Then
                            msng角度 = 0.001!
                        Else
                            msng角度 = CType(txt.Text, Single)
                        End If
                    End If
                    txt.Text = msng角度.ToString("0.####")
                    lbl角度_h.Text = msng角度.ToString("0.####")

                ' Start angles are limited to −90..90; btn作図_Click adds 360 to negative values
                ' before taking the sine.
                Case "txt開始角度", "txt穴開始角度"
                    Select Case txt.Name
                        Case "txt開始角度"
                            sng = msng開始角度
                        Case Else
                            sng = msng穴開始角度
                    End Select
                    If (IsNumeric(txt.Text) = True) Then
                        If (CType(txt.Text, Double) > 90) Then
                            sng = 90
                        ElseIf (CType(txt.Text, Double) < -90) Then
                            sng = -90
                        Else
                            sng = CType(txt.Text, Single)
                        End If
                    End If
                    txt.Text = sng.ToString("0.####")
                    Select Case txt.Name
                        Case "txt開始角度"
                            msng開始角度 = sng
                        Case Else
                            msng穴開始角度 = sng
                    End Select

                ' Extra length, fin-free widths and hole positions range from 0 up to 9999.999. A
                ' fin-free width of 0 turns that end (and its hole) off. A changed width re-runs
                ' 状態変更 at once so the hole checkbox follows it.
                Case "txt余分長さ", "txt左フィン無し幅", "txt右フィン無し幅", "txt左穴位置幅", "txt右穴位置幅"

                    Select Case txt.Name
                        Case "txt余分長さ"
                            sng = msng余分長さ
                        Case "txt左フィン無し幅"
                            sng = msng左フィン無し幅
                        Case "txt右フィン無し幅"
                            sng = msng右フィン無し幅
                        Case "txt左穴位置幅"
                            sng = msng左穴位置幅
                        Case Else
                            sng = msng右穴位置幅
                    End Select
                    If (IsNumeric(txt.Text) = True) Then
                        If (CType(txt.Text, Double) > 9999.999!) Then
                            sng = 9999.999!
                        ElseIf (CType(txt.Text, Double) < 0) Then
                            sng = 0
                        Else
                            sng = CType(txt.Text, Single)
                        End If
                    End If
                    txt.Text = sng.ToString("0.####")
                    Select Case txt.Name
                        Case "txt余分長さ"
                            msng余分長さ = sng
                        Case "txt左フィン無し幅"
                            msng左フィン無し幅 = sng
                            状態変更()
                        Case "txt右フィン無し幅"
                            msng右フィン無し幅 = sng
                            状態変更()
                        Case "txt左穴位置幅"
                            msng左穴位置幅 = sng
                        Case Else
                            msng右穴位置幅 = sng
                    End Select

                ' Bar diameter (labelled fin width for the machined type) and hole diameter range
                ' from 0.001 to 99.999.
                Case "txt丸棒径", "txt穴径"

                    Select Case txt.Name
                        Case "txt丸棒径"
                            sng = msng丸棒径
                        Case Else
                            sng = msng穴径
                    End Select
                    If (IsNumeric(txt.Text) = True) Then
                        If (CType(txt.Text, Double) > 99.999!) Then
                            sng = 99.999!
                        ElseIf (CType(txt.Text, Double) < 0.001!) Then
                            sng = 0.001!
                        Else
                            sng = CType(txt.Text, Single)
                        End If
                    End If
                    txt.Text = sng.ToString("0.####")
                    Select Case txt.Name
                        Case "txt丸棒径"
                            msng丸棒径 = sng
                        Case Else
                            msng穴径 = sng
                    End Select

                ' Remaining boxes are length, outer diameter, tube diameter and, as the final
                ' fallback, lead, all 0.001–9999.999. The positive minimum matters for lead, which
                ' is a divisor in 状態変更 and in btn作図_Click.
                Case Else

                    Select Case txt.Name
                        Case "txt長さ"
                            sng = msng長さ
                        Case "txt外径"
                            sng = msng外径
                        Case "txt内筒径"
                            sng = msng内筒径
                        Case Else
                            sng = msngリード
                    End Select
                    If (IsNumeric(txt.Text) = True) Then
                        If (CType(txt.Text, Double) > 9999.999!) Then
                            sng = 9999.999!
                        ElseIf (CType(txt.Text, Double) < 0.001!) Then
                            sng = 0.001!
                        Else
                            sng = CType(txt.Text, Single)
                        End If
                    End If
                    txt.Text = sng.ToString("0.####")
                    Select Case txt.Name
                        Case "txt長さ"
                            msng長さ = sng
                        Case "txt外径"
                            msng外径 = sng
                        Case "txt内筒径"
                            msng内筒径 = sng
                        Case Else
                            msngリード = sng
                            ' The read-only lead label must follow the typed lead, because 状態変更
                            ' rewrites the lead displays only when the angle is the input.
                            lblリード_h.Text = msngリード.ToString("0.####")
                    End Select

            End Select
            状態変更()
            ' Cleared last because assigning txt.Text above raised TextChanged and set the flag
            ' again.
            mbln編集中 = False

        End If

    End Sub

    ''' <summary>
    ''' Moves focus to the next input in a fixed order that follows the form layout. The order runs
    ''' from reference point, fin type, priority and flip through reference line, extra length,
    ''' length, outer, tube and bar diameters, tilt, lead or angle, counts and angles, fin-free
    ''' widths and holes, then wraps back to the reference point. Radio pairs get focus on their
    ''' checked button. CanFocus tests skip inputs that 状態変更 has hidden or disabled.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)

        If ((sender Is rdo基準点1_1) Or (sender Is rdo基準点1_2)) Then
            If (rdoフィン種別_1.Checked = True) Then
                rdoフィン種別_1.Focus()
            Else
                rdoフィン種別_2.Focus()
            End If

        ElseIf ((sender Is rdoフィン種別_1) Or (sender Is rdoフィン種別_2)) Then
            If (rdo優先事項_1.Checked = True) Then
                rdo優先事項_1.Focus()
            Else
                rdo優先事項_2.Focus()
            End If

        ElseIf ((sender Is rdo優先事項_1) Or (sender Is rdo優先事項_2)) Then
            If (rdo図柄上下反転_1.Checked = True) Then
                rdo図柄上下反転_1.Focus()
            Else
                rdo図柄上下反転_2.Focus()
            End If

        ElseIf ((sender Is rdo図柄上下反転_1) Or (sender Is rdo図柄上下反転_2)) Then
            chk基準線使用.Focus()
        ElseIf (sender Is chk基準線使用) Then

            If (txt余分長さ.CanFocus = True) Then
                txt余分長さ.Focus()
            Else
                txt長さ.Focus()
            End If

        ElseIf (sender Is txt余分長さ) Then

            txt長さ.Focus()

        ElseIf (sender Is txt長さ) Then

            If (txt外径.CanFocus = True) Then
                txt外径.Focus()
            Else
                txt内筒径.Focus()
            End If

        ElseIf (sender Is txt外径) Then

            txt内筒径.Focus()

        ElseIf (sender Is txt内筒径) Then

            txt丸棒径.Focus()

        ElseIf (sender Is txt丸棒径) Then

            If (rdoフィン傾き_1.Checked = True) Then
                rdoフィン傾き_1.Focus()
            Else
                rdoフィン傾き_2.Focus()
            End If

        ElseIf ((sender Is rdoフィン傾き_1) Or (sender Is rdoフィン傾き_2)) Then

            If (txtリード.CanFocus = True) Then
                txtリード.Focus()
            Else
                txt角度.Focus()
            End If

        ElseIf ((sender Is txtリード) Or (sender Is txt角度)) Then

            txt条数.Focus()

        ElseIf (sender Is txt条数) Then

            txt開始角度.Focus()

        ElseIf (sender Is txt開始角度) Then

            txt左フィン無し幅.Focus()

        ElseIf (sender Is txt左フィン無し幅) Then

            txt右フィン無し幅.Focus()

        ElseIf (sender Is txt右フィン無し幅) Then

            ' When neither hole checkbox is usable, all hole inputs are skipped and focus wraps to
            ' the first input.
            If (chk左穴使用.CanFocus = True) Then

                chk左穴使用.Focus()

            ElseIf (chk右穴使用.CanFocus = True) Then

                chk右穴使用.Focus()

            ElseIf (rdo基準点1_1.Checked = True) Then

                rdo基準点1_1.Focus()

            Else

                rdo基準点1_2.Focus()

            End If

        ElseIf (sender Is chk左穴使用) Then

            If (txt左穴位置幅.CanFocus = True) Then

                txt左穴位置幅.Focus()

            ElseIf (chk右穴使用.CanFocus = True) Then

                chk右穴使用.Focus()

            ElseIf (rdo基準点1_1.Checked = True) Then

                rdo基準点1_1.Focus()

            Else

                rdo基準点1_2.Focus()

            End If

        ElseIf (sender Is txt左穴位置幅) Then

            ' The left hole position leads to the right hole checkbox if it is usable, otherwise
            ' straight to the shared hole diameter.
            If (chk右穴使用.CanFocus = True) Then

                chk右穴使用.Focus()

            Else

                txt穴径.Focus()

            End If

        ElseIf (sender Is chk右穴使用) Then

            If (txt右穴位置幅.CanFocus = True) Then

                txt右穴位置幅.Focus()

            ElseIf (txt穴径.CanFocus = True) Then

                txt穴径.Focus()

            ElseIf (rdo基準点1_1.Checked = True) Then

                rdo基準点1_1.Focus()

            Else

                rdo基準点1_2.Focus()

            End If

        ElseIf (sender Is txt右穴位置幅) Then

            txt穴径.Focus()

        ElseIf (sender Is txt穴径) Then

            txt穴条数.Focus()

        ElseIf (sender Is txt穴条数) Then

            txt穴開始角度.Focus()

        ElseIf (sender Is txt穴開始角度) Then

            If (rdo基準点1_1.Checked = True) Then

                rdo基準点1_1.Focus()

            Else

                rdo基準点1_2.Focus()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Reacts to checkbox and fin type/tilt changes after loading. A radio pair raises
    ''' CheckedChanged for both buttons, so 状態変更 may run twice with the same result.
    ''' </summary>
    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk右穴使用.CheckedChanged, chk基準線使用.CheckedChanged, chk左穴使用.CheckedChanged, rdoフィン種別_1.CheckedChanged, rdoフィン種別_2.CheckedChanged, rdoフィン傾き_1.CheckedChanged, rdoフィン傾き_2.CheckedChanged

        If (mblnイベント停止 = False) Then

            状態変更()

            ' Only the fin type changes the preview (tip shape and fin-width dimension), so only
            ' then is the form repainted.
            If (sender Is rdoフィン種別_1 Or sender Is rdoフィン種別_2) Then

                Me.Invalidate()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Draws a fixed schematic of three tilted fins on a tube segment in form pixels. The entered
    ''' values do not change it, except the fin type (rounded or flat tips, fin-width dimension) and
    ''' the positions of the 丸棒径 and 角度 boxes, which the leader lines point to. A black pen draws
    ''' outlines and dimensions and a red dashed pen draws centre lines; the pens and graphics are
    ''' disposed at the end.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Dim g As Graphics
        Dim p, p_second As Pen

        g = Me.CreateGraphics
        p = New Pen(Color.Black, 1)
        p_second = New Pen(Color.Red, 1)

        '本体・フィン
        Dim sng左端X, sng右端X, sng上端Y, sng下端Y As Single
        Dim sngフィン上Y, sngフィン下Y As Single
        Dim sng中X, sng左中X, sng右中X As Single
        Dim sng中上X, sng中下X, sng左上X, sng左下X, sng右上X, sng右下X As Single
        Dim sng中上左X, sng中下左X, sng中上右X, sng中下右X As Single
        Dim sng左上左X, sng左下左X, sng左上右X, sng左下右X As Single
        Dim sng右上左X, sng右下左X, sng右上右X, sng右下右X As Single
        Dim sng上円弧Y, sng下円弧Y As Single
        '穴
        Dim sng左穴X, sng右穴X, sng穴上Y, sng穴下Y As Single
        Dim sng左穴円X, sng右穴円X, sng穴円Y, sng穴上楕円Y, sng穴下楕円Y As Single
        '中心線
        Dim sng中心線左X, sng中心線右X, sng穴中心線上Y, sng穴中心線下Y As Single
        '寸法線
        Dim sng角度円弧X, sng角度円弧Y As Single
        Dim sngリード寸法Y, sngリード補助線端Y, sngリード補助線始Y, sng下補助線始Y As Single
        Dim sngリード寸法左X, sngリード寸法右X As Single
        Dim sng長さ補助線始Y, sng長さ寸法Y, sng長さ補助線端Y As Single
        Dim sngフィン幅補助線上X, sngフィン幅補助線下X, sngフィン幅寸法X, sngフィン幅補助線端X As Single
        Dim sng径補助線始X, sng径寸法X, sng径補助線端X As Single
        Dim sng穴補助線始Y, sng穴中心補助線始Y, sng穴位置寸法Y, sng穴位置補助線端Y As Single
        Dim sng左穴寸法X, sng右穴寸法X As Single
        Dim sng丸棒径引出X, sng丸棒径引出Y, sng丸棒径文字X, sng丸棒径文字Y As Single
        Dim sng角度引出X, sng角度引出Y, sng角度文字X, sng角度文字Y As Single

        ' The body spans x 180–330 and y 250–330, with fin tips 10 px beyond it. Fin centres sit
        ' at 225, 255 and 285. Each fin leans 15 px (top = centre − 7.5, bottom = centre + 7.5)
        ' and is 14 px wide (±7). E.g. the middle fin's top is at 247.5, with edges at 240.5 and
        ' 254.5.
        sng左端X = 180
        sng右端X = 330
        sng上端Y = 250
        sng下端Y = 330
        sngフィン上Y = sng上端Y - 10
        sngフィン下Y = sng下端Y + 10
        sng中X = 255
        sng左中X = sng中X - 30
        sng右中X = sng中X + 30
        sng中上X = sng中X - 7.5
        sng中下X = sng中X + 7.5
        sng左上X = sng左中X - 7.5
        sng左下X = sng左中X + 7.5
        sng右上X = sng右中X - 7.5
        sng右下X = sng右中X + 7.5
        sng中上左X = sng中上X - 7
        sng中下左X = sng中下X - 7
        sng中上右X = sng中上X + 7
        sng中下右X = sng中下X + 7
        sng左上左X = sng左上X - 7
        sng左下左X = sng左下X - 7
        sng左上右X = sng左上X + 7
        sng左下右X = sng左下X + 7
        sng右上左X = sng右上X - 7
        sng右下左X = sng右下X - 7
        sng右上右X = sng右上X + 7
        sng右下右X = sng右下X + 7
        ' Arc boxes are 14 px squares placed 7 px above each tip line, so the semicircular caps of
        ' the round-bar type span exactly the fin's 14 px width.
        sng上円弧Y = sngフィン上Y - 7
        sng下円弧Y = sngフィン下Y - 7
        sng左穴X = sng左端X + 15
        sng右穴X = sng右端X - 15
        sng穴上Y = 260
        sng穴下Y = 320
        sng左穴円X = sng左穴X - 8
        sng右穴円X = sng右穴X - 8
        sng穴円Y = 282
        sng穴上楕円Y = sng穴上Y - 4
        sng穴下楕円Y = sng穴下Y - 4
        sng中心線左X = sng左端X - 10
        sng中心線右X = sng右端X + 10
        sng穴中心線上Y = sng上端Y - 10
        sng穴中心線下Y = sng下端Y + 10
        ' The angle arc is a 24 px circle centred where the right fin's left edge meets the body
        ' bottom (x = 右下左X − 1, y = 下端Y), swept from 180° for 80°.
        sng角度円弧X = sng右下左X - 1 - 12
        sng角度円弧Y = sng下端Y - 12
        sngリード寸法Y = sngフィン上Y - 17
        sngリード補助線端Y = sngリード寸法Y - 7
        sngリード補助線始Y = sngフィン上Y - 7
        sng下補助線始Y = sngフィン下Y - 7
        ' Dimension and extension offsets are plain pixel distances; extension lines start 7 px
        ' off the outline and end 7 px past the dimension line.
        sngリード寸法左X = sng左端X - 152
        sngリード寸法右X = sng右端X + 150
        sng長さ補助線始Y = sng上端Y - 7
        sng長さ寸法Y = sng上端Y - 67
        sng長さ補助線端Y = sng長さ寸法Y - 7
        sngフィン幅補助線上X = sng左上左X - 7
        sngフィン幅補助線下X = sng左下左X - 7
        sngフィン幅寸法X = sng左端X - 50
        sngフィン幅補助線端X = sngフィン幅寸法X - 7
        sng径補助線始X = sng右端X + 7
        sng径寸法X = sng右端X + 110
        sng径補助線端X = sng径寸法X + 7
        sng穴補助線始Y = sng下端Y + 7
        sng穴中心補助線始Y = sng穴中心線下Y + 7
        sng穴位置寸法Y = sng下端Y + 62
        sng穴位置補助線端Y = sng穴位置寸法Y + 7
        sng左穴寸法X = sng左端X - 150
        sng右穴寸法X = sng右端X + 145
        sng丸棒径引出X = sng左下X
        sng丸棒径引出Y = sngフィン下Y + 7
        ' Leader end points come from the text boxes' positions, so moving the 丸棒径 or 角度 box on
        ' the form moves its leader line too.
        sng丸棒径文字X = txt丸棒径.Left + 40
        sng丸棒径文字Y = txt丸棒径.Top
        sng角度引出X = sng中下X + 17
        sng角度引出Y = sng下端Y + 7
        sng角度文字X = txt角度.Left + 10
        sng角度文字Y = txt角度.Top

        ' The red pen draws dashes 10 on, 4 off, for the centre and reference lines.
        p_second.DashPattern = New Single() {10, 4}

        '本体
        g.DrawLine(p, sng左端X, sng上端Y, sng左端X, sng下端Y)
        g.DrawLine(p, sng右端X, sng上端Y, sng右端X, sng下端Y)
        ' The top and bottom body lines are split into segments that stop at each fin's edges. The
        ' small +1/+2/−1 nudges keep the segments off the fin lines, so the outline is broken
        ' where each fin crosses it.
        g.DrawLine(p, sng左端X, sng上端Y, sng左上左X + 1, sng上端Y)
        g.DrawLine(p, sng左上右X + 2, sng上端Y, sng中上左X + 1, sng上端Y)
        g.DrawLine(p, sng中上右X + 2, sng上端Y, sng右上左X + 1, sng上端Y)
        g.DrawLine(p, sng右上右X + 2, sng上端Y, sng右端X, sng上端Y)
        g.DrawLine(p, sng左端X, sng下端Y, sng左下左X - 1, sng下端Y)
        g.DrawLine(p, sng左下右X, sng下端Y, sng中下左X - 1, sng下端Y)
        g.DrawLine(p, sng中下右X, sng下端Y, sng右下左X - 1, sng下端Y)
        g.DrawLine(p, sng右下右X, sng下端Y, sng右端X, sng下端Y)

        'フィン
        g.DrawLine(p, sng左上左X, sngフィン上Y, sng左下左X, sngフィン下Y)
        g.DrawLine(p, sng左上右X, sngフィン上Y, sng左下右X, sngフィン下Y)
        g.DrawLine(p, sng中上左X, sngフィン上Y, sng中下左X, sngフィン下Y)
        g.DrawLine(p, sng中上右X, sngフィン上Y, sng中下右X, sngフィン下Y)
        g.DrawLine(p, sng右上左X, sngフィン上Y, sng右下左X, sngフィン下Y)
        g.DrawLine(p, sng右上右X, sngフィン上Y, sng右下右X, sngフィン下Y)

        ' The round-bar type gets semicircular caps at both tips (upper half on top, lower half at
        ' the bottom); the machined type gets flat caps.
        If (rdoフィン種別_1.Checked = True) Then
            '丸棒巻
            g.DrawArc(p, sng左上左X, sng上円弧Y, 14, 14, 180, 180)
            g.DrawArc(p, sng中上左X, sng上円弧Y, 14, 14, 180, 180)
            g.DrawArc(p, sng右上左X, sng上円弧Y, 14, 14, 180, 180)
            g.DrawArc(p, sng左下左X, sng下円弧Y, 14, 14, 0, 180)
            g.DrawArc(p, sng中下左X, sng下円弧Y, 14, 14, 0, 180)
            g.DrawArc(p, sng右下左X, sng下円弧Y, 14, 14, 0, 180)
        Else
            '削り出し
            g.DrawLine(p, sng左上左X, sngフィン上Y, sng左上右X, sngフィン上Y)
            g.DrawLine(p, sng中上左X, sngフィン上Y, sng中上右X, sngフィン上Y)
            g.DrawLine(p, sng右上左X, sngフィン上Y, sng右上右X, sngフィン上Y)
            g.DrawLine(p, sng左下左X, sngフィン下Y, sng左下右X, sngフィン下Y)
            g.DrawLine(p, sng中下左X, sngフィン下Y, sng中下右X, sngフィン下Y)
            g.DrawLine(p, sng右下左X, sngフィン下Y, sng右下右X, sngフィン下Y)
        End If

        '角度
        g.DrawArc(p, sng角度円弧X, sng角度円弧Y, 24, 24, 180, 80)

        '穴
        g.DrawArc(p, sng左穴円X, sng穴円Y, 16, 16, 0, 360)
        g.DrawArc(p, sng右穴円X, sng穴円Y, 16, 16, 0, 360)
        g.DrawArc(p, sng左穴円X, sng穴上楕円Y, 16, 8, 0, 360)
        g.DrawArc(p, sng右穴円X, sng穴上楕円Y, 16, 8, 0, 360)
        g.DrawArc(p, sng左穴円X, sng穴下楕円Y, 16, 8, 0, 360)
        g.DrawArc(p, sng右穴円X, sng穴下楕円Y, 16, 8, 0, 360)

        'リード寸法
        g.DrawLine(p, sng中上X, sngリード補助線始Y, sng中上X, sngリード補助線端Y)
        g.DrawLine(p, sng右上X, sngリード補助線始Y, sng右上X, sngリード補助線端Y)
        g.DrawLine(p, sng中上X, sngリード寸法Y, sng右上X, sngリード寸法Y)
        g.DrawLine(p, sng左上左X, sngリード補助線始Y, sng左上左X, sngリード補助線端Y)
        g.DrawLine(p, sng左上左X, sngリード寸法Y, sngリード寸法左X, sngリード寸法Y)
        g.DrawLine(p, sng右下右X, sng下補助線始Y, sng右下右X, sngリード補助線端Y)
        g.DrawLine(p, sng右下右X, sngリード寸法Y, sngリード寸法右X, sngリード寸法Y)

        '長さ寸法
        g.DrawLine(p, sng左端X, sng長さ補助線始Y, sng左端X, sng長さ補助線端Y)
        g.DrawLine(p, sng右端X, sng長さ補助線始Y, sng右端X, sng長さ補助線端Y)
        g.DrawLine(p, sng左端X, sng長さ寸法Y, sng右端X, sng長さ寸法Y)

        'フィン幅寸法
        If (rdoフィン種別_1.Checked = False) Then
            ' The fin-width dimension appears only for the machined type, where 丸棒径 is labelled as
            ' fin width.
            g.DrawLine(p, sngフィン幅補助線上X, sngフィン上Y, sngフィン幅補助線端X, sngフィン上Y)
            g.DrawLine(p, sngフィン幅補助線下X, sngフィン下Y, sngフィン幅補助線端X, sngフィン下Y)
            g.DrawLine(p, sngフィン幅寸法X, sngフィン上Y, sngフィン幅寸法X, sngフィン下Y)
        End If

        '径寸法
        g.DrawLine(p, sng径補助線始X, sng上端Y, sng径補助線端X, sng上端Y)
        g.DrawLine(p, sng径補助線始X, sng下端Y, sng径補助線端X, sng下端Y)
        g.DrawLine(p, sng径寸法X, sng上端Y, sng径寸法X, sng下端Y)

        '穴位置寸法
        g.DrawLine(p, sng左穴X, sng穴中心補助線始Y, sng左穴X, sng穴位置補助線端Y)
        g.DrawLine(p, sng左端X, sng穴補助線始Y, sng左端X, sng穴位置補助線端Y)
        g.DrawLine(p, sng左穴X, sng穴位置寸法Y, sng左穴寸法X, sng穴位置寸法Y)
        g.DrawLine(p, sng右穴X, sng穴中心補助線始Y, sng右穴X, sng穴位置補助線端Y)
        g.DrawLine(p, sng右端X, sng穴補助線始Y, sng右端X, sng穴位置補助線端Y)
        g.DrawLine(p, sng右穴X, sng穴位置寸法Y, sng右穴寸法X, sng穴位置寸法Y)

        '引出線
        g.DrawLine(p, sng丸棒径引出X, sng丸棒径引出Y, sng丸棒径文字X, sng丸棒径文字Y)
        g.DrawLine(p, sng角度引出X, sng角度引出Y, sng角度文字X, sng角度文字Y)

        '基準線
        g.DrawLine(p_second, sng中心線左X, 290, sng中心線右X, 290)
        g.DrawLine(p_second, sng左上X, sngフィン上Y, sng左下X, sngフィン下Y)
        g.DrawLine(p_second, sng中上X, sngフィン上Y, sng中下X, sngフィン下Y)
        g.DrawLine(p_second, sng右上X, sngフィン上Y, sng右下X, sngフィン下Y)
        g.DrawLine(p_second, sng左穴X, sng穴中心線上Y, sng左穴X, sng穴中心線下Y)
        g.DrawLine(p_second, sng右穴X, sng穴中心線上Y, sng右穴X, sng穴中心線下Y)

        p.Dispose()
        p_second.Dispose()
        g.Dispose()

    End Sub

    ''' <summary>
    ''' After confirmation, loads the initial-value row 作図番号 0 into the fields and controls. Nothing
    ''' is stored until データ書込 runs from 戻る or 作図, which writes these values into row 1.
    ''' </summary>
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click

        If (MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.Question Or _
         MsgBoxStyle.YesNo, "初期化")) Then

            Exit Sub

        End If

        データ読込(True)

        状態変更()

        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' The form is disabled while basCAD処理.基準点指定 picks reference point 1, so no other input can run
    ''' in the meantime.
    ''' </summary>
    Private Sub btn基準点1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn基準点1.Click

        Me.Enabled = False

        basCAD処理.基準点指定(Me, 1)

        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Saves the settings, checks them, then draws the fin elevation in the CAD window by sending
    ''' command text (_ARC, _LINE, _CIRCLE, _ELLIPSE, arguments separated by Chr(13)) through
    ''' basCAD処理.MSG送信. The x axis is the tube axis and y is measured from reference point 1. Each
    ''' strand is laid out relative to its position sng位置X and repeated every pitch between the
    ''' fin-free ends. The form stays disabled throughout, and every early exit re-enables it.
    ''' </summary>
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click

        Dim bln左線 As Boolean
        Dim bln上初回 As Boolean
        Dim bln右線 As Boolean
        Dim bln下初回 As Boolean
        Dim bln描画 As Boolean
        Dim bln右端線1 As Boolean
        Dim bln右端線2 As Boolean
        Dim bln右区間 As Boolean
        Dim bln左端線1 As Boolean
        Dim bln左端線2 As Boolean
        Dim bln左区間 As Boolean
        Dim bln判定 As Boolean
        Dim bln溝はみ出し As Boolean

        Dim byt左楕円 As Byte
        Dim byt右楕円 As Byte
        Dim byt状態 As Byte

        Dim str As String
        Dim str文字列 As String
        Dim hCAD As Long
        Dim mfrm処理中 As frm処理中

        Dim dbl割合 As Double
        Dim dbl傾き As Double
        Dim dbl切片2 As Double
        Dim dbl溝円の傾き As Double
        Dim dbl切片 As Double
        Dim dbl溝切片 As Double
        Dim dbl距離 As Double
        Dim dblタンジェント As Double
        Dim dbl溝タンジェント As Double
        Dim dbl高さ As Double
        Dim dblA, dblB, dblC, dbl判別式 As Double

        Dim int向き As Integer
        Dim intCount As Integer
        Dim intCounter As Integer
        Dim int穴 As Integer
        Dim int符号1 As Integer
        Dim int符号2 As Integer

        Dim sng右範囲, sng左範囲, sng交差長さ, sng一条長さ, sngピッチ, sng丸棒半径 As Single
        Dim sng右フィン端X, sng左フィン端X As Single
        Dim sng左円X, sng左円Y, sng左円始X, sng左円始Y, sng左円終X, sng左円終Y As Single
        Dim sng右円X, sng右円Y, sng右円始X, sng右円始Y, sng右円終X, sng右円終Y As Single
        Dim sng左接点1X, sng左接点1Y, sng左接点2X, sng左接点2Y As Single
        Dim sng右接点1X, sng右接点1Y, sng右接点2X, sng右接点2Y As Single
        Dim sng前上左X, sng前上左Y, sng前上右X, sng前上右Y As Single
        Dim sng前下左X, sng前下左Y, sng前下右X, sng前下右Y As Single
        Dim sng外径上Y, sng外径下Y, sng内径上Y, sng内径下Y As Single
        Dim sng溝点1X, sng溝点1Y, sng溝点2X, sng溝点2Y As Single
        Dim sng穴cos, sng穴sin As Single
        Dim sng楕円Y, sng左楕円Y, sng右楕円Y As Single
        Dim sng円X差, sng円Y差 As Single
        Dim sng始点X, sng始点Y, sng終点X, sng終点Y As Single
        Dim sng外径半径, sng内筒半径, sngフィン高さ As Single
        Dim sng左端X, sng右端X, sng中央X, sng中心Y As Single
        Dim sng左端最大Y, sng左端最小Y, sng右端最大Y, sng右端最小Y As Single
        Dim sng左区間最大Y, sng左区間最小Y, sng右区間最大Y, sng右区間最小Y As Single
        Dim sng開始ずれ, sng開始高さ, sng角度 As Single
        Dim sng左オフセットX, sng左オフセットY, sng右オフセットX, sng右オフセットY As Single
        Dim sng点X, sng点Y As Single
        Dim sng丸棒円長さ, sng溝円長さ As Single
        Dim sng位置X As Single
        Dim sngフィン外径 As Single
        Dim sngテンポラリーX, sngテンポラリーY As Single
        Dim sng交点X, sng交点Y As Single
        Dim sng穴半径, sng円弧幅 As Single

        ' Segment table for one machined strand. Each index holds one line from (aryLeft_X,
        ' aryLeft_Y) to (aryRight_X, aryRight_Y), relative to the strand position and the tube
        ' centre. At most 10 of the 12 slots are filled.
        Dim aryLeft_X(11) As Single
        Dim aryLeft_Y(11) As Single
        Dim aryRight_X(11) As Single
        Dim aryRight_Y(11) As Single

        ' Disabled for the whole run; each Exit Sub below sets Enabled back to True first.
        Me.Enabled = False

        データ書込()
        ' The fields and reference point are saved before any check, so even a rejected
        ' configuration is stored for next time.
        bas共通処理.基準点書込()

        ' Round-bar type: the fin diameter is 内筒径 + 丸棒径, the diameter through the bar centres,
        ' with each bar touching the tube. Machined type: 外径, which must not be below 内筒径. str文字列
        ' names the 丸棒径 field as it is labelled for the chosen type, for the message below.
        If (rdoフィン種別_1.Checked = True) Then
            sngフィン外径 = msng内筒径 + msng丸棒径
            str文字列 = "丸棒径"
        Else
            If (msng外径 < msng内筒径) Then

                Result = MsgBox("外径を内筒径より大きくして下さい", MsgBoxStyle.Information, "スパイラルフィン")
                Me.Enabled = True
                Exit Sub

            End If
            sngフィン外径 = msng外径
            str文字列 = "フィン幅"
        End If

        ' The fin-free ends must leave more than one bar or fin width of finned length. Example:
        ' 長さ 200, 丸棒径 10, widths 100 + 90 = 190 ≥ 190 → rejected.
        If ((msng左フィン無し幅 + msng右フィン無し幅) >= (msng長さ - msng丸棒径)) Then

            Result = MsgBox("左右のフィン無し幅の合計を[長さ-" & str文字列 & "]より小さくして下さい", MsgBoxStyle.Information, "スパイラルフィン")
            Me.Enabled = True
            Exit Sub

        End If

        '傾斜角のタンジェント算出
        If (rdo優先事項_1.Checked = True) Then
            ' Priority 1 treats the fin as a straight line of slope π·D/lead, the slope of the
            ' side-on helix where it crosses the axis, which gives a one-strand span of lead/π.
            ' Priority 2 draws the fin straight from top to bottom over half a lead. Example D
            ' 100, lead 200: priority 1 gives tan 1.5708 and span 63.66; priority 2 gives tan 1.0
            ' and span 100.
            dblタンジェント = sngフィン外径 * gconPi / msngリード
            sng一条長さ = sngフィン外径 / dblタンジェント
        Else
            dblタンジェント = sngフィン外径 / (msngリード * 0.5)
            sng一条長さ = msngリード * 0.5
        End If
        ' Groove slope: the tube diameter crossed over the same span, so the groove lines reach
        ' the tube surface where the fin span ends.
        dbl溝タンジェント = msng内筒径 / sng一条長さ

        ' Unflipped drawings negate both slopes and set int向き to −1, which mirrors every y offset
        ' below about the axis.
        If (rdo図柄上下反転_1.Checked = True) Then
            int向き = 1
        Else
            dblタンジェント = -dblタンジェント
            dbl溝タンジェント = -dbl溝タンジェント
            int向き = -1
        End If

        ' Slopes perpendicular to the fin and groove directions; the bar's tangent points lie
        ' along these perpendiculars from each circle centre. They are finite because lead and
        ' diameters are clamped positive.
        dbl傾き = -1 / dblタンジェント
        dbl溝円の傾き = -1 / dbl溝タンジェント

        '1条のピッチを算出
        sngピッチ = msngリード / mbyt条数

        ' Tangent-point offset: a step of length r along the perpendicular, dx = r/√(m²+1) and dy
        ' = m·dx. A line through that point parallel to the fin has intercept 切片, and |切片/tan| is
        ' the fin band's half-width along the axis. Example r 5, tan 1: m −1, dx 3.5355, dy
        ' −3.5355, 切片 −7.0711, half-width 7.0711 (r / sin 45°).
        sng丸棒半径 = msng丸棒径 * 0.5
        sng円X差 = Math.Sqrt(Math.Abs(Math.Pow(sng丸棒半径, 2) / (Math.Pow(dbl傾き, 2) + 1)))
        sng円Y差 = dbl傾き * sng円X差
        dbl切片 = sng円Y差 - dblタンジェント * sng円X差
        sng丸棒円長さ = Math.Abs(-dbl切片 / dblタンジェント)

        ' The same construction with the groove slope gives the band's half-width where it meets
        ' the groove line.
        sngテンポラリーX = Math.Sqrt(Math.Abs(Math.Pow(sng丸棒半径, 2) / (Math.Pow(dbl溝円の傾き, 2) + 1)))
        sngテンポラリーY = dbl溝円の傾き * sngテンポラリーX
        dbl溝切片 = sngテンポラリーY - dbl溝タンジェント * sngテンポラリーX
        sng溝円長さ = Math.Abs(-dbl溝切片 / dbl溝タンジェント)

        ' Adjacent strands are one pitch (lead ÷ 条数) apart, so if either full band width reaches
        ' the pitch the fins overlap. Example lead 200, 4 strands: pitch 50, and a band of 14.14
        ' passes. With 丸棒径 40 and tan 1 the band is 56.57, so it is rejected.
        If (sng溝円長さ * 2 >= sngピッチ) Or (sng丸棒円長さ * 2 >= sngピッチ) Then

            Result = MsgBox("フィン同士が重なっています", MsgBoxStyle.Information, "スパイラルフィン")
            Me.Enabled = True
            Exit Sub

        End If

        ' Hole checks apply only to a side whose hole is checked and whose fin-free width is
        ' non-zero. The hole's edge must not pass the tube end (position − radius < 0) nor the fin
        ' start (position + radius > width). Example: width 30, diameter 10 → positions 5 to 25
        ' pass.
        If (chk左穴使用.Checked = True) And (msng左フィン無し幅 > 0) Then

            If (msng左穴位置幅 - msng穴径 * 0.5 < 0) Then

                Result = MsgBox("左の穴が左端から出ています", MsgBoxStyle.Information, "スパイラルフィン")
                Me.Enabled = True
                Exit Sub

            End If

            If (msng左穴位置幅 + msng穴径 * 0.5 > msng左フィン無し幅) Then

                Result = MsgBox("左の穴が左フィン無し幅を越えています", MsgBoxStyle.Information, "スパイラルフィン")
                Me.Enabled = True
                Exit Sub

            End If

        End If

        If (chk右穴使用.Checked = True) And (msng右フィン無し幅 > 0) Then

            If (msng右穴位置幅 - msng穴径 * 0.5 < 0) Then

                Result = MsgBox("右の穴が右端から出ています", MsgBoxStyle.Information, "スパイラルフィン")
                Me.Enabled = True
                Exit Sub

            End If

            If (msng右穴位置幅 + msng穴径 * 0.5 > msng右フィン無し幅) Then

                Result = MsgBox("右の穴が右フィン無し幅を越えています", MsgBoxStyle.Information, "スパイラルフィン")
                Me.Enabled = True
                Exit Sub

            End If

        End If

        ' The holes must fit around the tube: diameter × count must stay below π·内筒径. Example: 内筒径
        ' 50 gives 157.08, so 8 holes of 20 (160) are rejected.
        If ((chk左穴使用.Checked = True) And (msng左フィン無し幅 > 0)) Or ((chk右穴使用.Checked = True) And (msng右フィン無し幅 > 0)) Then

            If ((msng穴径 * mbyt穴条数) >= (msng内筒径 * gconPi)) Then

                Result = MsgBox("円周上の穴同士が当たっています", MsgBoxStyle.Information, "スパイラルフィン")
                Me.Enabled = True
                Exit Sub

            End If

        End If

        ' An optional layer check through basCAD処理.レイヤーチェック runs next; a False result aborts
        ' before anything is drawn.
        If (gstuオプション.blnレイヤーチェック = True) Then

            bln判定 = basCAD処理.レイヤーチェック(True, True, False, False, False)

            If (bln判定 = False) Then

                Me.Enabled = True
                Exit Sub

            End If

        End If

        ' Fin height is the radial distance from the tube surface to the fin diameter; for the
        ' round-bar type this equals the bar radius.
        sngフィン高さ = (sngフィン外径 - msng内筒径) * 0.5
        sng外径半径 = sngフィン外径 * 0.5
        sng内筒半径 = msng内筒径 * 0.5

        ' Reference point 1 is the tube's left end (_1) or its right end (_2); 中央X is the midpoint
        ' in both cases.
        If (rdo基準点1_1.Checked = True) Then
            sng左端X = gsng基準点1X
            sng右端X = gsng基準点1X + msng長さ
            sng中央X = gsng基準点1X + msng長さ * 0.5
        Else
            sng左端X = gsng基準点1X - msng長さ
            sng右端X = gsng基準点1X
            sng中央X = gsng基準点1X - msng長さ * 0.5
        End If

        ' Fins occupy only 左フィン端X..右フィン端X; the fin-free widths lie between these limits and the
        ' tube ends.
        sng左フィン端X = sng左端X + msng左フィン無し幅
        sng右フィン端X = sng右端X - msng右フィン無し幅

        sng中心Y = gsng基準点1Y
        sng外径上Y = sng中心Y + sng外径半径
        sng外径下Y = sng中心Y - sng外径半径
        sng内径上Y = sng中心Y + sng内筒半径
        sng内径下Y = sng中心Y - sng内筒半径

        ' End-line extents start at the tube surface. Only the machined branch widens them, when a
        ' fin runs to an end that has no fin-free width.
        sng左端最大Y = sng内径上Y
        sng左端最小Y = sng内径下Y
        sng右端最大Y = sng内径上Y
        sng右端最小Y = sng内径下Y

        sngピッチ = msngリード / mbyt条数

        ' 交差長さ is the axial run of a fin flank from the fin diameter down to the tube surface at
        ' the fin slope. For the round-bar type it is measured from the tangent point, corrected
        ' by sng円Y差.
        If (rdoフィン種別_1.Checked = True) Then
            sng交差長さ = Math.Abs((sngフィン高さ + sng円Y差) / dblタンジェント)
        Else
            sng交差長さ = Math.Abs(sngフィン高さ / dblタンジェント)
        End If

        'コマンド処理準備
        hCAD = basCAD処理.命令準備()
        ' A zero handle means no CAD command target was prepared. Nothing has been drawn yet, so
        ' the method just re-enables the form.
        If (hCAD = 0) Then
            Me.Enabled = True
            Exit Sub
        End If

        ' Reset before the progress form appears; the loops below poll it after each DoEvents and
        ' stop when it becomes True.
        gblnキャンセル = False

        mfrm処理中 = New frm処理中
        mfrm処理中.Show()
        ' DoEvents lets the progress form paint before the long drawing loop starts.
        System.Windows.Forms.Application.DoEvents()

        '基準線の出力
        If (chk基準線使用.Checked = True) Then
            ' Axis reference line across the whole tube, extended by 余分長さ beyond both ends.
            bas出力.基準線出力(hCAD, 0, sng左端X - msng余分長さ, gsng基準点1Y, sng右端X + msng余分長さ, gsng基準点1Y, 0, 0)
        End If

        '溝との交点
        dbl切片 = -1 * (dblタンジェント * (sngピッチ - sng丸棒円長さ - sng溝円長さ))
        ' 溝点1 is where a fin flank, shifted one pitch minus both half-widths, meets a groove line,
        ' solving tan·x + 切片 = 溝tan·x. The x is stored shifted by 溝円長さ, and the height uses the
        ' absolute groove slope so it is positive in both orientations. A height at or beyond the
        ' tube radius is flagged in bln溝はみ出し.
        sng溝点1X = dbl切片 / (dbl溝タンジェント - dblタンジェント) - sng溝円長さ
        sng溝点1Y = Math.Abs(dbl溝タンジェント) * (sng溝点1X + sng溝円長さ)
        sng溝点1X += sng溝円長さ * 2
        If (sng溝点1Y >= sng内筒半径) Then
            bln溝はみ出し = True
        Else
            bln溝はみ出し = False
        End If

        ' 溝点2 is the same intersection for the flank of the same strand, with the 溝円長さ shift
        ' applied the other way.
        dbl切片 = -1 * (dblタンジェント * (sng丸棒円長さ - sng溝円長さ))
        sng溝点2X = dbl切片 / (dbl溝タンジェント - dblタンジェント) + sng溝円長さ
        sng溝点2Y = Math.Abs(dbl溝タンジェント) * (sng溝点2X - sng溝円長さ)

        '開始角度
        sng角度 = msng開始角度
        ' The start angle is clamped to −90..90, so after adding 360 to negatives it lies in 0..90
        ' or 270..360. Its sine gives a height on the fin circle, and 開始ずれ turns the remaining
        ' rise to the outer radius into an axial shift of the strands. Example R 50, angle 30, tan
        ' 1, int向き 1: height 25, shift 25.
        If (sng角度 < 0) Then
            sng角度 += 360
        End If
        If (sng角度 = 0) Then
            sng開始高さ = 0
        Else
            sng開始高さ = sng外径半径 * Math.Sin(sng角度 * (gconPi / 180))
        End If
        sng開始ずれ = Math.Abs((sng外径半径 - int向き * sng開始高さ) / dblタンジェント)

        ' Round-bar branch. Each strand is a left bar circle at (−span/2, −int向き·R) and a right
        ' bar circle at (+span/2, +int向き·R) around sng位置X, joined by two tangent lines. Flank
        ' lines run from the circles down to the tube surface.
        If (rdoフィン種別_1.Checked = True) Then

            '丸棒巻
            sng左オフセットX = -(sng一条長さ * 0.5)
            sng左オフセットY = -int向き * sng外径半径
            sng右オフセットX = sng一条長さ * 0.5
            sng右オフセットY = int向き * sng外径半径
            ' Until a strand has reached past the tube surface on a side, that side's tube line
            ' runs back to the tube's left end instead of to the previous strand.
            bln上初回 = True
            bln下初回 = True
            ' 右範囲 and 左範囲 bound a strand around its position: half a span less the bar radius on
            ' each side.
            sng右範囲 = sng一条長さ * 0.5 - sng丸棒半径
            sng左範囲 = -sng右範囲

            ' Starts from the strand set by the centre and start angle, then steps back whole
            ' pitches until one more step would leave nothing reaching the left fin end. The
            ' pattern is therefore anchored to the centre, not to the fin end.
            sng位置X = sng中央X + sng開始ずれ - sng一条長さ * 0.5
            Do Until (sng位置X - sngピッチ + sng右範囲 < sng左フィン端X)
                sng位置X -= sngピッチ
            Loop

            ' One pass per strand, until a strand's left bound passes the right fin end.
            Do Until (sng位置X + sng左範囲 > sng右フィン端X)

                sng左円X = sng位置X + sng左オフセットX
                sng左円Y = sng中心Y + sng左オフセットY
                sng右円X = sng位置X + sng右オフセットX
                sng右円Y = sng中心Y + sng右オフセットY

                '描画有無設定
                bln左線 = True
                bln右線 = True
                byt状態 = 0

                ' A left circle that would cut into the left fin-free zone is moved right along
                ' the strand's centre line until it touches the boundary, and its left flank is
                ' dropped. If the right circle already sits exactly on that limit, byt状態 1 keeps
                ' only the right circle as a full circle.
                If (sng左円X < sng左フィン端X + sng丸棒半径) Then
                    bln左線 = False
                    If (sng右円X = sng左フィン端X + sng丸棒半径) Then
                        byt状態 = 1
                    Else
                        sng左円X = sng左フィン端X + sng丸棒半径
                        sngテンポラリーX = sng左円X - sng位置X
                        sngテンポラリーY = sngテンポラリーX * dblタンジェント
                        sng左円Y = sng中心Y + sngテンポラリーY
                    End If
                End If

                ' The arc runs between two opposite tangent points, with the direction set by
                ' int向き, and leaves open the half that the tangent lines cover. 接点1 and 接点2 are
                ' the tangent points on either side of the circle.
                sng左円始X = sng左円X - int向き * sng円X差
                sng左円始Y = sng左円Y - int向き * sng円Y差
                sng左円終X = sng左円X + int向き * sng円X差
                sng左円終Y = sng左円Y + int向き * sng円Y差
                sng左接点1X = sng左円X - sng円X差
                sng左接点1Y = sng左円Y - sng円Y差
                sng左接点2X = sng左円X + sng円X差
                sng左接点2Y = sng左円Y + sng円Y差

                ' Mirror of the left check at the right fin end; byt状態 2 keeps only the left
                ' circle. The check is skipped once state 1 applies.
                If (byt状態 = 0) And (sng右円X > sng右フィン端X - sng丸棒半径) Then
                    bln右線 = False
                    If (sng左円X = sng右フィン端X - sng丸棒半径) Then
                        byt状態 = 2
                    Else
                        sng右円X = sng右フィン端X - sng丸棒半径
                        sngテンポラリーX = sng右円X - sng位置X
                        sngテンポラリーY = sngテンポラリーX * dblタンジェント
                        sng右円Y = sng中心Y + sngテンポラリーY
                    End If
                End If

                sng右円始X = sng右円X + int向き * sng円X差
                sng右円始Y = sng右円Y + int向き * sng円Y差
                sng右円終X = sng右円X - int向き * sng円X差
                sng右円終Y = sng右円Y - int向き * sng円Y差
                sng右接点1X = sng右円X - sng円X差
                sng右接点1Y = sng右円Y - sng円Y差
                sng右接点2X = sng右円X + sng円X差
                sng右接点2Y = sng右円Y + sng円Y差

                ' State 0 draws both circles as arcs with the two tangent lines between them, then
                ' the tube surface lines on each side back to the previous strand.
                If (byt状態 = 0) Then

                    '丸棒円の描画
                    str = "_ARC" & Chr(13) & "C" & Chr(13) & _
                    sng左円X.ToString("0.####") & "," & sng左円Y.ToString("0.####") & Chr(13) & _
                    sng左円始X.ToString("0.####") & "," & sng左円始Y.ToString("0.####") & Chr(13) & _
                    sng左円終X.ToString("0.####") & "," & sng左円終Y.ToString("0.####") & Chr(13)
                    basCAD処理.MSG送信(CInt(hCAD), str)

                    str = "_ARC" & Chr(13) & "C" & Chr(13) & _
                    sng右円X.ToString("0.####") & "," & sng右円Y.ToString("0.####") & Chr(13) & _
                    sng右円始X.ToString("0.####") & "," & sng右円始Y.ToString("0.####") & Chr(13) & _
                    sng右円終X.ToString("0.####") & "," & sng右円終Y.ToString("0.####") & Chr(13)
                    basCAD処理.MSG送信(CInt(hCAD), str)

                    '接線の描画
                    str = "_LINE" & Chr(13) & sng左接点1X.ToString("0.####") & "," & sng左接点1Y.ToString("0.####") & Chr(13) & _
                    sng右接点1X.ToString("0.####") & "," & sng右接点1Y.ToString("0.####") & Chr(13) & Chr(13)
                    ' Each string is sent as typed input: every argument ends with Chr(13), and
                    ' _LINE strings end with a second Chr(13) to close the command after one
                    ' segment.
                    basCAD処理.MSG送信(CInt(hCAD), str)

                    str = "_LINE" & Chr(13) & sng左接点2X.ToString("0.####") & "," & sng左接点2Y.ToString("0.####") & Chr(13) & _
                    sng右接点2X.ToString("0.####") & "," & sng右接点2Y.ToString("0.####") & Chr(13) & Chr(13)
                    basCAD処理.MSG送信(CInt(hCAD), str)

                    '内径線(一方の側)
                    If (Math.Abs(sng左円Y - int向き * sng丸棒半径 - sng中心Y) > sng内筒半径) Then

                        ' The tube surface on this side is drawn only when the left bar's far edge
                        ' lies outside the tube radius. It runs from where this strand leaves the
                        ' surface (on a circle or a flank, whichever reaches the radius) back to
                        ' where the previous such strand left it, or to the left tube end for the
                        ' first.
                        sng始点Y = sng中心Y - int向き * sng内筒半径
                        If (Math.Abs(sng左接点1Y - sng中心Y) >= sng内筒半径) Then
                            If ((rdo図柄上下反転_1.Checked = False) And (sng右接点1Y > sng中心Y + sng内筒半径)) Or ((rdo図柄上下反転_1.Checked = True) And (sng右接点1Y < sng中心Y - sng内筒半径)) Then
                                sngテンポラリーY = sng中心Y - int向き * sng内筒半径 - sng右円Y
                                ' Where a circle meets a horizontal line at height h from its
                                ' centre: x = centre ± √(r² − h²). Abs keeps the root real when
                                ' rounding makes the difference slightly negative.
                                sng始点X = sng右円X - Math.Sqrt(Math.Abs(Math.Pow(sng丸棒半径, 2) - Math.Pow(sngテンポラリーY, 2)))
                            Else
                                sngテンポラリーX = -int向き * sng内筒半径 / dblタンジェント
                                ' Otherwise the surface point is where the strand's flank, a
                                ' half-width off its centre line, reaches the tube radius.
                                sng始点X = sng位置X - sng丸棒円長さ + sngテンポラリーX
                            End If
                        ElseIf (sng左円Y = sng中心Y - int向き * sng内筒半径) Then
                            sng始点X = sng左円X - sng丸棒半径
                        Else
                            sngテンポラリーY = sng中心Y - int向き * sng内筒半径 - sng左円Y
                            sng始点X = sng左円X - Math.Sqrt(Math.Abs(Math.Pow(sng丸棒半径, 2) - Math.Pow(sngテンポラリーY, 2)))
                        End If

                        If (bln上初回 = True) Then
                            sng終点X = sng左端X
                        ElseIf (Math.Abs(sng前上左Y + sng円Y差 - sng中心Y) >= sng内筒半径) Then
                            sngテンポラリーY = sng中心Y - int向き * sng内筒半径 - (sng前上左Y + sng円Y差)
                            sngテンポラリーX = sngテンポラリーY / dblタンジェント
                            sng終点X = sng前上左X + sng円X差 + sngテンポラリーX
                        Else
                            sngテンポラリーY = sng中心Y - int向き * sng内筒半径 - sng前上左Y
                            sng終点X = sng前上左X + Math.Sqrt(Math.Abs(Math.Pow(sng丸棒半径, 2) - Math.Pow(sngテンポラリーY, 2)))
                        End If

                        str = "_LINE" & Chr(13) & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & Chr(13) & _
                        sng終点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & Chr(13) & Chr(13)
                        basCAD処理.MSG送信(CInt(hCAD), str)

                    End If

                    '内径線(他方の側)
                    If (Math.Abs(sng右円Y + int向き * sng丸棒半径 - sng中心Y) > sng内筒半径) Then

                        ' The opposite tube surface line, built the same way with the roles of the
                        ' left and right circles swapped.
                        sng始点Y = sng中心Y + int向き * sng内筒半径
                        If (Math.Abs(sng右接点1Y - sng中心Y) >= sng内筒半径) Then
                            If ((rdo図柄上下反転_1.Checked = False) And (sng左接点1Y < sng中心Y - sng内筒半径)) Or ((rdo図柄上下反転_1.Checked = True) And (sng左接点1Y > sng中心Y + sng内筒半径)) Then
                                If (sng左円Y = sng中心Y + int向き * sng内筒半径) Then
                                    sng始点X = sng左円X - sng丸棒半径
                                Else
                                    sngテンポラリーY = sng中心Y + int向き * sng内筒半径 - sng左円Y
                                    sng始点X = sng左円X - Math.Sqrt(Math.Abs(Math.Pow(sng丸棒半径, 2) - Math.Pow(sngテンポラリーY, 2)))
                                End If
                            Else
                                sngテンポラリーX = int向き * sng内筒半径 / dblタンジェント
                                sng始点X = sng位置X - sng丸棒円長さ + sngテンポラリーX
                            End If
                        Else
                            sngテンポラリーY = sng中心Y + int向き * sng内筒半径 - sng右円Y
                            sng始点X = sng右円X - Math.Sqrt(Math.Abs(Math.Pow(sng丸棒半径, 2) - Math.Pow(sngテンポラリーY, 2)))
                        End If

                        If (bln下初回 = True) Then
                            sng終点X = sng左端X
                        ElseIf (Math.Abs(sng前下右Y + sng円Y差 - sng中心Y) >= sng内筒半径) Then
                            If ((rdo図柄上下反転_1.Checked = False) And (sng前下左Y + sng円Y差 < sng中心Y - sng内筒半径)) Or ((rdo図柄上下反転_1.Checked = True) And (sng前下左Y + sng円Y差 > sng中心Y + sng内筒半径)) Then
                                sngテンポラリーY = sng中心Y + int向き * sng内筒半径 - sng前下左Y
                                sng終点X = sng前下左X + Math.Sqrt(Math.Abs(Math.Pow(sng丸棒半径, 2) - Math.Pow(sngテンポラリーY, 2)))
                            Else
                                sngテンポラリーY = sng中心Y + int向き * sng内筒半径 - (sng前下右Y + sng円Y差)
                                sngテンポラリーX = sngテンポラリーY / dblタンジェント
                                sng終点X = sng前下右X + sng円X差 + sngテンポラリーX
                            End If
                        ElseIf (sng前下右Y = sng中心Y + int向き * sng内筒半径) Then
                            sng終点X = sng前下右X + sng丸棒半径
                        Else
                            sngテンポラリーY = sng中心Y + int向き * sng内筒半径 - sng前下右Y
                            sng終点X = sng前下右X + Math.Sqrt(Math.Abs(Math.Pow(sng丸棒半径, 2) - Math.Pow(sngテンポラリーY, 2)))
                        End If

                        str = "_LINE" & Chr(13) & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & Chr(13) & _
                        sng終点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & Chr(13) & Chr(13)
                        basCAD処理.MSG送信(CInt(hCAD), str)

                    End If

                ElseIf (byt状態 = 2) Then

                    ' States 1 and 2: a strand squeezed against the fin-free limit keeps only one
                    ' bar, drawn as a full circle from its centre and a point one radius to the
                    ' right.
                    str = "_CIRCLE " & sng左円X.ToString("0.####") & "," & sng左円Y.ToString("0.####") & Chr(13) & _
                    (sng左円X + sng丸棒半径).ToString("0.####") & "," & sng左円Y.ToString("0.####") & Chr(13)
                    basCAD処理.MSG送信(CInt(hCAD), str)

                Else

                    str = "_CIRCLE " & sng右円X.ToString("0.####") & "," & sng右円Y.ToString("0.####") & Chr(13) & _
                    (sng右円X + sng丸棒半径).ToString("0.####") & "," & sng右円Y.ToString("0.####") & Chr(13)
                    basCAD処理.MSG送信(CInt(hCAD), str)

                End If

                '左側フィン
                If (bln左線 = True) Then

                    ' Left flank: from the left circle's tangent point down along the fin slope
                    ' for 交差長さ to the tube surface. On the first strand it is dropped if it would
                    ' end left of the fin start. Later it is shortened where it meets the previous
                    ' strand's mirrored flank, or where it enters the previous strand's bar
                    ' circle.
                    sng始点X = sng左円X - sng円X差
                    sng始点Y = sng左円Y + sng円Y差
                    sng終点X = sng左円X - sng円X差 - sng交差長さ
                    sng終点Y = sng中心Y - int向き * sng内筒半径
                    bln描画 = True

                    If (bln上初回 = True) Then
                        If (sng終点X < sng左フィン端X) Then
                            bln描画 = False
                        End If
                    Else
                        ' The two flanks have slopes tan and −tan and start pitch − 2·dx apart, so
                        ' they cross halfway across that gap.
                        sngテンポラリーX = -(sngピッチ - sng円X差 * 2)
                        dbl切片 = -dblタンジェント * sngテンポラリーX
                        sngテンポラリーX = dbl切片 / (-dblタンジェント - dblタンジェント)
                        If (sng始点X + sngテンポラリーX > sng終点X) Then
                            If (sng始点X + sngテンポラリーX > sng前上左X + sng円X差) Then
                                sng終点X = sng始点X + sngテンポラリーX
                                sng終点Y = sng始点Y + sngテンポラリーX * -dblタンジェント
                            Else
                                sngテンポラリーX = sng終点X - sng前上左X
                                sngテンポラリーY = sng終点Y - sng前上左Y
                                ' If the flank's end lies inside the previous bar circle, the
                                ' flank line y = −tan·x + c is intersected with x² + y² = r²
                                ' relative to that circle's centre. This gives (tan²+1)x² −
                                ' 2·tan·c·x + c² − r² = 0, and the larger root stops the flank at
                                ' the circle's right side.
                                If (bas共通処理.距離計算(0, 0, sngテンポラリーX, sngテンポラリーY) < sng丸棒半径) Then
                                    dbl切片 = sngテンポラリーY - (-dblタンジェント * sngテンポラリーX)
                                    dblA = Math.Pow(-dblタンジェント, 2) + 1
                                    dblB = 2 * -dblタンジェント * dbl切片
                                    dblC = Math.Pow(dbl切片, 2) - Math.Pow(sng丸棒半径, 2)
                                    dbl判別式 = Math.Pow(dblB, 2) - 4 * dblA * dblC
                                    sng終点X = (-dblB + Math.Sqrt(Math.Abs(dbl判別式))) / (2 * dblA)
                                    sng終点Y = -dblタンジェント * sng終点X + dbl切片
                                    sng終点X = sng前上左X + sng終点X
                                    sng終点Y = sng前上左Y + sng終点Y
                                End If
                            End If
                        End If
                    End If

                    If (bln描画 = True) Then
                        str = "_LINE" & Chr(13) & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & Chr(13) & _
                        sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & Chr(13) & Chr(13)
                        basCAD処理.MSG送信(CInt(hCAD), str)
                    End If

                End If

                '右側フィン
                If (bln右線 = True) Then

                    ' Right flank: mirror of the left flank, running right and clipped against the
                    ' next strand's flank or bar circle. The next strand's right circle is placed
                    ' the way the loop will place it, including being pulled in to the right fin
                    ' limit.
                    sng始点X = sng右円X + sng円X差
                    sng始点Y = sng右円Y - sng円Y差
                    sng終点X = sng右円X + sng円X差 + sng交差長さ
                    sng終点Y = sng中心Y + int向き * sng内筒半径
                    bln描画 = True

                    If (sng終点X > sng右フィン端X) Then
                        bln描画 = False
                    ElseIf (sng位置X + sngピッチ + sng左範囲 < sng右フィン端X) Then
                        sng点X = sng位置X + sngピッチ + sng右オフセットX
                        sng点Y = sng中心Y + sng右オフセットY
                        bln判定 = True
                        If (sng位置X + sngピッチ + sng右オフセットX > sng右フィン端X - sng丸棒半径) Then
                            If (sng位置X + sngピッチ + sng左オフセットX = sng右フィン端X - sng丸棒半径) Then
                                bln判定 = False
                            Else
                                sng点X = sng右フィン端X - sng丸棒半径
                                sngテンポラリーX = sng点X - (sng位置X + sngピッチ)
                                sngテンポラリーY = sngテンポラリーX * dblタンジェント
                                sng点Y = sng中心Y + sngテンポラリーY
                            End If
                        End If
                        If (bln判定 = True) Then
                            sngテンポラリーX = sngピッチ - sng円X差 * 2
                            dbl切片 = -dblタンジェント * sngテンポラリーX
                            sngテンポラリーX = dbl切片 / (-dblタンジェント - dblタンジェント)
                            If (sng始点X + sngテンポラリーX < sng終点X) Then
                                If (sng始点X + sngテンポラリーX < sng点X - sng円X差) Then
                                    sng終点X = sng始点X + sngテンポラリーX
                                    sng終点Y = sng始点Y + sngテンポラリーX * -dblタンジェント
                                Else
                                    sngテンポラリーX = sng終点X - sng点X
                                    sngテンポラリーY = sng終点Y - sng点Y
                                    If (bas共通処理.距離計算(0, 0, sngテンポラリーX, sngテンポラリーY) < sng丸棒半径) Then
                                        dbl切片 = sngテンポラリーY - (-dblタンジェント * sngテンポラリーX)
                                        dblA = Math.Pow(-dblタンジェント, 2) + 1
                                        dblB = 2 * -dblタンジェント * dbl切片
                                        dblC = Math.Pow(dbl切片, 2) - Math.Pow(sng丸棒半径, 2)
                                        dbl判別式 = Math.Pow(dblB, 2) - 4 * dblA * dblC
                                        ' The smaller root stops the flank at the next circle's
                                        ' left side.
                                        sng終点X = (-dblB - Math.Sqrt(Math.Abs(dbl判別式))) / (2 * dblA)
                                        sng終点Y = -dblタンジェント * sng終点X + dbl切片
                                        sng終点X = sng点X + sng終点X
                                        sng終点Y = sng点Y + sng終点Y
                                    End If
                                End If
                            End If
                        End If
                    End If

                    If (bln描画 = True) Then
                        str = "_LINE" & Chr(13) & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & Chr(13) & _
                        sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & Chr(13) & Chr(13)
                        basCAD処理.MSG送信(CInt(hCAD), str)
                    End If

                End If

                '基準線の出力
                If (chk基準線使用.Checked = True) And (byt状態 = 0) Then
                    ' Reference line through both bar centres of a full strand.
                    bas出力.基準線出力(hCAD, 0, sng左円X, sng左円Y, sng右円X, sng右円Y, 0, 0)
                End If

                ' Advances to the next strand. 前上 and 前下 remember the last strand whose bar
                ' reached past the tube on each side; they are the far ends of the next tube
                ' surface lines.
                sng位置X += sngピッチ

                If (byt状態 = 0) Then
                    If (Math.Abs(sng左円Y - int向き * sng丸棒半径 - sng中心Y) > sng内筒半径) Then
                        sng前上左X = sng左円X
                        sng前上左Y = sng左円Y
                        sng前上右X = sng右円X
                        sng前上右Y = sng右円Y
                        bln上初回 = False
                    End If
                    If (Math.Abs(sng右円Y + int向き * sng丸棒半径 - sng中心Y) > sng内筒半径) Then
                        sng前下左X = sng左円X
                        sng前下左Y = sng左円Y
                        sng前下右X = sng右円X
                        sng前下右Y = sng右円Y
                        bln下初回 = False
                    End If
                End If

                ' DoEvents lets gblnキャンセル change while drawing; on cancel the method returns and
                ' keeps what has already been drawn.
                System.Windows.Forms.Application.DoEvents()
                'キャンセル判定
                If (gblnキャンセル = True) Then Me.Enabled = True : Exit Sub

            Loop

            '右端までの内径線
            sng始点X = sng右端X
            ' After the last strand, each tube surface line is closed from the right tube end back
            ' to the last strand that left the surface, or to the left end if none did.
            sng始点Y = sng中心Y - int向き * sng内筒半径
            If (bln上初回 = True) Then
                sng終点X = sng左端X
            ElseIf ((rdo図柄上下反転_1.Checked = False) And (sng前上右Y + sng円Y差 > sng中心Y + sng内筒半径)) Or ((rdo図柄上下反転_1.Checked = True) And (sng前上右Y + sng円Y差 < sng中心Y - sng内筒半径)) Then
                sngテンポラリーY = sng中心Y - int向き * sng内筒半径 - sng前上右Y
                sng終点X = sng前上右X + Math.Sqrt(Math.Abs(Math.Pow(sng丸棒半径, 2) - Math.Pow(sngテンポラリーY, 2)))
            Else
                sngテンポラリーY = sng中心Y - int向き * sng内筒半径 - (sng前上左Y + sng円Y差)
                sngテンポラリーX = sngテンポラリーY / dblタンジェント
                sng終点X = sng前上左X + sng円X差 + sngテンポラリーX
            End If
            str = "_LINE" & Chr(13) & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & Chr(13) & _
            sng終点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & Chr(13) & Chr(13)
            basCAD処理.MSG送信(CInt(hCAD), str)

            sng始点Y = sng中心Y + int向き * sng内筒半径
            If (bln下初回 = True) Then
                sng終点X = sng左端X
            ElseIf (Math.Abs(sng前下右Y + sng円Y差 - sng中心Y) >= sng内筒半径) Then
                sngテンポラリーY = sng中心Y + int向き * sng内筒半径 - (sng前下右Y + sng円Y差)
                sngテンポラリーX = sngテンポラリーY / dblタンジェント
                sng終点X = sng前下右X + sng円X差 + sngテンポラリーX
            ElseIf (sng前下右Y = sng中心Y + int向き * sng内筒半径) Then
                sng終点X = sng前下右X + sng丸棒半径
            Else
                sngテンポラリーY = sng前下右Y - (sng中心Y + int向き * sng内筒半径)
                sng終点X = sng前下右X + Math.Sqrt(Math.Abs(Math.Pow(sng丸棒半径, 2) - Math.Pow(sngテンポラリーY, 2)))
            End If
            str = "_LINE" & Chr(13) & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & Chr(13) & _
            sng終点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & Chr(13) & Chr(13)
            basCAD処理.MSG送信(CInt(hCAD), str)

        Else

            '削り出し:1条分の線分を作成
            intCount = 0
            ' Machined branch: one strand is built once as a segment table relative to its
            ' position and the tube centre, then replayed every pitch with clipping at the fin
            ' ends. Entries 0 and 1 are the two flanks of the fin band, crossing the full fin
            ' diameter and offset by ±丸棒円長さ.
            aryLeft_X(intCount) = sng一条長さ * 0.5 - sng丸棒円長さ
            aryLeft_Y(intCount) = int向き * sng外径半径
            aryRight_X(intCount) = -sng一条長さ * 0.5 - sng丸棒円長さ
            aryRight_Y(intCount) = -int向き * sng外径半径
            intCount += 1

            aryLeft_X(intCount) = -sng一条長さ * 0.5 + sng丸棒円長さ
            aryLeft_Y(intCount) = -int向き * sng外径半径
            aryRight_X(intCount) = sng一条長さ * 0.5 + sng丸棒円長さ
            aryRight_Y(intCount) = int向き * sng外径半径
            intCount += 1

            ' Entries 2 and 3 are groove lines from 溝点2, mirrored through the strand centre. They
            ' end at 溝点1 when that point lies inside the tube; otherwise they end on the tube
            ' surface at span/2 + 溝円長さ.
            aryLeft_X(intCount) = sng溝点2X
            aryLeft_Y(intCount) = int向き * sng溝点2Y
            aryLeft_X(intCount + 1) = -sng溝点2X
            aryLeft_Y(intCount + 1) = -int向き * sng溝点2Y

            If (sng溝点1Y < sng内筒半径) Then
                aryRight_X(intCount) = sng溝点1X
                aryRight_Y(intCount) = int向き * sng溝点1Y
                aryRight_X(intCount + 1) = -sng溝点1X
                aryRight_Y(intCount + 1) = -int向き * sng溝点1Y
                intCount += 2
            Else
                aryRight_X(intCount) = sng一条長さ * 0.5 + sng溝円長さ
                aryRight_Y(intCount) = int向き * sng内筒半径
                aryRight_X(intCount + 1) = -sng一条長さ * 0.5 - sng溝円長さ
                aryRight_Y(intCount + 1) = -int向き * sng内筒半径
                intCount += 2

                ' Extra tube-surface entries from the groove end, running about one pitch along to
                ' where the neighbouring flank reaches the surface.
                If (bln溝はみ出し = True) Then
                    aryLeft_X(intCount) = sng一条長さ * 0.5 + sng溝円長さ
                    aryLeft_Y(intCount) = int向き * sng内筒半径
                    aryRight_Y(intCount) = int向き * sng内筒半径
                    aryLeft_X(intCount + 1) = -sng一条長さ * 0.5 - sng溝円長さ
                    aryLeft_Y(intCount + 1) = -int向き * sng内筒半径
                    aryRight_Y(intCount + 1) = -int向き * sng内筒半径
                    sngテンポラリーY = -int向き * sngフィン高さ
                    sngテンポラリーX = sngテンポラリーY / dblタンジェント
                    aryRight_X(intCount) = sng一条長さ * 0.5 + sngピッチ - sng丸棒円長さ + sngテンポラリーX
                    aryRight_X(intCount + 1) = -sng一条長さ * 0.5 - sngピッチ + sng丸棒円長さ - sngテンポラリーX
                    intCount += 2
                End If
            End If

            '交差部分
            If (sng交差長さ > sngピッチ * 0.5 - sng丸棒円長さ) Then
                ' Crossing parts: from each fin tip a flank runs toward the tube for 交差長さ, but it
                ' stops at the midpoint between strands (half a pitch less the band half-width) if
                ' it would get that far first.
                sngテンポラリーX = sngピッチ * 0.5 - sng丸棒円長さ
                sngテンポラリーY = sngテンポラリーX * -dblタンジェント
            Else
                sngテンポラリーX = sng交差長さ
                sngテンポラリーY = -int向き * sngフィン高さ
            End If

            aryLeft_X(intCount) = sng一条長さ * 0.5 + sng丸棒円長さ
            aryLeft_Y(intCount) = int向き * sng外径半径
            aryRight_X(intCount) = sng一条長さ * 0.5 + sng丸棒円長さ + sngテンポラリーX
            aryRight_Y(intCount) = int向き * sng外径半径 + sngテンポラリーY
            intCount += 1

            aryLeft_X(intCount) = -sng一条長さ * 0.5 - sng丸棒円長さ
            aryLeft_Y(intCount) = -int向き * sng外径半径
            aryRight_X(intCount) = -sng一条長さ * 0.5 - sng丸棒円長さ - sngテンポラリーX
            aryRight_Y(intCount) = -int向き * sng外径半径 - sngテンポラリーY
            intCount += 1

            '外径線
            aryLeft_X(intCount) = -sng一条長さ * 0.5 + sng丸棒円長さ
            ' Outer-diameter caps: short horizontal segments, 2·丸棒円長さ long, at the fin diameter
            ' that close each end of the band.
            aryLeft_Y(intCount) = -int向き * sng外径半径
            aryRight_X(intCount) = -sng一条長さ * 0.5 - sng丸棒円長さ
            aryRight_Y(intCount) = -int向き * sng外径半径
            intCount += 1

            aryLeft_X(intCount) = sng一条長さ * 0.5 + sng丸棒円長さ
            aryLeft_Y(intCount) = int向き * sng外径半径
            aryRight_X(intCount) = sng一条長さ * 0.5 - sng丸棒円長さ
            aryRight_Y(intCount) = int向き * sng外径半径
            intCount += 1

            '基準線の長さ
            sngテンポラリーX = Math.Sqrt(Math.Abs(Math.Pow(msng余分長さ, 2) / (Math.Pow(dblタンジェント, 2) + 1)))
            ' The strand reference line follows the fin direction and is lengthened by 余分長さ at
            ' both ends: dx = e/√(tan²+1), dy = tan·dx.
            sngテンポラリーY = dblタンジェント * sngテンポラリーX
            sng左オフセットX = -(sng一条長さ * 0.5) - sngテンポラリーX
            sng左オフセットY = -int向き * sng外径半径 - sngテンポラリーY
            sng右オフセットX = sng一条長さ * 0.5 + sngテンポラリーX
            sng右オフセットY = int向き * sng外径半径 + sngテンポラリーY

            '1条分の範囲
            sng右範囲 = 0
            sng左範囲 = 0
            ' The strand's extent is the minimum and maximum x over all table entries; both start
            ' at 0, so the strand position always lies inside the range.
            For intCounter = 0 To intCount - 1
                If (sng右範囲 < aryLeft_X(intCounter)) Then
                    sng右範囲 = aryLeft_X(intCounter)
                End If
                If (sng左範囲 > aryLeft_X(intCounter)) Then
                    sng左範囲 = aryLeft_X(intCounter)
                End If
                If (sng右範囲 < aryRight_X(intCounter)) Then
                    sng右範囲 = aryRight_X(intCounter)
                End If
                If (sng左範囲 > aryRight_X(intCounter)) Then
                    sng左範囲 = aryRight_X(intCounter)
                End If
            Next

            ' Set when a tube-surface segment is extended to a tube end, so the fin-free tube line
            ' on that side is not drawn a second time.
            bln左端線1 = False
            bln左端線2 = False
            bln右端線1 = False
            bln右端線2 = False

            ' Same anchoring as in the round-bar branch, using this table's extent.
            sng位置X = sng中央X + sng開始ずれ - sng一条長さ * 0.5
            Do Until (sng位置X - sngピッチ + sng右範囲 < sng左フィン端X)
                sng位置X -= sngピッチ
            Loop

            ' The >= test ends the loop when a strand's left bound lands exactly on the right fin
            ' end.
            Do Until (sng位置X + sng左範囲 >= sng右フィン端X)

                bln左区間 = False
                bln右区間 = False

                For intCounter = 0 To intCount - 1

                    ' Each segment is oriented left to right so that the start is its left end
                    ' before clipping.
                    If (aryLeft_X(intCounter) <= aryRight_X(intCounter)) Then
                        sng始点X = sng位置X + aryLeft_X(intCounter)
                        sng始点Y = sng中心Y + aryLeft_Y(intCounter)
                        sng終点X = sng位置X + aryRight_X(intCounter)
                        sng終点Y = sng中心Y + aryRight_Y(intCounter)
                    Else
                        sng始点X = sng位置X + aryRight_X(intCounter)
                        sng始点Y = sng中心Y + aryRight_Y(intCounter)
                        sng終点X = sng位置X + aryLeft_X(intCounter)
                        sng終点Y = sng中心Y + aryLeft_Y(intCounter)
                    End If

                    ' A segment is used if either end lies strictly inside the fin region, or if
                    ' it spans the whole region.
                    If ((sng始点X > sng左フィン端X) And (sng始点X < sng右フィン端X)) Or ((sng終点X > sng左フィン端X) And (sng終点X < sng右フィン端X)) Or ((sng始点X <= sng左フィン端X) And (sng終点X >= sng右フィン端X)) Then

                        '左端の処理
                        If (sng始点X <= sng左フィン端X) Then
                            ' A horizontal segment at the tube surface crossing the left fin end
                            ' is extended to the tube's left end instead of being cut, and flags
                            ' its side. Other segments are cut at the fin end by linear
                            ' interpolation along their own slope. dblタンジェント is reused as a
                            ' scratch slope; everything that needed the fin slope was built before
                            ' this loop.
                            If (sng始点Y = sng終点Y) And ((sng始点Y = sng中心Y + sng内筒半径) Or (sng始点Y = sng中心Y - sng内筒半径)) Then
                                sng始点X = sng左端X
                                If (sng始点Y = sng中心Y + int向き * sng内筒半径) Then
                                    bln左端線2 = True
                                Else
                                    bln左端線1 = True
                                End If
                            ElseIf (sng始点X < sng左フィン端X) Then
                                If (sng始点Y <> sng終点Y) Then
                                    dblタンジェント = (sng終点Y - sng始点Y) / (sng終点X - sng始点X)
                                    sngテンポラリーX = sng左フィン端X - sng始点X
                                    sngテンポラリーY = sngテンポラリーX * dblタンジェント
                                    sng始点Y += sngテンポラリーY
                                End If
                                sng始点X = sng左フィン端X
                            End If

                            ' With no left fin-free width, the cut points join the tube's end line
                            ' and widen its extent. Otherwise they are collected per strand for a
                            ' boundary line at the fin end.
                            If (msng左フィン無し幅 = 0) Then
                                If (sng左端最大Y < sng始点Y) Then
                                    sng左端最大Y = sng始点Y
                                End If
                                If (sng左端最小Y > sng始点Y) Then
                                    sng左端最小Y = sng始点Y
                                End If
                            ElseIf (bln左区間 = False) Then
                                sng左区間最大Y = sng始点Y
                                sng左区間最小Y = sng始点Y
                                bln左区間 = True
                            Else
                                If (sng左区間最大Y < sng始点Y) Then
                                    sng左区間最大Y = sng始点Y
                                End If
                                If (sng左区間最小Y > sng始点Y) Then
                                    sng左区間最小Y = sng始点Y
                                End If
                            End If
                        End If

                        '右端の処理
                        If (sng終点X >= sng右フィン端X) Then
                            ' The right end follows the same rules, mirrored.
                            If (sng始点Y = sng終点Y) And ((sng始点Y = sng中心Y + sng内筒半径) Or (sng始点Y = sng中心Y - sng内筒半径)) Then
                                sng終点X = sng右端X
                                If (sng始点Y = sng中心Y + int向き * sng内筒半径) Then
                                    bln右端線2 = True
                                Else
                                    bln右端線1 = True
                                End If
                            ElseIf (sng終点X > sng右フィン端X) Then
                                If (sng始点Y <> sng終点Y) Then
                                    dblタンジェント = (sng終点Y - sng始点Y) / (sng終点X - sng始点X)
                                    sngテンポラリーX = sng右フィン端X - sng終点X
                                    sngテンポラリーY = sngテンポラリーX * dblタンジェント
                                    sng終点Y += sngテンポラリーY
                                End If
                                sng終点X = sng右フィン端X
                            End If

                            If (msng右フィン無し幅 = 0) Then
                                If (sng終点Y > sng右端最大Y) Then
                                    sng右端最大Y = sng終点Y
                                End If
                                If (sng終点Y < sng右端最小Y) Then
                                    sng右端最小Y = sng終点Y
                                End If
                            ElseIf (bln右区間 = False) Then
                                sng右区間最大Y = sng終点Y
                                sng右区間最小Y = sng終点Y
                                bln右区間 = True
                            Else
                                If (sng右区間最大Y < sng終点Y) Then
                                    sng右区間最大Y = sng終点Y
                                End If
                                If (sng右区間最小Y > sng終点Y) Then
                                    sng右区間最小Y = sng終点Y
                                End If
                            End If
                        End If

                        str = "_LINE" & Chr(13) & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & Chr(13) & _
                        sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & Chr(13) & Chr(13)
                        basCAD処理.MSG送信(CInt(hCAD), str)

                    End If

                Next

                'フィン無し幅との境界線
                If (bln左区間 = True) Then
                    ' Vertical line at the fin end joining this strand's highest and lowest cut
                    ' points.
                    str = "_LINE" & Chr(13) & sng左フィン端X.ToString("0.####") & "," & sng左区間最大Y.ToString("0.####") & Chr(13) & _
                    sng左フィン端X.ToString("0.####") & "," & sng左区間最小Y.ToString("0.####") & Chr(13) & Chr(13)
                    basCAD処理.MSG送信(CInt(hCAD), str)
                End If
                If (bln右区間 = True) Then
                    str = "_LINE" & Chr(13) & sng右フィン端X.ToString("0.####") & "," & sng右区間最大Y.ToString("0.####") & Chr(13) & _
                    sng右フィン端X.ToString("0.####") & "," & sng右区間最小Y.ToString("0.####") & Chr(13) & Chr(13)
                    basCAD処理.MSG送信(CInt(hCAD), str)
                End If

                '基準線の出力
                If (chk基準線使用.Checked = True) Then
                    ' Strand reference line, clipped to the fin region with the same interpolation
                    ' as the segments.
                    sng始点X = sng位置X + sng左オフセットX
                    sng始点Y = sng中心Y + sng左オフセットY
                    sng終点X = sng位置X + sng右オフセットX
                    sng終点Y = sng中心Y + sng右オフセットY
                    If ((sng始点X > sng左フィン端X) And (sng始点X < sng右フィン端X)) Or ((sng終点X > sng左フィン端X) And (sng終点X < sng右フィン端X)) Or ((sng始点X <= sng左フィン端X) And (sng終点X >= sng右フィン端X)) Then
                        If (sng始点X < sng左フィン端X) Then
                            If (sng始点Y <> sng終点Y) Then
                                dblタンジェント = (sng終点Y - sng始点Y) / (sng終点X - sng始点X)
                                sngテンポラリーX = sng左フィン端X - sng始点X
                                sngテンポラリーY = sngテンポラリーX * dblタンジェント
                                sng始点Y += sngテンポラリーY
                            End If
                            sng始点X = sng左フィン端X
                        End If
                        If (sng終点X > sng右フィン端X) Then
                            If (sng始点Y <> sng終点Y) Then
                                dblタンジェント = (sng終点Y - sng始点Y) / (sng終点X - sng始点X)
                                sngテンポラリーX = sng右フィン端X - sng終点X
                                sngテンポラリーY = sngテンポラリーX * dblタンジェント
                                sng終点Y += sngテンポラリーY
                            End If
                            sng終点X = sng右フィン端X
                        End If
                        bas出力.基準線出力(hCAD, 0, sng始点X, sng始点Y, sng終点X, sng終点Y, 0, 0)
                    End If
                End If

                sng位置X += sngピッチ

                System.Windows.Forms.Application.DoEvents()
                'キャンセル判定
                If (gblnキャンセル = True) Then Me.Enabled = True : Exit Sub

            Loop

            'フィン無し部分の内径線
            If (msng左フィン無し幅 > 0) Then
                ' Tube surface lines across each fin-free end, except on a side where a strand's
                ' tube segment already ran to the end.
                If (bln左端線1 = False) Then
                    str = "_LINE" & Chr(13) & sng左端X.ToString("0.####") & "," & (sng中心Y - int向き * sng内筒半径).ToString("0.####") & Chr(13) & _
                    sng左フィン端X.ToString("0.####") & "," & (sng中心Y - int向き * sng内筒半径).ToString("0.####") & Chr(13) & Chr(13)
                    basCAD処理.MSG送信(CInt(hCAD), str)
                End If
                If (bln左端線2 = False) Then
                    str = "_LINE" & Chr(13) & sng左端X.ToString("0.####") & "," & (sng中心Y + int向き * sng内筒半径).ToString("0.####") & Chr(13) & _
                    sng左フィン端X.ToString("0.####") & "," & (sng中心Y + int向き * sng内筒半径).ToString("0.####") & Chr(13) & Chr(13)
                    basCAD処理.MSG送信(CInt(hCAD), str)
                End If
            End If
            If (msng右フィン無し幅 > 0) Then
                If (bln右端線1 = False) Then
                    str = "_LINE" & Chr(13) & sng右端X.ToString("0.####") & "," & (sng中心Y - int向き * sng内筒半径).ToString("0.####") & Chr(13) & _
                    sng右フィン端X.ToString("0.####") & "," & (sng中心Y - int向き * sng内筒半径).ToString("0.####") & Chr(13) & Chr(13)
                    basCAD処理.MSG送信(CInt(hCAD), str)
                End If
                If (bln右端線2 = False) Then
                    str = "_LINE" & Chr(13) & sng右端X.ToString("0.####") & "," & (sng中心Y + int向き * sng内筒半径).ToString("0.####") & Chr(13) & _
                    sng右フィン端X.ToString("0.####") & "," & (sng中心Y + int向き * sng内筒半径).ToString("0.####") & Chr(13) & Chr(13)
                    basCAD処理.MSG送信(CInt(hCAD), str)
                End If
            End If

        End If

        '穴描画
        If ((chk左穴使用.Checked = True) And (msng左フィン無し幅 > 0)) Or ((chk右穴使用.Checked = True) And (msng右フィン無し幅 > 0)) Then

            ' Holes are drawn first at the left position when the left hole is active, otherwise
            ' at the right position.
            If (chk左穴使用.Checked = True) And (msng左フィン無し幅 > 0) Then
                sng位置X = sng左端X + msng左穴位置幅
            Else
                sng位置X = sng右端X - msng右穴位置幅
            End If

            sng穴半径 = msng穴径 * 0.5

            For intCounter = 1 To 2

                For int穴 = 1 To mbyt穴条数

                    ' Holes are spaced evenly around the tube: angle = start + (k−1)·360/count,
                    ' wrapped into 0..360. Example start 30, 4 holes: 30, 120, 210, 300.
                    sng角度 = msng穴開始角度 + (int穴 - 1) * 360! / mbyt穴条数
                    If (sng角度 >= 360) Then
                        sng角度 -= 360
                    ElseIf (sng角度 < 0) Then
                        sng角度 += 360
                    End If

                    ' Angle 0 puts the hole at axis height on the drawn side, so it is a full
                    ' circle. Angle 180, the same height on the other side, is skipped. Every
                    ' other angle becomes ellipse arcs.
                    If (sng角度 = 0) Then

                        str = "_CIRCLE " & sng位置X.ToString("0.####") & "," & sng中心Y.ToString("0.####") & Chr(13) & _
                        (sng位置X + sng穴半径).ToString("0.####") & "," & sng中心Y.ToString("0.####") & Chr(13)
                        basCAD処理.MSG送信(CInt(hCAD), str)

                    ElseIf (sng角度 <> 180) Then

                        byt左楕円 = 0
                        byt右楕円 = 0

                        ' At 90 and 270 the hole sits on the top or bottom outline. Its ellipse is
                        ' centred on the tube edge, and the arc ends √(R² − r²) from the axis,
                        ' where the hole's edge meets the tube.
                        If (sng角度 = 90) Or (sng角度 = 270) Then

                            sngテンポラリーY = Math.Sqrt(Math.Abs(Math.Pow(sng内筒半径, 2) - Math.Pow(sng穴半径, 2)))
                            If (sng角度 = 90) Then
                                byt右楕円 = 1
                                sng楕円Y = sng中心Y + sng内筒半径
                                sng右楕円Y = sng中心Y + sngテンポラリーY
                            Else
                                byt左楕円 = 1
                                sng楕円Y = sng中心Y - sng内筒半径
                                sng左楕円Y = sng中心Y - sngテンポラリーY
                            End If

                        Else

                            ' For other angles the hole centre projects to height R·sin(angle). In
                            ' the tube's cross-section the hole edges lie r either side of the
                            ' radius line at that angle. Each edge is intersected with the tube
                            ' circle (a quadratic in x) to get the heights the ellipse arcs must
                            ' reach. int符号1 and int符号2 choose the root and the side for the
                            ' quadrant.
                            sng穴cos = sng内筒半径 * Math.Cos(sng角度 * (gconPi / 180))
                            sng穴sin = sng内筒半径 * Math.Sin(sng角度 * (gconPi / 180))
                            sng楕円Y = sng中心Y + sng穴sin
                            ' The radius line's slope is finite and non-zero here, because angles
                            ' 0, 90, 180 and 270 were handled above.
                            dblタンジェント = sng穴sin / sng穴cos
                            dbl傾き = -1 / dblタンジェント

                            If ((sng角度 > 0) And (sng角度 < 90)) Or ((sng角度 > 270) And (sng角度 < 360)) Then
                                int符号1 = 1
                            Else
                                int符号1 = -1
                            End If
                            If (sng角度 > 0) And (sng角度 < 180) Then
                                int符号2 = 1
                            Else
                                int符号2 = -1
                            End If

                            '右側の交点
                            sngテンポラリーX = int符号2 * Math.Sqrt(Math.Abs(Math.Pow(sng穴半径, 2) / (Math.Pow(dbl傾き, 2) + 1)))
                            sngテンポラリーY = dbl傾き * sngテンポラリーX
                            dbl切片 = sngテンポラリーY - dblタンジェント * sngテンポラリーX
                            dblA = 1 + Math.Pow(dblタンジェント, 2)
                            dblB = 2 * dblタンジェント * dbl切片
                            dblC = Math.Pow(dbl切片, 2) - Math.Pow(sng内筒半径, 2)
                            sng交点X = (-dblB + int符号1 * Math.Sqrt(Math.Abs(Math.Pow(dblB, 2) - 4 * dblA * dblC))) / (2 * dblA)
                            sng交点Y = dblタンジェント * sng交点X + dbl切片

                            ' byt右楕円 and byt左楕円 take four values. 0 means no arc, 1 a half ellipse
                            ' between the horizontal ends, 2 an arc cut off at the tube outline,
                            ' and 3 an arc past the outline drawn in two pieces. 円弧幅 is the
                            ' half-width at the cut.
                            If (sng角度 > 0) And (sng角度 < 90) Then
                                byt右楕円 = 1
                                sng右楕円Y = sng中心Y + sng交点Y
                            ElseIf (sng角度 > 90) And (sng角度 < 180) Then
                                If (sng交点X > 0) Then
                                    byt右楕円 = 2
                                    sng右楕円Y = sng中心Y + sng交点Y
                                    dbl切片2 = sng交点Y - dbl傾き * sng交点X
                                    sng点X = (sng内筒半径 - dbl切片2) / (dbl傾き - dblタンジェント)
                                    sng点Y = dblタンジェント * sng点X + sng内筒半径
                                    dbl距離 = bas共通処理.距離計算(sng点Y, sng点X, sng交点Y, sng交点X)
                                    dbl高さ = sng内筒半径 - Math.Abs(sng交点Y)
                                    dbl割合 = dbl高さ / dbl距離
                                    sng楕円Y = sng中心Y + sng穴sin + sng穴半径 * dbl割合
                                    sng円弧幅 = Math.Sqrt(Math.Abs(Math.Pow(sng穴半径, 2) - Math.Pow(sng穴半径 - dbl距離, 2)))
                                End If
                            ElseIf (sng角度 > 270) And (sng角度 < 360) Then
                                If (sng交点X >= 0) Then
                                    byt右楕円 = 1
                                    sng右楕円Y = sng中心Y + sng交点Y
                                Else
                                    byt右楕円 = 3
                                    dbl切片2 = sng交点Y - dbl傾き * sng交点X
                                    sng点X = (-sng内筒半径 - dbl切片2) / (dbl傾き - dblタンジェント)
                                    sng点Y = dblタンジェント * sng点X - sng内筒半径
                                    dbl距離 = sng穴半径 - bas共通処理.距離計算(sng点Y, sng点X, sng交点Y, sng交点X)
                                    dbl高さ = sng内筒半径 - Math.Abs(sng穴sin)
                                    dbl割合 = dbl高さ / dbl距離
                                    sng右楕円Y = sng中心Y + sng穴sin - sng穴半径 * dbl割合
                                    sng円弧幅 = Math.Sqrt(Math.Abs(Math.Pow(sng穴半径, 2) - Math.Pow(dbl距離, 2)))
                                End If
                            End If

                            '左側の交点
                            If (sng角度 > 0) And (sng角度 < 180) Then
                                int符号2 = -1
                            Else
                                int符号2 = 1
                            End If
                            sngテンポラリーX = int符号2 * Math.Sqrt(Math.Abs(Math.Pow(sng穴半径, 2) / (Math.Pow(dbl傾き, 2) + 1)))
                            sngテンポラリーY = dbl傾き * sngテンポラリーX
                            dbl切片 = sngテンポラリーY - dblタンジェント * sngテンポラリーX
                            dblA = 1 + Math.Pow(dblタンジェント, 2)
                            dblB = 2 * dblタンジェント * dbl切片
                            dblC = Math.Pow(dbl切片, 2) - Math.Pow(sng内筒半径, 2)
                            sng交点X = (-dblB + int符号1 * Math.Sqrt(Math.Abs(Math.Pow(dblB, 2) - 4 * dblA * dblC))) / (2 * dblA)
                            sng交点Y = dblタンジェント * sng交点X + dbl切片

                            If (sng角度 > 0) And (sng角度 < 90) Then
                                If (sng交点X >= 0) Then
                                    byt左楕円 = 1
                                    sng左楕円Y = sng中心Y + sng交点Y
                                Else
                                    byt左楕円 = 3
                                    dbl切片2 = sng交点Y - dbl傾き * sng交点X
                                    sng点X = (sng内筒半径 - dbl切片2) / (dbl傾き - dblタンジェント)
                                    sng点Y = dblタンジェント * sng点X + sng内筒半径
                                    dbl距離 = sng穴半径 - bas共通処理.距離計算(sng点Y, sng点X, sng交点Y, sng交点X)
                                    dbl高さ = sng内筒半径 - Math.Abs(sng穴sin)
                                    dbl割合 = dbl高さ / dbl距離
                                    sng左楕円Y = sng中心Y + sng穴sin + sng穴半径 * dbl割合
                                    sng円弧幅 = Math.Sqrt(Math.Abs(Math.Pow(sng穴半径, 2) - Math.Pow(dbl距離, 2)))
                                End If
                            ElseIf (sng角度 > 180) And (sng角度 < 270) Then
                                If (sng交点X > 0) Then
                                    byt左楕円 = 2
                                    sng左楕円Y = sng中心Y + sng交点Y
                                    dbl切片2 = sng交点Y - dbl傾き * sng交点X
                                    sng点X = (-sng内筒半径 - dbl切片2) / (dbl傾き - dblタンジェント)
                                    sng点Y = dblタンジェント * sng点X - sng内筒半径
                                    dbl距離 = bas共通処理.距離計算(sng点Y, sng点X, sng交点Y, sng交点X)
                                    dbl高さ = sng内筒半径 - Math.Abs(sng交点Y)
                                    dbl割合 = dbl高さ / dbl距離
                                    sng楕円Y = sng中心Y + sng穴sin - sng穴半径 * dbl割合
                                    sng円弧幅 = Math.Sqrt(Math.Abs(Math.Pow(sng穴半径, 2) - Math.Pow(sng穴半径 - dbl距離, 2)))
                                End If
                            ElseIf (sng角度 > 270) And (sng角度 < 360) Then
                                byt左楕円 = 1
                                sng左楕円Y = sng中心Y + sng交点Y
                            End If

                        End If

                        '左側の楕円弧
                        If (byt左楕円 <> 0) Then

                            ' The _ELLIPSE string with A and C supplies the centre, an axis end
                            ' one hole radius across, the other axis end at the intersection
                            ' height, then the arc's start and end points.
                            str = "_ELLIPSE" & Chr(13) & "A" & Chr(13) & "C" & Chr(13) & _
                            sng位置X.ToString("0.####") & "," & sng楕円Y.ToString("0.####") & Chr(13) & _
                            (sng位置X + sng穴半径).ToString("0.####") & "," & sng楕円Y.ToString("0.####") & Chr(13) & _
                            sng位置X.ToString("0.####") & "," & sng左楕円Y.ToString("0.####") & Chr(13)

                            ' Case 3 sends its first piece here, then rebuilds str for the second
                            ' piece, which the common send after End Select delivers.
                            Select Case byt左楕円

                                Case 1

                                    str = str & (sng位置X + sng穴半径).ToString("0.####") & "," & sng楕円Y.ToString("0.####") & Chr(13) & _
                                    (sng位置X - sng穴半径).ToString("0.####") & "," & sng楕円Y.ToString("0.####") & Chr(13)

                                Case 2

                                    str = str & (sng位置X + sng円弧幅).ToString("0.####") & "," & (sng中心Y - sng内筒半径).ToString("0.####") & Chr(13) & _
                                    (sng位置X - sng円弧幅).ToString("0.####") & "," & (sng中心Y - sng内筒半径).ToString("0.####") & Chr(13)

                                Case 3

                                    str = str & (sng位置X + sng穴半径).ToString("0.####") & "," & sng楕円Y.ToString("0.####") & Chr(13) & _
                                    (sng位置X + sng円弧幅).ToString("0.####") & "," & (sng中心Y + sng内筒半径).ToString("0.####") & Chr(13)
                                    basCAD処理.MSG送信(CInt(hCAD), str)

                                    str = "_ELLIPSE" & Chr(13) & "A" & Chr(13) & "C" & Chr(13) & _
                                    sng位置X.ToString("0.####") & "," & sng楕円Y.ToString("0.####") & Chr(13) & _
                                    (sng位置X + sng穴半径).ToString("0.####") & "," & sng楕円Y.ToString("0.####") & Chr(13) & _
                                    sng位置X.ToString("0.####") & "," & sng左楕円Y.ToString("0.####") & Chr(13) & _
                                    (sng位置X - sng円弧幅).ToString("0.####") & "," & (sng中心Y + sng内筒半径).ToString("0.####") & Chr(13) & _
                                    (sng位置X - sng穴半径).ToString("0.####") & "," & sng楕円Y.ToString("0.####") & Chr(13)

                            End Select
                            basCAD処理.MSG送信(CInt(hCAD), str)

                        End If

                        '右側の楕円弧
                        If (byt右楕円 <> 0) Then

                            str = "_ELLIPSE" & Chr(13) & "A" & Chr(13) & "C" & Chr(13) & _
                            sng位置X.ToString("0.####") & "," & sng楕円Y.ToString("0.####") & Chr(13) & _
                            (sng位置X - sng穴半径).ToString("0.####") & "," & sng楕円Y.ToString("0.####") & Chr(13) & _
                            sng位置X.ToString("0.####") & "," & sng右楕円Y.ToString("0.####") & Chr(13)

                            Select Case byt右楕円

                                Case 1

                                    str = str & (sng位置X - sng穴半径).ToString("0.####") & "," & sng楕円Y.ToString("0.####") & Chr(13) & _
                                    (sng位置X + sng穴半径).ToString("0.####") & "," & sng楕円Y.ToString("0.####") & Chr(13)

                                Case 2

                                    str = str & (sng位置X - sng円弧幅).ToString("0.####") & "," & (sng中心Y + sng内筒半径).ToString("0.####") & Chr(13) & _
                                    (sng位置X + sng円弧幅).ToString("0.####") & "," & (sng中心Y + sng内筒半径).ToString("0.####") & Chr(13)

                                Case 3

                                    str = str & (sng位置X - sng穴半径).ToString("0.####") & "," & sng楕円Y.ToString("0.####") & Chr(13) & _
                                    (sng位置X - sng円弧幅).ToString("0.####") & "," & (sng中心Y - sng内筒半径).ToString("0.####") & Chr(13)
                                    basCAD処理.MSG送信(CInt(hCAD), str)

                                    str = "_ELLIPSE" & Chr(13) & "A" & Chr(13) & "C" & Chr(13) & _
                                    sng位置X.ToString("0.####") & "," & sng楕円Y.ToString("0.####") & Chr(13) & _
                                    (sng位置X - sng穴半径).ToString("0.####") & "," & sng楕円Y.ToString("0.####") & Chr(13) & _
                                    sng位置X.ToString("0.####") & "," & sng右楕円Y.ToString("0.####") & Chr(13) & _
                                    (sng位置X + sng円弧幅).ToString("0.####") & "," & (sng中心Y - sng内筒半径).ToString("0.####") & Chr(13) & _
                                    (sng位置X + sng穴半径).ToString("0.####") & "," & sng楕円Y.ToString("0.####") & Chr(13)

                            End Select
                            basCAD処理.MSG送信(CInt(hCAD), str)

                        End If

                    End If

                    ' On cancel in the hole loop the progress form is closed before returning.
                    System.Windows.Forms.Application.DoEvents()
                    'キャンセル判定
                    If (gblnキャンセル = True) Then
                        mfrm処理中.Close()
                        System.Windows.Forms.Application.DoEvents()
                        Me.Enabled = True
                        Exit Sub
                    End If

                Next

                '基準線の出力
                If (chk基準線使用.Checked = True) Then
                    ' Hole reference lines: a vertical line through the hole position spanning the
                    ' tube plus 余分長さ, and a horizontal line, hole width plus 余分長さ each side, at
                    ' each hole whose angle lies in (0,90) or (270,360).
                    bas出力.基準線出力(hCAD, 0, sng位置X, sng中心Y + sng内筒半径 + msng余分長さ, sng位置X, sng中心Y - sng内筒半径 - msng余分長さ, 0, 0)
                    sng始点X = sng位置X - sng穴半径 - msng余分長さ
                    sng終点X = sng位置X + sng穴半径 + msng余分長さ
                    For int穴 = 1 To mbyt穴条数
                        sng角度 = msng穴開始角度 + (int穴 - 1) * 360! / mbyt穴条数
                        If (sng角度 >= 360) Then
                            sng角度 -= 360
                        ElseIf (sng角度 < 0) Then
                            sng角度 += 360
                        End If
                        If ((sng角度 > 0) And (sng角度 < 90)) Or ((sng角度 > 270) And (sng角度 < 360)) Then
                            sng楕円Y = sng中心Y + sng内筒半径 * Math.Sin(sng角度 * (gconPi / 180))
                            bas出力.基準線出力(hCAD, 0, sng始点X, sng楕円Y, sng終点X, sng楕円Y, 0, 0)
                        End If
                    Next
                End If

                '左右両方に穴がある場合のみ2回目を描画
                If (((chk左穴使用.Checked = True) And (msng左フィン無し幅 > 0)) And ((chk右穴使用.Checked = True) And (msng右フィン無し幅 > 0))) = False Then
                    ' Stops after the first pass unless both sides have an active hole.
                    Exit For
                End If

                ' In the both-sides case the first pass used the left position, so the second pass
                ' uses the right one.
                sng位置X = sng右端X - msng右穴位置幅
                System.Windows.Forms.Application.DoEvents()

            Next

        End If

        '両端の縦線
        str = "_LINE" & Chr(13) & sng左端X.ToString("0.####") & "," & sng左端最大Y.ToString("0.####") & Chr(13) & _
        sng左端X.ToString("0.####") & "," & sng左端最小Y.ToString("0.####") & Chr(13) & Chr(13)
        ' Vertical end lines span the extents gathered above: the tube diameter, widened in the
        ' machined branch by fins that run to an end with no fin-free width.
        basCAD処理.MSG送信(CInt(hCAD), str)

        str = "_LINE" & Chr(13) & sng右端X.ToString("0.####") & "," & sng右端最大Y.ToString("0.####") & Chr(13) & _
        sng右端X.ToString("0.####") & "," & sng右端最小Y.ToString("0.####") & Chr(13) & Chr(13)
        basCAD処理.MSG送信(CInt(hCAD), str)

        ' Closes the progress form unless a cancel was requested, then re-enables this form.
        If (gblnキャンセル = False) Then
            mfrm処理中.Close()
            System.Windows.Forms.Application.DoEvents()
        End If

        Me.Enabled = True

    End Sub

End Class

' Stores the settings for drawing a chamfer (C) or a round (R) at a corner, previews the chosen
' shape, and sends the resulting line, arc, leader and text commands as text to a CAD command
' line. The settings live in row 作図番号 1 of table TM_角処理, and row 0 holds the defaults. データ読込 fills
' the controls and member fields, the event handlers keep the fields in step with edits, and データ書込
' saves them before drawing or returning. btn作図_Click derives the corner geometry from the global
' points Gsng基準点1..3, either from one point plus a direction or from three points, then emits
' commands through 命令準備 and MSG送信. 状態変更 and frmPaint keep the enabled controls and the preview
' matched to the options.
Imports System.Data.OleDb
Imports System.ComponentModel

Public Class frm角処理

    '--定数----------------------------------------------------------------------------------------

    '図形方向
    Private Const mcon図形方向_右上 As Byte = 0
    Private Const mcon図形方向_左上 As Byte = 1
    Private Const mcon図形方向_左下 As Byte = 2
    Private Const mcon図形方向_右下 As Byte = 3
    '基準位置
    Private Const mcon基準位置X As Single = 138
    Private Const mcon基準位置Y As Single = 236

    '--変数----------------------------------------------------------------------------------------

    'フォーム共通
    Private Connection As New OleDbConnection
    ''' <summary>
    ''' While this is True, 変更 ignores control events. It starts True so the events raised while
    ''' frmLoad fills the controls do nothing, and データ読込 clears it only after every field is loaded.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    'テキスト
    Private mbln編集中 As Boolean = False
    ''' <summary>
    ''' Holds the name of the text box that a click has already fully selected. テキスト_MouseDown uses
    ''' it to select all only on the first click after entering the box.
    ''' </summary>
    Private mstrTarget As String
    '角処理
    Private msng角の大きさ As Single                 '角の大きさ
    ''' <summary>
    ''' Distance used by the 上下出力 mirror copy in btn作図_Click. It follows the same range and sync
    ''' rules as msng角の大きさ.
    ''' </summary>
    Private msng直径 As Single                      '直径
    ''' <summary>
    ''' Text and arrow settings for the chamfer label. They are loaded from the table and edited
    ''' through btn面取り寸法_Click. At drawing time a selected 一括寸法 preset replaces them field by field.
    ''' </summary>
    Private mstu面取り寸法 As 寸法

    ''' <summary>
    ''' Moves the reference-point buttons over the preview and enables controls to match the current
    ''' options. In 直角 mode (rdo入力方法_1) only button 1 matters, and it is placed at the corner of the
    ''' square for the chosen direction. In three-point mode buttons 2 and 3 appear as well, placed
    ''' further out when rdo形状_1 is checked.
    ''' </summary>
    Private Sub 状態変更()
        Dim 方向 As Boolean

        If Me.rdo入力方法_1.Checked = True Then
            方向 = True
            Select Case Me.cbo図形方向.SelectedIndex
                Case 0
                    Me.btn基準点1.Left = 48
                    Me.btn基準点1.Top = 264   '約　100
                Case 1
                    Me.btn基準点1.Left = 166
                    Me.btn基準点1.Top = 264   '約　100
                Case 2
                    Me.btn基準点1.Left = 166
                    Me.btn基準点1.Top = 184   '約　25
                Case Else
                    Me.btn基準点1.Left = 48
                    Me.btn基準点1.Top = 184   '約　25
            End Select
        Else
            方向 = False
            Me.btn基準点1.Left = 48
            Me.btn基準点1.Top = 184   '約　25
            If Me.rdo形状_1.Checked = True Then
                Me.btn基準点2.Left = 58
                Me.btn基準点2.Top = 288   '約　150
                Me.btn基準点3.Left = 191
                Me.btn基準点3.Top = 194   '約　-50
            Else
                Me.btn基準点2.Left = 23
                Me.btn基準点2.Top = 254   '約　50
                Me.btn基準点3.Left = 158
                Me.btn基準点3.Top = 159   '約　-75
            End If
        End If

        ' rdo is the negation of 方向, so buttons 2 and 3 are visible only in three-point mode.
        Dim rdo As Boolean
        rdo = CBool(IIf(方向, False, True))

        '図形方向
        Me.lbl図形方向.Enabled = 方向
        Me.cbo図形方向.Enabled = 方向

        '基準点2,3
        Me.btn基準点2.Visible = rdo
        Me.btn基準点3.Visible = rdo

        If Me.chk上下出力.Checked = True Then
            方向 = True
        Else
            方向 = False
        End If

        '径方向, 直径
        Me.lbl直径.Enabled = 方向
        Me.txt直径.Enabled = 方向
        Me.grp径方向.Enabled = 方向

        If Me.chk面取り寸法使用.Checked = True Then
            方向 = True
        Else
            方向 = False
        End If

        '寸法線回避
        Me.chk寸法線回避.Enabled = 方向

        '面取り寸法
        If (Me.chk面取り寸法使用.Checked = True) And (Me.cbo一括寸法.SelectedIndex = 0) Then
            方向 = True
        Else
            方向 = False
        End If

        '面取り寸法
        Me.btn面取り寸法.Enabled = 方向

    End Sub

    ''' <summary>
    ''' Saves the settings and the reference points before opening the main menu and closing, so the
    ''' next opening of this form reloads what was set here.
    ''' </summary>
    Private Sub btn戻る_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn戻る.Click

        Me.Cursor = Cursors.WaitCursor          '砂時計
        'データ書込
        データ書込()
        '基準点書込
        基準点書込()
        'メインメニューを表示
        Dim フォーム As New frmメインメニュー
        フォーム.Show()
        'フォームを閉じる
        Me.Close()

    End Sub

    ''' <summary>
    ''' Fills both combo boxes before データ読込, because データ読込 sets their SelectedIndex from stored
    ''' numbers and needs the items to exist. cbo一括寸法 gets a leading 指定無し entry, so preset n sits at
    ''' index n + 1.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim init As Integer
        Dim help As New System.Windows.Forms.HelpProvider
        'helpファイルの場所を指定します
        help.HelpNamespace = Application.StartupPath() & "\kurara.chm"

        'HELPファイルにコントロールを結びつけ設定をする
        help.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        help.SetHelpKeyword(Me, "111000")

        '一括寸法
        Me.cbo一括寸法.Items.Add("指定無し")
        For init = 0 To gbyt一括寸法数 - 1
            Me.cbo一括寸法.Items.Add(gstu一括寸法(init).str名称)
        Next
        '図形方向
        With Me.cbo図形方向.Items
            .Add("右上")
            .Add("左上")
            .Add("左下")
            .Add("右下")
        End With
        '接続文字列
        Connection.ConnectionString = gstr接続文字列
        'テキスト
        mstrTarget = ""
        'データ読込
        データ読込(False)
        '状態変更
        状態変更()
        ' Setting the text boxes in データ読込 raised TextChanged. Clearing the flag here stops the
        ' first focus change from reparsing unchanged values.
        mbln編集中 = False
        Me.Cursor = Cursors.Default  '元に戻す

    End Sub

    ''' <summary>
    ''' Loads one row of TM_角処理 into the controls and member fields. It reads row 作図番号 0 (defaults,
    ''' used by btn初期化) when bln初期化 is True, and row 1 (current settings) otherwise. Events stay
    ''' suppressed for the whole load. Any error, including an empty result at Item(0), shows the
    ''' message and ends the application through End.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)

        Dim xdaデータ As New DataSet      'DataSetオブジェクトの生成
        Dim xdaアダプタ As New OleDbDataAdapter 'OleDbDataAdapterオブジェクトの生成
        Dim xdv As New DataView         'DataView
        Dim xda As DataRowView          'DataRowView
        Dim lng作図番号 As Long         '作図番号

        'イベント停止
        mblnイベント停止 = True

        Try
            'recordsetを構築
            If bln初期化 = True Then
                lng作図番号 = 0
            Else
                lng作図番号 = 1
            End If
            xdaアダプタ = New OleDbDataAdapter("SELECT * FROM TM_角処理 WHERE 作図番号 = " & lng作図番号, Connection)
            xdaアダプタ.Fill(xdaデータ, "TM_角処理")
            'データをセット
            xdv.Table = xdaデータ.Tables("TM_角処理")
            ' Only the first matching row is read.
            xda = xdv.Item(0)
            '角処理
            msng角の大きさ = CSng(xda("角の大きさ"))
            msng直径 = CSng(xda("直径"))
            Me.cbo一括寸法.SelectedIndex = CInt(xda("一括寸法"))
            If xda("角処理") = True Then
                Me.rdo角処理_1.Checked = True
            Else
                Me.rdo角処理_2.Checked = True
            End If
            ' The displayed size is rounded to three decimals. For example 1.23456 becomes
            ' Math.Round(1234.56) = 1235, times 0.001, about 1.235. The member field keeps the
            ' unrounded value.
            Me.txt角の大きさ.Text = CStr(Math.Round(msng角の大きさ * 1000) * 0.001)
            If xda("形状") = True Then
                Me.rdo形状_1.Checked = True
            Else
                Me.rdo形状_2.Checked = True
            End If
            If xda("入力方法") = True Then
                Me.rdo入力方法_1.Checked = True
            Else
                Me.rdo入力方法_2.Checked = True
            End If
            Me.cbo図形方向.SelectedIndex = CInt(xda("図形方向"))
            Me.chk上下出力.Checked = CBool(xda("上下出力"))
            Me.txt直径.Text = msng直径.ToString("0.####")
            If xda("径方向") = True Then
                Me.rdo径方向_1.Checked = True
            Else
                Me.rdo径方向_2.Checked = True
            End If
            Me.chk面取り寸法使用.Checked = CBool(xda("面取り寸法使用"))
            Me.chk寸法線回避.Checked = CBool(xda("寸法線回避"))
            ' str名称 is fixed here rather than read from the table. The four numeric values come
            ' from the 面取り寸法_ columns.
            With mstu面取り寸法
                .str名称 = "面取り寸法設定"
                .sng文字サイズ = CSng(xda("面取り寸法_文字サイズ"))
                .sng文字オフセット = CSng(xda("面取り寸法_文字オフセット"))
                .byt矢印種類 = CByte(xda("面取り寸法_矢印種類"))
                .sng矢印サイズ = CSng(xda("面取り寸法_矢印サイズ"))
            End With

            'イベント開始
            mblnイベント停止 = False
        Catch exc As Exception
            Result = MsgBox(exc.Message, vbCritical, "異常終了")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Writes the current options back to row 作図番号 1. Sizes come from the member fields, so they
    ''' hold the last values accepted by テキスト更新. Errors end the application, as in データ読込.
    ''' </summary>
    Private Sub データ書込()

        Dim xdv As New DataView
        Dim xcbビルダー As New OleDbCommandBuilder
        Dim xda As DataRowView

        'データセット
        Dim xdaデータ As New DataSet
        Dim xdaアダプタ As New OleDbDataAdapter
        'recordsetを構築
        Try
            xdaアダプタ = New OleDbDataAdapter("SELECT * FROM TM_角処理 WHERE 作図番号 = 1;", Connection)
            xdaアダプタ.Fill(xdaデータ, "TM_角処理")
            'データをセット
            xdv.Table = xdaデータ.Tables("TM_角処理")
            xda = xdv.Item(0)
            xda("一括寸法") = Me.cbo一括寸法.SelectedIndex
            xda("角処理") = Me.rdo角処理_1.Checked
            xda("角の大きさ") = msng角の大きさ
            xda("形状") = Me.rdo形状_1.Checked
            xda("入力方法") = Me.rdo入力方法_1.Checked
            xda("図形方向") = Me.cbo図形方向.SelectedIndex
            xda("上下出力") = Me.chk上下出力.Checked
            xda("直径") = msng直径
            xda("径方向") = Me.rdo径方向_1.Checked
            xda("面取り寸法使用") = Me.chk面取り寸法使用.Checked
            xda("寸法線回避") = Me.chk寸法線回避.Checked
            xda("面取り寸法_文字サイズ") = mstu面取り寸法.sng文字サイズ
            xda("面取り寸法_文字オフセット") = mstu面取り寸法.sng文字オフセット
            xda("面取り寸法_矢印種類") = mstu面取り寸法.byt矢印種類
            xda("面取り寸法_矢印サイズ") = mstu面取り寸法.sng矢印サイズ
            ' The command builder derives the UPDATE from the SELECT. For that, the table must
            ' expose a primary key or unique column.
            xcbビルダー.DataAdapter = xdaアダプタ
            xdaアダプタ.Update(xdaデータ, "TM_角処理")
        Catch exc As Exception
            Result = MsgBox(exc.Message, vbCritical, "異常終了")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Makes Enter move forward through the order in タブ管理. In a text box, the first Enter applies
    ''' the value through テキスト更新 and selects all the text if it is not already selected. A second
    ''' Enter, with everything selected, moves on. For example, typing 5 in the size box and
    ''' pressing Enter shows 5 selected, and pressing Enter again moves to the 形状 option.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
               cbo一括寸法.KeyPress, txt角の大きさ.KeyPress, txt直径.KeyPress, _
               chk上下出力.KeyPress, chk面取り寸法使用.KeyPress, chk寸法線回避.KeyPress, _
               rdo入力方法_2.KeyPress, rdo入力方法_1.KeyPress, _
               rdo角処理_2.KeyPress, rdo角処理_1.KeyPress, _
               rdo形状_2.KeyPress, rdo形状_1.KeyPress, _
               cbo図形方向.KeyPress, _
               rdo径方向_2.KeyPress, rdo径方向_1.KeyPress

        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        Select Case KeyAscii
            Case Keys.Enter
                If TypeOf sender Is TextBox Then
                    Dim ctl As TextBox = DirectCast(sender, TextBox)
                    'テキスト更新
                    テキスト更新(sender)
                    If ctl.SelectionLength <> Len(ctl.Text) Then
                        ctl.SelectionStart = 0
                        ctl.SelectionLength = Len(ctl.Text)
                    Else
                        'タブ管理
                        タブ管理(sender)
                    End If
                Else
                    'タブ管理
                    タブ管理(sender)
                End If
                ' Marks Enter as handled for every listed control, which suppresses the default
                ' Enter processing.
                e.Handled = True
        End Select

    End Sub

    ''' <summary>
    ''' Selecting all on keyboard entry lets typing replace the old value at once.
    ''' </summary>
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt角の大きさ.Enter, txt直径.Enter

        Dim ctl As TextBox = DirectCast(sender, TextBox)

        ' データ全選択
        ctl.SelectAll()

    End Sub

    ''' <summary>
    ''' Selects all only on the first click after entering the box. Later clicks place the caret
    ''' normally, because mstrTarget already names this box.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt角の大きさ.MouseDown, txt直径.MouseDown

        Dim ctl As TextBox = DirectCast(sender, TextBox)

        If mstrTarget <> ctl.Name Then
            mstrTarget = ctl.Name
            'テキストを全選択する
            ctl.SelectAll()
        End If

    End Sub

    ''' <summary>
    ''' Forgets the box on leaving it, so the next click back into it selects all again.
    ''' </summary>
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt角の大きさ.Leave, txt直径.Leave

        Dim ctl As TextBox = DirectCast(sender, TextBox)

        If mstrTarget = ctl.Name Then
            mstrTarget = ""
        End If

    End Sub

    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                txt角の大きさ.TextChanged, txt直径.TextChanged

        mbln編集中 = True

    End Sub

    ''' <summary>
    ''' Applies the typed value whenever the box is validated. The event is never cancelled, so bad
    ''' input is replaced rather than holding the focus.
    ''' </summary>
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
                txt角の大きさ.Validating, txt直径.Validating

        'テキスト更新
        テキスト更新(sender)

    End Sub

    ''' <summary>
    ''' Parses the box text into msng角の大きさ, or into msng直径 for any other box. Non-numeric text falls
    ''' back to the stored value, and numbers are clamped to 0.001..9999.999. The result is written
    ''' back with up to four decimals, for example 0 becomes 0.001, 12345 becomes 9999.999 and "abc"
    ''' becomes the previous value.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)

        Dim ctl As TextBox = DirectCast(sender, TextBox)
        Dim sng値 As Single

        If mbln編集中 = True Then
            'メンバ変数から読込み
            If sender Is Me.txt角の大きさ Then
                sng値 = msng角の大きさ
            Else
                sng値 = msng直径
            End If
            'チェック処理
            If IsNumeric(ctl.Text) = True Then
                If CDbl(ctl.Text) > 9999.999F Then
                    sng値 = 9999.999F
                ElseIf CDbl(ctl.Text) < 0.001F Then
                    sng値 = 0.001F
                Else
                    sng値 = CSng(ctl.Text)
                End If
            End If
            'フォーマットをかける
            ctl.Text = sng値.ToString("0.####")
            'メンバ変数に格納
            If sender Is Me.txt角の大きさ Then
                msng角の大きさ = sng値
            Else
                msng直径 = sng値
            End If
            mbln編集中 = False
        End If

    End Sub

    ''' <summary>
    ''' Moves focus through a fixed cycle: 一括寸法, 角処理, 角の大きさ, 形状, 入力方法, 図形方向, 上下出力, 直径, 径方向, 面取り寸法使用,
    ''' 寸法線回避, then back to 一括寸法. In radio groups the checked button receives focus. CanFocus skips
    ''' controls that 状態変更 disabled, so three-point input skips the direction combo, and a disabled
    ''' 寸法線回避 leads from 面取り寸法使用 straight to the 角処理 buttons.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)

        If sender Is Me.cbo一括寸法 Then
            If Me.rdo角処理_1.Checked Then
                Me.rdo角処理_1.Focus()
            Else
                Me.rdo角処理_2.Focus()
            End If
        ElseIf (sender Is Me.rdo角処理_1) Or (sender Is Me.rdo角処理_2) Then
            Me.txt角の大きさ.Focus()
        ElseIf sender Is Me.txt角の大きさ Then
            If Me.rdo形状_1.Checked Then
                Me.rdo形状_1.Focus()
            Else
                Me.rdo形状_2.Focus()
            End If
        ElseIf (sender Is Me.rdo形状_1) Or (sender Is Me.rdo形状_2) Then
            If Me.rdo入力方法_1.Checked Then
                Me.rdo入力方法_1.Focus()
            Else
                Me.rdo入力方法_2.Focus()
            End If
        ElseIf (sender Is Me.rdo入力方法_1) Or (sender Is Me.rdo入力方法_2) Then
            If Me.cbo図形方向.CanFocus Then
                Me.cbo図形方向.Focus()
            Else
                Me.chk上下出力.Focus()
            End If
        ElseIf sender Is Me.cbo図形方向 Then
            Me.chk上下出力.Focus()
        ElseIf sender Is Me.chk上下出力 Then
            If Me.txt直径.CanFocus Then
                Me.txt直径.Focus()
            Else
                Me.chk面取り寸法使用.Focus()
            End If
        ElseIf sender Is Me.txt直径 Then
            If Me.rdo径方向_1.Checked Then
                Me.rdo径方向_1.Focus()
            Else
                Me.rdo径方向_2.Focus()
            End If
        ElseIf (sender Is Me.rdo径方向_1) Or (sender Is Me.rdo径方向_2) Then
            Me.chk面取り寸法使用.Focus()
        ElseIf sender Is Me.chk面取り寸法使用 Then
            If Me.chk寸法線回避.CanFocus Then
                Me.chk寸法線回避.Focus()
            ElseIf Me.rdo角処理_1.Checked = True Then
                Me.rdo角処理_1.Focus()
            Else
                Me.rdo角処理_2.Focus()
            End If
        ElseIf sender Is Me.chk寸法線回避 Then
            Me.cbo一括寸法.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Shared handler for option changes, ignored while データ読込 runs. Changes to shape, input method
    ''' or direction alter the preview, so Invalidate queues a repaint, and 状態変更 then updates the
    ''' control states.
    ''' </summary>
    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            cbo一括寸法.SelectedIndexChanged, _
            chk上下出力.Click, chk面取り寸法使用.Click, chk寸法線回避.Click, _
            rdo入力方法_1.CheckedChanged, rdo入力方法_2.CheckedChanged, _
            rdo形状_1.CheckedChanged, rdo形状_2.CheckedChanged, _
            rdo角処理_1.CheckedChanged, rdo角処理_2.CheckedChanged, _
            cbo図形方向.SelectedIndexChanged, _
            rdo径方向_1.CheckedChanged, rdo径方向_2.CheckedChanged
        If mblnイベント停止 = True Then Exit Sub
        If (sender Is Me.rdo形状_1) Or (sender Is Me.rdo形状_2) Or _
           (sender Is Me.rdo入力方法_1) Or (sender Is Me.rdo入力方法_2) Or (sender Is Me.cbo図形方向) Then
            Invalidate()
        End If
        If (Not (sender Is Me.chk上下出力)) Or (Not (sender Is Me.chk面取り寸法使用)) Then
            状態変更()
        End If
    End Sub

    ''' <summary>
    ''' Draws the preview: hatched 35-pixel squares for the corner, a small cross at reference point
    ''' 1, the two corner edges, a short leader mark and, in three-point mode, two extra ticks.
    ''' Screen Y grows downwards, so 右上 squares start at Y = 201, above the centre at 236. In
    ''' three-point mode the preview always uses direction 3 (右下).
    ''' </summary>
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Dim g As Graphics = CreateGraphics()
        Dim pn As New Pen(Color.Black, 1)
        Dim hb As New System.Drawing.Drawing2D.HatchBrush _
            (System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, Color.White)
        Dim sngX As Single
        Dim sngY As Single
        Dim byt方向 As Byte
        Dim rdo形状 As Boolean = Me.rdo形状_1.Checked
        Dim rdo入力方法 As Boolean = Me.rdo入力方法_1.Checked
        Dim 左 As Boolean
        '方向の取得
        If rdo入力方法 = True Then
            Select Case Me.cbo図形方向.SelectedIndex
                Case 0
                    byt方向 = 0 '右上
                Case 1
                    byt方向 = 1 '左上
                Case 2
                    byt方向 = 2 '左下
                Case Else
                    byt方向 = 3 '右下
            End Select
        Else
            byt方向 = 3
        End If
        'ハッチ塗潰し(角)
        Select Case byt方向
            Case 0
                sngX = mcon基準位置X
                sngY = 201
            Case 1
                sngX = 103
                sngY = 201
            Case 2
                sngX = 103
                sngY = mcon基準位置Y
            Case Else
                sngX = mcon基準位置X
                sngY = mcon基準位置Y
        End Select
        g.FillRectangle(hb, New Rectangle(CInt(sngX), CInt(sngY), 35, 35))
        ' For rdo形状_2 the two squares beside the corner square are also hatched. For example, 右上
        ' fills (103,201) and (138,236) in addition to (138,201), leaving only (103,236) empty.
        If rdo形状 = False Then
            'ハッチ塗潰し(逆角1)
            Select Case byt方向
                Case 0
                    sngX = 103
                    sngY = 201
                Case 1
                    sngX = 103
                    sngY = mcon基準位置Y
                Case 2
                    sngX = mcon基準位置X
                    sngY = mcon基準位置Y
                Case Else
                    sngX = mcon基準位置X
                    sngY = 201
            End Select
            g.FillRectangle(hb, New Rectangle(CInt(sngX), CInt(sngY), 35, 35))
            'ハッチ塗潰し(逆角2)
            Select Case byt方向
                Case 0
                    sngX = mcon基準位置X
                    sngY = mcon基準位置Y
                Case 1
                    sngX = mcon基準位置X
                    sngY = 201
                Case 2
                    sngX = 103
                    sngY = 201
                Case Else
                    sngX = 103
                    sngY = mcon基準位置Y
            End Select
            g.FillRectangle(hb, New Rectangle(CInt(sngX), CInt(sngY), 35, 35))
        End If
        '基準線
        sngX = 128
        sngY = 226
        Dim a_sngX As Single = 148
        Dim a_sngY As Single = 246
        g.DrawLine(pn, sngX, sngY, a_sngX, a_sngY)
        sngX = 148
        a_sngX = 128
        g.DrawLine(pn, sngX, sngY, a_sngX, a_sngY)
        '基準線縦
        Select Case byt方向
            Case 0, 1
                左 = True
            Case Else
                左 = False
        End Select
        If rdo形状 = False Then
            左 = CBool(IIf(左, False, True))
        End If
        sngY = CSng(IIf(左, 201.0F, 271.0F))
        g.DrawLine(pn, mcon基準位置X, sngY, mcon基準位置X, mcon基準位置Y)
        '基準線横
        Select Case byt方向
            Case 0, 3
                左 = True
            Case Else
                左 = False
        End Select
        If rdo形状 = False Then
            左 = CBool(IIf(左, False, True))
        End If
        sngX = CSng(IIf(左, 173.0F, 103.0F))
        g.DrawLine(pn, sngX, mcon基準位置Y, mcon基準位置X, mcon基準位置Y)
        '寸法線
        Select Case byt方向
            Case 0, 1
                sngY = 253
                a_sngY = sngY + 10
            Case Else
                sngY = 219
                a_sngY = sngY - 10
        End Select
        Select Case byt方向
            Case 0, 3
                sngX = 121
                a_sngX = sngX - 10
            Case Else
                sngX = 155
                a_sngX = sngX + 10
        End Select
        g.DrawLine(pn, sngX, sngY, a_sngX, a_sngY)
        '入力方法
        If rdo入力方法 = False Then
            If rdo形状 = True Then
                sngX = 180
                sngY = 229
            Else
                sngX = 145
                sngY = 194
            End If
            a_sngX = sngX + 10
            a_sngY = sngY - 10
            g.DrawLine(pn, sngX, sngY, a_sngX, a_sngY)
            '反対側
            If rdo形状 = True Then
                sngX = 131
                sngY = 278
            Else
                sngX = 96
                sngY = 243
            End If
            a_sngX = sngX - 10
            a_sngY = sngY + 10
            g.DrawLine(pn, sngX, sngY, a_sngX, a_sngY)

        End If
        'Dispose
        hb.Dispose()
        pn.Dispose()
        g.Dispose()

    End Sub

    ''' <summary>
    ''' After confirmation, reloads the defaults row 0 into the form and redraws. Nothing is stored
    ''' until データ書込 runs on 作図 or 戻る, and either of those then saves the defaults into row 1.
    ''' </summary>
    Private Sub btn初期化_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn初期化.Click

        If vbNo = MsgBox("初期化しますか？", vbQuestion + vbYesNo, "初期化") Then Exit Sub
        'データ読込
        データ読込(True)
        '状態変更
        状態変更()
        Invalidate()

    End Sub

    ''' <summary>
    ''' Saves the settings, works out the corner geometry in drawing coordinates and sends the
    ''' commands. The geometry step yields 角開始 and 角完了 (ends of the line or arc), 角点 (arc centre),
    ''' 角移動 (offset from point 1 to where the leader arrow touches the shape), lng処理中 (quadrant of
    ''' the corner) and byt引出象限 (quadrant the leader goes into). Bad three-point input shows a
    ''' message and returns with nothing drawn.
    ''' </summary>
    Private Sub btn作図_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn作図.Click

        Dim sng開始X As Single
        Dim sng開始Y As Single
        Dim sng完了X As Single
        Dim sng完了Y As Single
        Dim sng角開始X As Single
        Dim sng角開始Y As Single
        Dim sng角完了X As Single
        Dim sng角完了Y As Single
        Dim sng角点X As Single
        Dim sng角点Y As Single
        Dim sng角移動X As Single
        Dim sng角移動Y As Single
        Dim sng移動値X As Single
        Dim sng移動値Y As Single
        Dim sng差X As Single
        Dim sng差Y As Single
        Dim sng文字間隔 As Single
        Dim sng文字間隔X As Single
        Dim sng矢印間隔 As Single
        Dim sng矢印間隔X As Single
        Dim sng文字列幅 As Single
        Dim sng文字列幅X As Single
        Dim sng寸法線X As Single
        Dim sng寸法線Y As Single
        Dim sng引出X As Single
        Dim sng引出Y As Single
        Dim sng文字X As Single
        Dim sng文字Y As Single
        Dim sngオフセット間隔 As Single
        Dim sng文字オフセット As Single
        Dim sng角度 As Single

        Dim tan基準点12  As Double
        Dim tan基準点13  As Double
        Dim cos基準点12  As Double
        Dim cos基準点13  As Double
        Dim pm基準点13X  As Integer
        Dim pm基準点12X  As Integer
        Dim pm基準点13Y  As Integer
        Dim dbl値12X     As Double
        Dim dbl値12Y     As Double
        Dim dbl値13X     As Double
        Dim dbl値13Y     As Double
        Dim dbl値Y12 As Double
        Dim dbl値X13 As Double
        Dim dbl差X As Double
        Dim dbl差Y As Double
        Dim lng処理中 As Byte
        Dim byt引出象限 As Byte
        Dim lng作図中 As Long
        Dim blnチェック As Boolean
        Dim bln結果 As Boolean
        Dim str命令 As String
        Dim str文字列 As String
        Dim fomダミー As frmダミー

        'データ書込
        データ書込()
        '基準点書込
        基準点書込()

        ' Working copy of the label settings. When a preset is chosen its four values replace the
        ' form's own, taken from index SelectedIndex − 1 because of the leading 指定無し entry.
        Dim stu面取り寸法 As 寸法 = Me.mstu面取り寸法
        '一括寸法より文字スタイルを利用するか
        If Me.cbo一括寸法.SelectedIndex > 0 Then
            stu面取り寸法.sng文字サイズ = gstu一括寸法(Me.cbo一括寸法.SelectedIndex - 1).sng面取り寸法_文字サイズ
            stu面取り寸法.sng文字オフセット = gstu一括寸法(Me.cbo一括寸法.SelectedIndex - 1).sng面取り寸法_文字オフセット
            stu面取り寸法.byt矢印種類 = gstu一括寸法(Me.cbo一括寸法.SelectedIndex - 1).byt面取り寸法_矢印種類
            stu面取り寸法.sng矢印サイズ = gstu一括寸法(Me.cbo一括寸法.SelectedIndex - 1).sng面取り寸法_矢印サイズ
        End If

        ' Fraction of the size, along each axis, from point 1 to the middle of the drawn shape in
        ' the right-angle cases. 0.5 is the midpoint of a chamfer line, and 0.2929 = 1 − 0.7071 is
        ' where a radius-s arc centred at (s,s) crosses the diagonal. With size 5, 角移動 is
        ' (2.5,2.5) for C and about (1.46,1.46) for R.
        If Me.rdo角処理_1.Checked Then
            sngオフセット間隔 = 0.5
        Else
            sngオフセット間隔 = 0.2929
        End If

        ' Right-angle mode takes the corner quadrant straight from the direction combo.
        If Me.rdo入力方法_1.Checked = True Then '直角
            '処理中　オフセット計算
            lng処理中 = CByte(Me.cbo図形方向.SelectedIndex)
            Select Case Me.cbo図形方向.SelectedIndex
                Case 0
                    byt引出象限 = 2
                Case 1
                    byt引出象限 = 3
                Case 2
                    byt引出象限 = 0
                Case Else
                    byt引出象限 = 1
            End Select
            ' In 直角 mode, 山角 keeps the chosen direction as 処理中 with byt引出象限 opposite, for example
            ' 右上 gives 0 and 2. 谷角 uses the opposite quadrant for both, so the two are equal.
            If Me.rdo形状_1.Checked = False Then
                lng処理中 = byt引出象限
            End If
            '角点設定
            '角開始(X,Y), 角完了(X,Y)
            Select Case lng処理中
                Case 0
                    sng角開始X = Gsng基準点1X
                    sng角開始Y = Gsng基準点1Y + msng角の大きさ
                    sng角完了X = Gsng基準点1X + msng角の大きさ
                    sng角完了Y = Gsng基準点1Y
                Case 1
                    sng角開始X = Gsng基準点1X - msng角の大きさ
                    sng角開始Y = Gsng基準点1Y
                    sng角完了X = Gsng基準点1X
                    sng角完了Y = Gsng基準点1Y + msng角の大きさ
                Case 2
                    sng角開始X = Gsng基準点1X
                    sng角開始Y = Gsng基準点1Y - msng角の大きさ
                    sng角完了X = Gsng基準点1X - msng角の大きさ
                    sng角完了Y = Gsng基準点1Y
                Case 3
                    sng角開始X = Gsng基準点1X + msng角の大きさ
                    sng角開始Y = Gsng基準点1Y
                    sng角完了X = Gsng基準点1X
                    sng角完了Y = Gsng基準点1Y - msng角の大きさ
            End Select
            '角移動(X,Y)、サークル中心(X,Y)
            Select Case lng処理中
                Case 0, 1
                    sng角移動Y = msng角の大きさ * sngオフセット間隔
                    sng角点Y = Gsng基準点1Y + msng角の大きさ
                Case Else
                    sng角移動Y = -msng角の大きさ * sngオフセット間隔
                    sng角点Y = Gsng基準点1Y - msng角の大きさ
            End Select
            Select Case lng処理中
                Case 0, 3
                    sng角移動X = msng角の大きさ * sngオフセット間隔
                    sng角点X = Gsng基準点1X + msng角の大きさ
                Case Else
                    sng角移動X = -msng角の大きさ * sngオフセット間隔
                    sng角点X = Gsng基準点1X - msng角の大きさ
            End Select
        Else  '３点
            '基準点座標の設定
            sng開始Y = Gsng基準点2Y - Gsng基準点1Y
            sng開始X = Gsng基準点2X - Gsng基準点1X
            sng完了Y = Gsng基準点3Y - Gsng基準点1Y
            sng完了X = Gsng基準点3X - Gsng基準点1X
            '３点の場合の基準点の条件確認
            If sng開始Y = 0 And sng開始X = 0 Then
                Result = MsgBox("基準点１と２が同じ座標になっています", vbInformation, "角処理")
                Exit Sub
            End If
            If sng完了Y = 0 And sng完了X = 0 Then
                Result = MsgBox("基準点１と３が同じ座標になっています", vbInformation, "角処理")
                Exit Sub
            End If
            If (Gsng基準点2Y = Gsng基準点3Y) And (Gsng基準点2X = Gsng基準点3X) Then
                Result = MsgBox("基準点２と３が同じ座標になっています", vbInformation, "角処理")
                Exit Sub
            End If
            ' Rejects three points on one vertical or horizontal line, and points 2 and 3 placed
            ' symmetrically about point 1, where the edge vectors sum to zero.
            If (Gsng基準点1X = Gsng基準点2X And Gsng基準点1X = Gsng基準点3X) Or _
               (Gsng基準点1Y = Gsng基準点2Y And Gsng基準点1Y = Gsng基準点3Y) Or _
               (sng開始Y + sng完了Y = 0 And sng開始X + sng完了X = 0) Then
                Result = MsgBox("基準点１と２と３が一直線になっています", vbInformation, "角処理")
                Exit Sub
            End If
            ' When one edge is vertical and the other horizontal, the corner is a right angle and
            ' is handled like 直角 mode. The quadrant comes from the sides of point 1 on which
            ' points 2 and 3 lie, for example P1 (0,0), P2 (0,5) and P3 (5,0) give 0.
            If (Gsng基準点1X = Gsng基準点2X And Gsng基準点1Y = Gsng基準点3Y) Or _
            (Gsng基準点1Y = Gsng基準点2Y And Gsng基準点1X = Gsng基準点3X) Then
                '基準点１と基準点２＋３が直角
                If ((Gsng基準点1Y < Gsng基準点2Y Or Gsng基準点1Y < Gsng基準点3Y) And _
                   (Gsng基準点1X < Gsng基準点2X Or Gsng基準点1X < Gsng基準点3X)) Then
                    lng処理中 = 0
                ElseIf ((Gsng基準点1Y < Gsng基準点2Y Or Gsng基準点1Y < Gsng基準点3Y) And _
                   (Gsng基準点1X > Gsng基準点2X Or Gsng基準点1X > Gsng基準点3X)) Then
                    lng処理中 = 1
                ElseIf ((Gsng基準点1Y > Gsng基準点2Y Or Gsng基準点1Y > Gsng基準点3Y) And _
                       (Gsng基準点1X > Gsng基準点2X Or Gsng基準点1X > Gsng基準点3X)) Then
                    lng処理中 = 2
                Else
                    lng処理中 = 3
                End If
                '角点設定
                '角開始(X,Y), 角完了(X,Y)
                Select Case lng処理中
                    Case 0
                        sng角開始X = Gsng基準点1X
                        sng角開始Y = Gsng基準点1Y + msng角の大きさ
                        sng角完了X = Gsng基準点1X + msng角の大きさ
                        sng角完了Y = Gsng基準点1Y
                    Case 1
                        sng角開始X = Gsng基準点1X - msng角の大きさ
                        sng角開始Y = Gsng基準点1Y
                        sng角完了X = Gsng基準点1X
                        sng角完了Y = Gsng基準点1Y + msng角の大きさ
                    Case 2
                        sng角開始X = Gsng基準点1X
                        sng角開始Y = Gsng基準点1Y - msng角の大きさ
                        sng角完了X = Gsng基準点1X - msng角の大きさ
                        sng角完了Y = Gsng基準点1Y
                    Case 3
                        sng角開始X = Gsng基準点1X + msng角の大きさ
                        sng角開始Y = Gsng基準点1Y
                        sng角完了X = Gsng基準点1X
                        sng角完了Y = Gsng基準点1Y - msng角の大きさ
                End Select
                '角移動(X,Y)、サークル中心(X,Y)
                Select Case lng処理中
                    Case 0, 1
                        sng角移動Y = msng角の大きさ * sngオフセット間隔
                        sng角点Y = Gsng基準点1Y + msng角の大きさ
                    Case Else
                        sng角移動Y = -msng角の大きさ * sngオフセット間隔
                        sng角点Y = Gsng基準点1Y - msng角の大きさ
                End Select
                Select Case lng処理中
                    Case 0, 3
                        sng角移動X = msng角の大きさ * sngオフセット間隔
                        sng角点X = Gsng基準点1X + msng角の大きさ
                    Case Else
                        sng角移動X = -msng角の大きさ * sngオフセット間隔
                        sng角点X = Gsng基準点1X - msng角の大きさ
                End Select
                GoTo N_CIRCLE
            End If
            ' For a round on a general angle, the centre 角点 is where the two edges, each shifted
            ' by the radius s, meet. tan is an edge slope, and cos基準点 = −1/tan is the slope of its
            ' normal. (dbl値12Y, dbl値Y12) = ±s/√(normal² + 1)·(1, normal) is a length-s vector
            ' perpendicular to the edge, with the pm signs choosing its side. The tangent points
            ' are the centre minus these vectors.
            If Me.rdo角処理_1.Checked = False Then
                '形状変更
                If (Gsng基準点1X = Gsng基準点2X Or Gsng基準点1X = Gsng基準点3X) Then
                    If Gsng基準点1X = Gsng基準点2X Then
                        sng移動値X = Gsng基準点2X
                        sng移動値Y = Gsng基準点2Y
                        sng差X = Gsng基準点3X
                        sng差Y = Gsng基準点3Y
                    Else
                        sng移動値X = Gsng基準点3X
                        sng移動値Y = Gsng基準点3Y
                        sng差X = Gsng基準点2X
                        sng差Y = Gsng基準点2Y
                    End If
                    tan基準点13 = (sng差Y - Gsng基準点1Y) / (sng差X - Gsng基準点1X)
                    cos基準点13 = -1 / tan基準点13
                    '最初の角度から回転方向を求める
                    If ((tan基準点13 > 0) And (Gsng基準点1Y < sng移動値Y)) Or ((tan基準点13 < 0) And (Gsng基準点1Y > sng移動値Y)) Then
                        pm基準点13Y = -1
                    Else
                        pm基準点13Y = 1
                    End If
                    dbl値12Y = pm基準点13Y * Math.Sqrt(Math.Abs((msng角の大きさ ^ 2) / ((cos基準点13 ^ 2) + 1)))
                    dbl値Y12 = cos基準点13 * dbl値12Y
                    dbl値13X = dbl値Y12 - (tan基準点13 * dbl値12Y)
                    If Gsng基準点1X < sng差X Then
                        pm基準点13X = 1
                    Else
                        pm基準点13X = -1
                    End If
                    dbl差X = pm基準点13X * msng角の大きさ
                    dbl差Y = (dbl差X * tan基準点13) + dbl値13X
                    sng角点X = CSng(Gsng基準点1X + dbl差X)
                    sng角点Y = CSng(Gsng基準点1Y + dbl差Y)
                    If ((Gsng基準点1Y < sng移動値Y) And (pm基準点13X = 1)) _
                            Or ((Gsng基準点1Y > sng移動値Y) And (pm基準点13X = -1)) Then
                        sng角開始X = Gsng基準点1X
                        sng角開始Y = sng角点Y
                        sng角完了X = CSng(sng角点X - dbl値12Y)
                        sng角完了Y = CSng(sng角点Y - dbl値Y12)
                    Else
                        sng角開始X = CSng(sng角点X - dbl値12Y)
                        sng角開始Y = CSng(sng角点Y - dbl値Y12)
                        sng角完了X = Gsng基準点1X
                        sng角完了Y = sng角点Y
                    End If
                ElseIf (Gsng基準点1Y = Gsng基準点2Y Or Gsng基準点1Y = Gsng基準点3Y) Then
                    If Gsng基準点1Y = Gsng基準点2Y Then
                        sng移動値X = Gsng基準点2X
                        sng移動値Y = Gsng基準点2Y
                        sng差X = Gsng基準点3X
                        sng差Y = Gsng基準点3Y
                    Else
                        sng移動値X = Gsng基準点3X
                        sng移動値Y = Gsng基準点3Y
                        sng差X = Gsng基準点2X
                        sng差Y = Gsng基準点2Y
                    End If
                    tan基準点13 = (sng差Y - Gsng基準点1Y) / (sng差X - Gsng基準点1X)
                    cos基準点13 = -1 / tan基準点13
                    If Gsng基準点1X < sng移動値X Then
                        pm基準点13Y = 1
                    Else
                        pm基準点13Y = -1
                    End If
                    dbl値12Y = pm基準点13Y * Math.Sqrt(Math.Abs((msng角の大きさ ^ 2) / ((cos基準点13 ^ 2) + 1)))
                    dbl値Y12 = cos基準点13 * dbl値12Y
                    dbl値13X = dbl値Y12 - (tan基準点13 * dbl値12Y)
                    If Gsng基準点1Y < sng差Y Then
                        pm基準点12X = 1
                    Else
                        pm基準点12X = -1
                    End If
                    dbl差Y = pm基準点12X * msng角の大きさ
                    dbl差X = (dbl差Y - dbl値13X) / tan基準点13
                    sng角点X = CSng(Gsng基準点1X + dbl差X)
                    sng角点Y = CSng(Gsng基準点1Y + dbl差Y)
                    If ((Gsng基準点1X < sng移動値X) And (pm基準点12X = 1)) Or ((Gsng基準点1X > sng移動値X) And (pm基準点12X = -1)) Then
                        sng角開始X = CSng(sng角点X - dbl値12Y)
                        sng角開始Y = CSng(sng角点Y - dbl値Y12)
                        sng角完了X = sng角点X
                        sng角完了Y = Gsng基準点1Y
                    Else
                        sng角開始X = sng角点X
                        sng角開始Y = Gsng基準点1Y
                        sng角完了X = CSng(sng角点X - dbl値12Y)
                        sng角完了Y = CSng(sng角点Y - dbl値Y12)
                    End If
                Else
                    tan基準点12 = sng開始Y / sng開始X
                    tan基準点13 = sng完了Y / sng完了X
                    cos基準点12 = -1 / tan基準点12
                    cos基準点13 = -1 / tan基準点13
                    If Gsng基準点1X < Gsng基準点3X Then
                        pm基準点13X = 1
                    Else
                        pm基準点13X = -1
                    End If
                    If Gsng基準点1X < Gsng基準点2X Then
                        pm基準点13Y = 1
                    Else
                        pm基準点13Y = -1
                    End If
                    If (tan基準点12 > 0 And tan基準点13 > 0) Or (tan基準点12 < 0 And tan基準点13 < 0) Then
                        If Math.Abs(tan基準点12) > Math.Abs(tan基準点13) Then
                            If pm基準点13Y = 1 Then
                                pm基準点13Y = -1
                            Else
                                pm基準点13Y = 1
                            End If
                        Else
                            If pm基準点13X = 1 Then
                                pm基準点13X = -1
                            Else
                                pm基準点13X = 1
                            End If
                        End If
                    End If
                    dbl値12Y = pm基準点13X * Math.Sqrt(Math.Abs((msng角の大きさ ^ 2) / ((cos基準点12 ^ 2) + 1)))
                    dbl値Y12 = cos基準点12 * dbl値12Y
                    dbl値12X = dbl値Y12 - (tan基準点12 * dbl値12Y)
                    dbl値13Y = pm基準点13Y * Math.Sqrt(Math.Abs((msng角の大きさ ^ 2) / ((cos基準点13 ^ 2) + 1)))
                    dbl値X13 = cos基準点13 * dbl値13Y
                    dbl値13X = dbl値X13 - (tan基準点13 * dbl値13Y)
                    dbl差X = (dbl値12X - dbl値13X) / (tan基準点13 - tan基準点12)
                    dbl差Y = (tan基準点12 * dbl差X) + dbl値12X
                    sng角点X = CSng(Gsng基準点1X + dbl差X)
                    sng角点Y = CSng(Gsng基準点1Y + dbl差Y)
                    If ((Gsng基準点1Y < Gsng基準点2Y) And (pm基準点13X = 1)) Or ((Gsng基準点1Y > Gsng基準点2Y) And (pm基準点13X = -1)) Then
                        sng角開始X = CSng(sng角点X - dbl値12Y)
                        sng角開始Y = CSng(sng角点Y - dbl値Y12)
                        sng角完了X = CSng(sng角点X - dbl値13Y)
                        sng角完了Y = CSng(sng角点Y - dbl値X13)
                    Else
                        sng角開始X = CSng(sng角点X - dbl値13Y)
                        sng角開始Y = CSng(sng角点Y - dbl値X13)
                        sng角完了X = CSng(sng角点X - dbl値12Y)
                        sng角完了Y = CSng(sng角点Y - dbl値Y12)
                    End If
                End If
                ' For a round, the leader touches the arc point nearest point 1, which lies s back
                ' from the centre towards point 1. Hence 角移動 = centre − s·unit vector − point 1.
                ' Example: point 1 (0,0), centre (6,8) and s = 5 give dbl値12Y = 3 and dbl値Y12 = 4,
                ' so 角移動 = (3,4) and lng処理中 = 0.
                If sng角点X - Gsng基準点1X = 0 Then
                    sng角移動X = 0
                    If sng角点Y > Gsng基準点1Y Then
                        sng角移動Y = sng角点Y - msng角の大きさ - Gsng基準点1Y
                        lng処理中 = 3
                    Else
                        sng角移動Y = sng角点Y + msng角の大きさ - Gsng基準点1Y
                        lng処理中 = 0
                    End If
                Else
                    tan基準点12 = (sng角点Y - Gsng基準点1Y) / (sng角点X - Gsng基準点1X)
                    dbl値12Y = Math.Sqrt(Math.Abs((msng角の大きさ ^ 2) / ((tan基準点12 ^ 2) + 1)))
                    dbl値Y12 = tan基準点12 * dbl値12Y
                    If sng角点X > Gsng基準点1X Then
                        sng角移動X = CSng(sng角点X - dbl値12Y - Gsng基準点1X)
                        sng角移動Y = CSng(sng角点Y - dbl値Y12 - Gsng基準点1Y)
                    Else
                        sng角移動X = CSng(sng角点X + dbl値12Y - Gsng基準点1X)
                        sng角移動Y = CSng(sng角点Y + dbl値Y12 - Gsng基準点1Y)
                    End If
                    If (sng角点X > Gsng基準点1X) Then
                        If (sng角点Y > Gsng基準点1Y) Then
                            lng処理中 = 0
                        Else
                            lng処理中 = 3
                        End If
                    ElseIf (sng角点Y > Gsng基準点1Y) Then
                        lng処理中 = 1
                    Else
                        lng処理中 = 2
                    End If
                End If
            Else
                '角移動X/角移動Y計算
                If Gsng基準点1X = Gsng基準点2X Then
                    sng角開始X = Gsng基準点1X
                    If Gsng基準点1Y < Gsng基準点2Y Then
                        sng角開始Y = Gsng基準点1Y + msng角の大きさ
                    Else
                        sng角開始Y = Gsng基準点1Y - msng角の大きさ
                    End If
                ElseIf Gsng基準点1Y = Gsng基準点2Y Then
                    sng角開始Y = Gsng基準点1Y
                    If Gsng基準点1X < Gsng基準点2X Then
                        sng角開始X = Gsng基準点1X + msng角の大きさ
                    Else
                        sng角開始X = Gsng基準点1X - msng角の大きさ
                    End If
                Else
                    tan基準点12 = (Gsng基準点2Y - Gsng基準点1Y) / (Gsng基準点2X - Gsng基準点1X)
                    If Gsng基準点1X < Gsng基準点2X Then
                        pm基準点13X = 1
                    Else
                        pm基準点13X = -1
                    End If
                    dbl値12Y = pm基準点13X * Math.Sqrt(Math.Abs((msng角の大きさ ^ 2) / ((tan基準点12 ^ 2) + 1)))
                    dbl値Y12 = tan基準点12 * dbl値12Y
                    sng角開始X = CSng(Gsng基準点1X + dbl値12Y)
                    sng角開始Y = CSng(Gsng基準点1Y + dbl値Y12)
                End If
                If Gsng基準点1X = Gsng基準点3X Then
                    sng角完了X = Gsng基準点1X
                    If Gsng基準点1Y < Gsng基準点3Y Then
                        sng角完了Y = Gsng基準点1Y + msng角の大きさ
                    Else
                        sng角完了Y = Gsng基準点1Y - msng角の大きさ
                    End If
                ElseIf Gsng基準点1Y = Gsng基準点3Y Then
                    sng角完了Y = Gsng基準点1Y
                    If Gsng基準点1X < Gsng基準点3X Then
                        sng角完了X = Gsng基準点1X + msng角の大きさ
                    Else
                        sng角完了X = Gsng基準点1X - msng角の大きさ
                    End If
                Else
                    tan基準点13 = (Gsng基準点3Y - Gsng基準点1Y) / (Gsng基準点3X - Gsng基準点1X)
                    If Gsng基準点1X < Gsng基準点3X Then
                        pm基準点13Y = 1
                    Else
                        pm基準点13Y = -1
                    End If
                    dbl値12Y = pm基準点13Y * Math.Sqrt(Math.Abs((msng角の大きさ ^ 2) / ((tan基準点13 ^ 2) + 1)))
                    dbl値Y12 = tan基準点13 * dbl値12Y
                    sng角完了X = CSng(Gsng基準点1X + dbl値12Y)
                    sng角完了Y = CSng(Gsng基準点1Y + dbl値Y12)
                End If
                sng角移動X = CSng(sng角開始X - Gsng基準点1X + ((sng角完了X - sng角開始X) * 0.5))
                sng角移動Y = CSng(sng角開始Y - Gsng基準点1Y + ((sng角完了Y - sng角開始Y) * 0.5))
                '処理中　アークの起点位置を計算
                If sng角移動X > 0 Then
                    If sng角移動Y > 0 Then
                        lng処理中 = 0
                    Else
                        lng処理中 = 3
                    End If
                Else
                    If sng角移動Y > 0 Then
                        lng処理中 = 1
                    Else
                        lng処理中 = 2
                    End If
                End If
            End If
' The right-angle three-point case jumps here. With rdo形状_1 the leader goes into the quadrant
' opposite the corner (0↔2, 1↔3), and otherwise into the same quadrant.
N_CIRCLE:
            '処理中　オフセット計算
            If Me.rdo形状_1.Checked Then
                Select Case lng処理中
                    Case 0
                        byt引出象限 = 2
                    Case 1
                        byt引出象限 = 3
                    Case 2
                        byt引出象限 = 0
                    Case Else
                        byt引出象限 = 1
                End Select
            Else
                byt引出象限 = lng処理中
            End If
        End If

        'レイヤーチェック
        If Gstuオプション.blnレイヤーチェック Then
            blnチェック = レイヤーチェック(True, False, False, False, True)
            If Not blnチェック Then
                If gblnキャンセル Then Exit Sub
                My.Forms.frm処理中.Close()
                Exit Sub
            End If
        End If

        ' 命令準備 returns the number passed to every MSG送信 below. A result of 0 stops before any
        ' command is sent.
        lng作図中 = 命令準備()
        If lng作図中 = 0 Then
            Exit Sub
        End If

        '設定値　図形線
        If Gstuオプション.bln図形線レイヤー使用 Then
            str命令 = "-LAYER" & vbCr & "S" & vbCr & Gstuオプション.str図形線レイヤー名 & vbCr & vbCr
            MSG送信(CInt(lng作図中), str命令)
            str命令 = "CELTSCALE" & vbCr & Gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
            MSG送信(CInt(lng作図中), str命令)
        End If

        If Me.rdo角処理_1.Checked Then
            'Ｃ面
            str命令 = "_LINE" & vbCr & sng角開始X.ToString("0.####") & "," & sng角開始Y.ToString("0.####") & vbCr & _
                      sng角完了X.ToString("0.####") & "," & sng角完了Y.ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(lng作図中), str命令)
            ' The mirror copy for 上下出力 replaces each Y by (y1 − 直径) − (y − y1) for 径方向_1, or by
            ' (y1 + 直径) − (y − y1) otherwise. X is unchanged. Example: y1 = 10, 直径 = 20 and 径方向_1
            ' send y = 15 to 10 − 20 − 5 = −15.
            If Me.chk上下出力.Checked Then
                dbl値Y12 = sng角開始Y - Gsng基準点1Y
                If Me.rdo径方向_1.Checked Then
                    sng角開始Y = Gsng基準点1Y - msng直径
                Else
                    sng角開始Y = Gsng基準点1Y + msng直径
                End If
                sng角開始Y = CSng(sng角開始Y - dbl値Y12)
                dbl値Y12 = sng角完了Y - Gsng基準点1Y
                If Me.rdo径方向_1.Checked Then
                    sng角完了Y = Gsng基準点1Y - msng直径
                Else
                    sng角完了Y = Gsng基準点1Y + msng直径
                End If
                sng角完了Y = CSng(sng角完了Y - dbl値Y12)
                str命令 = "_LINE" & vbCr & sng角開始X.ToString("0.####") & "," & sng角開始Y.ToString("0.####") & vbCr & _
                          sng角完了X.ToString("0.####") & "," & sng角完了Y.ToString("0.####") & vbCr & vbCr
                MSG送信(CInt(lng作図中), str命令)
            End If
        Else
            'Ｒ面
            str命令 = "_ARC" & vbCr & "C" & vbCr & sng角点X.ToString("0.####") & "," & sng角点Y.ToString("0.####") & vbCr & _
                      sng角開始X.ToString("0.####") & "," & sng角開始Y.ToString("0.####") & vbCr & _
                      sng角完了X.ToString("0.####") & "," & sng角完了Y.ToString("0.####") & vbCr
            MSG送信(CInt(lng作図中), str命令)
            If Me.chk上下出力.Checked Then
                dbl値Y12 = sng角点Y - Gsng基準点1Y
                If Me.rdo径方向_1.Checked Then
                    sng角点Y = Gsng基準点1Y - msng直径
                Else
                    sng角点Y = Gsng基準点1Y + msng直径
                End If
                sng角点Y = CSng(sng角点Y - dbl値Y12)
                dbl値Y12 = sng角開始Y - Gsng基準点1Y
                If Me.rdo径方向_1.Checked Then
                    sng角開始Y = Gsng基準点1Y - msng直径
                Else
                    sng角開始Y = Gsng基準点1Y + msng直径
                End If
                sng角開始Y = CSng(sng角開始Y - dbl値Y12)
                dbl値Y12 = sng角完了Y - Gsng基準点1Y
                If Me.rdo径方向_1.Checked Then
                    sng角完了Y = Gsng基準点1Y - msng直径
                Else
                    sng角完了Y = Gsng基準点1Y + msng直径
                End If
                sng角完了Y = CSng(sng角完了Y - dbl値Y12)
                '開始と完了を入れ替える
                sng移動値X = sng角開始X
                sng移動値Y = sng角開始Y
                sng角開始X = sng角完了X
                sng角開始Y = sng角完了Y
                sng角完了X = sng移動値X
                sng角完了Y = sng移動値Y
                str命令 = "_ARC" & vbCr & "C" & vbCr & sng角点X.ToString("0.####") & "," & sng角点Y.ToString("0.####") & vbCr & _
                          sng角開始X.ToString("0.####") & "," & sng角開始Y.ToString("0.####") & vbCr & _
                          sng角完了X.ToString("0.####") & "," & sng角完了Y.ToString("0.####") & vbCr
                MSG送信(CInt(lng作図中), str命令)
            End If
        End If

        ' The chamfer label is a leader plus rotated text. Style and dimension settings are sent
        ' first, and a False result from either stops drawing before the label.
        If Me.chk面取り寸法使用.Checked Then
            '設定値　寸法線
            If Gstuオプション.bln寸法線レイヤー使用 Then
                str命令 = "-LAYER" & vbCr & "S" & vbCr & Gstuオプション.str寸法線レイヤー名 & vbCr & vbCr
                MSG送信(CInt(lng作図中), str命令)
                str命令 = "CELTSCALE" & vbCr & Gstuオプション.sng寸法線線種尺度.ToString("0.####") & vbCr
                MSG送信(CInt(lng作図中), str命令)
            End If

            gstu現在スタイルデータ.bln出力済み = False
            bln結果 = 文字スタイル設定(lng作図中, gconスタイル_面取り寸法)
            If Not bln結果 Then
                Exit Sub
            End If
            bln結果 = 設定出力_寸法(lng作図中, stu面取り寸法, 設定出力寸法_面取り)
            If Not bln結果 Then
                Exit Sub
            End If

            'ダミー
            fomダミー = New frmダミー
            fomダミー.Show()

            '文字処理
            sng文字間隔 = stu面取り寸法.sng文字サイズ + stu面取り寸法.sng文字オフセット
            sng矢印間隔 = stu面取り寸法.sng矢印サイズ + stu面取り寸法.sng文字オフセット
            sng文字オフセット = CSng(stu面取り寸法.sng文字オフセット * 0.7071)
            If Me.rdo角処理_1.Checked = True Then
                str文字列 = "C" & CStr(msng角の大きさ)
            Else
                str文字列 = "R" & CStr(msng角の大きさ)
            End If
            sng文字列幅 = 文字幅計算(gconスタイル_面取り寸法, stu面取り寸法.sng文字サイズ, str文字列)
            '文字間隔 + X方向 + 文字オフセット
            sng文字間隔X = CSng((sng文字間隔 + stu面取り寸法.sng文字オフセット) * 0.7071)
            '矢印間隔 + X方向
            sng矢印間隔X = CSng(sng矢印間隔 * 0.7071)
            '基準線平行の場合、基準線回避なし
            '文字位置が平行か矢印と被る場合、文字位置を矢印にシフト
            If (lng処理中 = byt引出象限) Or (Me.chk寸法線回避.Checked = False) Then
                If sng文字間隔X > sng矢印間隔X Then
                    sng文字列幅X = sng文字間隔X
                Else
                    sng文字列幅X = sng矢印間隔X
                End If
            ElseIf sng文字間隔X > sng矢印間隔X - Math.Abs(sng角移動X) Then
                sng文字列幅X = sng文字間隔X + Math.Abs(sng角移動X)
            Else
                sng文字列幅X = sng矢印間隔X
            End If
            sng文字列幅X = CSng(sng文字列幅X + (sng文字列幅 * 0.7071))
            '寸法線計算
            sng寸法線X = Gsng基準点1X + sng角移動X
            sng寸法線Y = Gsng基準点1Y + sng角移動Y

            '引出線終点(X,Y)計算
            Select Case byt引出象限
                Case 0, 3
                    sng引出X = sng寸法線X + sng文字列幅X
                Case Else
                    sng引出X = sng寸法線X - sng文字列幅X
            End Select
            Select Case byt引出象限
                Case 0, 1
                    sng引出Y = sng寸法線Y + sng文字列幅X
                Case Else
                    sng引出Y = sng寸法線Y - sng文字列幅X
            End Select

            '文字位置(X,Y)計算
            Select Case byt引出象限
                Case 0, 2
                    sng文字X = sng引出X - sng文字オフセット
                    sng角度 = 45
                Case Else
                    sng文字X = sng引出X + sng文字オフセット
                    sng角度 = -45
            End Select
            sng文字Y = sng引出Y + sng文字オフセット

            '寸法線矢印
            str命令 = "_QLEADER" & vbCr & sng寸法線X.ToString("0.####") & "," & sng寸法線Y.ToString("0.####") & vbCr & _
                      sng引出X.ToString("0.####") & "," & sng引出Y.ToString("0.####") & vbCr & ChrW(27)
            MSG送信(CInt(lng作図中), str命令)

            '文字項目
            Select Case byt引出象限
                Case 0, 3
                    str命令 = "BR"
                Case Else
                    str命令 = "BL"
            End Select
            ' J, R and H set justification, rotation and height. The same point is then given
            ' again as the opposite corner, followed by the label, for example C2 or R5, and the
            ' trailing blank lines finish the text entry.
            str命令 = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "J" & vbCr & _
                      str命令 & vbCr & "R" & vbCr & sng角度.ToString("0.####") & vbCr & "H" & vbCr & _
                      stu面取り寸法.sng文字サイズ.ToString("0.####") & vbCr & _
                      sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & _
                      str文字列 & vbCr & vbCr
            MSG送信(CInt(lng作図中), str命令)
            fomダミー.Close()
        End If

    End Sub

    ''' <summary>
    ''' The form is disabled while 基準点指定 runs, so nothing else can be clicked until the point for
    ''' button 1, 2 or 3 has been taken.
    ''' </summary>
    Private Sub btn基準点_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn基準点1.Click, btn基準点2.Click, btn基準点3.Click

        Me.Enabled = False
        If sender Is Me.btn基準点1 Then
            Call 基準点指定(Me, 1)
        ElseIf sender Is Me.btn基準点2 Then
            Call 基準点指定(Me, 2)
        Else
            Call 基準点指定(Me, 3)
        End If
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Hands the current label settings to frm面取り寸法設定 through the shared gstu寸法 and reads them back
    ''' after the modal dialog closes. Whatever the dialog leaves in gstu寸法 becomes this form's
    ''' setting.
    ''' </summary>
    Private Sub btn面取り寸法_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn面取り寸法.Click

        gstu寸法 = Me.mstu面取り寸法
        Dim frm設定 As New frm面取り寸法設定
        frm設定.ShowDialog()
        frm設定.Dispose()
        Me.mstu面取り寸法 = gstu寸法

    End Sub

End Class

' Edits the settings for one special line (width, extra length, diameter and one of three line
' kinds), previews the chosen kind on the form and sends drawing commands for it to a CAD session.
' Values live in the TM_特殊線 table: the row with 作図番号 1 holds the working values and the row with
' 作図番号 0 supplies the values used on reset. Text box edits pass through テキスト更新, which clamps them
' and copies them into the msng fields. データ書込 and the CAD commands read those fields, not the text
' boxes. Saving happens only when the user goes back or draws; a reset alone only changes the
' screen.
Option Strict On
Option Explicit On

Imports System.Data.OleDb
Public Class frm特殊線

    ''' <summary>
    ''' These values are compared with cbo線種類.SelectedIndex, so they must match the order in which
    ''' frmLoad adds the three combo items.
    ''' </summary>
    Private Const mcon線種類_短縮線 As Byte = 0
    Private Const mcon線種類_断面線 As Byte = 1
    Private Const mcon線種類_断面曲線 As Byte = 2

    ''' <summary>
    ''' Opened and closed by the data adapters' Fill and Update calls. Its connection string is set
    ''' once in frmLoad.
    ''' </summary>
    Private Connection As New OleDbConnection
    ''' <summary>
    ''' Starts as True so that setting SelectedIndex during the first load does not trigger a
    ''' repaint. データ読込 clears it only after a successful read.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True '画面描画中
    ''' <summary>
    ''' Set by every TextChanged, including changes made by code. テキスト更新 parses text only while this
    ''' is True.
    ''' </summary>
    Private mbln編集中 As Boolean = False 'テキスト編集中
    ''' <summary>
    ''' Name of the text box the mouse last entered. It lets a click select all text only on the
    ''' first click into a box.
    ''' </summary>
    Private mstrTarget As String '編集対象

    ''' <summary>
    ''' The committed values. The text boxes only show them, and データ書込 and btn作図_Click read them.
    ''' </summary>
    Private msng幅 As Single
    Private msng余分長さ As Single
    Private msng直径 As Single


    '------------------------------------------
    '戻るボタンクリック時
    '------------------------------------------
    Private Sub btn戻る_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btn戻る.Click

        Dim frmMenu As frmメインメニュー

        Me.Cursor = Cursors.WaitCursor

        'データ書き込み
        データ書込()

        '基準点書込み
        bas共通処理.基準点書込()

        'メインメニューに戻る
        frmMenu = New frmメインメニュー
        ' The menu is shown before this form closes, so a visible window always remains.
        frmMenu.Show()
        Me.Close()

    End Sub
    '------------------------------------------
    '画面をロードした時
    '------------------------------------------
    Private Sub frmLoad( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Me.Load

        Dim hlp As New HelpProvider

        'ヘルプファイル設定
        hlp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hlp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        ' Pressing F1 on this form opens help topic 115000 from kurara.chm in the application
        ' folder.
        hlp.SetHelpKeyword(Me, "115000")

        With cbo線種類.Items
            .Add("短縮線")
            .Add("断面線")
            .Add("断面曲線")
        End With

        '接続文字列設定
        Connection.ConnectionString = gstr接続文字列

        ' An empty value means no text box has been clicked, so the first click into any box
        ' selects all its text.
        mstrTarget = ""

        'データの読込
        データ読込(False)
        'テキスト編集中を無し
        mbln編集中 = False
        Me.Cursor = Cursors.Default
    End Sub

    '------------------------------------------
    'データの読込
    '------------------------------------------
    Private Sub データ読込( _
        ByVal bln初期化 As Boolean)

        ' The bln初期化 flag chooses the row: True reads the default row (作図番号 0) and False reads the
        ' working row (作図番号 1).
        Dim mds As New DataSet
        Dim mda As New OleDbDataAdapter
        Dim mdv As New DataView
        Dim int作図番号 As Long
        Dim drv As DataRowView

        'イベントを無効にする
        mblnイベント停止 = True
        Try
            If bln初期化 = True Then
                int作図番号 = 0
            Else
                int作図番号 = 1
            End If

            'データの読込
            mda = New OleDbDataAdapter( _
                "SELECT * FROM TM_特殊線 " & _
                "WHERE 作図番号 = " & int作図番号, Connection)
            ' The query is expected to return at least one row. mdv.Item(0) throws on an empty
            ' table, and the Catch then ends the application.
            mda.Fill(mds, "TM_特殊線")
            mdv.Table = mds.Tables("TM_特殊線")

            'データがある場合
            drv = mdv.Item(0)
            msng幅 = CSng(drv.Item("幅"))
            msng余分長さ = CSng(drv.Item("余分長さ"))
            msng直径 = CSng(drv.Item("直径"))

            'データを画面に反映
            cbo線種類.SelectedIndex = CInt(drv.Item("線種類"))
            ' Setting Text fires TextChanged and sets mbln編集中. frmLoad clears it after this call.
            ' The "0.####" format shows at most four decimals, so 2.5 displays as "2.5".
            txt幅.Text = msng幅.ToString("0.####")
            txt余分長さ.Text = msng余分長さ.ToString("0.####")
            txt直径.Text = msng直径.ToString("0.####")


            'イベントを有効化
            mblnイベント停止 = False

        Catch ex As Exception
            ' End stops the whole application after the message, so a failed read never leaves the
            ' form with half-loaded values.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub
    '------------------------------------------
    'データ書込み
    '------------------------------------------
    Private Sub データ書込()

        Dim mds As New DataSet
        Dim mda As New OleDbDataAdapter
        Dim mdv As New DataView
        Dim drv As DataRowView
        Dim mcb As New OleDbCommandBuilder

        ' Reloads the working row and overwrites its four columns with the current values.
        Try

            'データの読込
            mda = New OleDbDataAdapter( _
                "SELECT * FROM TM_特殊線 " & _
                "WHERE 作図番号 = 1;", Connection)
            mda.Fill(mds, "TM_特殊線")
            mdv.Table = mds.Tables("TM_特殊線")

            drv = mdv.Item(0)
            ' The combo index is stored directly, so the stored 線種類 follows the same 0 to 2 order
            ' as the constants.
            drv.Item("線種類") = cbo線種類.SelectedIndex
            drv.Item("幅") = msng幅
            drv.Item("余分長さ") = msng余分長さ
            drv.Item("直径") = msng直径

            '更新
            mcb.DataAdapter = mda
            ' Once the adapter is attached, the command builder generates the UPDATE that Update
            ' sends for the modified row.
            mda.Update(mds, "TM_特殊線")

        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub


    '------------------------------------------
    'キーが押された時
    '------------------------------------------
    Private Sub コントロール_KeyPress( _
        ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles txt幅.KeyPress, txt余分長さ.KeyPress, _
        cbo線種類.KeyPress, txt直径.KeyPress

        '改行コードチェック
        If Asc(e.KeyChar) = Keys.Return Then

            ' Enter on a text box works in two steps. The first press commits the value and
            ' selects all the text. A second press, with everything still selected, moves focus to
            ' the next control. On the combo box, Enter moves focus at once.
            If TypeOf sender Is TextBox Then
                Dim txtcntrl As TextBox
                txtcntrl = CType(sender, TextBox)
                'テキスト更新
                テキスト更新(sender)
                '全選択
                If txtcntrl.SelectionLength <> Len(txtcntrl.Text) Then
                    txtcntrl.SelectionStart = 0
                    txtcntrl.SelectionLength = Len(txtcntrl.Text)
                Else
                    'テキスト全体選択中の場合
                    タブ管理(sender)
                End If
            Else
                タブ管理(sender)
            End If


            ' Marks the key as handled, so the Enter character is not processed any further by the
            ' control.
            e.Handled = True
        End If
    End Sub
    '------------------------------------------
    'テキストボックスにフォーカス（左クリックで）
    '------------------------------------------
    Private Sub テキスト_Enter( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles txt幅.Enter, txt余分長さ.Enter, txt直径.Enter

        Dim txtcntrl As TextBox
        txtcntrl = CType(sender, TextBox)
        ' Keyboard entry into a box selects its whole text, so typing replaces the old value.
        txtcntrl.SelectAll()

    End Sub
    '------------------------------------------
    'テキストボックスにフォーカス（左以外のボタンのクリックで）
    '------------------------------------------
    Private Sub テキスト_MouseDown( _
        ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt幅.MouseDown, txt余分長さ.MouseDown, txt直径.MouseDown

        Dim txtcntrl As TextBox
        txtcntrl = CType(sender, TextBox)

        ' Only the first mouse press in a box selects all its text. Later presses in the same box
        ' reach the control normally, so the caret can be placed.
        If mstrTarget <> txtcntrl.Name Then
            mstrTarget = txtcntrl.Name
            '全選択
            txtcntrl.SelectAll()
        End If
    End Sub
    '------------------------------------------
    'フォーカスを失った時
    '------------------------------------------
    Private Sub テキスト_Leave( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles txt余分長さ.Leave, txt幅.Leave, txt直径.Leave

        Dim txtcntrl As TextBox
        txtcntrl = CType(sender, TextBox)

        ' Clearing the target means that clicking back into this box will select all its text
        ' again.
        If mstrTarget = txtcntrl.Name Then
            mstrTarget = ""
        End If
    End Sub
    '------------------------------------------
    '文字入力でテキストが変わった時
    '------------------------------------------
    Private Sub テキスト_TextChanged( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles txt幅.TextChanged, txt余分長さ.TextChanged, txt直径.TextChanged
        ' Any text change, including one made by code, marks the box as needing a parse on the
        ' next commit.
        mbln編集中 = True
    End Sub
    '------------------------------------------
    'フォーカス変更確定時
    '------------------------------------------
    Private Sub テキスト_Validating( _
        ByVal sender As System.Object, _
        ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles txt余分長さ.Validating, txt幅.Validating, txt直径.Validating

        'サブ呼び出し
        テキスト更新(sender)

    End Sub
    '------------------------------------------
    'テキスト更新処理
    '------------------------------------------
    Private Sub テキスト更新(ByVal sender As Object)

        Dim txtcntrl As TextBox
        txtcntrl = CType(sender, TextBox)

        ' Runs only after a text change, so focus passing through an unchanged box does not
        ' re-parse or rewrite it.
        If mbln編集中 = True Then

            Select Case (txtcntrl.Name)

                Case "txt幅"
                    ' Non-numeric text leaves msng幅 unchanged, and the Text assignment below puts
                    ' the old value back. Input "150" is stored as 99.999, and "0" is stored as
                    ' 0.001.
                    If IsNumeric(txtcntrl.Text) = True Then
                        If CDbl(txtcntrl.Text) > 99.999F Then
                            msng幅 = 99.999
                        ElseIf CDbl(txtcntrl.Text) < 0.001F Then
                            msng幅 = 0.001
                        Else
                            msng幅 = CSng(txtcntrl.Text)
                        End If
                    End If
                    txtcntrl.Text = msng幅.ToString("0.####")

                Case "txt余分長さ"
                    ' The extra length may be zero, unlike width and diameter. Negative input
                    ' becomes 0 and "120" becomes 99.999.
                    If IsNumeric(txtcntrl.Text) = True Then
                        If CDbl(txtcntrl.Text) > 99.999F Then
                            msng余分長さ = 99.999
                        ElseIf CDbl(txtcntrl.Text) < 0 Then
                            msng余分長さ = 0
                        Else
                            msng余分長さ = CSng(txtcntrl.Text)
                        End If
                    End If
                    txtcntrl.Text = msng余分長さ.ToString("0.####")


                Case Else   '直径
                    If IsNumeric(txtcntrl.Text) = True Then
                        ' Every name other than the first two lands here, and the Validating
                        ' handlers are wired only to the three text boxes. The diameter allows up
                        ' to 9999.999, and values below 0.001 are raised to it.
                        If CDbl(txtcntrl.Text) > 9999.999F Then
                            msng直径 = 9999.999
                        ElseIf CDbl(txtcntrl.Text) < 0.001F Then
                            msng直径 = 0.001
                        Else
                            msng直径 = CSng(txtcntrl.Text)
                        End If
                    End If
                    txtcntrl.Text = msng直径.ToString("0.####")

            End Select

            ' Must come after the Text reassignments above, because each one fires TextChanged and
            ' would leave the flag set.
            mbln編集中 = False
        End If

    End Sub
    '----------------------------------------
    'tab管理
    '----------------------------------------
    Private Sub タブ管理(ByVal sender As Object)

        ' Focus cycles combo, width, extra length, diameter and back to the combo.
        If sender Is cbo線種類 Then
            txt幅.Focus()
        ElseIf sender Is txt幅 Then
            txt余分長さ.Focus()
        ElseIf sender Is txt余分長さ Then
            txt直径.Focus()
        ElseIf sender Is txt直径 Then
            cbo線種類.Focus()
        End If

    End Sub

    '------------------------------------------
    'それぞれのコントロールが選択されて，値が変わった時
    '------------------------------------------
    Private Sub 変更( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles cbo線種類.SelectedIndexChanged

        ' Repaints the preview only after data has loaded. The load path sets SelectedIndex itself
        ' and would otherwise redraw during the read.
        If mblnイベント停止 = False Then
            Me.Invalidate()
        End If

    End Sub

    '------------------------------------------
    '描画
    '------------------------------------------
    Private Sub frmPaint( _
        ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Dim gra As Graphics

        Dim ペン As New Pen(Color.Black, 1)
        Dim ペン1 As New Pen(Color.Red, 1)
        Dim ペン3 As New Pen(Color.Green, 1)

        ' The preview uses fixed form pixel coordinates and is unrelated to the entered values.
        ' Horizontal lines are drawn at y 109 and 163 between x 192 and 292, and the break section
        ' lies between x 232 and 252.
        Dim bottom As Single = 192
        Dim top As Single = 109
        Dim teige As Single = 292
        Dim kijyun As Single = 163
        Dim end_center As Single = 232
        Dim right As Single = 252
        ' left_line is 99 and right_line is 173. With mid_line and left_line2, these give the
        ' zigzag y positions 99, 123, 148 and 173.
        Dim left_line As Single = top - 10
        Dim right_line As Single = kijyun + 10 '開先中心線
        Dim mid_line As Single = 123.6666667
        Dim left_line2 As Single = 148.3333333

        Dim renngou_bottom As Single = bottom - 7
        Dim renngou_top As Single = end_center - 7
        Dim dim_left As Single = renngou_bottom - 10
        Dim dim_left2 As Single = dim_left - 10
        Dim renngou_top2 As Single = left_line - 7
        Dim dim_left3 As Single = renngou_top2 - 10
        Dim renngou_top3 As Single = dim_left3 - 10

        '基準点
        Dim kijyun1_x As Single = 235
        Dim kijyun1_y As Single = 143

        gra = Me.CreateGraphics()

        ' The four points, in order, are (252,99), (232,123), (252,148) and (232,173). This is the
        ' same zigzag the section-line preview draws as straight segments.
        Dim top_point As New Point(CInt(right), CInt(left_line)) '右上
        Dim top_point2 As New Point(CInt(end_center), CInt(mid_line))  '中上
        Dim under_point As New Point(CInt(right), CInt(left_line2)) '右下
        Dim under_point2 As New Point(CInt(end_center), CInt(right_line)) '中下

        Dim sectionpoint(3) As Point
        sectionpoint(0) = top_point
        sectionpoint(1) = top_point2
        sectionpoint(2) = under_point
        sectionpoint(3) = under_point2

        ' A dash of 10 with a gap of 4, in pen-width units. Since the pen width is 1, these are
        ' pixels.
        Dim 間隔(1) As Single
        間隔(0) = 10
        間隔(1) = 4

        ペン1.DashPattern = 間隔

        ' A long dash, gap, short dash, gap pattern for the green break lines.
        Dim 間隔1(3) As Single
        間隔1(0) = 10
        間隔1(1) = 4
        間隔1(2) = 2
        間隔1(3) = 4

        ペン3.DashPattern = 間隔1

        ' The short-line preview leaves a gap in both horizontal lines between x 232 and 252 and
        ' marks its edges with dash-dot verticals. The other two kinds draw continuous
        ' horizontals.
        If cbo線種類.SelectedIndex = mcon線種類_短縮線 Then
            '短縮線
            gra.DrawLine(ペン, bottom, top, end_center, top)
            gra.DrawLine(ペン, teige, top, right, top)
            gra.DrawLine(ペン, bottom, kijyun, end_center, kijyun)
            gra.DrawLine(ペン, teige, kijyun, right, kijyun)
            gra.DrawLine(ペン3, end_center, left_line, end_center, right_line)
            gra.DrawLine(ペン3, right, left_line, right, right_line)
        Else
            gra.DrawLine(ペン, bottom, top, teige, top)
            gra.DrawLine(ペン, bottom, kijyun, teige, kijyun)
            If cbo線種類.SelectedIndex = mcon線種類_断面線 Then
                '断面線
                gra.DrawLine(ペン, right, left_line, end_center, mid_line)
                gra.DrawLine(ペン, right, left_line2, end_center, mid_line)
                gra.DrawLine(ペン, right, left_line2, end_center, right_line)
            Else
                '断面曲線
                gra.DrawCurve(ペン, sectionpoint, 0.7F)
            End If
        End If

        '寸法線
        gra.DrawLine(ペン, renngou_top, left_line, dim_left2, left_line)
        ' These dimension lines are drawn for every line kind. Extension lines run to x 165, a
        ' vertical dimension at x 175 spans y 99 to 163, and a horizontal dimension at y 82 spans
        ' x 232 to 252.
        gra.DrawLine(ペン, renngou_bottom, top, dim_left2, top)
        gra.DrawLine(ペン, renngou_bottom, kijyun, dim_left2, kijyun)
        gra.DrawLine(ペン, dim_left, left_line, dim_left, kijyun)
        gra.DrawLine(ペン, end_center, renngou_top2, end_center, renngou_top3)
        gra.DrawLine(ペン, right, renngou_top2, right, renngou_top3)
        gra.DrawLine(ペン, end_center, dim_left3, right, dim_left3)
        '基準点
        gra.DrawLine(ペン, kijyun1_x, kijyun1_y, _
            btn基準点1.Left + btn基準点1.Width, btn基準点1.Top)


        '目地間隔
        gra.DrawLine(ペン1, bottom, 136, teige, 136)

        ペン1.Dispose()
        ペン3.Dispose()
        ペン.Dispose()
        gra.Dispose()

    End Sub

    '------------------------------------------
    '初期化ボタンクリック時
    '------------------------------------------
    Private Sub btn初期化_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btn初期化.Click

        '初期化してよいか確認
        If MsgBoxResult.No = MsgBox( _
            "初期化しますか？", _
            MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _
            "初期化") Then
            ' Answering No keeps the current values. Yes loads the default row onto the screen
            ' only, and that row reaches the table only when the form later saves.
            Exit Sub
        End If

        'データの読込
        データ読込(True)

        '画面更新
        Me.Invalidate()

    End Sub

    '------------------------------------------
    '作図ボタンクリック時
    '------------------------------------------
    Private Sub btn作図_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btn作図.Click

        Dim strコマンド1 As String
        Dim strコマンド2 As String
        Dim lngAcad1 As Long
        Dim sng半径 As Single
        Dim sng高さ As Single
        Dim sng幅 As Single
        Dim sng三等分の一 As Single

        'データ書込み
        データ書込()

        '基準点書込み
        bas共通処理.基準点書込()

        '計算処理
        sng半径 = CSng(msng直径 * 0.5 + msng余分長さ)

        ' The radius is half the diameter plus the extra length. For example, diameter 10, extra
        ' length 2 and width 4 give radius 7, a third of 2.3333 and a half width of 2.
        sng三等分の一 = CSng(sng半径 / 3)
        sng幅 = CSng(msng幅 * 0.5)

        ' The values were saved before this check, so they are kept even when no CAD session is
        ' ready and nothing is drawn.
        lngAcad1 = basCAD処理.命令準備()
        If lngAcad1 = 0 Then Exit Sub

        strコマンド2 = "_LINE" & vbCr

        Select Case cbo線種類.SelectedIndex

            Case mcon線種類_短縮線

                '短縮線
                Call 短縮線出力(lngAcad1, 0, _
                    gsng基準点1X - sng幅, gsng基準点1Y + sng半径, _
                    gsng基準点1X - sng幅, gsng基準点1Y - sng半径)
                ' Each call draws one vertical line at plus or minus half the width from the
                ' reference point, from radius above it to radius below. In the example with
                ' reference (0,0), these are x = -2 and x = 2 from y 7 to -7.
                Call 短縮線出力(lngAcad1, 0, _
                    gsng基準点1X + sng幅, gsng基準点1Y + sng半径, _
                    gsng基準点1X + sng幅, gsng基準点1Y - sng半径)

            Case mcon線種類_断面線

                ' A four-point LINE zigzag: (X+w, Y+r), (X-w, Y+r/3), (X+w, Y-r/3), (X-w, Y-r).
                ' The final empty return ends the command. In the example, this gives (2,7),
                ' (-2,2.3333), (2,-2.3333) and (-2,-7).
                strコマンド1 = strコマンド2 & _
                (gsng基準点1X + sng幅) & "," & _
                (gsng基準点1Y + sng半径) & vbCr & _
                (gsng基準点1X - sng幅) & "," & _
                (gsng基準点1Y + sng三等分の一) & vbCr & _
                (gsng基準点1X + sng幅) & "," & _
                (gsng基準点1Y - sng三等分の一) & vbCr & _
                (gsng基準点1X - sng幅) & "," & _
                (gsng基準点1Y - sng半径) & vbCr & vbCr
                MSG送信(CInt(lngAcad1), strコマンド1)

            Case mcon線種類_断面曲線

                ' The same four points as the section line, sent as a spline. Four trailing
                ' returns are sent here, where the LINE command gets two.
                strコマンド1 = "_spline" & vbCr & _
                (gsng基準点1X + sng幅) & "," & _
                (gsng基準点1Y + sng半径) & vbCr & _
                (gsng基準点1X - sng幅) & "," & _
                (gsng基準点1Y + sng三等分の一) & vbCr & _
                (gsng基準点1X + sng幅) & "," & _
                (gsng基準点1Y - sng三等分の一) & vbCr & _
                (gsng基準点1X - sng幅) & "," & _
                (gsng基準点1Y - sng半径) & vbCr & vbCr & vbCr & vbCr
                MSG送信(CInt(lngAcad1), strコマンド1)

        End Select

    End Sub
    '------------------------------------------
    '基準点が押された時
    '------------------------------------------
    Private Sub btn基準点_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btn基準点1.Click

        'フォームを使用不能に
        Me.Enabled = False

        '基準点を指定（初期値設定）
        基準点指定(Me, 1)

        'フォームを使用可能に
        Me.Enabled = True

    End Sub
End Class

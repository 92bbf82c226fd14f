''' <summary>
''' Computes one of four linked dimensions of a circular arc from the other three: the width
''' (chord), the radius R, the centre diameter and the end diameter, where half the difference of
''' the two diameters is the rise of the arc over the chord. The combo box picks which value is the
''' result. 状態変更 makes that box read-only, and 計算 derives it from the fields, which テキスト更新 updates
''' after clamping typed input. Values are loaded from row 作図番号 1 of TM_クラウン on load and written
''' back to it when btn戻る is clicked, while row 0 supplies the reset values. The paint handler draws
''' a fixed-size sketch whose arc flips with the radius-direction option.
''' </summary>
Public Class frmクラウン

    ''' <summary>
    ''' These constants equal the combo box indices, so the order of the items added in frmLoad must
    ''' stay 幅, R, 中央径, 端径.
    ''' </summary>
    Private Const mcon計算目的_幅 As Byte = 0
    Private Const mcon計算目的_R As Byte = 1
    Private Const mcon計算目的_中央径 As Byte = 2
    Private Const mcon計算目的_端径 As Byte = 3

    Private Connection As New System.Data.OleDb.OleDbConnection()

    ''' <summary>
    ''' Starts True so that control events raised while data is still being loaded do nothing; データ読込
    ''' sets it False only after a successful load.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Any TextChanged sets this, and テキスト更新 does nothing while it is False; only frmLoad clears
    ''' it, after its own text assignments have raised TextChanged.
    ''' </summary>
    Private mbln編集中 As Boolean = False

    ''' <summary>
    ''' Holds the name of the text box that the mouse last selected, so only the first click into a
    ''' box selects all of its text.
    ''' </summary>
    Private mstrTarget As String

    Private msng幅 As Single
    Private mdblR As Double
    Private msng中央径 As Single
    Private msng端径 As Single

    ''' <summary>
    ''' Recomputes only the value chosen in cbo計算目的 from the other three fields and writes it to its
    ''' text box. Every branch uses the rise d = |中央径 - 端径| / 2 and the half width c.
    ''' </summary>
    Private Sub 計算()

        Select Case cbo計算目的.SelectedIndex
            Case mcon計算目的_幅
                Dim sng距離 As Single
                sng距離 = CSng(Math.Abs(msng中央径 - msng端径) * 0.5)
                ' A rise of almost zero gives a zero width, and a rise of R or more is capped at
                ' the full diameter 2R.
                If sng距離 <= 1.0E-05 Then
                    msng幅 = 0
                ElseIf sng距離 >= mdblR Then
                    msng幅 = CSng(mdblR * 2)
                Else
                    ' The chord is 2·sqrt(R² - (R - d)²); for example R = 10 with diameters 20 and
                    ' 18 gives d = 1 and width 2·sqrt(19) ≈ 8.7178.
                    msng幅 = CSng(Math.Sqrt(Math.Abs(mdblR ^ 2 - (mdblR - sng距離) ^ 2)) * 2)
                End If
                txt幅.Text = msng幅.ToString("0.####")

            Case mcon計算目的_R
                ' R = Abs((A ^ 2 - B ^ 2) / (2 * A)) + A
                Dim sng距離 As Single
                sng距離 = CSng(Math.Abs(msng中央径 - msng端径) * 0.5)
                ' A zero rise or zero width yields R = 0. Otherwise R = (c² + d²) / (2d); for
                ' example width 8 (c = 4) and d = 1 give |(1 - 16) / 2| + 1 = 8.5.
                If sng距離 = 0 Or msng幅 = 0 Then
                    mdblR = 0
                ElseIf sng距離 > msng幅 * 0.5 Then
                    mdblR = msng幅 * 0.5
                Else
                    mdblR = Math.Abs((sng距離 ^ 2 - (msng幅 * 0.5) ^ 2) / (2 * sng距離)) + sng距離
                End If
                txtR.Text = mdblR.ToString("0.####")

            Case Else '中央径・端径
                ' Sqr(R ^ 2 - (X / 2) ^ 2)
                Dim sng距離 As Single
                ' The rise is R - sqrt(R² - c²), or 0 when the half width is nearly zero or
                ' exceeds R; for example R = 8.5 and c = 4 give 8.5 - 7.5 = 1.
                If msng幅 * 0.5 <= 1.0E-05 Or msng幅 * 0.5 > mdblR Then
                    sng距離 = 0
                Else
                    sng距離 = CSng(mdblR - Math.Sqrt(Math.Abs(mdblR ^ 2 - (msng幅 * 0.5) ^ 2)))
                End If

                If cbo計算目的.SelectedIndex = mcon計算目的_中央径 Then
                    ' With rdo径方向_1 checked the centre diameter is the larger one, so the rise is
                    ' added to the end diameter; otherwise it is subtracted.
                    If rdo径方向_1.Checked = True Then
                        msng中央径 = msng端径 + sng距離 * 2
                        txt中央径.Text = msng中央径.ToString("0.####")
                    Else
                        msng中央径 = msng端径 - sng距離 * 2
                        txt中央径.Text = msng中央径.ToString("0.####")
                    End If
                Else 'mcon計算目的_端径
                    If rdo径方向_1.Checked = True Then
                        msng端径 = msng中央径 - sng距離 * 2
                        txt端径.Text = msng端径.ToString("0.####")
                    Else
                        msng端径 = msng中央径 + sng距離 * 2
                        txt端径.Text = msng端径.ToString("0.####")
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Makes only the text box of the selected target read-only, so the user can edit the three
    ''' inputs but not the result.
    ''' </summary>
    Private Sub 状態変更()

        Dim bln状態 As Boolean

        'テキストの状態変更()
        If cbo計算目的.SelectedIndex = mcon計算目的_幅 Then
            bln状態 = True
        Else
            bln状態 = False
        End If
        txt幅.ReadOnly = bln状態

        If cbo計算目的.SelectedIndex = mcon計算目的_R Then
            bln状態 = True
        Else
            bln状態 = False
        End If
        txtR.ReadOnly = bln状態

        If cbo計算目的.SelectedIndex = mcon計算目的_中央径 Then
            bln状態 = True
        Else
            bln状態 = False
        End If
        txt中央径.ReadOnly = bln状態

        If cbo計算目的.SelectedIndex = mcon計算目的_端径 Then
            bln状態 = True
        Else
            bln状態 = False
        End If
        txt端径.ReadOnly = bln状態

    End Sub


    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        ' The current values are saved to row 1 before frm情報 is opened and this form closes.
        Me.Cursor = Cursors.WaitCursor
        データ書込()
        Dim frm作成 As New frm情報
        frm作成.Show()
        Me.Close()
    End Sub


    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'ﾍﾙﾌﾟの設定
        Dim hlp As New HelpProvider
        ' Help opens the topic with this id in kurara.chm in the application folder.
        hlp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hlp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hlp.SetHelpKeyword(Me, "118020") 'クラウン

        With cbo計算目的.Items
            .Add("幅")
            .Add("R")
            .Add("中央径")
            .Add("端径")
        End With

        ' The connection string comes from the shared gstr接続文字列.
        Connection.ConnectionString = gstr接続文字列

        'テーブルからデータ読込み
        mstrTarget = ""
        データ読込(False)

        状態変更()
        計算()
        ' Running 計算 after the load makes the target field agree with the stored inputs. The flag
        ' is cleared because the load's text assignments have set it.
        mbln編集中 = False

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' When bln初期化 is True it reads the row with 作図番号 0 (the reset values); otherwise it reads row
    ''' 1. It fills the fields and controls with event handling turned off.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)

        Dim dsData As New DataSet
        Dim Adapter As New System.Data.OleDb.OleDbDataAdapter
        Dim intRowCount As Long
        Dim dtview As New DataView
        Dim drv As DataRowView

        mblnイベント停止 = True

        Try

            If bln初期化 Then
                intRowCount = 0
            Else
                intRowCount = 1
            End If

            'SQL文を設定
            Adapter = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_クラウン WHERE 作図番号 = " & intRowCount, Connection)
            'テーブル名「TM_クラウン」としてテーブルを作成
            Adapter.Fill(dsData, "TM_クラウン")
            'DataViewにはテーブルの内容すべてを表示
            dtview.Table = dsData.Tables("TM_クラウン")

            ' An empty result makes this line throw, which is handled by the Catch below.
            drv = dtview.Item(0)

            msng幅 = CSng(drv.Item("幅"))
            mdblR = CDbl(drv.Item("R"))
            msng中央径 = CSng(drv.Item("中央径"))
            msng端径 = CSng(drv.Item("端径"))

            cbo計算目的.SelectedIndex = CInt(drv.Item("計算目的"))
            ' A True value in 径方向 selects rdo径方向_1, matching what データ書込 stores.
            If drv.Item("径方向") = True Then
                rdo径方向_1.Checked = True
            Else
                rdo径方向_2.Checked = True
            End If

            txt幅.Text = msng幅.ToString("0.####")
            txtR.Text = mdblR.ToString("0.####")
            txt中央径.Text = msng中央径.ToString("0.####")
            txt端径.Text = msng端径.ToString("0.####")

            ' This is reached only when every step above succeeded.
            mblnイベント停止 = False

        Catch ex As System.Exception
            ' Any failure shows the message and then ends the whole application with End.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Copies the combo index, the direction and the four fields into row 作図番号 1 and saves it. This
    ''' is the only path that persists the values.
    ''' </summary>
    Private Sub データ書込()
        Dim dsData As New DataSet
        Dim Adapter As New System.Data.OleDb.OleDbDataAdapter
        Dim dtview As New DataView
        Dim drv As DataRowView
        Dim Builder As New System.Data.OleDb.OleDbCommandBuilder
        Try
            'SQL文を設定
            Adapter = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_クラウン WHERE 作図番号 = 1;", Connection)
            'テーブル名「TM_クラウン」としてテーブルを作成
            Adapter.Fill(dsData, "TM_クラウン")
            'DataViewにはテーブルの内容すべてを表示
            dtview.Table = dsData.Tables("TM_クラウン")

            drv = dtview.Item(0)

            drv.Item("計算目的") = cbo計算目的.SelectedIndex
            drv.Item("径方向") = rdo径方向_1.Checked
            drv.Item("幅") = msng幅
            drv.Item("R") = mdblR
            drv.Item("中央径") = msng中央径
            drv.Item("端径") = msng端径

            ' The command builder derives the UPDATE from the SELECT, which needs the table to
            ' expose a key column.
            Builder.DataAdapter = Adapter
            Adapter.Update(dsData, "TM_クラウン")

        Catch ex As System.Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    ''' <summary>
    ''' Enter commits a text box value through テキスト更新. If the text is not already fully selected it
    ''' is selected; otherwise, and always for the combo box and radio buttons, focus moves to the
    ''' next control through タブ管理.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbo計算目的.KeyPress, txt端径.KeyPress, txt幅.KeyPress, txt中央径.KeyPress, txtR.KeyPress, rdo径方向_2.KeyPress, rdo径方向_1.KeyPress

        Dim intKeyChar As Short = CShort(Asc(e.KeyChar))
        Select Case intKeyChar
            Case System.Windows.Forms.Keys.Enter
                If TypeOf sender Is System.Windows.Forms.TextBox Then
                    Dim txt As System.Windows.Forms.TextBox = DirectCast(sender, System.Windows.Forms.TextBox)
                    Call テキスト更新(sender)

                    If txt.SelectionLength <> Len(txt.Text) Then
                        txt.SelectionStart = 0
                        txt.SelectionLength = Len(txt.Text)
                    Else
                        Call タブ管理(sender)
                    End If
                Else
                    Call タブ管理(sender)
                End If
                ' Marking the key handled stops the Enter character from reaching the control.
                e.Handled = True
        End Select

    End Sub

    Private Sub テキスト_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt端径.Enter, txt幅.Enter, txt中央径.Enter, txtR.Enter

        Dim txt As System.Windows.Forms.TextBox = DirectCast(sender, System.Windows.Forms.TextBox)
        txt.SelectAll()

    End Sub

    Private Sub テキスト_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt端径.MouseDown, txt幅.MouseDown, txt中央径.MouseDown, txtR.MouseDown

        Dim txt As System.Windows.Forms.TextBox = DirectCast(sender, System.Windows.Forms.TextBox)

        ' A later click in the same box leaves the caret where it was clicked instead of selecting
        ' everything again.
        If mstrTarget <> txt.Name Then
            mstrTarget = txt.Name
            txt.SelectAll()
        End If

    End Sub

    Private Sub テキスト_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt端径.Leave, txt幅.Leave, txt中央径.Leave, txtR.Leave

        Dim txt As System.Windows.Forms.TextBox = DirectCast(sender, System.Windows.Forms.TextBox)
        ' Clearing the name lets the next click into this box select all of its text again.
        If mstrTarget = txt.Name Then
            mstrTarget = ""
        End If

    End Sub

    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt端径.TextChanged, txt幅.TextChanged, txt中央径.TextChanged, txtR.TextChanged
        mbln編集中 = True
    End Sub

    Private Sub テキスト_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt幅.Validating, txtR.Validating, txt中央径.Validating, txt端径.Validating
        Call テキスト更新(sender)
    End Sub

    Private Sub テキスト更新(ByVal sender As Object)

        Dim txt As System.Windows.Forms.TextBox = DirectCast(sender, System.Windows.Forms.TextBox)
        Dim sng値 As Single

        ' No edit has occurred since load, so the loaded values are left untouched.
        If mbln編集中 = False Then Exit Sub

        Select Case txt.Name
            Case "txtR" 'R

                ' R is clamped to 0 through 1e10. Non-numeric text leaves mdblR unchanged and is
                ' then overwritten with the previous value.
                If IsNumeric(txt.Text) Then
                    If CDbl(txt.Text) > 1.0E+10 Then
                        mdblR = 1.0E+10
                    ElseIf CDbl(txt.Text) < 0 Then
                        mdblR = 0
                    Else
                        mdblR = CDbl(txt.Text)
                    End If
                End If
                txt.Text = mdblR.ToString("0.####")

            Case Else '幅・中央径・端径
                Select Case txt.Name
                    Case "txt幅"
                        sng値 = msng幅
                    Case "txt中央径"
                        sng値 = msng中央径
                    Case Else 'txt端径
                        sng値 = msng端径
                End Select

                ' The other fields are clamped to 0.001 through 10000; for example 20000 becomes
                ' 10000, and non-numeric text restores the stored value.
                If IsNumeric(txt.Text) Then
                    If CDbl(txt.Text) > 10000 Then
                        sng値 = 10000
                    ElseIf CDbl(txt.Text) < 0.001! Then
                        sng値 = 0.001!
                    Else
                        sng値 = CSng(txt.Text)
                    End If
                End If
                ' The text is rewritten in the standard four-decimal format, and the clamped value
                ' is stored in the matching field.
                txt.Text = sng値.ToString("0.####")

                Select Case txt.Name
                    Case "txt幅"
                        msng幅 = sng値
                    Case "txt中央径"
                        msng中央径 = sng値
                    Case Else 'txt端径
                        msng端径 = sng値
                End Select
        End Select

        '計算
        計算()

    End Sub

    ''' <summary>
    ''' Focus moves in a fixed cycle: combo box, then the checked radio button, then width, R,
    ''' centre diameter, end diameter, and back to the combo box.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)

        If sender Is cbo計算目的 Then
            If rdo径方向_1.Checked = True Then
                rdo径方向_1.Focus()
            Else
                rdo径方向_2.Focus()
            End If
        ElseIf sender Is rdo径方向_1 Or sender Is rdo径方向_2 Then
            txt幅.Focus()
        ElseIf sender Is txt幅 Then
            txtR.Focus()
        ElseIf sender Is txtR Then
            txt中央径.Focus()
        ElseIf sender Is txt中央径 Then
            txt端径.Focus()
        ElseIf sender Is txt端径 Then
            cbo計算目的.Focus()
        End If

    End Sub

    Private Sub 変更_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo計算目的.SelectedIndexChanged, rdo径方向_1.CheckedChanged, rdo径方向_2.CheckedChanged

        ' A direction or target change recomputes the result; a target change also resets the
        ' read-only states.
        If mblnイベント停止 = False Then
            ' Switching radio buttons raises CheckedChanged on both of them, so 計算 runs once for
            ' each. Invalidate redraws the sketch for the new direction.
            If sender Is cbo計算目的 Then
                状態変更()
            End If
            計算()
            'ｸﾗｳﾝ
            Me.Invalidate()
        End If

    End Sub

    ''' <summary>
    ''' Draws a sketch at fixed pixel scale (radius 500, half width 140, centre x 180) that does not
    ''' depend on the entered values. Only the radius direction changes it.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        'ｸﾗｳﾝ
        Dim dbl傾き As Double
        Dim dbl傾き出 As Double
        Dim dbl入 As Double
        Dim dbl出 As Double
        Dim dbl傾き出_直角入 As Double
        Dim dbl傾き出_直角出 As Double
        Dim grfClient As Graphics = Me.CreateGraphics
        Dim intRadiusDirection As Integer
        Dim grfPen As New Pen(Color.Black, 1) 'ﾍﾟﾝ

        Dim sngR折点X As Single
        Dim sngR終点X As Single
        Dim sngR折点Y As Single
        Dim sngR起点X As Single
        Dim sngR起点Y As Single
        Dim sngR矢印1X As Single
        Dim sngR矢印1Y As Single
        Dim sngR矢印2X As Single
        Dim sngR矢印2Y As Single
        Dim sng右X As Single
        Dim sng左X As Single
        Dim sng中央線下Y As Single
        Dim sng中央矢印Y As Single
        Dim sng中央矢印1X As Single
        Dim sng中央矢印2X As Single
        Dim sng円上辺Y As Single
        Dim sng円中心Y As Single
        Dim sng端Y As Single

        Dim sng半径 As Single = 500
        Dim sng円左X As Single
        Dim sng半径距離 As Single
        Dim sng半幅 As Single = 140
        sng円左X = 180 - sng半径
        sng左X = 180 - sng半幅
        sng右X = 180 + sng半幅
        Dim sng幅線Y As Single = 120
        Dim sng幅補助線上Y As Single = sng幅線Y - 7
        Dim sng幅補助線下Y As Single
        Dim sng右矢印1X As Single
        Dim sng右矢印2X As Single
        Dim sng端径線右X As Single
        Dim sng端径線左X As Single
        Dim sng端矢印Y As Single
        Dim sng端径線Y As Single = 258
        sng右矢印1X = 180 + sng半幅 + 3
        sng右矢印2X = 180 + sng半幅 - 3
        Dim sng左矢印1X As Single = 180 - sng半幅 + 3
        Dim sng左矢印2X As Single = 180 - sng半幅 - 3
        sng端径線左X = lbl端径.Left
        sng端径線右X = txt端径.Left + txt端径.Width
        sng中央線下Y = 220
        sng中央矢印Y = 205
        sng中央矢印1X = 183
        sng中央矢印2X = 177
        sngR起点X = 155
        sngR折点X = 165
        sngR折点Y = 160
        sngR終点X = sngR折点X + 132

        ' With rdo径方向_1 checked the circle's centre lies below the top point at y 190, giving an
        ' arc that bulges upward; otherwise the centre lies above and the arc sags. The top of the
        ' bounding square is then 190 - 1000.
        If rdo径方向_1.Checked = True Then
            sng円中心Y = 190 + sng半径
            sng円上辺Y = 190
            intRadiusDirection = -1
        Else
            sng円中心Y = 190 - sng半径
            sng円上辺Y = -810
            intRadiusDirection = 1
        End If

        '端の位置
        sng半径距離 = CSng(Math.Sqrt(Math.Abs(sng半径 ^ 2 - sng半幅 ^ 2)))
        ' The end points are sqrt(500² - 140²) = 480 from the centre vertically, so the ends are
        ' at y 210 in the first case and y 170 in the second.
        sng端Y = sng円中心Y + intRadiusDirection * sng半径距離
        sng幅補助線下Y = sng端Y - 7
        sng端矢印Y = sng端Y + 15

        'R引出線
        sngR起点Y = CSng(sng円中心Y + intRadiusDirection * Math.Sqrt(Math.Abs(sng半径 ^ 2 - 625)))
        ' The leader starts on the arc 25 px left of the centre, since 625 is 25². Its slope is
        ' taken against the fixed bend point (165, 160).
        dbl傾き = Math.Abs(sngR折点Y - sngR起点Y) / (sngR折点X - sngR起点X)
        ' dbl入 and dbl出 are the x and y parts of a 15 px step along the leader from its start;
        ' this step sets the base of the arrowhead.
        dbl入 = Math.Sqrt(Math.Abs(225 / (dbl傾き ^ 2 + 1)))
        dbl出 = dbl傾き * dbl入

        ' The perpendicular slope gives a 3 px offset; it is applied once with each sign to place
        ' the two barbs of the arrowhead.
        dbl傾き出 = -1 / dbl傾き
        dbl傾き出_直角入 = Math.Sqrt(Math.Abs(9 / (dbl傾き出 ^ 2 + 1)))
        dbl傾き出_直角出 = dbl傾き出 * dbl傾き出_直角入

        sngR矢印1X = CSng(sngR起点X + dbl入 + dbl傾き出_直角入)
        sngR矢印1Y = CSng(sngR起点Y - dbl出 - dbl傾き出_直角出)

        dbl傾き出_直角入 = -1 * Math.Sqrt(Math.Abs(9 / (dbl傾き出 ^ 2 + 1)))
        dbl傾き出_直角出 = dbl傾き出 * dbl傾き出_直角入

        sngR矢印2X = CSng(sngR起点X + dbl入 + dbl傾き出_直角入)
        sngR矢印2Y = CSng(sngR起点Y - dbl出 - dbl傾き出_直角出)

        '円描写
        '=====================
        Dim sng円弧角度 As Single
        ' The arc sweeps twice (90 - this angle) degrees, starting at -(180 - angle). For the
        ' sagging case the start is shifted 180 degrees so the lower side of the circle is drawn.
        Dim sng移動角度 As Single = CSng(bas共通処理.度数算出(sng半径距離, sng半幅, 0, 0))
        sng円弧角度 = (90 - sng移動角度) * 2

        Dim sng開始角度 As Single
        sng開始角度 = -(180 - sng移動角度)
        If rdo径方向_1.Checked = False Then sng開始角度 = sng開始角度 + 180

        ' The 1000-pixel square is the bounding box of the radius-500 circle, whose left edge is
        ' at x 180 - 500.
        grfClient.DrawArc(grfPen, sng円左X, sng円上辺Y, 1000, 1000, sng開始角度, sng円弧角度)

        '幅
        grfClient.DrawLine(grfPen, sng左X, sng幅線Y, sng右X, sng幅線Y)
        grfClient.DrawLine(grfPen, sng左X, sng幅補助線上Y, sng左X, sng幅補助線下Y)
        grfClient.DrawLine(grfPen, sng右X, sng幅補助線上Y, sng右X, sng幅補助線下Y)
        '端径
        grfClient.DrawLine(grfPen, sng左X, sng端径線Y, sng端径線左X, sng端径線Y)
        grfClient.DrawLine(grfPen, sng右X, sng端径線Y, sng端径線右X, sng端径線Y)
        grfClient.DrawLine(grfPen, sng左X, sng端Y, sng左X, sng端径線Y)
        grfClient.DrawLine(grfPen, sng右X, sng端Y, sng右X, sng端径線Y)
        '右矢印
        grfClient.DrawLine(grfPen, sng右X, sng端Y, sng右矢印1X, sng端矢印Y)
        grfClient.DrawLine(grfPen, sng右X, sng端Y, sng右矢印2X, sng端矢印Y)
        '左矢印
        grfClient.DrawLine(grfPen, sng左X, sng端Y, sng左矢印1X, sng端矢印Y)
        grfClient.DrawLine(grfPen, sng左X, sng端Y, sng左矢印2X, sng端矢印Y)
        '中央
        grfClient.DrawLine(grfPen, 180, 190, 180, sng中央線下Y)
        grfClient.DrawLine(grfPen, 180, 190, sng中央矢印1X, sng中央矢印Y)
        grfClient.DrawLine(grfPen, 180, 190, sng中央矢印2X, sng中央矢印Y)
        'R
        grfClient.DrawLine(grfPen, sngR起点X, sngR起点Y, sngR折点X, sngR折点Y)
        grfClient.DrawLine(grfPen, sngR折点X, sngR折点Y, sngR終点X, sngR折点Y)
        grfClient.DrawLine(grfPen, sngR起点X, sngR起点Y, sngR矢印1X, sngR矢印1Y)
        grfClient.DrawLine(grfPen, sngR起点X, sngR起点Y, sngR矢印2X, sngR矢印2Y)

        grfPen.Dispose()
        grfClient.Dispose()

    End Sub

    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click

        ' After confirmation the row-0 values replace the fields and controls; they are saved to
        ' row 1 only when btn戻る is clicked.
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "初期化") Then Exit Sub

        データ読込(True)
        状態変更()

        ' The direction may have changed, so the sketch is redrawn.
        Me.Invalidate()

    End Sub

End Class

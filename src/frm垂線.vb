''' <summary>
''' Edits, stores and uses the settings for drawing a line parallel to the segment between two
''' reference points, plus the perpendicular lines joining them. On load, データ読込 fills the radio
''' buttons, check boxes and distance box from the TM_垂線 row with 作図番号 1. The reset button loads row
''' 0 instead, while データ書込 always writes back to row 1. The distance lives in msng垂線距離 and changes
''' only through テキスト更新, which clamps and reformats the text. Drawing saves the settings first, then
''' computes the offset endpoints and sends up to three _LINE commands to the window handle returned
''' by 命令準備.
''' </summary>
Public Class frm垂線
    Dim Connection As New OleDb.OleDbConnection
    Dim mblnイベント停止 As Boolean = True  '再入イベント発生をガード
    ''' <summary>
    ''' Set by TextChanged and cleared at the end of テキスト更新, so an untouched box is never reparsed.
    ''' </summary>
    Dim mbln編集中 As Boolean = False
    Dim mstrTarget As String   '直近にマウスダウンしたtxtBOX
    ''' <summary>
    ''' Held between 0.001 and 9999.999 whenever it comes from the text box.
    ''' </summary>
    Dim msng垂線距離 As Single 'DBデータ格納

    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        ' Both the form settings and the reference points are saved before the main menu opens.
        Me.Cursor = Cursors.WaitCursor

        データ書込()
        基準点書込()

        Dim frm As New frmメインメニュー
        frm.Show()
        Me.Close()
    End Sub

    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim HlpPrv As New HelpProvider
        HlpPrv.HelpNamespace = Application.StartupPath & "\kurara.chm"
        HlpPrv.SetHelpNavigator(Me, HelpNavigator.TopicId)
        HlpPrv.SetHelpKeyword(Me, "116000")

        Connection.ConnectionString = gstr接続文字列
        mstrTarget = ""

        データ読込(False)
        mbln編集中 = False
        Me.Cursor = Cursors.Default

    End Sub
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        Dim DS As New DataSet
        Dim DA As New OleDb.OleDbDataAdapter
        Dim DV As New DataView
        Dim DRV As DataRowView

        Dim l作図番号 As Long
        mblnイベント停止 = True
        Try
            ' Row 0 holds the values restored by the reset button; row 1 is the working row that
            ' データ書込 saves.
            If bln初期化 Then
                l作図番号 = 0
            Else
                l作図番号 = 1   '他の機能から呼ばれたときのディフォルト
            End If

            DA = New OleDb.OleDbDataAdapter("SELECT * FROM TM_垂線 WHERE 作図番号 = " & l作図番号, Connection)
            DA.Fill(DS, "TM_垂線")
            'レコードの1行目をDataView に格納する。
            DV.Table = DS.Tables("TM_垂線")
            ' An empty result makes Item(0) throw, which reaches the Catch and ends the program.
            DRV = DV.Item(0)

            msng垂線距離 = DRV.Item("垂線距離")
            If DRV.Item("垂線の向き") = True Then
                rdo垂線の向き_1.Checked = True
            Else
                rdo垂線の向き_2.Checked = True
            End If

            chk平行線使用.Checked = DRV.Item("平行線使用")
            chk基準点1垂線使用.Checked = DRV.Item("基準点1垂線使用")
            chk基準点2垂線使用.Checked = DRV.Item("基準点2垂線使用")

            ' "0.####" shows at most four decimals, e.g. 2.5 gives "2.5" and 1.23456 gives
            ' "1.2346".
            txt垂線距離.Text = msng垂線距離.ToString("0.####")

            mblnイベント停止 = False
        Catch exp As Exception
            ' Any failure shows the message, then End terminates the whole application, not just
            ' this form.
            Result = MsgBox(exp.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub
    Private Sub データ書込()
        Dim DS As New DataSet
        Dim DA As New OleDb.OleDbDataAdapter
        Dim DV As New DataView
        Dim DRV As DataRowView
        Dim CB As New OleDb.OleDbCommandBuilder
        Try
            ' Always row 1, so values loaded from row 0 by a reset become the saved settings at
            ' the next save.
            DA = New OleDb.OleDbDataAdapter("SELECT * FROM TM_垂線 WHERE 作図番号 = 1;", Connection)
            DA.Fill(DS, "TM_垂線")
            'レコードの1行目をDataView に格納する。
            DV.Table = DS.Tables("TM_垂線")
            DRV = DV.Item(0)

            DRV.Item("垂線の向き") = rdo垂線の向き_1.Checked
            DRV.Item("平行線使用") = chk平行線使用.Checked
            DRV.Item("基準点1垂線使用") = chk基準点1垂線使用.Checked
            DRV.Item("基準点2垂線使用") = chk基準点2垂線使用.Checked
            DRV.Item("垂線距離") = msng垂線距離

            ' The command builder derives the UPDATE from the SELECT, which needs a key column in
            ' the returned row.
            CB.DataAdapter = DA
            DA.Update(DS, "TM_垂線")
        Catch exp As Exception
            Result = MsgBox(exp.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt垂線距離.KeyPress, rdo垂線の向き_1.KeyPress, rdo垂線の向き_2.KeyPress, chk平行線使用.KeyPress, chk基準点2垂線使用.KeyPress, chk基準点1垂線使用.KeyPress
        Dim TXT As TextBox
        Dim pKeyAscii As Short = Asc(e.KeyChar)
        ' Only Enter (13) is handled; every other key passes through unchanged.
        If pKeyAscii <> 13 Then               'Enter キー
            Exit Sub
        End If
        If TypeOf sender Is TextBox Then
            TXT = sender
            テキスト更新(sender)
            ' The first Enter commits the value and selects the whole text; a second Enter, with
            ' everything already selected, moves focus on.
            If TXT.SelectionLength <> Len(TXT.Text) Then
                TXT.SelectionStart = 0
                TXT.SelectionLength = Len(TXT.Text)
            Else
                タブ管理(sender)
            End If
        Else
            タブ管理(sender)
        End If
        ' Marks the Enter as handled so it does not reach the control.
        e.Handled = True
    End Sub
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt垂線距離.Enter
        Dim TXT As TextBox
        TXT = sender
        TXT.SelectAll()
    End Sub
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt垂線距離.MouseDown
        Dim TXT As TextBox
        TXT = sender
        ' mstrTarget makes only the first click after entering the box select all; later clicks
        ' place the caret normally until Leave clears it.
        If mstrTarget <> TXT.Name Then
            mstrTarget = TXT.Name
            TXT.SelectAll()
        End If
    End Sub
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt垂線距離.Leave
        Dim TXT As TextBox
        TXT = sender
        If mstrTarget = TXT.Name Then
            mstrTarget = ""
        End If
    End Sub
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt垂線距離.TextChanged
        mbln編集中 = True
    End Sub
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt垂線距離.Validating
        テキスト更新(sender)
    End Sub
    Private Sub テキスト更新(ByVal sender As Object)
        Dim TXT As TextBox
        TXT = sender
        If mbln編集中 Then
            ' Non-numeric text leaves msng垂線距離 as it was, and the next step restores its text.
            If IsNumeric(TXT.Text) Then
                ' Out-of-range input is clamped, e.g. 12000 becomes 9999.999 and 0 becomes 0.001.
                If CDbl(TXT.Text) > 9999.999F Then
                    msng垂線距離 = 9999.999
                ElseIf CDbl(TXT.Text) < 0.001F Then
                    msng垂線距離 = 0.001
                Else
                    msng垂線距離 = TXT.Text
                End If
            End If
            ' Writing Text raises TextChanged again, so the flag is cleared only after this line.
            TXT.Text = msng垂線距離.ToString("0.####")
            mbln編集中 = False
        End If
    End Sub
    ''' <summary>
    ''' Enter cycles focus from a radio button to the distance box, the parallel check box, point 1,
    ''' point 2, and back to the checked radio button.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)
        If sender Is rdo垂線の向き_1 Or sender Is rdo垂線の向き_2 Then
            txt垂線距離.Focus()
        ElseIf sender Is txt垂線距離 Then
            chk平行線使用.Focus()
        ElseIf sender Is chk平行線使用 Then
            chk基準点1垂線使用.Focus()
        ElseIf sender Is chk基準点1垂線使用 Then
            chk基準点2垂線使用.Focus()
        ElseIf sender Is chk基準点2垂線使用 Then
            If rdo垂線の向き_1.Checked Then
                rdo垂線の向き_1.Focus()
            Else
                rdo垂線の向き_2.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws a fixed explanatory diagram: a base segment at x=120 from y=140 to 200, with a
    ''' parallel segment at x=140. Leader lines run from the check boxes and the reference point
    ''' buttons to the parts each controls.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim g As System.Drawing.Graphics = Me.CreateGraphics
        Dim P As New Pen(Color.Black, 1)
        Dim Pred As New Pen(Color.Blue, 1)
        Dim PBlue As New Pen(Color.Red, 1)
        Dim sng始点X, sng終点X As Single
        Dim sng始点Y, sng先端Y As Single
        Dim sngY_高, sngY_下, sngY1 As Single
        Dim sngX1, sng中間X As Single
        Dim sng中間Y, sng中間Y2 As Single
        Dim sng基準点1X, sng基準点1Y As Single
        Dim sng斜線X, sng斜線1Y As Single
        Dim sng基準点2Y, sng斜線2Y As Single
        Dim sng新X, sngX6 As Single
        Dim sngY__右, sngY__左 As Single
        Dim sng終点Y_, sng基準点2Y_ As Single

        sng始点Y = 140 : sng先端Y = 200
        sng始点X = 120 : sng終点X = 140

        ' Gives 102 for the dimension line and 133 to 95 for its extension lines, above the
        ' segments that start at y=140.
        sngY_高 = sng始点Y - 38
        sngY_下 = sng始点Y - 7
        sngY1 = sngY_高 - 7

        sngX1 = chk平行線使用.Left - 7
        sng中間Y = 170
        sng中間X = sng終点X + 7
        sng中間Y2 = 170

        sng基準点1X = chk基準点1垂線使用.Left - 7
        sng斜線X = 135
        sng基準点1Y = chk基準点1垂線使用.Top + 15
        sng斜線1Y = sng始点Y - 5
        sng基準点2Y = chk基準点2垂線使用.Top + 4
        sng斜線2Y = sng先端Y + 5

        sng新X = btn基準点1.Left + btn基準点1.Width
        sngX6 = sng始点X - 5
        sngY__右 = btn基準点1.Top + btn基準点1.Height
        sngY__左 = sng始点Y - 5
        sng終点Y_ = btn基準点2.Top
        sng基準点2Y_ = sng先端Y + 5

        g.DrawLine(P, sng始点X, sng始点Y, sng始点X, sng先端Y)
        g.DrawLine(Pred, sng始点X, sng始点Y, sng終点X, sng始点Y)
        g.DrawLine(Pred, sng始点X, sng先端Y, sng終点X, sng先端Y)
        g.DrawLine(PBlue, sng終点X, sng始点Y, sng終点X, sng先端Y)

        g.DrawLine(P, sng始点X, sngY_下, sng始点X, sngY1)
        g.DrawLine(P, sng終点X, sngY_下, sng終点X, sngY1)
        g.DrawLine(P, sng始点X, sngY_高, sng終点X, sngY_高)

        ' Connects the parallel check box to a point just right of the offset segment at y=170.
        g.DrawLine(P, sngX1, sng中間Y, sng中間X, sng中間Y2)
        g.DrawLine(P, sng基準点1X, sng基準点1Y, sng斜線X, sng斜線1Y)
        g.DrawLine(P, sng基準点1X, sng基準点2Y, sng斜線X, sng斜線2Y)
        g.DrawLine(P, sng新X, sngY__右, sngX6, sngY__左)
        g.DrawLine(P, sng新X, sng終点Y_, sngX6, sng基準点2Y_)

        PBlue.Dispose()
        Pred.Dispose()
        P.Dispose()
        g.Dispose()
    End Sub

    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click
        ' Answering No leaves the current values untouched.
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "初期化") Then   '初期化の確認
            Exit Sub
        End If
        データ読込(True)
        Me.Invalidate()
    End Sub

    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click
        Dim s命令 As String
        Dim s命令1 As String
        Dim sng基準点1X As Double, sng基準点1Y As Double
        Dim sng基準点2X As Double, sng基準点2Y As Double

        Dim sng始点X As Double
        Dim sng先端X As Double
        Dim sng始点Y As Double
        Dim sng先端Y As Double

        Dim sng傾きA As Double
        Dim sng切片b As Double
        Dim sng傾きB As Double
        Dim sng切片d As Double
        Dim sng切片f As Double
        Dim int符号 As Integer
        Dim sngx As Double
        Dim sngy As Double

        データ書込()
        基準点書込()

        sng基準点1X = gsng基準点1X
        sng基準点1Y = gsng基準点1Y
        sng基準点2X = gsng基準点2X
        sng基準点2Y = gsng基準点2Y

        ' Points within 0.00001 on both axes give no direction, so they are rejected.
        If Math.Abs(sng基準点2X - sng基準点1X) <= 0.00001 And Math.Abs(sng基準点2Y - sng基準点1Y) <= 0.00001 Then
            Result = MsgBox("同座標での垂線作成は出来ません", MsgBoxStyle.Exclamation, "垂線")
            Exit Sub
        End If
        If chk基準点1垂線使用.Checked = False And chk基準点2垂線使用.Checked = False And chk平行線使用.Checked = False Then
            Result = MsgBox("線の出力の必要がありません", MsgBoxStyle.Exclamation, "垂線")
            Exit Sub
        End If

        ' Horizontal segment: the offset goes along Y. For example, (0,0)→(10,0) with rdo垂線の向き_1
        ' checked puts both offset points at Y = +distance.
        If Math.Abs(sng基準点2Y - sng基準点1Y) <= 0.00001 Then     ' 前Ｙと後Ｙが一致（同座標だとエラー）
            sng始点X = sng基準点1X
            sng先端X = sng基準点2X
            If (sng基準点1X > sng基準点2X And Not rdo垂線の向き_1.Checked) _
            Or (sng基準点1X < sng基準点2X And rdo垂線の向き_1.Checked) Then   '左
                sng始点Y = sng基準点1Y + msng垂線距離
                sng先端Y = sng始点Y
            Else                                   '右
                sng始点Y = sng基準点1Y - msng垂線距離
                sng先端Y = sng始点Y
            End If

        ElseIf Math.Abs(sng基準点2X - sng基準点1X) <= 0.00001 Then     ' 前Ｘと後Ｘが一致
            sng始点Y = sng基準点1Y
            sng先端Y = sng基準点2Y

            If (sng基準点1Y < sng基準点2Y And rdo垂線の向き_1.Checked) _
            Or (sng基準点1Y > sng基準点2Y And Not rdo垂線の向き_1.Checked) Then   '左
                sng始点X = sng基準点1X - msng垂線距離
                sng先端X = sng始点X
            Else                                   '右
                sng始点X = sng基準点1X + msng垂線距離
                sng先端X = sng始点X
            End If

        Else
            sng傾きA = (sng基準点2Y - sng基準点1Y) / (sng基準点2X - sng基準点1X)
            sng切片b = sng傾きA * (-sng基準点1X) + sng基準点1Y
            ' Perpendicular slope; it is finite here because horizontal and vertical segments were
            ' handled above.
            sng傾きB = -1 / sng傾きA
            sng切片d = sng基準点1Y - (sng傾きB * sng基準点1X)
            sng切片f = sng基準点2Y - (sng傾きB * sng基準点2X)
            ' int符号 picks the side relative to travel from point 1 to point 2. 右 with
            ' (0,0)→(10,10) gives +x, so the offset lands at (3.5355,-3.5355).
            If (sng基準点1Y < sng基準点2Y And Not rdo垂線の向き_1.Checked) _
            Or (sng基準点1Y > sng基準点2Y And rdo垂線の向き_1.Checked) Then
                int符号 = 1
            Else
                int符号 = (-1)
            End If
            ' The offset is ±distance/√(B²+1) in x and B times that in y, so it has length equal
            ' to the distance. For example, (0,0)→(4,2) with distance 5 and rdo垂線の向き_1 checked
            ' gives (-2.2361, 4.4721).
            sngx = int符号 * Math.Sqrt(Math.Abs(Val(msng垂線距離) ^ 2 / _
                        (sng傾きB ^ 2 + 1)))
            sngy = sng傾きB * sngx
            ' Adding the same offset to both points keeps the new segment parallel and equal in
            ' length.
            sng始点X = sng基準点1X + sngx
            sng始点Y = sng基準点1Y + sngy
            sng先端X = sng基準点2X + sngx
            sng先端Y = sng基準点2Y + sngy

        End If

        Dim lngMaxwindowHandle As Long
        lngMaxwindowHandle = 命令準備()
        ' A zero handle stops the command without sending anything.
        If lngMaxwindowHandle = 0 Then
            Exit Sub
        End If

        ' Each command is followed by a point, CR, a second point, CR, and one extra CR after the
        ' second point.
        s命令 = "_LINE" & vbCr

        ' Perpendicular from point 1 to its offset point.
        If chk基準点1垂線使用.Checked Then
            s命令1 = s命令 & sng基準点1X.ToString("0.####") & "," & sng基準点1Y.ToString("0.####") & vbCr & _
                    sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & vbCr
            Call MSG送信(lngMaxwindowHandle, s命令1)
        End If
        ' Perpendicular from point 2 to its offset point.
        If chk基準点2垂線使用.Checked Then
            s命令1 = s命令 & sng基準点2X.ToString("0.####") & "," & sng基準点2Y.ToString("0.####") & vbCr & _
                    sng先端X.ToString("0.####") & "," & sng先端Y.ToString("0.####") & vbCr & vbCr
            Call MSG送信(lngMaxwindowHandle, s命令1)
        End If
        ' The parallel line between the two offset points.
        If chk平行線使用.Checked Then
            s命令1 = s命令 & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & _
                    sng先端X.ToString("0.####") & "," & sng先端Y.ToString("0.####") & vbCr & vbCr
            Call MSG送信(lngMaxwindowHandle, s命令1)
        End If
    End Sub

    Private Sub btn基準点_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn基準点1.Click, btn基準点2.Click
        ' The form stays disabled while 基準点指定 runs and is re-enabled only when that call returns.
        Me.Enabled = False
        If sender Is btn基準点1 Then
            Call 基準点指定(Me, 1)
        Else
            Call 基準点指定(Me, 2)
        End If
        Me.Enabled = True
    End Sub


End Class

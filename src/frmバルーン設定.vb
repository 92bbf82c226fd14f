' A dialog that edits the shared balloon settings held in gstuバルーン. On load it fills the combo
' boxes, and データ読込 copies gstuバルーン into the three size fields and the controls. Typing in a size
' box sets mbln編集中, and テキスト更新 then clamps the text to 1–99, reformats it and stores it in its
' field when Enter is pressed or the box is validated. btn戻る copies the fields and combo indices
' back through データ書込 and closes. The Paint handler draws a fixed sample figure.
Option Explicit On
Imports System.Windows.Forms

Public Class frmバルーン設定

    '　定数定義
    Private mblnイベント停止 As Boolean = True '　イベントを停止する
    ''' <summary>
    ''' Set by any TextChanged and cleared once テキスト更新 has committed a value, so a box whose text
    ''' was not changed is not re-parsed or reformatted.
    ''' </summary>
    Private mbln編集中 As Boolean = False
    ''' <summary>
    ''' Name of the text box that a mouse click last selected; only the first click into a box
    ''' selects all of it, and later clicks just place the caret.
    ''' </summary>
    Private mstrTarget As String '　数値Textボックスの選択状態を制御する
    ''' <summary>
    ''' Committed values; gstuバルーン receives them only in データ書込, never the raw text box contents.
    ''' </summary>
    Private msng文字サイズ As Single '　入力した値を更新するため
    Private msngバルーン半径 As Single '　入力した値を更新するため
    Private msng矢印サイズ As Single
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Me.Cursor = Cursors.WaitCursor

        データ書込()
        Me.Close()

    End Sub
    Private Sub frmバルーンサブ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim obj As New HelpProvider
        Dim i As Byte

        ' The help file is looked up in the program's startup folder, and F1 on this form opens
        ' topic id 202040.
        obj.HelpNamespace = Application.StartupPath & "\kurara.chm"
        obj.SetHelpNavigator(Me, HelpNavigator.TopicId)
        obj.SetHelpKeyword(Me, "202040")

        lblタイトル.Text = gstuバルーン.str名称
        With cboバルーン形状.Items
            .Add("丸")
            .Add("三角")
            .Add("四角")
        End With
        ' Twenty arrow names, indices 0–19, so a stored byt矢印種類 must fall in that range to be
        ' selectable.
        For i = 0 To 19
            cbo矢印種類.Items.Add(gstr矢印名(i))
        Next

        mstrTarget = "" ''テキストのフォーカス用
        データ読込()  '選択してある要素データ読み込み
        ' Filling the text boxes in データ読込 raises TextChanged and sets the flag, so it is cleared
        ' here; otherwise the first Validating would reformat the unchanged text.
        mbln編集中 = False
        Me.Cursor = Cursors.Default

    End Sub
    Private Sub データ読込()
        mblnイベント停止 = True

        msng文字サイズ = gstuバルーン.sng文字サイズ
        msngバルーン半径 = gstuバルーン.sngバルーン半径
        msng矢印サイズ = gstuバルーン.sng矢印サイズ

        txt文字サイズ.Text = msng文字サイズ.ToString("0.####")
        ' The shape index maps to the item order added at load: 0 丸, 1 三角, 2 四角.
        cboバルーン形状.SelectedIndex = gstuバルーン.bytバルーン形状
        txtバルーン半径.Text = msngバルーン半径.ToString("0.####")
        cbo矢印種類.SelectedIndex = gstuバルーン.byt矢印種類
        txt矢印サイズ.Text = msng矢印サイズ.ToString("0.####")

        mblnイベント停止 = False
    End Sub
    Private Sub データ書込()

        gstuバルーン.sng文字サイズ = msng文字サイズ
        ' Both combos need a selection, because an index of -1 does not fit in a Byte and CByte
        ' would throw.
        gstuバルーン.bytバルーン形状 = CByte(cboバルーン形状.SelectedIndex)
        gstuバルーン.sngバルーン半径 = msngバルーン半径
        gstuバルーン.byt矢印種類 = CByte(cbo矢印種類.SelectedIndex)
        gstuバルーン.sng矢印サイズ = msng矢印サイズ

    End Sub
    Private Sub コントロール_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbo矢印種類.KeyPress, txt文字サイズ.KeyPress, cboバルーン形状.KeyPress, txtバルーン半径.KeyPress, txt矢印サイズ.KeyPress
        '　Returnキープレス時にはTab相当の動作をさせる、TextBoxの場合は全文選択
        Dim intKeyAscii As Short = CShort(Asc(e.KeyChar))
        Dim ctlText As TextBox

        ' Character 13 is Enter. The first Enter commits the value and selects the whole text; a
        ' second Enter, with everything already selected, moves focus on.
        If intKeyAscii = 13 Then
            If TypeOf sender Is TextBox Then
                ctlText = CType(sender, TextBox)
                テキスト更新(sender)
                If ctlText.SelectionLength <> Len(ctlText.Text) Then
                    ctlText.SelectionStart = 0
                    ctlText.SelectionLength = Len(ctlText.Text)
                Else
                    タブ管理(sender)
                End If
            Else
                タブ管理(sender)
            End If
            '　非ビープ音を返す
            e.Handled = True
        End If
    End Sub
    Private Sub テキスト_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt矢印サイズ.Enter, txtバルーン半径.Enter, txt文字サイズ.Enter
        '　フォーカス取得時に内容を選択する
        Dim ctlText As TextBox

        ctlText = CType(sender, TextBox)
        ctlText.SelectAll()

    End Sub
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txt文字サイズ.MouseDown, txt矢印サイズ.MouseDown, txtバルーン半径.MouseDown
        Dim ctlText As TextBox

        ctlText = CType(sender, TextBox)

        ' Clicking again in the same box keeps the caret where the user clicked.
        If mstrTarget <> ctlText.Name Then  '異なるコントロールの場合
            mstrTarget = ctlText.Name
            ctlText.SelectAll()
        End If
    End Sub
    Private Sub テキスト_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt文字サイズ.Leave, txt矢印サイズ.Leave, txtバルーン半径.Leave
        Dim ctlText As TextBox

        ctlText = CType(sender, TextBox)

        ' Clears the target on leaving, so the next click back into this box selects all again.
        If mstrTarget = ctlText.Name Then mstrTarget = ""

    End Sub
    Private Sub テキスト_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt文字サイズ.TextChanged, txt矢印サイズ.TextChanged, txtバルーン半径.TextChanged

        'テキスト変更があったら描画を行わない
        mbln編集中 = True

    End Sub
    Private Sub テキスト_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt文字サイズ.Validating, txt矢印サイズ.Validating, txtバルーン半径.Validating
        '　フォーカスを失ったときの書式設定、値を取得
        テキスト更新(sender)
    End Sub
    Private Sub テキスト更新(ByVal sender As Object)

        Dim sng値 As Single
        Dim ctlText As TextBox

        ctlText = CType(sender, TextBox)

        ' Starts from the field's current value, so text that is not numeric is replaced by the
        ' last committed value.
        If mbln編集中 Then
            Select Case ctlText.Name
                Case "txt文字サイズ"
                    sng値 = msng文字サイズ
                Case "txtバルーン半径"
                    sng値 = msngバルーン半径
                Case Else
                    sng値 = msng矢印サイズ
            End Select

            ' Worked values: "150" gives 99, "0.5" gives 1, and "12.34567" is shown as "12.3457"
            ' through the "0.####" format.
            If IsNumeric(ctlText.Text) = True Then
                If CDbl(ctlText.Text) > 99 Then
                    sng値 = 99
                ElseIf CDbl(ctlText.Text) < 1 Then
                    sng値 = 1
                Else
                    sng値 = CSng(ctlText.Text)
                End If
            End If
            ctlText.Text = sng値.ToString("0.####")
            Select Case ctlText.Name
                Case "txt文字サイズ"
                    msng文字サイズ = sng値
                Case "txtバルーン半径"
                    msngバルーン半径 = sng値
                Case Else
                    msng矢印サイズ = sng値
            End Select
            mbln編集中 = False
        End If
    End Sub
    ''' <summary>
    ''' Enter moves focus in a fixed cycle, with the last size box wrapping back to the first.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)

        '　フォーカス移動のRetrun対応
        If sender Is txt文字サイズ Then
            cboバルーン形状.Focus()
        ElseIf sender Is cboバルーン形状 Then
            txtバルーン半径.Focus()
        ElseIf sender Is txtバルーン半径 Then
            cbo矢印種類.Focus()
        ElseIf sender Is cbo矢印種類 Then
            txt矢印サイズ.Focus()
        ElseIf sender Is txt矢印サイズ Then
            txt文字サイズ.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Draws a fixed preview from constant coordinates, not from the entered values, on a Graphics
    ''' made by CreateGraphics. X1 and Y1 lie on the circle at 45°: centre (230, 70), radius 30, and
    ''' 30·cos45° ≈ 21.21. The line runs from there to the tip (330, 170). Two head strokes run back
    ''' to (315, 147.5) and (307.5, 155), and a red dashed cross spans ±15 around the tip.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim g As Graphics
        g = Me.CreateGraphics

        Dim p As New Pen(Color.Black, 1)
        Dim p2 As New Pen(Color.Red, 1)
        Dim b As New SolidBrush(Color.Black)

        Dim txt文字Left As Single = 3 * 71
        Dim txt文字Top As Single = 48

        Dim 円Left As Single = 200
        Dim 円Top As Single = 40
        Dim X1 As Single = 251.21
        Dim Y1 As Single = 91.21
        Dim X2 As Single = 330
        Dim Y2 As Single = 170
        Dim x7 As Single = X2 - 15
        Dim y7 As Single = Y2 - 22.5
        Dim x8 As Single = X2 - 22.5
        Dim y8 As Single = Y2 - 15
        Dim x9 As Single = X2 - 15
        Dim x10 As Single = X2 + 15
        Dim y9 As Single = Y2 - 15
        Dim y10 As Single = Y2 + 15
        Dim X座標, Y座標 As Single
        Dim x5 As Single

        'バルーン形状
        X座標 = cboバルーン形状.Left + cboバルーン形状.Width
        Y座標 = cboバルーン形状.Top + 6

        'バルーン半径
        X座標 = 195
        Y座標 = 82
        '矢印種類
        X座標 = CSng(cbo矢印種類.Left + cbo矢印種類.Width)
        x5 = X2 - 4 * 7
        Y座標 = CSng(cbo矢印種類.Top + 9)

        Dim fnt As New Font("MS P明朝", 30)
        'ダッシュ
        p2.DashPattern = New Single() {10.0F, 4.0F}

        '文字描画
        g.DrawString("2", fnt, b, txt文字Left, txt文字Top)
        '線
        g.DrawArc(p, 円Left, 円Top, 60, 60, 0, 360)
        g.DrawLine(p, X1, Y1, X2, Y2)
        g.DrawLine(p, X2, Y2, x7, y7)
        g.DrawLine(p, X2, Y2, x8, y8)
        g.DrawLine(p2, x9, Y2, x10, Y2)
        g.DrawLine(p2, X2, y9, X2, y10)

        ' Releases every pen, brush, font and Graphics object this handler created.
        p.Dispose()
        p2.Dispose()
        b.Dispose()
        fnt.Dispose()
        g.Dispose()
    End Sub

End Class

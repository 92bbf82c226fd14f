' Draws a fixed-pixel side view of a threaded part on the form, its outline chosen by cbo図形種類,
' plus dimension and extension lines, a dashed centre line and leader lines from the
' reference-point buttons. Paint reads the current combo and radio selections each time, so other
' handlers only have to change those controls and call Invalidate to get a matching figure. The
' reset handler reloads data, updates control states and then repaints. The reference-point
' buttons keep the form disabled while 基準点指定 runs, so no other control can be used until it
' returns.
Partial Public Class frmネジ
    Inherits System.Windows.Forms.Form

    '基準位置Y＝274

    'ネジ図形のPaintイベント処理
    Private Sub frmPaint(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' The Graphics and both pens are created on every paint and disposed at the end of this
        ' method.
        Dim g As Graphics = Me.CreateGraphics
        Dim p_solid As New Pen(Color.Black, 1) '太さが1で黒色のペン
        Dim p_dash As New Pen(Color.Red, 1) '太さ1の赤色ペン

        '頭部の座標
        Dim sng頭部上Y As Single = 244
        ' Head spans Y 244 to 304 (60 px), with the step lines at 259 and 289 sitting 15 px inside
        ' each edge.
        Dim sng頭部下Y As Single = 304
        Dim sng段上Y As Single = 259
        Dim sng段下Y As Single = 289
        Dim sng頭部左X As Single = 220
        Dim sng頭部右X As Single = 250

        'ネジ部の座標
        Dim sngネジ開始X As Single = 273
        Dim sng不完全ネジX As Single = 265
        Dim sngネジ先端X As Single = 340
        Dim sng軸上Y As Single = 252
        Dim sng軸下Y As Single = 296
        ' Root lines sit 8 px inside the shaft: 252+8=260 and 296-8=288.
        Dim sng谷上Y As Single = sng軸上Y + 8
        Dim sng谷下Y As Single = sng軸下Y - 8
        ' Chamfer start is 8 px before the tip (340-8=332), and the neck is 8 px after the head
        ' (250+8=258).
        Dim sng面取X As Single = sngネジ先端X - 8
        Dim sng首下X As Single = sng頭部右X + 8

        Dim sng中心線終了X As Single = sngネジ先端X + 10

        '上側の寸法線
        Dim sng上引出開始Y As Single = sng頭部上Y - 7
        ' Each dimension line is offset from its extension-line start, and the extension then runs
        ' 7 px past it, e.g. 237, 216 and 209 above the head.
        Dim sng上寸法線Y As Single = sng上引出開始Y - 21
        Dim sng上引出終了Y As Single = sng上寸法線Y - 7
        '下側の寸法線
        Dim sng下引出開始Y As Single = sng頭部下Y + 7
        ' Below the head the extension starts at 311, the dimension line is at 316 and the
        ' extension ends at 323.
        Dim sng下寸法線Y As Single = sng下引出開始Y + 5
        Dim sng下引出終了Y As Single = sng下寸法線Y + 7
        '頭部高さの寸法線
        Dim sng頭部引出開始X As Single = sng頭部左X - 7
        ' The head-height dimension sits at X 168, with extensions running from 213 to 161.
        Dim sng頭部寸法線X As Single = sng頭部引出開始X - 45
        Dim sng頭部引出終了X As Single = sng頭部寸法線X - 7
        Dim sng谷上引出開始Y As Single = sng谷上Y - 7
        Dim sng軸上引出開始Y As Single = sng軸上Y - 7
        Dim sng谷下引出開始Y As Single = sng谷下Y + 7
        Dim sng軸下引出開始Y As Single = sng軸下Y + 7
        '左側の寸法線
        Dim sng左引出開始X As Single = sng頭部右X - 7
        ' The inner left dimension is at X 201 and the outer one at X 98 (251-153), so two stacked
        ' diameters don't overlap.
        Dim sng左内寸法線X As Single = sng左引出開始X - 42
        Dim sng左内引出終了X As Single = sng左内寸法線X - 7
        Dim sng首下引出開始X As Single = sng首下X - 7
        Dim sng左外寸法線X As Single = sng首下引出開始X - 153
        Dim sng左外引出終了X As Single = sng左外寸法線X - 7
        '右側の寸法線
        Dim sng右谷引出開始X As Single = sngネジ先端X + 7
        ' The root-diameter dimension is at X 422, and the shaft-diameter one farther out at X 537
        ' (339+198).
        Dim sng右谷寸法線X As Single = sng右谷引出開始X + 75
        Dim sng右谷引出終了X As Single = sng右谷寸法線X + 7
        Dim sng右軸引出開始X As Single = sng面取X + 7
        Dim sng右軸寸法線X As Single = sng右軸引出開始X + 198
        Dim sng右軸引出終了X As Single = sng右軸寸法線X + 7

        ' Always assigned in the centre-line Select below, because that Select has a Case Else.
        Dim sng中心線開始X As Single

        'サブ図形の座標
        Dim sngサブ縦線開始Y As Single = 404.5F
        Dim sngサブ縦線終了Y As Single = 459.5F
        Dim sngサブ上Y As Single = 412
        Dim sngサブ下Y As Single = 452
        Dim sngサブ左X As Single = 213
        Dim sngサブ右X As Single = 260
        Dim sngサブ引出開始X As Single = sngサブ左X - 7
        ' The sub figure's dimension line is at X 168 (206-38), the same X as the main head-height
        ' dimension.
        Dim sngサブ寸法線X As Single = sngサブ引出開始X - 38
        Dim sngサブ引出終了X As Single = sngサブ寸法線X - 7

        '基準点ボタンからの線
        Dim sng基準点1_1開始X As Single = btn基準点1_1.Left + btn基準点1_1.Width
        ' Leader lines start at the bottom-right corner of btn基準点1_1 and btn基準点1_2, so they follow
        ' the buttons if the layout moves them.
        Dim sng基準点1_1開始Y As Single = btn基準点1_1.Top + btn基準点1_1.Height
        Dim sng基準点1_1終了X As Single = sng頭部右X - 7
        Dim sng基準点1_1終了Y As Single = 267
        Dim sng基準点1_2開始X As Single = btn基準点1_2.Left + btn基準点1_2.Width
        Dim sng基準点1_2開始Y As Single = btn基準点1_2.Top + btn基準点1_2.Height
        Dim sng基準点1_2終了X As Single = 213
        Dim sng基準点1_2終了Y As Single = 425
        Dim sng基準点2開始X As Single = btn基準点2.Left
        ' btn基準点2's leader starts at its bottom-left corner, because its end point (X 350) lies to
        ' the left of it.
        Dim sng基準点2開始Y As Single = btn基準点2.Top + btn基準点2.Height
        Dim sng基準点2終了X As Single = sngネジ先端X + 10
        Dim sng基準点2終了Y As Single = 267

        '破線の模様
        p_dash.DashPattern = New Single() {10.0F, 4.0F}

        '図形の描画

        '選択された図形の種類により図形設定
        Select Case Me.cbo図形種類.SelectedIndex
            ' Indexes 0 and 1 draw a rectangular head; index 1 adds the two step lines. Root lines
            ' run from X 273, with an incomplete-thread slope from X 265.
            Case 0, 1
                ' 30 by 60 reproduces 頭部左X..頭部右X and 頭部上Y..頭部下Y exactly.
                g.DrawRectangle(p_solid, sng頭部左X, sng頭部上Y, 30, 60)
                If Me.cbo図形種類.SelectedIndex = 1 Then
                    g.DrawLine(p_solid, sng頭部左X, sng段上Y, sng頭部右X, sng段上Y)
                    g.DrawLine(p_solid, sng頭部左X, sng段下Y, sng頭部右X, sng段下Y)
                End If
                g.DrawLine(p_solid, sng頭部右X, sng軸上Y, sng面取X, sng軸上Y)
                g.DrawLine(p_solid, sng頭部右X, sng軸下Y, sng面取X, sng軸下Y)
                g.DrawLine(p_solid, sng面取X, sng軸上Y, sngネジ先端X, sng谷上Y)
                g.DrawLine(p_solid, sng面取X, sng軸下Y, sngネジ先端X, sng谷下Y)
                g.DrawLine(p_solid, sngネジ先端X, sng谷上Y, sngネジ先端X, sng谷下Y)
                g.DrawLine(p_solid, sngネジ開始X, sng谷上Y, sngネジ先端X, sng谷上Y)
                g.DrawLine(p_solid, sngネジ開始X, sng谷下Y, sngネジ先端X, sng谷下Y)
                g.DrawLine(p_solid, sng不完全ネジX, sng軸上Y, sngネジ開始X, sng谷上Y)
                g.DrawLine(p_solid, sng不完全ネジX, sng軸下Y, sngネジ開始X, sng谷下Y)
                g.DrawLine(p_solid, sngネジ開始X, sng軸上Y, sngネジ開始X, sng軸下Y)

            ' Indexes 2 and 3 draw the threaded body from the neck; only index 2 adds a tapered
            ' head.
            Case 2, 3
                'ボルトタイプ
                If Me.cbo図形種類.SelectedIndex = 2 Then
                    g.DrawLine(p_solid, sng頭部左X, sng頭部上Y, sng頭部左X, sng頭部下Y)
                    g.DrawLine(p_solid, sng頭部左X, sng頭部上Y, sng頭部右X, sng谷上Y)
                    g.DrawLine(p_solid, sng頭部左X, sng頭部下Y, sng頭部右X, sng谷下Y)
                    ' With a tapered head the leader ends 7 px left of the head (213) instead of 7
                    ' px left of its right edge (243).
                    sng基準点1_1終了X = sng頭部左X - 7
                End If
                g.DrawLine(p_solid, sng首下X, sng軸上Y, sng面取X, sng軸上Y)
                g.DrawLine(p_solid, sng首下X, sng軸下Y, sng面取X, sng軸下Y)
                g.DrawLine(p_solid, sng頭部右X, sng谷上Y, sngネジ先端X, sng谷上Y)
                g.DrawLine(p_solid, sng頭部右X, sng谷下Y, sngネジ先端X, sng谷下Y)
                g.DrawLine(p_solid, sng面取X, sng軸上Y, sngネジ先端X, sng谷上Y)
                g.DrawLine(p_solid, sng面取X, sng軸下Y, sngネジ先端X, sng谷下Y)
                g.DrawLine(p_solid, sng首下X, sng軸上Y, sng頭部右X, sng谷上Y)
                g.DrawLine(p_solid, sng首下X, sng軸下Y, sng頭部右X, sng谷下Y)
                g.DrawLine(p_solid, sng頭部右X, sng谷上Y, sng頭部右X, sng谷下Y)
                g.DrawLine(p_solid, sngネジ先端X, sng谷上Y, sngネジ先端X, sng谷下Y)

            ' Index 6 is a plain cylinder between the head line and the tip: the shaft and root
            ' lines are drawn full length, with no chamfer.
            Case 6
                g.DrawLine(p_solid, sng頭部右X, sng軸上Y, sngネジ先端X, sng軸上Y)
                g.DrawLine(p_solid, sng頭部右X, sng軸下Y, sngネジ先端X, sng軸下Y)
                g.DrawLine(p_solid, sng頭部右X, sng谷上Y, sngネジ先端X, sng谷上Y)
                g.DrawLine(p_solid, sng頭部右X, sng谷下Y, sngネジ先端X, sng谷下Y)
                g.DrawLine(p_solid, sng頭部右X, sng軸上Y, sng頭部右X, sng軸下Y)
                g.DrawLine(p_solid, sngネジ先端X, sng軸上Y, sngネジ先端X, sng軸下Y)

            ' Any other index, including 4, 5 and -1 when nothing is selected, draws a
            ' countersunk-style head tapering into the shaft.
            Case Else
                g.DrawLine(p_solid, sng頭部右X, sng頭部上Y, sng面取X, sng軸上Y)
                g.DrawLine(p_solid, sng頭部右X, sng頭部下Y, sng面取X, sng軸下Y)
                g.DrawLine(p_solid, sng頭部右X, sng軸上Y, sngネジ先端X, sng谷上Y)
                g.DrawLine(p_solid, sng頭部右X, sng軸下Y, sngネジ先端X, sng谷下Y)
                g.DrawLine(p_solid, sng面取X, sng軸上Y, sngネジ先端X, sng谷上Y)
                g.DrawLine(p_solid, sng面取X, sng軸下Y, sngネジ先端X, sng谷下Y)
                g.DrawLine(p_solid, sng頭部右X, sng頭部上Y, sng頭部右X, sng頭部下Y)
                g.DrawLine(p_solid, sngネジ先端X, sng谷上Y, sngネジ先端X, sng谷下Y)
        End Select

        '寸法線の描画
        Select Case Me.cbo図形種類.SelectedIndex
            ' For 0 to 2 the overall length is measured from the head's left edge, and the
            ' diameters are dimensioned on the right side.
            Case 0, 1, 2
                g.DrawLine(p_solid, sng頭部左X, sng上寸法線Y, sngネジ先端X, sng上寸法線Y)
                g.DrawLine(p_solid, sng頭部左X, sng上引出開始Y, sng頭部左X, sng上引出終了Y)
                g.DrawLine(p_solid, sng頭部引出開始X, sng頭部上Y, sng頭部引出終了X, sng頭部上Y)
                g.DrawLine(p_solid, sng頭部引出開始X, sng頭部下Y, sng頭部引出終了X, sng頭部下Y)
                g.DrawLine(p_solid, sng頭部寸法線X, sng頭部上Y, sng頭部寸法線X, sng頭部下Y)
                ' For index 2 the lower dimension spans the head width; for 0 and 1 it spans from
                ' the head to the thread start at 273.
                If Me.cbo図形種類.SelectedIndex = 2 Then
                    'ボルトタイプ
                    g.DrawLine(p_solid, sng頭部左X, sng下引出開始Y, sng頭部左X, sng下引出終了Y)
                    g.DrawLine(p_solid, sng頭部右X, sng谷下引出開始Y, sng頭部右X, sng下引出終了Y)
                    g.DrawLine(p_solid, sng頭部左X, sng下寸法線Y, sng頭部右X, sng下寸法線Y)
                Else
                    g.DrawLine(p_solid, sng頭部右X, sng下引出開始Y, sng頭部右X, sng下引出終了Y)
                    g.DrawLine(p_solid, sngネジ開始X, sng軸下引出開始Y, sngネジ開始X, sng下引出終了Y)
                    g.DrawLine(p_solid, sng頭部右X, sng下寸法線Y, sngネジ開始X, sng下寸法線Y)
                End If
                g.DrawLine(p_solid, sng右軸引出開始X, sng軸上Y, sng右軸引出終了X, sng軸上Y)
                g.DrawLine(p_solid, sng右軸引出開始X, sng軸下Y, sng右軸引出終了X, sng軸下Y)
                g.DrawLine(p_solid, sng右軸寸法線X, sng軸上Y, sng右軸寸法線X, sng軸下Y)
                g.DrawLine(p_solid, sng右谷引出開始X, sng谷上Y, sng右谷引出終了X, sng谷上Y)
                g.DrawLine(p_solid, sng右谷引出開始X, sng谷下Y, sng右谷引出終了X, sng谷下Y)
                g.DrawLine(p_solid, sng右谷寸法線X, sng谷上Y, sng右谷寸法線X, sng谷下Y)

            ' For 3 and 6 the length starts at the head line, and the diameters are dimensioned on
            ' the left side. Index 6 starts its shaft extensions at 243 because it has no neck.
            Case 3, 6
                g.DrawLine(p_solid, sng頭部右X, sng上寸法線Y, sngネジ先端X, sng上寸法線Y)
                If Me.cbo図形種類.SelectedIndex = 6 Then
                    g.DrawLine(p_solid, sng左引出開始X, sng軸上Y, sng左外引出終了X, sng軸上Y)
                    g.DrawLine(p_solid, sng左引出開始X, sng軸下Y, sng左外引出終了X, sng軸下Y)
                Else
                    g.DrawLine(p_solid, sng首下引出開始X, sng軸上Y, sng左外引出終了X, sng軸上Y)
                    g.DrawLine(p_solid, sng首下引出開始X, sng軸下Y, sng左外引出終了X, sng軸下Y)
                End If
                g.DrawLine(p_solid, sng左外寸法線X, sng軸上Y, sng左外寸法線X, sng軸下Y)
                g.DrawLine(p_solid, sng左引出開始X, sng谷上Y, sng左内引出終了X, sng谷上Y)
                g.DrawLine(p_solid, sng左引出開始X, sng谷下Y, sng左内引出終了X, sng谷下Y)
                g.DrawLine(p_solid, sng左内寸法線X, sng谷上Y, sng左内寸法線X, sng谷下Y)

            ' Indexes 4, 5 and any unlisted index dimension the head height and the shaft diameter
            ' on the left.
            Case Else
                g.DrawLine(p_solid, sng頭部右X, sng上寸法線Y, sngネジ先端X, sng上寸法線Y)
                g.DrawLine(p_solid, sng左引出開始X, sng頭部上Y, sng左外引出終了X, sng頭部上Y)
                g.DrawLine(p_solid, sng左引出開始X, sng頭部下Y, sng左外引出終了X, sng頭部下Y)
                g.DrawLine(p_solid, sng左外寸法線X, sng頭部上Y, sng左外寸法線X, sng頭部下Y)
                g.DrawLine(p_solid, sng左引出開始X, sng軸上Y, sng左内引出終了X, sng軸上Y)
                g.DrawLine(p_solid, sng左引出開始X, sng軸下Y, sng左内引出終了X, sng軸下Y)
                g.DrawLine(p_solid, sng左内寸法線X, sng軸上Y, sng左内寸法線X, sng軸下Y)
        End Select

        '上側寸法線の左端の引出線
        Select Case Me.cbo図形種類.SelectedIndex
            ' Index 2 has no entry here because its left extension was drawn at the head's left
            ' edge above. Indexes outside 0 to 6 also get none.
            Case 0, 1, 4, 5
                g.DrawLine(p_solid, sng頭部右X, sng上引出開始Y, sng頭部右X, sng上引出終了Y)
            Case 3
                g.DrawLine(p_solid, sng頭部右X, sng谷上引出開始Y, sng頭部右X, sng上引出終了Y)
            Case 6
                g.DrawLine(p_solid, sng頭部右X, sng軸上引出開始Y, sng頭部右X, sng上引出終了Y)
        End Select

        '上側寸法線の右端の引出線
        If Me.cbo図形種類.SelectedIndex = 6 Then
            g.DrawLine(p_solid, sngネジ先端X, sng軸上引出開始Y, sngネジ先端X, sng上引出終了Y)
        Else
            g.DrawLine(p_solid, sngネジ先端X, sng谷上引出開始Y, sngネジ先端X, sng上引出終了Y)
        End If

        '中心線
        Select Case Me.cbo図形種類.SelectedIndex
            ' Figures with a head left of X 250 start the centre line at 210; the others start it
            ' at 240.
            Case 0, 1, 2
                sng中心線開始X = 210
            Case Else
                sng中心線開始X = sng頭部右X - 10
        End Select
        g.DrawLine(p_dash, sng中心線開始X, mcon基準位置Y, sng中心線終了X, mcon基準位置Y)

        '基準点１の線
        If Me.rdo作図数_1.Checked = True Then
            ' The leader for the active reference point is black and the other one is gray. 作図数_1
            ' selects btn基準点1_1, otherwise btn基準点1_2.
            p_solid.Color = Color.Black
        Else
            p_solid.Color = Color.Gray
        End If
        ' This leader is drawn after the shape Select, so for index 2 it uses the end X already
        ' moved to 213.
        g.DrawLine(p_solid, sng基準点1_1開始X, sng基準点1_1開始Y, sng基準点1_1終了X, sng基準点1_1終了Y)

        If Me.rdo作図数_1.Checked = True Then
            p_solid.Color = Color.Gray
        Else
            p_solid.Color = Color.Black
        End If
        g.DrawLine(p_solid, sng基準点1_2開始X, sng基準点1_2開始Y, sng基準点1_2終了X, sng基準点1_2終了Y)

        '基準点２の線
        If Me.rdo作図向き_1.Checked = True And Me.rdo作図数_1.Checked = True And cbo使用点数.SelectedIndex = 1 Then
            If Me.rdo作図向き_1.Checked = True Then
                p_solid.Color = Color.Black
            Else
                p_solid.Color = Color.Gray
            End If
            ' The btn基準点2 leader is drawn only when orientation 1, drawing count 1 and 使用点数 index
            ' 1 are all selected; otherwise it is left out.
            g.DrawLine(p_solid, sng基準点2開始X, sng基準点2開始Y, sng基準点2終了X, sng基準点2終了Y)
        End If

        'サブ図形
        If Me.rdo作図数_1.Checked = True Then
            ' The sub figure is grayed when drawing count 1 is selected, so only one figure looks
            ' active.
            p_solid.Color = Color.Gray
            p_dash.Color = Color.Gray
        Else
            p_solid.Color = Color.Black
        End If

        ' The vertical line sits at X 220, aligned with the main head's left edge.
        g.DrawLine(p_solid, 220, sngサブ縦線開始Y, 220, sngサブ縦線終了Y)
        g.DrawLine(p_solid, sngサブ引出開始X, sngサブ上Y, sngサブ引出終了X, sngサブ上Y)
        g.DrawLine(p_solid, sngサブ引出開始X, sngサブ下Y, sngサブ引出終了X, sngサブ下Y)
        g.DrawLine(p_solid, sngサブ寸法線X, sngサブ上Y, sngサブ寸法線X, sngサブ下Y)

        ' Dashed lines mark the sub figure's reference Y and its top and bottom edges from X 213
        ' to 260.
        g.DrawLine(p_dash, sngサブ左X, mconサブ基準位置Y, sngサブ右X, mconサブ基準位置Y)
        g.DrawLine(p_dash, sngサブ左X, sngサブ上Y, sngサブ右X, sngサブ上Y)
        g.DrawLine(p_dash, sngサブ左X, sngサブ下Y, sngサブ右X, sngサブ下Y)

        ' The pen colours were changed along the way, so they are disposed here and new pens are
        ' made on the next paint.
        p_solid.Dispose()
        p_dash.Dispose()
        g.Dispose()
    End Sub

    Private Sub btn初期化_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn初期化.Click
        ' Answering No leaves the data and the display unchanged.
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "初期化") Then
            Exit Sub
        End If

        'データの初期化
        データ読込(True)

        '画面の項目状態設定
        状態変更()

        '再描画
        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' One handler serves all three buttons. The sender picks point 1 or 2, and the form stays
    ''' disabled until 基準点指定 returns.
    ''' </summary>
    Private Sub btn基準点_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn基準点2.Click, btn基準点1_1.Click, btn基準点1_2.Click
        Me.Enabled = False
        If sender Is btn基準点1_1 Or sender Is btn基準点1_2 Then
            '基準点１指定
            基準点指定(Me, 1)
        Else
            '基準点２指定
            基準点指定(Me, 2)
        End If
        Me.Enabled = True
    End Sub

End Class

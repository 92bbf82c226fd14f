' Paints a schematic of a hole profile whose outline depends on the figure type chosen in cbo図形種類
' (indices 0 to 7), with dimension lines, reference-point leaders and a lower secondary section.
' The Paint handler rebuilds the whole drawing from fixed pixel coordinates on each repaint, so
' other handlers only change control state and call Invalidate. The reset handler asks for
' confirmation, reloads data, recomputes three module-level values from the selected sizes and
' repaints. The reference-point handler disables the form while 基準点指定 runs for point 1 or 2.
Imports System.Math
Imports System.Windows.Forms.SystemInformation
Imports C1.Win.C1TrueDBGrid
Imports VB = Microsoft.VisualBasic

Imports JRO 'データベースアクセス

Partial Public Class frmネジ穴
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Y of the red dashed reference line in the upper figure; in types 0, 2 and 7 the two tip
    ''' lines also converge on it.
    ''' </summary>
    Private Const mcon基準位置Y As Single = 266
    ''' <summary>
    ''' Y of the dashed centre line of the lower section, which is symmetric about it: 396.5/451.5
    ''' and 404/444 both average 424.
    ''' </summary>
    Private Const mconサブ基準位置Y As Single = 424

    ''' <summary>
    ''' Each section below tests SelectedIndex on its own. An index matching no listed case, such as
    ''' -1 with nothing selected, draws only the sections that have a Case Else or no Select. The
    ''' Graphics and pens are created per call and disposed at the end.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim mGr As Graphics = Me.CreateGraphics
        Dim p描画 As New Pen(Color.Black, 1)
        Dim p補助 As New Pen(Color.Red, 1)
        Dim p仮 As New Pen(Color.Black, 1)
        Dim s1X, s1Y, s2X, s2Y As Single
        Dim s2X_仮, s2Y_仮 As Single
        Dim sメリハリX, sメリハリY As Single
        Dim ss1Inside, ss1Outside, ss2Inside As Single
        Dim ss1中心X, ss1中心Y As Single
        Dim ss1X, ss2X As Single
        Dim s左寸法Y, s左寸法端Y, s右寸法Y, s右寸法端Y As Single
        Dim s内径X, s内径寸法X, s内径寸法端X As Single
        Dim s折曲寸法X, s折曲寸法端X As Single
        Dim s直線寸法X, s直線寸法端X As Single
        Dim s下中心Y1, s下中心Y2 As Single
        Dim s下上Y, s下下Y, s下X1, s下X2, s下縦線X, s下補助X1, s下補助X2 As Single
        Dim s始X, s始Y, s終X, s終Y, s始Y2, s終Y2 As Single

        Dim bln複数作図 As Boolean

        ' The pairs s1X/s1Y (236/296), s2X/s2Y (243/289), s2X_仮/s2Y_仮 (244/288) and sメリハリX/sメリハリY
        ' (251/281) are used as the top and bottom y of profile edges. Each pair sums to 532, so
        ' they sit symmetrically about y 266.
        s1X = 236
        s1Y = 296
        s2X = 243
        s2Y = 289
        s2X_仮 = 244
        s2Y_仮 = 288
        sメリハリX = 251
        sメリハリY = 281
        ss1Inside = 241
        ss1Outside = 291
        ' ss1中心X (365) and ss1中心Y (350) are both used as x positions of the inner step; ss2X (385)
        ' is the outer end and ss1X is 377.
        ss1中心X = 365
        ss1中心Y = 350
        ss2X = 385
        ss1X = ss2X - 8
        ss2Inside = 315
        ' The upper dimension line sits at y 214, with its extension lines running to 207. The
        ' lower one sits at y 316, with its extension lines running to 323. Extension lines always
        ' overshoot by 7.
        s左寸法Y = s2X_仮 - 30
        s左寸法端Y = s左寸法Y - 7
        s右寸法Y = s2Y_仮 + 28
        s右寸法端Y = s右寸法Y + 7
        s内径X = 293
        s内径寸法X = 255
        s内径寸法端X = s内径寸法X - 7
        s折曲寸法X = 130
        s折曲寸法端X = s折曲寸法X - 7
        ' The straight-side dimension sits at x 485, with its extension lines reaching 492.
        s直線寸法X = ss2X + 100
        s直線寸法端X = s直線寸法X + 7
        s下中心Y1 = 396.5
        s下中心Y2 = 451.5
        s下上Y = 404
        s下下Y = 444
        s下補助X1 = 293
        s下補助X2 = 340
        s下X1 = s下補助X1 - 7
        s下縦線X = 255
        s下X2 = s下縦線X - 7


        ' p補助 is drawn 10 on and 4 off; p仮 is 4/4 and is used only for the type 5 start line.
        p補助.DashPattern = New Single() {10, 4}
        p仮.DashPattern = New Single() {4, 4}

        ' bln複数作図 is False for figure type 7 or a single drawing. It decides which reference-point
        ' leader below is black and which is gray, and whether the lower section is grayed.
        If cbo図形種類.SelectedIndex = 7 Or rdo作図数_1.Checked = True Then
            bln複数作図 = False
        Else
            bln複数作図 = True
        End If


        '中心線
        Select Case cbo図形種類.SelectedIndex
            Case 0, 1, 3, 4, 7
                ' The axis at x 300 extends 10 px past the chosen edges; for types 0, 1, 3, 4 and
                ' 7 it runs from 234 to 298.
                s始Y = s2X_仮 - 10
                s終Y = s2Y_仮 + 10
            Case 2
                s始Y = sメリハリX - 10
                s終Y = sメリハリY + 10
            Case Else
                s始Y = s1X - 10
                s終Y = s1Y + 10
        End Select
        mGr.DrawLine(p描画, 300, s始Y, 300, s終Y)


        '補助線上
        Select Case cbo図形種類.SelectedIndex
            Case 0, 1, 3, 4
                mGr.DrawLine(p描画, 300, s2X_仮, ss1中心X, s2X_仮)
                mGr.DrawLine(p描画, 300, s2Y_仮, ss1中心X, s2Y_仮)
            ' These types give slanted lines from the axis to the step. Type 5 runs from 236/296
            ' at x 300 to 251/281 at x 350. Type 7 runs from 244/288 to 251/281 at x 350. Type 6
            ' runs from 236/296 to 244/288 at x 365.
            Case 5, 6, 7
                If cbo図形種類.SelectedIndex = 7 Then
                    s始Y = s2X_仮
                    s始Y2 = s2Y_仮
                Else
                    s始Y = s1X
                    s始Y2 = s1Y
                End If
                If cbo図形種類.SelectedIndex = 6 Then
                    s終Y = s2X_仮
                    s終Y2 = s2Y_仮
                    s終X = ss1中心X
                Else
                    s終Y = sメリハリX
                    s終Y2 = sメリハリY
                    s終X = ss1中心Y
                End If

                mGr.DrawLine(p描画, 300, s始Y, s終X, s終Y)
                mGr.DrawLine(p描画, 300, s始Y2, s終X, s終Y2)
        End Select

        '内形
        Select Case cbo図形種類.SelectedIndex
            Case 0, 1, 3, 4, 5, 6, 7
                Select Case cbo図形種類.SelectedIndex
                    Case 0, 4, 6
                        s始Y = s2X_仮
                        s終Y = s2Y_仮
                    Case 1, 3
                        s始Y = s2X_仮 - 10
                        s終Y = s2Y_仮 + 10
                    Case Else
                        s始Y = sメリハリX
                        s終Y = sメリハリY
                End Select
                Select Case cbo図形種類.SelectedIndex
                    Case 0, 1, 3, 4, 6
                        s始X = ss1中心X
                    Case Else
                        s始X = ss1中心Y
                End Select
                mGr.DrawLine(p描画, s始X, s始Y, s始X, s終Y)

        End Select


        '外形
        Select Case cbo図形種類.SelectedIndex
            Case 0, 1, 2, 4, 5, 6, 7
                Select Case cbo図形種類.SelectedIndex
                    Case 0, 1, 2
                        s始X = 300
                    Case 4, 6
                        s始X = ss1中心X
                    Case Else
                        s始X = ss1中心Y
                End Select
                Select Case cbo図形種類.SelectedIndex
                    Case 0, 2, 7
                        s終X = ss1X
                    Case 1, 5
                        s終X = ss1中心X
                    Case Else
                        s終X = ss2X
                End Select
                ' The outer profile is always the horizontal pair at y 251 and 281; only the start
                ' and end x vary by type.
                mGr.DrawLine(p描画, s始X, sメリハリX, s終X, sメリハリX)
                mGr.DrawLine(p描画, s始X, sメリハリY, s終X, sメリハリY)
        End Select

        '内形と外形を結ぶ線下
        If cbo図形種類.SelectedIndex = 6 Then
            ' Only type 6 joins the inner edges (243/289 at the axis) diagonally to the outer
            ' edges at x 365.
            mGr.DrawLine(p描画, 300, s2X, ss1中心X, sメリハリX)
            mGr.DrawLine(p描画, 300, s2Y, ss1中心X, sメリハリY)
        End If

        '内形下
        Select Case cbo図形種類.SelectedIndex
            Case 0, 2, 4, 5, 6, 7
                Select Case cbo図形種類.SelectedIndex
                    Case 0, 2, 7
                        s始Y = sメリハリX
                        s終Y = sメリハリY
                    Case Else
                        s始Y = sメリハリX - 10
                        s終Y = sメリハリY + 10
                End Select
                Select Case cbo図形種類.SelectedIndex
                    Case 0, 2, 7
                        s始X = ss1X
                    Case 4, 6
                        s始X = ss2X
                    Case Else
                        s始X = ss1中心X
                End Select
                mGr.DrawLine(p描画, s始X, s始Y, s始X, s終Y)
        End Select

        '寸法
        Select Case cbo図形種類.SelectedIndex
            Case 0, 2, 7
                ' Two lines from (377, 251) and (377, 281) meet at (385, 266), forming the tip on
                ' the reference line.
                mGr.DrawLine(p描画, ss1X, sメリハリX, ss2X, mcon基準位置Y)
                mGr.DrawLine(p描画, ss1X, sメリハリY, ss2X, mcon基準位置Y)
        End Select

        '直線開始線
        If cbo図形種類.SelectedIndex = 5 Then
            ' This dashed vertical at x 315 spans the ss1Inside/ss1Outside band, 241 to 291.
            mGr.DrawLine(p仮, ss2Inside, ss1Inside, ss2Inside, ss1Outside)
        End If

        '寸法線左上
        Select Case cbo図形種類.SelectedIndex
            Case 0, 1, 3, 4, 5, 6, 7
                Select Case cbo図形種類.SelectedIndex
                    Case 0, 1, 3, 4, 6
                        s終X = ss1中心X
                    Case 5
                        s終X = ss2Inside
                    Case Else
                        s終X = ss2X
                End Select
                Select Case cbo図形種類.SelectedIndex
                    Case 0, 1, 3, 4, 7
                        s始Y = s2X_仮 - 10 - 7
                    Case Else
                        s始Y = s1X - 10 - 7
                End Select
                Select Case cbo図形種類.SelectedIndex
                    Case 0, 4, 6
                        s始Y2 = s2X_仮 - 7
                    Case 1, 3
                        s始Y2 = s2X_仮 - 10 - 7
                    Case 5
                        s始Y2 = ss1Inside - 7
                    Case Else
                        s始Y2 = 259
                End Select
                ' The axis extension starts 17 above the top edge (10 of centre-line overshoot
                ' plus a 7 gap). The dimension line itself runs along y 214 from the axis to s終X.
                mGr.DrawLine(p描画, 300, s始Y, 300, s左寸法端Y)
                mGr.DrawLine(p描画, s終X, s始Y2, s終X, s左寸法端Y)
                mGr.DrawLine(p描画, 300, s左寸法Y, s終X, s左寸法Y)
        End Select


        '寸法線右上
        Select Case cbo図形種類.SelectedIndex
            Case 0, 2, 4, 5, 6, 7
                Select Case cbo図形種類.SelectedIndex
                    Case 0, 2, 4, 5, 6
                        s始X = 300
                    Case Else
                        s始X = ss1中心Y
                End Select
                Select Case cbo図形種類.SelectedIndex
                    Case 0, 2, 4, 6, 7
                        s終X = ss2X
                    Case Else
                        s終X = ss1中心X
                End Select
                Select Case cbo図形種類.SelectedIndex
                    Case 0, 4
                        s始Y = s2Y_仮 + 10 + 7
                    Case 2
                        s始Y = sメリハリY + 10 + 7
                    Case 5, 6
                        s始Y = s1Y + 10 + 7
                    Case Else
                        s始Y = sメリハリY + 7
                End Select
                Select Case cbo図形種類.SelectedIndex
                    Case 0, 2, 7
                        ' 273 is 266 + 7, leaving a 7 px gap below the reference line for tip
                        ' types.
                        s始Y2 = 273
                    Case Else
                        s始Y2 = sメリハリY + 10 + 7
                End Select
                mGr.DrawLine(p描画, s始X, s始Y, s始X, s右寸法端Y)
                mGr.DrawLine(p描画, s終X, s始Y2, s終X, s右寸法端Y)
                mGr.DrawLine(p描画, s始X, s右寸法Y, s終X, s右寸法Y)
        End Select

        '内科上横線
        Select Case cbo図形種類.SelectedIndex
            Case 0, 1, 3, 4, 5, 6, 7
                Select Case cbo図形種類.SelectedIndex
                    Case 0, 1, 3, 4, 7
                        s始Y = s2X_仮
                        s始Y2 = s2Y_仮
                    Case 5
                        s始Y = s1X
                        s始Y2 = s1Y
                    Case Else
                        s始Y = s2X
                        s始Y2 = s2Y
                End Select
                ' The inner diameter dimension is a vertical at x 255. Its extension lines run
                ' from x 293 to 248 at the two inner edge heights.
                mGr.DrawLine(p描画, s内径X, s始Y, s内径寸法端X, s始Y)
                mGr.DrawLine(p描画, s内径X, s始Y2, s内径寸法端X, s始Y2)
                mGr.DrawLine(p描画, s内径寸法X, s始Y, s内径寸法X, s始Y2)
        End Select

        '内科上折れ曲がり線
        If cbo図形種類.SelectedIndex = 6 Then
            ' For type 6 only, a second, wider dimension at x 130 spans the bend edges 236 to 296.
            mGr.DrawLine(p描画, s内径X, s1X, s折曲寸法端X, s1X)
            mGr.DrawLine(p描画, s内径X, s1Y, s折曲寸法端X, s1Y)
            mGr.DrawLine(p描画, s折曲寸法X, s1X, s折曲寸法X, s1Y)
        End If

        '直線側
        Select Case cbo図形種類.SelectedIndex
            Case 0, 1, 2, 4, 5, 6, 7
                Select Case cbo図形種類.SelectedIndex
                    Case 0, 2, 7
                        s始X = ss1X + 7
                    Case 1, 5
                        s始X = ss1中心X + 7
                    Case 6
                        s始X = ss2X + 7
                    Case Else
                        s始X = ss2X + 7
                End Select
                ' Extension lines start 7 right of the outer end and reach x 492, spanning the
                ' outer edges 251 to 281.
                mGr.DrawLine(p描画, s始X, sメリハリX, s直線寸法端X, sメリハリX)
                mGr.DrawLine(p描画, s始X, sメリハリY, s直線寸法端X, sメリハリY)
                mGr.DrawLine(p描画, s直線寸法X, sメリハリX, s直線寸法X, sメリハリY)
        End Select


        '基準点
        If bln複数作図 = False Then
            ' The pen colour set here carries over to every later DrawLine that uses p描画, so the
            ' order of recolouring decides which parts come out gray.
            p描画.Color = Color.Black
        Else
            p描画.Color = Color.Gray
        End If
        ' The leader runs from the button's bottom-right corner to (293, 259), just above and left
        ' of the upper figure.
        s始X = btn基準点1_1.Left + btn基準点1_1.Width
        s始Y = btn基準点1_1.Top + btn基準点1_1.Height
        s終X = 293
        s終Y = 259
        mGr.DrawLine(p描画, s始X, s始Y, s終X, s終Y)

        If bln複数作図 = False Then
            p描画.Color = Color.Gray
        Else
            p描画.Color = Color.Black
        End If
        s始X = btn基準点1_2.Left + btn基準点1_2.Width
        s始Y = btn基準点1_2.Top + btn基準点1_2.Height
        s終X = 293
        s終Y = 417
        mGr.DrawLine(p描画, s始X, s始Y, s終X, s終Y)

        ' The third leader appears only when rdo作図向き_1 is checked, the drawing is single, and
        ' cbo使用点数 is at index 1. It ends at y 273, 7 right of the outer end: 392 for tip types,
        ' 372 otherwise.
        If rdo作図向き_1.Checked And Not bln複数作図 And cbo使用点数.SelectedIndex = 1 Then
            p描画.Color = Color.Black
            s始X = btn基準点2.Left
            s始Y = btn基準点2.Top
            Select Case cbo図形種類.SelectedIndex
                Case 0, 2, 4, 6, 7
                    s終X = ss2X + 7
                Case Else
                    s終X = ss1中心X + 7
            End Select
            s終Y = 273
            mGr.DrawLine(p描画, s始X, s始Y, s終X, s終Y)
        End If

        ' The reference line is drawn before p補助 can be grayed, so it stays red in both modes. It
        ' spans x 290 to 395 or 375.
        s始X = 290
        Select Case cbo図形種類.SelectedIndex
            Case 0, 2, 4, 6, 7
                s終X = ss2X + 10
            Case Else
                s終X = ss1中心X + 10
        End Select
        mGr.DrawLine(p補助, s始X, mcon基準位置Y, s終X, mcon基準位置Y)

        ' In single mode the whole lower section, dashed lines included, turns gray; in multiple
        ' mode p補助 keeps its red.
        If bln複数作図 = False Then
            p描画.Color = Color.Gray
            p補助.Color = Color.Gray
        Else
            p描画.Color = Color.Black
        End If

        mGr.DrawLine(p描画, 300, s下中心Y1, 300, s下中心Y2)

        '下側線1
        mGr.DrawLine(p描画, s下X1, s下上Y, s下X2, s下上Y)
        ' The lower dimension is a vertical at x 255, with extension lines from x 286 to 248 at y
        ' 404 and 444.
        mGr.DrawLine(p描画, s下X1, s下下Y, s下X2, s下下Y)
        mGr.DrawLine(p描画, s下縦線X, s下上Y, s下縦線X, s下下Y)

        '下側線2
        mGr.DrawLine(p補助, s下補助X1, mconサブ基準位置Y, s下補助X2, mconサブ基準位置Y)
        ' Dashed lines from x 293 to 340 mark the lower centre (424) and the two edges (404, 444).
        mGr.DrawLine(p補助, s下補助X1, s下上Y, s下補助X2, s下上Y)
        mGr.DrawLine(p補助, s下補助X1, s下下Y, s下補助X2, s下下Y)

        ' Disposing these per-paint objects keeps each repaint from accumulating GDI handles.
        p描画.Dispose() : p補助.Dispose() : p仮.Dispose() : mGr.Dispose()
    End Sub

    Private Sub btn初期化_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn初期化.Click
        ' Answering No returns before anything is reloaded or repainted.
        If vbNo = MsgBox("初期化しますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "初期化") Then
            Exit Sub
        End If

        データ読込(True)

        状態変更()
        メートル細目ピッチ()
        ' After the reload and state updates, these three values are read from the global size
        ' tables at each combo's current index. Invalidate then raises frmPaint.
        msngヘッド径 = gstuネジサイズ皿ビス(cbo基準サイズ_皿ビス.SelectedIndex).sngヘッド径
        msng基準径 = gstuネジサイズ(cbo基準サイズ.SelectedIndex).sngネジ径
        msngB型中間径 = gstuセンター穴B(cbo基準サイズ_センターB.SelectedIndex).sng中間径
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Shared by all three reference-point buttons: either point-1 button passes 1, and btn基準点2
    ''' passes 2.
    ''' </summary>
    Private Sub btn基準点_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn基準点1_2.Click, btn基準点1_1.Click, btn基準点2.Click

        ' The form is disabled while 基準点指定 runs so that no other control can be used until it
        ' returns.
        Me.Enabled = False
        If sender Is btn基準点1_1 Or sender Is btn基準点1_2 Then
            基準点指定(Me, 1)
        Else
            基準点指定(Me, 2)
        End If
        Me.Enabled = True
    End Sub

End Class

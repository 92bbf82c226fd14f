' Draws a row of evenly pitched grooves into a rectangular strip outline. It builds line and arc
' command strings and sends each one to another application, using the ID returned by 命令準備 and the
' sender MSG送信. The strip is one length long in X and one diameter tall in Y. Every groove profile
' is cut into the strip's top edge and mirrored into its bottom edge, and lines across the strip
' join each profile corner to its mirror. The shape combo chooses a trapezoid, V or arc profile,
' and the corner combos can replace the opening and bottom corners with a straight chamfer or a
' tangent arc. All geometry is worked out once before the loop; the loop only offsets it by each
' groove's centre X and polls a shared cancel flag, and any exception shows its message and ends
' the application.
Partial Public Class frm表面図柄
    Inherits System.Windows.Forms.Form

#Region "溝切り"
    ''' <summary>
    ''' Works in groove-local terms: every derived X value is a half-width measured outward from a
    ''' groove's centre line, and every depth is measured inward from a strip edge. Each value is
    ''' therefore drawn as centre ± value, and as yP − depth on the top edge or yC + depth on the
    ''' bottom edge.
    ''' </summary>
    Private Sub 溝切り()

        Try

            Dim lngAppID As Long

            ' SelectedIndex is an Integer, and storing it in a Byte throws OverflowException when
            ' a combo has no selection (-1). That exception lands in the Catch block below, which
            ' ends the program.
            Dim lngCtrlPTN As Byte
            Dim lngBaseRDO As Byte
            Dim lngChangeRDO As Byte

            ' The drawing blocks below read the two corner combos this way: index 0 draws no
            ' corner treatment, index 1 draws straight chamfer lines and index 2 draws arcs.
            lngCtrlPTN = Me.cbo形状.SelectedIndex
            lngBaseRDO = Me.cbo開先角.SelectedIndex
            lngChangeRDO = Me.cbo底角.SelectedIndex

            ' blnCheck帯鋼長さ is set True before the loop and never cleared. blnCheck開先幅 is set only
            ' in cases 0 and 1, the shapes with straight walls. blnCheck底幅 is set only in case 0,
            ' the one shape with a flat bottom, and otherwise keeps its default False.
            Dim blnCheck帯鋼長さ As Boolean
            Dim blnCheck開先幅 As Boolean
            Dim blnCheck底幅 As Boolean

            Dim dbl径基準点_xP As Double   '円管の基準点_x座標値（Ｐ側）

            Dim dbl半径 As Double
            Dim dbl基準点_xP As Double
            Dim dbl基準点_xC As Double
            Dim dbl基準点_y As Double

            Dim dbl基準点_yP As Double
            Dim dbl基準点_yC As Double

            Dim i As Integer

            ' dbl列数基準点_xP holds the first groove's centre X, and dbl列数基準点_x holds the centre of
            ' the groove currently being drawn.
            Dim dbl列数基準点_xP As Double

            Dim dbl列数基準点_x As Double

            Dim dbl開先幅 As Double
            Dim dbl底幅 As Double

            ' 開先修正幅 is the half-width where the opening meets the surface, and 開先修正開先角 with 開先修正深さ
            ' is the point where the opening treatment meets the wall. 底幅修正幅 with 底修正深さ is where
            ' the wall meets the bottom treatment. For fillets, 開先修正幅 and 底rcorr are also the arc
            ' centres' half-widths.
            Dim dbl開先修正幅 As Double
            Dim dbl底幅修正幅 As Double
            Dim dbl開先修正深さ As Double
            Dim dbl底修正深さ As Double
            ' 底rcorr is assigned only in case 0, so in case 1 it keeps its default 0. That is what
            ' puts the case 1 bottom arc centre on the groove centre line.
            Dim dbl底rcorr As Double
            Dim dbl開先修正開先角 As Double

            ' Assigned only in case 2 and in the case 1 bottom fillet; it is the depth of a bottom
            ' arc centre below the strip edge.
            Dim dbl底_r As Double = 0

            ' Scratch values for the corner geometry: r1 is a wall slope (depth per unit of inward
            ' run) and r2 the slope perpendicular to it. fx, fy, fx2 and fy2 are horizontal and
            ' vertical offsets, and A, B and c are quadratic coefficients.
            Dim r1 As Double
            Dim r2 As Double
            Dim fx As Double
            Dim fy As Double
            Dim fx2 As Double
            Dim fy2 As Double
            Dim dbl1 As Double
            Dim A As Double
            Dim B As Double
            Dim c As Double

            Dim dbl半径_h As Double

            Dim dbl直線_開先深さ As Double

            ' The strip is drawn one diameter tall, so its top edge yP and bottom edge yC sit half
            ' a diameter above and below the reference Y.
            dbl半径 = msng径 / 2

            ' With the first radio checked, the strip runs to the right of the reference X (xP at
            ' the reference, xC one length further); otherwise it ends at the reference X.
            ' Example: reference 100 and length 300 give 100 to 400, or −200 to 100.
            If Me.rdo基準点1_1.Checked = True Then
                dbl基準点_xP = gsng基準点1X
                dbl基準点_xC = gsng基準点1X + msng長さ

                dbl径基準点_xP = gsng基準点1X + msng長さ / 2
            Else
                dbl基準点_xP = gsng基準点1X - msng長さ
                dbl基準点_xC = gsng基準点1X

                dbl径基準点_xP = gsng基準点1X - msng長さ / 2
            End If
            dbl基準点_y = gsng基準点1Y
            dbl基準点_yP = dbl基準点_y + dbl半径
            dbl基準点_yC = dbl基準点_y - dbl半径

            ' A zero ID means there is no target for the commands, so the method leaves before the
            ' processing form is shown and before anything is sent.
            lngAppID = 命令準備()
            If lngAppID = 0 Then Exit Sub


            ' The loop polls this shared flag after each groove and stops once it is True, so it
            ' is cleared first. DoEvents lets the processing form paint before the long run of
            ' sends begins.
            gblnキャンセル = False
            frm処理中.Show()
            Application.DoEvents()

            ' The optional box adds the two end lines of the strip from top edge to bottom edge.
            ' The top and bottom edges themselves are drawn in pieces inside the loop, so that
            ' they stop at each groove opening.
            If chkボックス使用.Checked = True Then

                Dim strReceive As String
                Dim strO(8) As String

                ' Each line command is the command name and two "x,y" points, each ended by a
                ' carriage return, plus one extra empty entry after the second point. The 0.####
                ' format rounds each coordinate to at most four decimals and drops trailing zeros.
                strO(0) = "_LINE" & vbCr
                strO(1) = dbl基準点_xP.ToString("0.####")
                strO(2) = ","
                strO(3) = dbl基準点_yP.ToString("0.####")
                strO(4) = vbCr
                strO(5) = dbl基準点_xP.ToString("0.####")
                strO(6) = ","
                strO(7) = dbl基準点_yC.ToString("0.####")
                strO(8) = vbCr & vbCr
                ' Passing Nothing as the delimiter makes Join concatenate the pieces with nothing
                ' between them.
                strReceive = Join(strO, Nothing)
                MSG送信(lngAppID, strReceive)

                strO(0) = "_LINE" & vbCr
                strO(1) = dbl基準点_xC.ToString("0.####")
                strO(2) = ","
                strO(3) = dbl基準点_yP.ToString("0.####")
                strO(4) = vbCr
                strO(5) = dbl基準点_xC.ToString("0.####")
                strO(6) = ","
                strO(7) = dbl基準点_yC.ToString("0.####")
                strO(8) = vbCr & vbCr
                strReceive = Join(strO, Nothing)
                MSG送信(lngAppID, strReceive)

                ' The strip's reference line runs horizontally at the reference Y and overshoots
                ' both strip ends by msng余分長さ.
                If chk基準線使用.Checked = True Then
                    Call 基準線出力(lngAppID, 0, dbl基準点_xP - msng余分長さ, gsng基準点1Y, dbl基準点_xC + msng余分長さ, gsng基準点1Y, 0, 0)
                End If

            End If

            ' Nothing in this method sets this back to False, so every test on it below passes.
            blnCheck帯鋼長さ = True
            ' Both widths are halved because each groove is drawn symmetrically, as centre − half
            ' and centre + half.
            dbl開先幅 = msng開先幅 / 2
            dbl底幅 = msng底幅 / 2

            Select Case lngCtrlPTN
                ' Trapezoid profile: the opening half-width is at the surface, the bottom
                ' half-width is at full depth, and straight walls run between them. The defaults
                ' describe untreated corners, where the wall starts at the surface corner and ends
                ' at the bottom corner.
                Case 0  '先すぼみ
                    blnCheck開先幅 = True
                    blnCheck底幅 = True
                    dbl開先修正幅 = dbl開先幅
                    dbl開先修正開先角 = dbl開先幅
                    dbl開先修正深さ = 0
                    dbl底幅修正幅 = dbl底幅
                    dbl底修正深さ = msng深さ
                    dbl底rcorr = dbl底幅
                    ' Equal widths give vertical walls. There a treatment of size s moves the
                    ' surface point s outward and the wall point s down, which also avoids the
                    ' zero divisor r1 would have. Example: half-width 10 and s 2 give a chamfer
                    ' from (12, 0) to (10, 2).
                    If lngBaseRDO <> 0 Then
                        If msng開先幅 = msng底幅 Then
                            dbl開先修正幅 = dbl開先修正幅 + msng開先角の大きさ
                            dbl開先修正深さ = msng開先角の大きさ
                        Else
                            ' r1 is the wall slope, depth over inward run. Example: widths 20 and
                            ' 10 with depth 5 give 5 / 5 = 1.
                            r1 = msng深さ / ((msng開先幅 - msng底幅) * 0.5)
                            If lngBaseRDO = 1 Then
                                ' The chamfer starts s outward on the surface and ends s along the
                                ' wall; fx and fy are the run and drop of a step of length s down
                                ' a wall of slope r1. With half-width 10, r1 1 and s 2, fx and fy
                                ' are both 1.4142. The chamfer then runs from half-width 12 at the
                                ' surface to half-width 8.5858 at depth 1.4142.
                                dbl開先修正幅 = dbl開先修正幅 + msng開先角の大きさ
                                fx = Math.Sqrt(Math.Abs((msng開先角の大きさ ^ 2) / (r1 ^ 2 + 1)))
                                fy = r1 * fx
                                dbl開先修正開先角 = dbl開先修正開先角 - fx
                                dbl開先修正深さ = fy
                            Else
                                ' The fillet centre sits s below the surface and s from the wall,
                                ' so the arc touches both; r2 gives the direction from the centre
                                ' to the wall. Worked with half-width 10, r1 1 and s 2: fx is
                                ' 1.4142, fy −1.4142 and dbl1 −2.8284. That puts the centre at
                                ' half-width 10.8284 and depth 2, and the wall tangent point at
                                ' 9.4142 and depth 0.5858, which lies on the wall (10 − 0.5858).
                                r2 = -1 / r1
                                fx = Math.Sqrt(Math.Abs((msng開先角の大きさ ^ 2) / (r2 ^ 2 + 1)))
                                fy = r2 * fx
                                dbl1 = fy - r1 * fx
                                dbl開先修正幅 = dbl開先修正幅 + ((-msng開先角の大きさ - dbl1) / r1)
                                dbl開先修正開先角 = dbl開先修正幅 - fx
                                dbl開先修正深さ = msng開先角の大きさ + fy
                            End If
                        End If
                    End If
                    ' Bottom treatments work on the lower wall corner, and 底rcorr ends on the flat
                    ' bottom. With equal widths they reduce to stepping t up the wall and t in
                    ' along the bottom, so no slope is needed.
                    If lngChangeRDO <> 0 Then
                        If msng開先幅 = msng底幅 Then
                            dbl底修正深さ = dbl底修正深さ - msng底角の大きさ
                            dbl底rcorr = dbl底rcorr - msng底角の大きさ
                        Else
                            r1 = msng深さ / ((msng開先幅 - msng底幅) * 0.5)
                            ' The chamfer steps t up the wall (half-width grows by fx, depth
                            ' shrinks by fy) and t inward along the bottom. Example: bottom
                            ' half-width 5, depth 5, r1 1 and t 1 give a wall point at 5.7071,
                            ' depth 4.2929, and a bottom point at 4, depth 5.
                            If lngChangeRDO = 1 Then
                                fx = Math.Sqrt(Math.Abs((msng底角の大きさ ^ 2) / (r1 ^ 2 + 1)))
                                fy = r1 * fx
                                dbl底幅修正幅 = dbl底幅修正幅 + fx
                                dbl底修正深さ = dbl底修正深さ - fy
                                dbl底rcorr = dbl底rcorr - msng底角の大きさ
                            Else
                                r2 = -1 / r1
                                ' fx is negated so that the step from the fillet centre to the
                                ' wall goes outward and deeper; the centre sits t above the bottom
                                ' at half-width 底rcorr. With the same numbers and t 1, 底rcorr is
                                ' 4.5858 and the wall point is 5.2929 at depth 4.7071. That point
                                ' is on the wall and 1 away from the centre at depth 4.
                                fx = -Math.Sqrt(Math.Abs((msng底角の大きさ ^ 2) / (r2 ^ 2 + 1)))
                                fy = r2 * fx
                                dbl1 = fy - r1 * fx
                                dbl底rcorr = dbl底rcorr + ((msng底角の大きさ - dbl1) / r1)
                                dbl底幅修正幅 = dbl底rcorr - fx
                                dbl底修正深さ = dbl底修正深さ - msng底角の大きさ + fy
                            End If
                        End If
                    End If
                ' V profile: r1 is the slope from the surface corner to a single point on the
                ' centre line at full depth. The untreated bottom is therefore half-width 0 at
                ' full depth.
                Case 1  'スパンドレル附き
                    blnCheck開先幅 = True
                    dbl開先修正幅 = dbl開先幅
                    dbl開先修正開先角 = dbl開先幅
                    dbl開先修正深さ = 0
                    dbl底幅修正幅 = 0
                    dbl底修正深さ = msng深さ
                    ' The opening treatment uses the same chamfer and fillet steps as case 0, with
                    ' the whole opening half-width as the run.
                    If lngBaseRDO <> 0 Then
                        r1 = msng深さ / dbl開先幅

                        If lngBaseRDO = 1 Then
                            dbl開先修正幅 = dbl開先修正幅 + msng開先角の大きさ
                            fx = Math.Sqrt(Math.Abs((msng開先角の大きさ ^ 2) / (r1 ^ 2 + 1)))
                            fy = r1 * fx
                            dbl開先修正開先角 = dbl開先修正開先角 - fx
                            dbl開先修正深さ = fy
                        Else
                            r2 = (-1) / r1
                            fx = Math.Sqrt(Math.Abs((msng開先角の大きさ ^ 2) / (r2 ^ 2 + 1)))
                            fy = r2 * fx
                            dbl1 = fy - (r1 * fx)
                            dbl開先修正幅 = dbl開先修正幅 + ((-msng開先角の大きさ - dbl1) / r1)
                            dbl開先修正開先角 = dbl開先修正幅 - fx
                            dbl開先修正深さ = msng開先角の大きさ + fy
                        End If
                    End If
                    If lngChangeRDO <> 0 Then
                        r1 = msng深さ / dbl開先幅

                        ' The chamfer cuts the apex flat between the two wall points t up from it.
                        ' Example: half-width 10, depth 10 (r1 1) and t 2 give ±1.4142 at depth
                        ' 8.5858.
                        If lngChangeRDO = 1 Then
                            fx = Math.Sqrt(Math.Abs((msng底角の大きさ ^ 2) / (r1 ^ 2 + 1)))
                            fy = r1 * fx
                            dbl底幅修正幅 = dbl底幅修正幅 + fx
                            dbl底修正深さ = dbl底修正深さ - fy
                        Else
                            ' The fillet is a circle of radius t centred on the centre line and
                            ' tangent to both walls, and 底_r is its centre's depth. With the same
                            ' numbers 底_r is 7.1716, and the tangent points are ±1.4142 at depth
                            ' 8.5858.
                            r2 = -1 / r1
                            fx = -Math.Sqrt(Math.Abs((msng底角の大きさ ^ 2) / (r2 ^ 2 + 1)))
                            fy = r2 * fx
                            dbl底_r = msng深さ - (fy - r1 * fx)
                            dbl底幅修正幅 = -fx
                            dbl底修正深さ = dbl底_r + fy
                        End If
                    End If
                Case 2  '片べり
                    ' Arc profile: the arc centre lies on the groove centre line at depth 底_r =
                    ' depth − 半径_h, so the arc's lowest point is at full depth. The label text
                    ' converts implicitly to Double, and text that is not a number throws into the
                    ' Catch below.
                    dbl半径_h = Me.lbl半径_h.Text
                    dbl底_r = msng深さ - dbl半径_h
                    dbl開先修正幅 = dbl開先幅
                    dbl開先修正開先角 = dbl開先幅
                    dbl開先修正深さ = 0
                    dbl底幅修正幅 = dbl開先幅
                    ' When the arc centre is below the surface, the arc ends at the centre's
                    ' depth; otherwise its ends are placed at the surface, depth 0.
                    If dbl底_r > 0 Then
                        dbl底修正深さ = dbl底_r
                    Else
                        dbl底修正深さ = 0
                    End If
                    If lngBaseRDO <> 0 Then
                        ' A treatment no deeper than the arc's endpoints stays above the arc and
                        ' uses the vertical-wall rule from case 0.
                        If msng開先角の大きさ <= dbl底修正深さ Then
                            dbl開先修正幅 = dbl開先修正幅 + msng開先角の大きさ
                            dbl開先修正深さ = msng開先角の大きさ
                        ElseIf lngBaseRDO = 1 Then
                            ' A chamfer is refused when its size reaches the value 距離計算 returns
                            ' for these arguments. It then shows a message, closes the processing
                            ' form and leaves before any groove is drawn.
                            dbl直線_開先深さ = bas共通処理.距離計算(0, 0, msng深さ, msng開先幅 / 2) '円弧の中心から線分の距離を求める
                            If msng開先角の大きさ >= dbl直線_開先深さ Then
                                Result = MsgBox("開先角の大きさが円弧中央以上になっています", MsgBoxStyle.Information, "作図")
                                Me.Enabled = True
                                frm処理中.Close()
                                Exit Sub
                            End If

                            ' These steps find the point on the arc at distance s from the surface
                            ' corner, with fx and fy reused as the half-width and the arc centre's
                            ' depth. With u as the inward run from the corner, u² + v² = s² and
                            ' the arc's circle equation combine into A·u² + B·u + c = 0.
                            fx = msng開先幅 / 2
                            fy = dbl底_r

                            dbl開先修正幅 = dbl開先修正幅 + msng開先角の大きさ

                            ' Example: half-width 10, 底_r 0, 半径_h 10 and s 2 give A 400, B −160
                            ' and c 16, so u is 0.2 and the drop is 1.99. The point (9.8, 1.99)
                            ' lies 10 from the arc centre.
                            A = 4 * (fx ^ 2 + fy ^ 2)
                            B = 4 * fx * (dbl半径_h ^ 2 - fx ^ 2 - msng開先角の大きさ ^ 2 - fy ^ 2)
                            c = msng開先角の大きさ ^ 2 * (fx ^ 2 - fy ^ 2 - dbl半径_h ^ 2) _
                              + fx ^ 2 * fy ^ 2 - fx ^ 2 * dbl半径_h ^ 2 - fy ^ 2 * dbl半径_h ^ 2
                            c = c * 2 + fx ^ 4 + fy ^ 4 + msng開先角の大きさ ^ 4 + dbl半径_h ^ 4
                            ' The minus root of the quadratic formula is used. Math.Abs keeps both
                            ' square-root arguments non-negative.
                            fx = (-B - Math.Sqrt(Math.Abs(B ^ 2 - 4 * A * c))) / (2 * A) '2次方程式の公式の解
                            fy = Math.Sqrt(Math.Abs(msng開先角の大きさ ^ 2 - fx ^ 2))

                            dbl開先修正開先角 = dbl開先修正開先角 - fx
                            dbl開先修正深さ = fy

                            ' The bottom arc is shortened so it starts where the chamfer ends.
                            dbl底幅修正幅 = dbl開先修正開先角
                            dbl底修正深さ = dbl開先修正深さ

                        Else

                            ' The fillet centre is s below the surface, so it touches the surface,
                            ' and 半径_h + s from the arc centre, so it touches the arc from
                            ' outside. fy and fx are that centre's offsets from the arc centre,
                            ' and scaling the same direction to length 半径_h gives the tangent
                            ' point. Example: 底_r 0, 半径_h 10 and s 2 put the centre at half-width
                            ' 11.8322, depth 2, and the tangent point at 9.8601, depth 1.6667.
                            fy = msng開先角の大きさ - dbl底_r
                            fx = Math.Sqrt(Math.Abs((dbl半径_h + msng開先角の大きさ) ^ 2 - fy ^ 2))
                            r1 = fy / fx
                            fx2 = Math.Sqrt(Math.Abs((dbl半径_h ^ 2) / (r1 ^ 2 + 1)))
                            fy2 = r1 * fx2
                            ' Here 開先修正幅 is the fillet centre's half-width, which is also where
                            ' the fillet meets the surface.
                            dbl開先修正幅 = fx
                            dbl開先修正開先角 = fx2
                            dbl開先修正深さ = fy2 + dbl底_r
                            dbl底幅修正幅 = dbl開先修正開先角
                            dbl底修正深さ = dbl開先修正深さ

                        End If
                    End If

            End Select

            ' With the strip to the right, the first groove centre is msng開始距離 in from the left
            ' end. Otherwise the grooves are placed so that the last centre is msng開始距離 in from
            ' the right end. Example: xC 100, distance 10, 3 columns and pitch 20 give centres 50,
            ' 70 and 90.
            If Me.rdo基準点1_1.Checked Then
                dbl列数基準点_xP = dbl基準点_xP + msng開始距離
            Else
                dbl列数基準点_xP = dbl基準点_xC - msng開始距離 - (msrt列数 - 1) * msngピッチ
            End If

            ' A column count of 0 skips the loop, leaving only the optional box and strip
            ' reference line. Each pass draws the same profile, shifted by one pitch from the
            ' previous one.
            For i = 1 To msrt列数

                dbl列数基準点_x = dbl列数基準点_xP + (i - 1) * msngピッチ

                ' The first groove draws the top and bottom edges from the strip's left end to its
                ' opening, but only when the opening starts inside the strip.
                If i = 1 Then
                    If dbl列数基準点_x - dbl開先修正幅 > dbl基準点_xP Then
                        Dim strReceive As String
                        Dim strO(8) As String

                        strO(0) = "_LINE" & vbCr
                        strO(1) = dbl基準点_xP.ToString("0.####")
                        strO(2) = ","
                        strO(3) = dbl基準点_yP.ToString("0.####")
                        strO(4) = vbCr
                        strO(5) = (dbl列数基準点_x - dbl開先修正幅).ToString("0.####")
                        strO(6) = ","
                        strO(7) = dbl基準点_yP.ToString("0.####")
                        strO(8) = vbCr & vbCr
                        strReceive = Join(strO, Nothing)
                        MSG送信(lngAppID, strReceive)

                        strO(0) = "_LINE" & vbCr
                        strO(1) = dbl基準点_xP.ToString("0.####")
                        strO(2) = ","
                        strO(3) = dbl基準点_yC.ToString("0.####")
                        strO(4) = vbCr
                        strO(5) = (dbl列数基準点_x - dbl開先修正幅).ToString("0.####")
                        strO(6) = ","
                        strO(7) = dbl基準点_yC.ToString("0.####")
                        strO(8) = vbCr & vbCr
                        strReceive = Join(strO, Nothing)
                        MSG送信(lngAppID, strReceive)

                    End If
                Else
                    ' Each later groove draws the edge piece from the previous groove's right
                    ' opening edge, one pitch back, to its own left opening edge.
                    If blnCheck帯鋼長さ Then
                        Dim strReceive As String
                        Dim strO(8) As String

                        strO(0) = "_LINE" & vbCr
                        strO(1) = (dbl列数基準点_x - msngピッチ + dbl開先修正幅).ToString("0.####")
                        strO(2) = ","
                        strO(3) = dbl基準点_yP.ToString("0.####")
                        strO(4) = vbCr
                        strO(5) = (dbl列数基準点_x - dbl開先修正幅).ToString("0.####")
                        strO(6) = ","
                        strO(7) = dbl基準点_yP.ToString("0.####")
                        strO(8) = vbCr & vbCr
                        strReceive = Join(strO, Nothing)
                        MSG送信(lngAppID, strReceive)

                        strO(0) = "_LINE" & vbCr
                        strO(1) = CStr(dbl列数基準点_x - msngピッチ + dbl開先修正幅)
                        strO(2) = ","
                        strO(3) = dbl基準点_yC.ToString("0.####")
                        strO(4) = vbCr
                        strO(5) = (dbl列数基準点_x - dbl開先修正幅).ToString("0.####")
                        strO(6) = ","
                        strO(7) = dbl基準点_yC.ToString("0.####")
                        strO(8) = vbCr & vbCr
                        strReceive = Join(strO, Nothing)
                        MSG送信(lngAppID, strReceive)

                    End If
                End If

                ' The last groove closes the edges from its right opening edge to the strip's
                ' right end when that edge is inside the strip.
                If i = msrt列数 Then
                    If dbl列数基準点_x + dbl開先修正幅 < dbl基準点_xC Then
                        Dim strReceive As String
                        Dim strO(8) As String

                        strO(0) = "_LINE" & vbCr
                        strO(1) = (dbl列数基準点_x + dbl開先修正幅).ToString("0.####")
                        strO(2) = ","
                        strO(3) = dbl基準点_yP.ToString("0.####")
                        strO(4) = vbCr
                        strO(5) = dbl基準点_xC.ToString("0.####")
                        strO(6) = ","
                        strO(7) = dbl基準点_yP.ToString("0.####")
                        strO(8) = vbCr & vbCr
                        strReceive = Join(strO, Nothing)
                        MSG送信(lngAppID, strReceive)

                        strO(0) = "_LINE" & vbCr
                        strO(1) = (dbl列数基準点_x + dbl開先修正幅).ToString("0.####")
                        strO(2) = ","
                        strO(3) = dbl基準点_yC.ToString("0.####")
                        strO(4) = vbCr
                        strO(5) = dbl基準点_xC.ToString("0.####")
                        strO(6) = ","
                        strO(7) = dbl基準点_yC.ToString("0.####")
                        strO(8) = vbCr & vbCr
                        strReceive = Join(strO, Nothing)
                        MSG送信(lngAppID, strReceive)

                    End If
                End If

                ' The opening treatment is drawn at all four corners, left and right on both
                ' edges, each bottom-edge piece mirroring the top one. Index 0 draws nothing here.
                Select Case lngBaseRDO
                    Case 0
                    ' Each chamfer is one line from the surface point to the wall point.
                    Case 1
                        Dim strReceive As String
                        Dim strO(8) As String

                        strO(0) = "_LINE" & vbCr
                        strO(1) = (dbl列数基準点_x - dbl開先修正幅).ToString("0.####")
                        strO(2) = ","
                        strO(3) = dbl基準点_yP.ToString("0.####")
                        strO(4) = vbCr
                        strO(5) = (dbl列数基準点_x - dbl開先修正開先角).ToString("0.####")
                        strO(6) = ","
                        strO(7) = (dbl基準点_yP - dbl開先修正深さ).ToString("0.####")
                        strO(8) = vbCr & vbCr
                        strReceive = Join(strO, Nothing)
                        MSG送信(lngAppID, strReceive)

                        strO(0) = "_LINE" & vbCr
                        strO(1) = (dbl列数基準点_x - dbl開先修正幅).ToString("0.####")
                        strO(2) = ","
                        strO(3) = dbl基準点_yC.ToString("0.####")
                        strO(4) = vbCr
                        strO(5) = (dbl列数基準点_x - dbl開先修正開先角).ToString("0.####")
                        strO(6) = ","
                        strO(7) = (dbl基準点_yC + dbl開先修正深さ).ToString("0.####")
                        strO(8) = vbCr & vbCr
                        strReceive = Join(strO, Nothing)
                        MSG送信(lngAppID, strReceive)

                        strO(0) = "_LINE" & vbCr
                        strO(1) = (dbl列数基準点_x + dbl開先修正幅).ToString("0.####")
                        strO(2) = ","
                        strO(3) = dbl基準点_yP.ToString("0.####")
                        strO(4) = vbCr
                        strO(5) = (dbl列数基準点_x + dbl開先修正開先角).ToString("0.####")
                        strO(6) = ","
                        strO(7) = (dbl基準点_yP - dbl開先修正深さ).ToString("0.####")
                        strO(8) = vbCr & vbCr
                        strReceive = Join(strO, Nothing)
                        MSG送信(lngAppID, strReceive)

                        strO(0) = "_LINE" & vbCr
                        strO(1) = (dbl列数基準点_x + dbl開先修正幅).ToString("0.####")
                        strO(2) = ","
                        strO(3) = dbl基準点_yC.ToString("0.####")
                        strO(4) = vbCr
                        strO(5) = (dbl列数基準点_x + dbl開先修正開先角).ToString("0.####")
                        strO(6) = ","
                        strO(7) = (dbl基準点_yC + dbl開先修正深さ).ToString("0.####")
                        strO(8) = vbCr & vbCr
                        strReceive = Join(strO, Nothing)
                        MSG送信(lngAppID, strReceive)
                    ' Each fillet is given as centre, start point and end point, with the centre s
                    ' in from the edge. Start and end swap between an arc and its mirror, because
                    ' a reflection reverses an arc's turning direction.
                    Case 2
                        Dim strReceive As String
                        Dim strO(12) As String

                        strO(0) = "_ARC" & vbCr & "C" & vbCr
                        strO(1) = (dbl列数基準点_x - dbl開先修正幅).ToString("0.####")
                        strO(2) = ","
                        strO(3) = (dbl基準点_yP - msng開先角の大きさ).ToString("0.####")
                        strO(4) = vbCr
                        strO(5) = (dbl列数基準点_x - dbl開先修正開先角).ToString("0.####")
                        strO(6) = ","
                        strO(7) = (dbl基準点_yP - dbl開先修正深さ).ToString("0.####")
                        strO(8) = vbCr
                        strO(9) = CStr(dbl列数基準点_x - dbl開先修正幅)
                        strO(10) = ","
                        strO(11) = dbl基準点_yP.ToString("0.####")
                        strO(12) = vbCr
                        strReceive = Join(strO, Nothing)
                        MSG送信(lngAppID, strReceive)

                        strO(0) = "_ARC" & vbCr & "C" & vbCr
                        strO(1) = (dbl列数基準点_x - dbl開先修正幅).ToString("0.####")
                        strO(2) = ","
                        strO(3) = (dbl基準点_yC + msng開先角の大きさ).ToString("0.####")
                        strO(4) = vbCr
                        strO(5) = (dbl列数基準点_x - dbl開先修正幅).ToString("0.####")
                        strO(6) = ","
                        strO(7) = dbl基準点_yC.ToString("0.####")
                        strO(8) = vbCr
                        strO(9) = (dbl列数基準点_x - dbl開先修正開先角).ToString("0.####")
                        strO(10) = ","
                        strO(11) = (dbl基準点_yC + dbl開先修正深さ).ToString("0.####")
                        strO(12) = vbCr
                        strReceive = Join(strO, Nothing)
                        MSG送信(lngAppID, strReceive)

                        strO(0) = "_ARC" & vbCr & "C" & vbCr
                        strO(1) = (dbl列数基準点_x + dbl開先修正幅).ToString("0.####")
                        strO(2) = ","
                        strO(3) = (dbl基準点_yP - msng開先角の大きさ).ToString("0.####")
                        strO(4) = vbCr
                        strO(5) = (dbl列数基準点_x + dbl開先修正幅).ToString("0.####")
                        strO(6) = ","
                        strO(7) = dbl基準点_yP.ToString("0.####")
                        strO(8) = vbCr
                        strO(9) = (dbl列数基準点_x + dbl開先修正開先角).ToString("0.####")
                        strO(10) = ","
                        strO(11) = (dbl基準点_yP - dbl開先修正深さ).ToString("0.####")
                        strO(12) = vbCr
                        strReceive = Join(strO, Nothing)
                        MSG送信(lngAppID, strReceive)

                        strO(0) = "_ARC" & vbCr & "C" & vbCr
                        strO(1) = (dbl列数基準点_x + dbl開先修正幅).ToString("0.####")
                        strO(2) = ","
                        strO(3) = (dbl基準点_yC + msng開先角の大きさ).ToString("0.####")
                        strO(4) = vbCr
                        strO(5) = (dbl列数基準点_x + dbl開先修正開先角).ToString("0.####")
                        strO(6) = ","
                        strO(7) = (dbl基準点_yC + dbl開先修正深さ).ToString("0.####")
                        strO(8) = vbCr
                        strO(9) = (dbl列数基準点_x + dbl開先修正幅).ToString("0.####")
                        strO(10) = ","
                        strO(11) = dbl基準点_yC.ToString("0.####")
                        strO(12) = vbCr
                        strReceive = Join(strO, Nothing)
                        MSG送信(lngAppID, strReceive)

                End Select

                ' A treated opening makes the wall point a separate edge, so a line across the
                ' strip joins its top and bottom copies on each side.
                If lngBaseRDO <> 0 Then
                    Dim strReceive As String
                    Dim strO(8) As String

                    strO(0) = "_LINE" & vbCr
                    strO(1) = (dbl列数基準点_x - dbl開先修正開先角).ToString("0.####")
                    strO(2) = ","
                    strO(3) = (dbl基準点_yP - dbl開先修正深さ).ToString("0.####")
                    strO(4) = vbCr
                    strO(5) = (dbl列数基準点_x - dbl開先修正開先角).ToString("0.####")
                    strO(6) = ","
                    strO(7) = (dbl基準点_yC + dbl開先修正深さ).ToString("0.####")
                    strO(8) = vbCr & vbCr
                    strReceive = Join(strO, Nothing)
                    MSG送信(lngAppID, strReceive)

                    strO(0) = "_LINE" & vbCr
                    strO(1) = (dbl列数基準点_x + dbl開先修正開先角).ToString("0.####")
                    strO(2) = ","
                    strO(3) = (dbl基準点_yP - dbl開先修正深さ).ToString("0.####")
                    strO(4) = vbCr
                    strO(5) = (dbl列数基準点_x + dbl開先修正開先角).ToString("0.####")
                    strO(6) = ","
                    strO(7) = (dbl基準点_yC + dbl開先修正深さ).ToString("0.####")
                    strO(8) = vbCr & vbCr

                    strReceive = Join(strO, Nothing)
                    MSG送信(lngAppID, strReceive)
                End If

                ' Lines across the strip mark the groove's opening edges. Each is skipped when its
                ' edge falls outside the strip ends, so nothing is drawn past them.
                If dbl列数基準点_x - dbl開先修正幅 > dbl基準点_xP Then
                    Dim strReceive As String
                    Dim strO(8) As String

                    strO(0) = "_LINE" & vbCr
                    strO(1) = (dbl列数基準点_x - dbl開先修正幅).ToString("0.####")
                    strO(2) = ","
                    strO(3) = dbl基準点_yP.ToString("0.####")
                    strO(4) = vbCr
                    strO(5) = (dbl列数基準点_x - dbl開先修正幅).ToString("0.####")
                    strO(6) = ","
                    strO(7) = dbl基準点_yC.ToString("0.####")
                    strO(8) = vbCr & vbCr
                    strReceive = Join(strO, Nothing)
                    MSG送信(lngAppID, strReceive)

                End If

                ' The Or is always True because blnCheck帯鋼長さ is never cleared.
                If (blnCheck帯鋼長さ Or i = msrt列数) Then
                    If dbl列数基準点_x + dbl開先修正幅 < dbl基準点_xC Then
                        Dim strReceive As String
                        Dim strO(8) As String

                        strO(0) = "_LINE" & vbCr
                        strO(1) = (dbl列数基準点_x + dbl開先修正幅).ToString("0.####")
                        strO(2) = ","
                        strO(3) = dbl基準点_yP.ToString("0.####")
                        strO(4) = vbCr
                        strO(5) = (dbl列数基準点_x + dbl開先修正幅).ToString("0.####")
                        strO(6) = ","
                        strO(7) = dbl基準点_yC.ToString("0.####")
                        strO(8) = vbCr & vbCr
                        strReceive = Join(strO, Nothing)
                        MSG送信(lngAppID, strReceive)

                    End If
                End If

                '底部修正
                Select Case lngCtrlPTN
                    ' Case 0 bottom: chamfer lines or fillet arcs at both bottom corners, mirrored
                    ' on the lower edge. The fillet arc centres sit t in from the bottom at
                    ' half-width 底rcorr.
                    Case 0  '先すぼみ
                        Select Case lngChangeRDO
                            Case 1
                                Dim strReceive As String
                                Dim strO(8) As String

                                strO(0) = "_LINE" & vbCr
                                strO(1) = (dbl列数基準点_x - dbl底幅修正幅).ToString("0.####")
                                strO(2) = ","
                                strO(3) = (dbl基準点_yP - dbl底修正深さ).ToString("0.####")
                                strO(4) = vbCr
                                strO(5) = (dbl列数基準点_x - dbl底rcorr).ToString("0.####")
                                strO(6) = ","
                                strO(7) = (dbl基準点_yP - msng深さ).ToString("0.####")
                                strO(8) = vbCr & vbCr
                                strReceive = Join(strO, Nothing)
                                MSG送信(lngAppID, strReceive)

                                strO(0) = "_LINE" & vbCr
                                strO(1) = (dbl列数基準点_x - dbl底幅修正幅).ToString("0.####")
                                strO(2) = ","
                                strO(3) = CStr(dbl基準点_yC + dbl底修正深さ)
                                strO(4) = vbCr
                                strO(5) = (dbl列数基準点_x - dbl底rcorr).ToString("0.####")
                                strO(6) = ","
                                strO(7) = (dbl基準点_yC + msng深さ).ToString("0.####")
                                strO(8) = vbCr & vbCr
                                strReceive = Join(strO, Nothing)
                                MSG送信(lngAppID, strReceive)

                                strO(0) = "_LINE" & vbCr
                                strO(1) = (dbl列数基準点_x + dbl底幅修正幅).ToString("0.####")
                                strO(2) = ","
                                strO(3) = (dbl基準点_yP - dbl底修正深さ).ToString("0.####")
                                strO(4) = vbCr
                                strO(5) = (dbl列数基準点_x + dbl底rcorr).ToString("0.####")
                                strO(6) = ","
                                strO(7) = (dbl基準点_yP - msng深さ).ToString("0.####")
                                strO(8) = vbCr & vbCr
                                strReceive = Join(strO, Nothing)
                                MSG送信(lngAppID, strReceive)

                                strO(0) = "_LINE" & vbCr
                                strO(1) = (dbl列数基準点_x + dbl底幅修正幅).ToString("0.####")
                                strO(2) = ","
                                strO(3) = (dbl基準点_yC + dbl底修正深さ).ToString("0.####")
                                strO(4) = vbCr
                                strO(5) = (dbl列数基準点_x + dbl底rcorr).ToString("0.####")
                                strO(6) = ","
                                strO(7) = (dbl基準点_yC + msng深さ).ToString("0.####")
                                strO(8) = vbCr & vbCr
                                strReceive = Join(strO, Nothing)
                                MSG送信(lngAppID, strReceive)

                            Case 2
                                Dim strReceive As String
                                Dim strO(12) As String

                                strO(0) = "_ARC" & vbCr & "C" & vbCr
                                strO(1) = (dbl列数基準点_x - dbl底rcorr).ToString("0.####")
                                strO(2) = ","
                                strO(3) = (dbl基準点_yP - msng深さ + msng底角の大きさ).ToString("0.####")
                                strO(4) = vbCr
                                strO(5) = (dbl列数基準点_x - dbl底幅修正幅).ToString("0.####")
                                strO(6) = ","
                                strO(7) = (dbl基準点_yP - dbl底修正深さ).ToString("0.####")
                                strO(8) = vbCr
                                strO(9) = (dbl列数基準点_x - dbl底rcorr).ToString("0.####")
                                strO(10) = ","
                                strO(11) = (dbl基準点_yP - msng深さ).ToString("0.####")
                                strO(12) = vbCr
                                strReceive = Join(strO, Nothing)
                                MSG送信(lngAppID, strReceive)

                                strO(0) = "_ARC" & vbCr & "C" & vbCr
                                strO(1) = (dbl列数基準点_x - dbl底rcorr).ToString("0.####")
                                strO(2) = ","
                                strO(3) = (dbl基準点_yC + msng深さ - msng底角の大きさ).ToString("0.####")
                                strO(4) = vbCr
                                strO(5) = (dbl列数基準点_x - dbl底rcorr).ToString("0.####")
                                strO(6) = ","
                                strO(7) = (dbl基準点_yC + msng深さ).ToString("0.####")
                                strO(8) = vbCr
                                strO(9) = (dbl列数基準点_x - dbl底幅修正幅).ToString("0.####")
                                strO(10) = ","
                                strO(11) = (dbl基準点_yC + dbl底修正深さ).ToString("0.####")
                                strO(12) = vbCr
                                strReceive = Join(strO, Nothing)
                                MSG送信(lngAppID, strReceive)

                                strO(0) = "_ARC" & vbCr & "C" & vbCr
                                strO(1) = (dbl列数基準点_x + dbl底rcorr).ToString("0.####")
                                strO(2) = ","
                                strO(3) = (dbl基準点_yP - msng深さ + msng底角の大きさ).ToString("0.####")
                                strO(4) = vbCr
                                strO(5) = (dbl列数基準点_x + dbl底rcorr).ToString("0.####")
                                strO(6) = ","
                                strO(7) = (dbl基準点_yP - msng深さ).ToString("0.####")
                                strO(8) = vbCr
                                strO(9) = (dbl列数基準点_x + dbl底幅修正幅).ToString("0.####")
                                strO(10) = ","
                                strO(11) = (dbl基準点_yP - dbl底修正深さ).ToString("0.####")
                                strO(12) = vbCr
                                strReceive = Join(strO, Nothing)
                                MSG送信(lngAppID, strReceive)

                                strO(0) = "_ARC" & vbCr & "C" & vbCr
                                strO(1) = (dbl列数基準点_x + dbl底rcorr).ToString("0.####")
                                strO(2) = ","
                                strO(3) = (dbl基準点_yC + msng深さ - msng底角の大きさ).ToString("0.####")
                                strO(4) = vbCr
                                strO(5) = (dbl列数基準点_x + dbl底幅修正幅).ToString("0.####")
                                strO(6) = ","
                                strO(7) = (dbl基準点_yC + dbl底修正深さ).ToString("0.####")
                                strO(8) = vbCr
                                strO(9) = (dbl列数基準点_x + dbl底rcorr).ToString("0.####")
                                strO(10) = ","
                                strO(11) = (dbl基準点_yC + msng深さ).ToString("0.####")
                                strO(12) = vbCr
                                strReceive = Join(strO, Nothing)
                                MSG送信(lngAppID, strReceive)

                        End Select

                        ' A treated bottom adds lines across the strip at the bottom wall points.
                        ' The right-hand one depends on blnCheck底幅, which case 0 always sets.
                        If lngChangeRDO <> 0 Then
                            Dim strReceive As String
                            Dim strO(8) As String

                            strO(0) = "_LINE" & vbCr
                            strO(1) = (dbl列数基準点_x - dbl底幅修正幅).ToString("0.####")
                            strO(2) = ","
                            strO(3) = (dbl基準点_yP - dbl底修正深さ).ToString("0.####")
                            strO(4) = vbCr
                            strO(5) = (dbl列数基準点_x - dbl底幅修正幅).ToString("0.####")
                            strO(6) = ","
                            strO(7) = (dbl基準点_yC + dbl底修正深さ).ToString("0.####")
                            strO(8) = vbCr & vbCr
                            strReceive = Join(strO, Nothing)
                            MSG送信(lngAppID, strReceive)

                            If blnCheck底幅 = True Then

                                strO(0) = "_LINE" & vbCr
                                strO(1) = (dbl列数基準点_x + dbl底幅修正幅).ToString("0.####")
                                strO(2) = ","
                                strO(3) = (dbl基準点_yP - dbl底修正深さ).ToString("0.####")
                                strO(4) = vbCr
                                strO(5) = (dbl列数基準点_x + dbl底幅修正幅).ToString("0.####")
                                strO(6) = ","
                                strO(7) = (dbl基準点_yC + dbl底修正深さ).ToString("0.####")
                                strO(8) = vbCr & vbCr
                                strReceive = Join(strO, Nothing)
                                MSG送信(lngAppID, strReceive)

                            End If
                        End If

                        ' The flat bottom runs between the two 底rcorr points on each edge.
                        If blnCheck底幅 = True Then

                            Dim strReceive As String
                            Dim strO(8) As String

                            strO(0) = "_LINE" & vbCr
                            strO(1) = (dbl列数基準点_x - dbl底rcorr).ToString("0.####")
                            strO(2) = ","
                            strO(3) = (dbl基準点_yP - msng深さ).ToString("0.####")
                            strO(4) = vbCr
                            strO(5) = (dbl列数基準点_x + dbl底rcorr).ToString("0.####")
                            strO(6) = ","
                            strO(7) = (dbl基準点_yP - msng深さ).ToString("0.####")
                            strO(8) = vbCr & vbCr
                            strReceive = Join(strO, Nothing)
                            MSG送信(lngAppID, strReceive)

                            strO(0) = "_LINE" & vbCr
                            strO(1) = (dbl列数基準点_x - dbl底rcorr).ToString("0.####")
                            strO(2) = ","
                            strO(3) = (dbl基準点_yC + msng深さ).ToString("0.####")
                            strO(4) = vbCr
                            strO(5) = (dbl列数基準点_x + dbl底rcorr).ToString("0.####")
                            strO(6) = ","
                            strO(7) = (dbl基準点_yC + msng深さ).ToString("0.####")
                            strO(8) = vbCr & vbCr
                            strReceive = Join(strO, Nothing)
                            MSG送信(lngAppID, strReceive)

                        End If

                        ' It is named strO2 because an array declared at this level would share
                        ' its name with the strO arrays in the nested blocks around it, and Visual
                        ' Basic rejects a local that hides one in an enclosing block.
                        Dim strO2(8) As String
                        Dim strReceive2 As String

                        strO2(0) = "_LINE" & vbCr
                        strO2(1) = (dbl列数基準点_x - dbl底rcorr).ToString("0.####")
                        strO2(2) = ","
                        strO2(3) = (dbl基準点_yP - msng深さ).ToString("0.####")
                        strO2(4) = vbCr
                        strO2(5) = (dbl列数基準点_x - dbl底rcorr).ToString("0.####")
                        strO2(6) = ","
                        strO2(7) = (dbl基準点_yC + msng深さ).ToString("0.####")
                        strO2(8) = vbCr & vbCr
                        strReceive2 = Join(strO2, Nothing)
                        MSG送信(lngAppID, strReceive2)

                        If blnCheck底幅 = True Then

                            Dim strReceive As String
                            Dim strO(8) As String

                            strO(0) = "_LINE" & vbCr
                            strO(1) = (dbl列数基準点_x + dbl底rcorr).ToString("0.####")
                            strO(2) = ","
                            strO(3) = (dbl基準点_yP - msng深さ).ToString("0.####")
                            strO(4) = vbCr
                            strO(5) = (dbl列数基準点_x + dbl底rcorr).ToString("0.####")
                            strO(6) = ","
                            strO(7) = (dbl基準点_yC + msng深さ).ToString("0.####")
                            strO(8) = vbCr & vbCr
                            strReceive = Join(strO, Nothing)
                            MSG送信(lngAppID, strReceive)

                        End If

                    ' Case 1 bottom: a flat chamfer line, or a single arc tangent to both walls.
                    ' The arc is centred on the groove centre line because 底rcorr is 0 here.
                    Case 1  'スパンドレル附き
                        Select Case lngChangeRDO
                            Case 1
                                Dim strReceive As String
                                Dim strO(8) As String

                                strO(0) = "_LINE" & vbCr
                                strO(1) = (dbl列数基準点_x - dbl底幅修正幅).ToString("0.####")
                                strO(2) = ","
                                strO(3) = (dbl基準点_yP - dbl底修正深さ).ToString("0.####")
                                strO(4) = vbCr
                                strO(5) = (dbl列数基準点_x + dbl底幅修正幅).ToString("0.####")
                                strO(6) = ","
                                strO(7) = (dbl基準点_yP - dbl底修正深さ).ToString("0.####")
                                strO(8) = vbCr & vbCr
                                strReceive = Join(strO, Nothing)
                                MSG送信(lngAppID, strReceive)

                                strO(0) = "_LINE" & vbCr
                                strO(1) = (dbl列数基準点_x - dbl底幅修正幅).ToString("0.####")
                                strO(2) = ","
                                strO(3) = (dbl基準点_yC + dbl底修正深さ).ToString("0.####")
                                strO(4) = vbCr
                                strO(5) = (dbl列数基準点_x + dbl底幅修正幅).ToString("0.####")
                                strO(6) = ","
                                strO(7) = (dbl基準点_yC + dbl底修正深さ).ToString("0.####")
                                strO(8) = vbCr & vbCr
                                strReceive = Join(strO, Nothing)
                                MSG送信(lngAppID, strReceive)

                            Case 2
                                Dim strReceive As String
                                Dim strO(12) As String

                                strO(0) = "_ARC" & vbCr & "C" & vbCr
                                strO(1) = (dbl列数基準点_x - dbl底rcorr).ToString("0.####")
                                strO(2) = ","
                                strO(3) = (dbl基準点_yP - dbl底_r).ToString("0.####")
                                strO(4) = vbCr
                                strO(5) = (dbl列数基準点_x - dbl底幅修正幅).ToString("0.####")
                                strO(6) = ","
                                strO(7) = (dbl基準点_yP - dbl底修正深さ).ToString("0.####")
                                strO(8) = vbCr
                                strO(9) = (dbl列数基準点_x + dbl底幅修正幅).ToString("0.####")
                                strO(10) = ","
                                strO(11) = (dbl基準点_yP - dbl底修正深さ).ToString("0.####")
                                strO(12) = vbCr
                                strReceive = Join(strO, Nothing)
                                MSG送信(lngAppID, strReceive)

                                strO(0) = "_ARC" & vbCr & "C" & vbCr
                                strO(1) = (dbl列数基準点_x - dbl底rcorr).ToString("0.####")
                                strO(2) = ","
                                strO(3) = (dbl基準点_yC + dbl底_r).ToString("0.####")
                                strO(4) = vbCr
                                strO(5) = (dbl列数基準点_x + dbl底幅修正幅).ToString("0.####")
                                strO(6) = ","
                                strO(7) = (dbl基準点_yC + dbl底修正深さ).ToString("0.####")
                                strO(8) = vbCr
                                strO(9) = (dbl列数基準点_x - dbl底幅修正幅).ToString("0.####")
                                strO(10) = ","
                                strO(11) = (dbl基準点_yC + dbl底修正深さ).ToString("0.####")
                                strO(12) = vbCr
                                strReceive = Join(strO, Nothing)
                                MSG送信(lngAppID, strReceive)

                        End Select

                        ' An untreated V has one apex, so a single line across the strip joins the
                        ' two apexes. A treated bottom has two wall points instead, each joined to
                        ' its mirror.
                        If lngChangeRDO = 0 Then
                            Dim strReceive As String
                            Dim strO(8) As String

                            strO(0) = "_LINE" & vbCr
                            strO(1) = dbl列数基準点_x.ToString("0.####")
                            strO(2) = ","
                            strO(3) = (dbl基準点_yP - msng深さ).ToString("0.####")
                            strO(4) = vbCr
                            strO(5) = dbl列数基準点_x.ToString("0.####")
                            strO(6) = ","
                            strO(7) = (dbl基準点_yC + msng深さ).ToString("0.####")
                            strO(8) = vbCr & vbCr
                            strReceive = Join(strO, Nothing)
                            MSG送信(lngAppID, strReceive)
                        Else

                            Dim strReceive As String
                            Dim strO(8) As String

                            strO(0) = "_LINE" & vbCr
                            strO(1) = (dbl列数基準点_x - dbl底幅修正幅).ToString("0.####")
                            strO(2) = ","
                            strO(3) = (dbl基準点_yP - dbl底修正深さ).ToString("0.####")
                            strO(4) = vbCr
                            strO(5) = (dbl列数基準点_x - dbl底幅修正幅).ToString("0.####")
                            strO(6) = ","
                            strO(7) = (dbl基準点_yC + dbl底修正深さ).ToString("0.####")
                            strO(8) = vbCr & vbCr
                            strReceive = Join(strO, Nothing)
                            MSG送信(lngAppID, strReceive)

                            strO(0) = "_LINE" & vbCr
                            strO(1) = (dbl列数基準点_x + dbl底幅修正幅).ToString("0.####")
                            strO(2) = ","
                            strO(3) = (dbl基準点_yP - dbl底修正深さ).ToString("0.####")
                            strO(4) = vbCr
                            strO(5) = (dbl列数基準点_x + dbl底幅修正幅).ToString("0.####")
                            strO(6) = ","
                            strO(7) = (dbl基準点_yC + dbl底修正深さ).ToString("0.####")
                            strO(8) = vbCr & vbCr
                            strReceive = Join(strO, Nothing)
                            MSG送信(lngAppID, strReceive)

                        End If

                    ' Case 2 bottom: one arc per edge, centred on the groove centre line at depth
                    ' 底_r and running between the ±底幅修正幅 endpoints. When an opening treatment
                    ' reached the arc, those endpoints are where that treatment ends.
                    Case 2
                        Dim strReceive As String
                        Dim strO(12) As String

                        strO(0) = "_ARC" & vbCr & "C" & vbCr
                        strO(1) = (dbl列数基準点_x).ToString("0.####")
                        strO(2) = ","
                        strO(3) = (dbl基準点_yP - dbl底_r).ToString("0.####")
                        strO(4) = vbCr
                        strO(5) = (dbl列数基準点_x - dbl底幅修正幅).ToString("0.####")
                        strO(6) = ","
                        strO(7) = (dbl基準点_yP - dbl底修正深さ).ToString("0.####")
                        strO(8) = vbCr
                        strO(9) = (dbl列数基準点_x + dbl底幅修正幅).ToString("0.####")
                        strO(10) = ","
                        strO(11) = (dbl基準点_yP - dbl底修正深さ).ToString("0.####")
                        strO(12) = vbCr
                        strReceive = Join(strO, Nothing)
                        MSG送信(lngAppID, strReceive)

                        strO(0) = "_ARC" & vbCr & "C" & vbCr
                        strO(1) = (dbl列数基準点_x).ToString("0.####")
                        strO(2) = ","
                        strO(3) = (dbl基準点_yC + dbl底_r).ToString("0.####")
                        strO(4) = vbCr
                        strO(5) = (dbl列数基準点_x + dbl底幅修正幅).ToString("0.####")
                        strO(6) = ","
                        strO(7) = (dbl基準点_yC + dbl底修正深さ).ToString("0.####")
                        strO(8) = vbCr
                        strO(9) = (dbl列数基準点_x - dbl底幅修正幅).ToString("0.####")
                        strO(10) = ","
                        strO(11) = (dbl基準点_yC + dbl底修正深さ).ToString("0.####")
                        strO(12) = vbCr
                        strReceive = Join(strO, Nothing)
                        MSG送信(lngAppID, strReceive)

                End Select

                '開先角部修正
                Select Case lngCtrlPTN

                    ' Straight walls exist only for cases 0 and 1. Each runs from the opening wall
                    ' point to the bottom wall point, which are the surface and bottom corners
                    ' when untreated.
                    Case 0, 1
                        If blnCheck開先幅 = True Then

                            Dim strReceive As String
                            Dim strO(8) As String

                            strO(0) = "_LINE" & vbCr
                            strO(1) = (dbl列数基準点_x - dbl開先修正開先角).ToString("0.####")
                            strO(2) = ","
                            strO(3) = (dbl基準点_yP - dbl開先修正深さ).ToString("0.####")
                            strO(4) = vbCr
                            strO(5) = (dbl列数基準点_x - dbl底幅修正幅).ToString("0.####")
                            strO(6) = ","
                            strO(7) = (dbl基準点_yP - dbl底修正深さ).ToString("0.####")
                            strO(8) = vbCr & vbCr
                            strReceive = Join(strO, Nothing)
                            MSG送信(lngAppID, strReceive)

                            strO(0) = "_LINE" & vbCr
                            strO(1) = (dbl列数基準点_x - dbl開先修正開先角).ToString("0.####")
                            strO(2) = ","
                            strO(3) = (dbl基準点_yC + dbl開先修正深さ).ToString("0.####")
                            strO(4) = vbCr
                            strO(5) = (dbl列数基準点_x - dbl底幅修正幅).ToString("0.####")
                            strO(6) = ","
                            strO(7) = (dbl基準点_yC + dbl底修正深さ).ToString("0.####")
                            strO(8) = vbCr & vbCr
                            strReceive = Join(strO, Nothing)
                            MSG送信(lngAppID, strReceive)

                            strO(0) = "_LINE" & vbCr
                            strO(1) = (dbl列数基準点_x + dbl開先修正開先角).ToString("0.####")
                            strO(2) = ","
                            strO(3) = (dbl基準点_yP - dbl開先修正深さ).ToString("0.####")
                            strO(4) = vbCr
                            strO(5) = (dbl列数基準点_x + dbl底幅修正幅).ToString("0.####")
                            strO(6) = ","
                            strO(7) = (dbl基準点_yP - dbl底修正深さ).ToString("0.####")
                            strO(8) = vbCr & vbCr
                            strReceive = Join(strO, Nothing)
                            MSG送信(lngAppID, strReceive)

                            strO(0) = "_LINE" & vbCr
                            strO(1) = (dbl列数基準点_x + dbl開先修正開先角).ToString("0.####")
                            strO(2) = ","
                            strO(3) = CStr(dbl基準点_yC + dbl開先修正深さ)
                            strO(4) = vbCr
                            strO(5) = (dbl列数基準点_x + dbl底幅修正幅).ToString("0.####")
                            strO(6) = ","
                            strO(7) = (dbl基準点_yC + dbl底修正深さ).ToString("0.####")
                            strO(8) = vbCr & vbCr
                            strReceive = Join(strO, Nothing)
                            MSG送信(lngAppID, strReceive)

                        End If

                End Select

                ' Each groove's reference line is vertical through its centre and overshoots both
                ' strip edges by msng余分長さ.
                If chk基準線使用.Checked = True Then
                    Call 基準線出力(lngAppID, 0, dbl列数基準点_x, dbl基準点_y + msng径 / 2 + msng余分長さ, dbl列数基準点_x, dbl基準点_y - msng径 / 2 - msng余分長さ, 0, 0)
                End If

                ' DoEvents lets the processing form handle a cancel. The flag is checked only
                ' here, once per groove, so a cancel takes effect after the current groove has
                ' been sent in full.
                Application.DoEvents()

                If gblnキャンセル = True Then
                    frm処理中.Close()
                    Application.DoEvents()
                    Exit Sub
                End If

                Application.DoEvents()

            Next

            ' Only a normal finish closes the form here, because the cancel path has already
            ' closed it.
            If gblnキャンセル = False Then
                frm処理中.Close()
                Application.DoEvents()
            End If

        Catch ex As Exception
            ' The Catch shows the error text, and then End stops the whole application, not just
            ' this drawing.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub
#End Region

End Class

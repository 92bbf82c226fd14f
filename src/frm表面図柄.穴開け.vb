' Draws a side view of a round bar with radially drilled holes by sending command text (_LINE,
' _CIRCLE, _ELLIPSE) to a CAD handle that 命令準備 returns, through MSG送信. The only method reads sizes
' from form fields (msng径, msng長さ, msngピッチ, msrt列数, msrt条数, msng開始角度) and the radio and check
' boxes. It draws the bar outline and axis first, then every hole column by column and angle by
' angle, then the column and row centre lines. Between holes it pumps messages so the progress
' form frm処理中 can set the shared gblnキャンセル flag and stop drawing.
Option Explicit On
Partial Public Class frm表面図柄
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The bar section is a circle of radius 径/2 centred on 基準Y, and each hole is a radial bore at
    ''' an angle measured from the viewer. Angle 0 faces the viewer, so the hole shows as a full
    ''' circle, and 180 lies on the far side and is not drawn.
    ''' </summary>
    Private Sub 穴開け()
        Try
            Dim dbl下弧Y, dbl上弧Y, dbl半弦 As Double
            Dim byt下弧種別, byt上弧種別, byt底角, byt形状, byt開先角 As Byte
            Dim str送信 As String
            Dim dbl上端Y, dbl下端Y, dbl余弦成分, dbl正弦成分, dbl交点X, dbl交点Y, dbl比率, dbl楕円中心Y, dbl半径, dbl右端X, dbl中央X, dbl基準Y, dbl法線傾き, dbl法線切片, dbl左端X, dbl切片, dbl距離, dbl穴X, dbl角度, dbl偏位X, dbl偏位Y, dbl解X, dbl解Y, dbl穴半径, dbl傾き, dbl差分, dbl係数A, dbl係数B, dbl係数C, dbl開始X As Double
            Dim int列, int条, int符号1, int符号2 As Integer
            Dim lngCAD As Long

            byt形状 = cbo形状.SelectedIndex
            byt開先角 = cbo開先角.SelectedIndex
            byt底角 = cbo底角.SelectedIndex
            ' dbl半径 is the bar's section radius, so 上端Y and 下端Y are the silhouette edges of the
            ' bar.
            dbl半径 = msng径 * 0.5
            ' With 基準点1_1 the bar extends to the right of the reference point, otherwise to its
            ' left; 中央X is the midpoint either way.
            If rdo基準点1_1.Checked Then
                dbl左端X = gsng基準点1X
                dbl右端X = gsng基準点1X + msng長さ
                dbl中央X = gsng基準点1X + msng長さ * 0.5
            Else
                dbl左端X = gsng基準点1X - msng長さ
                dbl右端X = gsng基準点1X
                dbl中央X = gsng基準点1X - msng長さ * 0.5
            End If
            dbl基準Y = gsng基準点1Y
            dbl上端Y = dbl基準Y + dbl半径
            dbl下端Y = dbl基準Y - dbl半径
            'CAD準備
            lngCAD = 命令準備()
            ' A zero handle means no CAD target, so nothing is drawn and the progress form is
            ' never shown.
            If lngCAD = 0 Then Exit Sub
            ' The flag is cleared before the progress form appears, and DoEvents lets the form
            ' paint before the long loop starts.
            gblnキャンセル = False
            frm処理中.Show()
            System.Windows.Forms.Application.DoEvents()
            'ボックス描画
            If chkボックス使用.Checked = True Then
                ' Each _LINE sends two points and then an empty return to end the command;
                ' coordinates carry at most four decimals.
                str送信 = "_LINE" & vbCr & dbl左端X.ToString("0.####") & "," & dbl上端Y.ToString("0.####") & vbCr & dbl左端X.ToString("0.####") & "," & dbl下端Y.ToString("0.####") & vbCr & vbCr
                MSG送信(lngCAD, str送信)
                str送信 = "_LINE" & vbCr & dbl右端X.ToString("0.####") & "," & dbl上端Y.ToString("0.####") & vbCr & dbl右端X.ToString("0.####") & "," & dbl下端Y.ToString("0.####") & vbCr & vbCr
                MSG送信(lngCAD, str送信)
                ' The axis line overshoots both bar ends by msng余分長さ.
                If chk基準線使用.Checked = True Then
                    基準線出力(lngCAD, gcon基準線_直線, (dbl左端X - msng余分長さ), gsng基準点1Y, (dbl右端X + msng余分長さ), gsng基準点1Y, 0, 0)
                End If
                str送信 = "_LINE" & vbCr & dbl左端X.ToString("0.####") & "," & dbl上端Y.ToString("0.####") & vbCr & dbl右端X.ToString("0.####") & "," & dbl上端Y.ToString("0.####") & vbCr & vbCr
                MSG送信(lngCAD, str送信)
                str送信 = "_LINE" & vbCr & dbl左端X.ToString("0.####") & "," & dbl下端Y.ToString("0.####") & vbCr & dbl右端X.ToString("0.####") & "," & dbl下端Y.ToString("0.####") & vbCr & vbCr
                MSG送信(lngCAD, str送信)
            End If
            '穴描画
            dbl穴半径 = msng中心半径 * 0.5
            ' In the left-extending case the last column lands msng開始距離 from the right end; e.g.
            ' right end 100, distance 10, 3 columns at pitch 20 gives start 50 and holes at 50,
            ' 70, 90.
            If rdo基準点1_1.Checked Then
                dbl開始X = dbl左端X + msng開始距離
            Else
                dbl開始X = dbl右端X - msng開始距離 - (msrt列数 - 1) * msngピッチ
            End If
            For int列 = 1 To msrt列数
                dbl穴X = dbl開始X + (int列 - 1) * msngピッチ
                For int条 = 1 To msrt条数
                    ' Positions are spread evenly around the bar and wrapped once into 0–360; e.g.
                    ' start 45 with 4 positions gives 45, 135, 225, 315.
                    dbl角度 = msng開始角度 + (int条 - 1) * 360.0 / msrt条数
                    If dbl角度 >= 360 Then dbl角度 = dbl角度 - 360 Else If dbl角度 < 0 Then dbl角度 = dbl角度 + 360
                    ' These angles, together with 90 and 270 below, are handled apart because tan
                    ' is zero or infinite there, which would break the slopes used in the general
                    ' case.
                    If dbl角度 = 0 Then
                        str送信 = "_CIRCLE " & dbl穴X.ToString("0.####") & "," & dbl基準Y.ToString("0.####") & vbCr & (dbl穴X + dbl穴半径).ToString("0.####") & "," & dbl基準Y.ToString("0.####") & vbCr
                        MSG送信(lngCAD, str送信)
                        GoTo NEXTLOOP
                    ElseIf dbl角度 = 180 Then
                        GoTo NEXTLOOP
                    End If
                    byt下弧種別 = 0
                    byt上弧種別 = 0
                    ' At the top or bottom edge the hole is seen side-on, so half an ellipse is
                    ' drawn from the bar edge inward; e.g. R = 10 and hole radius 6 give 偏位Y = 8,
                    ' so the arc runs from the edge at 10 down to 8.
                    If dbl角度 = 90 Or dbl角度 = 270 Then
                        dbl偏位Y = Math.Sqrt(Math.Abs((dbl半径 ^ 2) - (dbl穴半径 ^ 2)))
                        If dbl角度 = 90 Then
                            byt上弧種別 = 1
                            dbl楕円中心Y = dbl基準Y + dbl半径
                            dbl上弧Y = dbl基準Y + dbl偏位Y
                        Else
                            byt下弧種別 = 1
                            dbl楕円中心Y = dbl基準Y - dbl半径
                            dbl下弧Y = dbl基準Y - dbl偏位Y
                        End If
                    Else
                        ' The hole centre sits on the section circle at (R·cosθ, R·sinθ), with x
                        ' pointing toward the viewer; 傾き is the slope of that radius and 法線傾き the
                        ' slope of the tangent.
                        dbl余弦成分 = dbl半径 * Math.Cos(dbl角度 * gconラジアンへ変換)
                        dbl正弦成分 = dbl半径 * Math.Sin(dbl角度 * gconラジアンへ変換)
                        dbl楕円中心Y = dbl基準Y + dbl正弦成分
                        dbl傾き = dbl正弦成分 / dbl余弦成分
                        dbl法線傾き = -1 / dbl傾き
                        ' int符号1 is +1 on the front half (cos > 0) and picks the larger-x root;
                        ' int符号2 is +1 on the upper half (sin > 0) and sets which side of the
                        ' radius the first pass offsets to.
                        If (dbl角度 > 0 And dbl角度 < 90) Or (dbl角度 > 270 And dbl角度 < 360) Then
                            int符号1 = 1
                        Else
                            int符号1 = -1
                        End If
                        If dbl角度 > 0 And dbl角度 < 180 Then
                            int符号2 = 1
                        Else
                            int符号2 = -1
                        End If
                        ' This steps one hole radius along the tangent at the hole center (slope
                        ' dbl法線傾き). The line parallel to the radius through that point meets the
                        ' circle at one edge of the hole. The second pass below flips int符号2 to
                        ' reach the opposite edge.
                        dbl偏位X = int符号2 * Math.Sqrt(Math.Abs((dbl穴半径 ^ 2) / (dbl法線傾き ^ 2 + 1)))
                        dbl偏位Y = dbl法線傾き * dbl偏位X
                        dbl切片 = dbl偏位Y - dbl傾き * dbl偏位X
                        dbl係数A = 1 + dbl傾き ^ 2
                        dbl係数B = 2 * dbl傾き * dbl切片
                        dbl係数C = dbl切片 ^ 2 - dbl半径 ^ 2
                        ' This intersects the line y = dbl傾き·x + dbl切片 with the section circle x²
                        ' + y² = R². A, B and C are the coefficients of the quadratic, and int符号1
                        ' picks the root on the hole's side. Abs keeps the root real when the line
                        ' misses the circle.
                        dbl解X = (-dbl係数B + int符号1 * Math.Sqrt(Math.Abs((dbl係数B ^ 2) - (4 * dbl係数A * dbl係数C)))) / (2 * dbl係数A)
                        dbl解Y = dbl傾き * dbl解X + dbl切片
                        ' The first pass gives the upper outline: kind 1 is a half ellipse, kind 2
                        ' an arc clipped where it meets the top silhouette, kind 3 two arcs.
                        If dbl角度 > 0 And dbl角度 < 90 Then
                            byt上弧種別 = 1
                            dbl上弧Y = dbl基準Y + dbl解Y
                        ElseIf dbl角度 > 90 And dbl角度 < 180 Then
                            ' Behind the bar (90–180) the edge is drawn only when its point is
                            ' still in front (x > 0); otherwise the upper arc stays unset and is
                            ' skipped.
                            If dbl解X > 0 Then
                                byt上弧種別 = 2
                                dbl上弧Y = dbl基準Y + dbl解Y
                                ' A tangent-slope line through the edge point is cut with the
                                ' radius-slope line through (0, R); the ellipse centre moves by
                                ' hole radius times the ratio of the gap to the silhouette over
                                ' that distance, and 半弦 is the half width where the arc meets the
                                ' silhouette.
                                dbl法線切片 = dbl解Y - dbl法線傾き * dbl解X
                                dbl交点X = (dbl半径 - dbl法線切片) / (dbl法線傾き - dbl傾き)
                                dbl交点Y = dbl傾き * dbl交点X + dbl半径
                                dbl距離 = 距離計算(dbl交点Y, dbl交点X, dbl解Y, dbl解X)
                                dbl差分 = dbl半径 - Math.Abs(dbl解Y)
                                dbl比率 = dbl差分 / dbl距離
                                dbl楕円中心Y = dbl基準Y + dbl正弦成分 + dbl穴半径 * dbl比率
                                dbl半弦 = Math.Sqrt(Math.Abs(dbl穴半径 ^ 2 - (dbl穴半径 - dbl距離) ^ 2))
                            End If
                        ElseIf dbl角度 > 270 And dbl角度 < 360 Then
                            If dbl解X >= 0 Then
                                byt上弧種別 = 1
                                dbl上弧Y = dbl基準Y + dbl解Y
                            Else
                                ' On the front half with the edge point behind the section centre,
                                ' the outline wraps past the bottom silhouette, so kind 3 splits
                                ' it into two arcs that end at ±半弦 on that edge.
                                byt上弧種別 = 3
                                dbl法線切片 = dbl解Y - dbl法線傾き * dbl解X
                                dbl交点X = (-dbl半径 - dbl法線切片) / (dbl法線傾き - dbl傾き)
                                dbl交点Y = dbl傾き * dbl交点X - dbl半径
                                dbl距離 = dbl穴半径 - 距離計算(dbl交点Y, dbl交点X, dbl解Y, dbl解X)
                                dbl差分 = dbl半径 - Math.Abs(dbl正弦成分)
                                dbl比率 = dbl差分 / dbl距離
                                dbl上弧Y = dbl基準Y + dbl正弦成分 - dbl穴半径 * dbl比率
                                dbl半弦 = Math.Sqrt(Math.Abs(dbl穴半径 ^ 2 - dbl距離 ^ 2))
                            End If
                        End If
                        ' The second pass repeats the intersection with int符号2 flipped to find the
                        ' opposite edge, which becomes the lower outline.
                        If dbl角度 > 0 And dbl角度 < 180 Then
                            int符号2 = -1
                        Else
                            int符号2 = 1
                        End If
                        dbl偏位X = int符号2 * Math.Sqrt(Math.Abs((dbl穴半径 ^ 2) / (dbl法線傾き ^ 2 + 1)))
                        dbl偏位Y = dbl法線傾き * dbl偏位X
                        dbl切片 = dbl偏位Y - dbl傾き * dbl偏位X
                        dbl係数A = 1 + dbl傾き ^ 2
                        dbl係数B = 2 * dbl傾き * dbl切片
                        dbl係数C = dbl切片 ^ 2 - dbl半径 ^ 2
                        dbl解X = (-dbl係数B + int符号1 * Math.Sqrt(Math.Abs((dbl係数B ^ 2) - (4 * dbl係数A * dbl係数C)))) / (2 * dbl係数A)
                        dbl解Y = dbl傾き * dbl解X + dbl切片
                        If dbl角度 > 0 And dbl角度 < 90 Then
                            If dbl解X >= 0 Then
                                byt下弧種別 = 1
                                dbl下弧Y = dbl基準Y + dbl解Y
                            Else
                                byt下弧種別 = 3
                                dbl法線切片 = dbl解Y - dbl法線傾き * dbl解X
                                dbl交点X = (dbl半径 - dbl法線切片) / (dbl法線傾き - dbl傾き)
                                dbl交点Y = dbl傾き * dbl交点X + dbl半径
                                dbl距離 = dbl穴半径 - 距離計算(dbl交点Y, dbl交点X, dbl解Y, dbl解X)
                                dbl差分 = dbl半径 - Math.Abs(dbl正弦成分)
                                dbl比率 = dbl差分 / dbl距離
                                dbl下弧Y = dbl基準Y + dbl正弦成分 + dbl穴半径 * dbl比率
                                dbl半弦 = Math.Sqrt(Math.Abs(dbl穴半径 ^ 2 - dbl距離 ^ 2))
                            End If
                        ElseIf dbl角度 > 180 And dbl角度 < 270 Then
                            If dbl解X > 0 Then
                                byt下弧種別 = 2
                                dbl下弧Y = dbl基準Y + dbl解Y
                                dbl法線切片 = dbl解Y - dbl法線傾き * dbl解X
                                dbl交点X = (-dbl半径 - dbl法線切片) / (dbl法線傾き - dbl傾き)
                                dbl交点Y = dbl傾き * dbl交点X - dbl半径
                                dbl距離 = 距離計算(dbl交点Y, dbl交点X, dbl解Y, dbl解X)
                                dbl差分 = dbl半径 - Math.Abs(dbl解Y)
                                dbl比率 = dbl差分 / dbl距離
                                dbl楕円中心Y = dbl基準Y + dbl正弦成分 - dbl穴半径 * dbl比率
                                dbl半弦 = Math.Sqrt(Math.Abs(dbl穴半径 ^ 2 - (dbl穴半径 - dbl距離) ^ 2))
                            End If
                        ElseIf dbl角度 > 270 And dbl角度 < 360 Then
                            byt下弧種別 = 1
                            dbl下弧Y = dbl基準Y + dbl解Y
                        End If
                    End If
                    ' Each elliptical arc sends the centre (穴X, 楕円中心Y), one axis end a hole radius
                    ' to the side, the other axis end at the arc's Y, and then the start and end
                    ' points of the arc.
                    If byt下弧種別 <> 0 Then
                        str送信 = "_ELLIPSE" & vbCr & "A" & vbCr & "C" & vbCr & dbl穴X.ToString("0.####") & "," & dbl楕円中心Y.ToString("0.####") & vbCr & (dbl穴X + dbl穴半径).ToString("0.####") & "," & dbl楕円中心Y.ToString("0.####") & vbCr & dbl穴X.ToString("0.####") & "," & dbl下弧Y.ToString("0.####") & vbCr
                        Select Case byt下弧種別
                            Case 1
                                ' Kind 1 runs between the two side ends of the horizontal axis,
                                ' giving a half ellipse.
                                str送信 = str送信 & (dbl穴X + dbl穴半径).ToString("0.####") & "," & dbl楕円中心Y.ToString("0.####") & vbCr & (dbl穴X - dbl穴半径).ToString("0.####") & "," & dbl楕円中心Y.ToString("0.####") & vbCr
                            Case 2
                                ' Kind 2 ends both sides on the bottom silhouette at ±半弦, so only
                                ' the part inside the bar is drawn.
                                str送信 = str送信 & (dbl穴X + dbl半弦).ToString("0.####") & "," & (dbl基準Y - dbl半径).ToString("0.####") & vbCr & (dbl穴X - dbl半弦).ToString("0.####") & "," & (dbl基準Y - dbl半径).ToString("0.####") & vbCr
                            Case 3
                                ' Kind 3 sends its first arc here and builds the mirrored second
                                ' arc into str送信, which the call after End Select sends.
                                str送信 = str送信 & (dbl穴X + dbl穴半径).ToString("0.####") & "," & dbl楕円中心Y.ToString("0.####") & vbCr & (dbl穴X + dbl半弦).ToString("0.####") & "," & (dbl基準Y + dbl半径).ToString("0.####") & vbCr
                                MSG送信(lngCAD, str送信)
                                str送信 = "_ELLIPSE" & vbCr & "A" & vbCr & "C" & vbCr & dbl穴X.ToString("0.####") & "," & dbl楕円中心Y.ToString("0.####") & vbCr & (dbl穴X + dbl穴半径).ToString("0.####") & "," & dbl楕円中心Y.ToString("0.####") & vbCr & dbl穴X.ToString("0.####") & "," & dbl下弧Y.ToString("0.####") & vbCr & (dbl穴X - dbl半弦).ToString("0.####") & "," & (dbl基準Y + dbl半径).ToString("0.####") & vbCr & (dbl穴X - dbl穴半径).ToString("0.####") & "," & dbl楕円中心Y.ToString("0.####") & vbCr
                        End Select
                        MSG送信(lngCAD, str送信)
                    End If
                    If byt上弧種別 <> 0 Then
                        str送信 = "_ELLIPSE" & vbCr & "A" & vbCr & "C" & vbCr & dbl穴X.ToString("0.####") & "," & dbl楕円中心Y.ToString("0.####") & vbCr & (dbl穴X - dbl穴半径).ToString("0.####") & "," & dbl楕円中心Y.ToString("0.####") & vbCr & dbl穴X.ToString("0.####") & "," & dbl上弧Y.ToString("0.####") & vbCr
                        Select Case byt上弧種別
                            Case 1
                                str送信 = str送信 & (dbl穴X - dbl穴半径).ToString("0.####") & "," & dbl楕円中心Y.ToString("0.####") & vbCr & (dbl穴X + dbl穴半径).ToString("0.####") & "," & dbl楕円中心Y.ToString("0.####") & vbCr
                            Case 2
                                str送信 = str送信 & (dbl穴X - dbl半弦).ToString("0.####") & "," & (dbl基準Y + dbl半径).ToString("0.####") & vbCr & (dbl穴X + dbl半弦).ToString("0.####") & "," & (dbl基準Y + dbl半径).ToString("0.####") & vbCr
                            Case 3
                                str送信 = str送信 & (dbl穴X - dbl穴半径).ToString("0.####") & "," & dbl楕円中心Y.ToString("0.####") & vbCr & (dbl穴X - dbl半弦).ToString("0.####") & "," & (dbl基準Y - dbl半径).ToString("0.####") & vbCr
                                MSG送信(lngCAD, str送信)
                                str送信 = "_ELLIPSE" & vbCr & "A" & vbCr & "C" & vbCr & dbl穴X.ToString("0.####") & "," & dbl楕円中心Y.ToString("0.####") & vbCr & (dbl穴X - dbl穴半径).ToString("0.####") & "," & dbl楕円中心Y.ToString("0.####") & vbCr & dbl穴X.ToString("0.####") & "," & dbl上弧Y.ToString("0.####") & vbCr & (dbl穴X + dbl半弦).ToString("0.####") & "," & (dbl基準Y - dbl半径).ToString("0.####") & vbCr & (dbl穴X + dbl穴半径).ToString("0.####") & "," & dbl楕円中心Y.ToString("0.####") & vbCr
                        End Select
                        MSG送信(lngCAD, str送信)
                    End If
NEXTLOOP:
                    ' The cancel flag is checked after each hole, so a cancel closes the progress
                    ' form and stops at once without drawing centre lines.
                    System.Windows.Forms.Application.DoEvents()
                    If gblnキャンセル = True Then
                        frm処理中.Close()
                        System.Windows.Forms.Application.DoEvents()
                        Exit Sub
                    End If
                Next
                ' Each column gets a vertical centre line spanning the bar diameter plus msng余分長さ
                ' at both ends.
                If chk基準線使用.Checked = True Then 基準線出力(lngCAD, gcon基準線_直線, dbl穴X, dbl基準Y + msng径 * 0.5 + msng余分長さ, dbl穴X, dbl基準Y - msng径 * 0.5 - msng余分長さ, 0, 0)
                System.Windows.Forms.Application.DoEvents()
            Next
            If chk基準線使用.Checked = True Then
                If rdo基準点1_1.Checked Then
                    ' The row lines run from one hole radius plus the extra length before the
                    ' first column to the same margin past the last column in both layouts.
                    dbl開始X = dbl左端X + msng開始距離 - dbl穴半径 - msng余分長さ
                    dbl穴X = dbl左端X + msng開始距離 + (msrt列数 - 1) * msngピッチ + dbl穴半径 + msng余分長さ
                Else
                    dbl穴X = dbl右端X - msng開始距離 + dbl穴半径 + msng余分長さ
                    dbl開始X = dbl右端X - msng開始距離 - (msrt列数 - 1) * msngピッチ - dbl穴半径 - msng余分長さ
                End If

                For int条 = 1 To msrt条数
                    dbl角度 = msng開始角度 + (int条 - 1) * 360.0 / msrt条数
                    If dbl角度 >= 360 Then dbl角度 = dbl角度 - 360 Else If dbl角度 < 0 Then dbl角度 = dbl角度 + 360
                    ' Only positions strictly on the front half get a row line at the hole centre
                    ' height; 0, 90, 180 and 270 get none here.
                    If (dbl角度 > 0 And dbl角度 < 90) Or (dbl角度 > 270 And dbl角度 < 360) Then
                        dbl楕円中心Y = dbl基準Y + dbl半径 * Math.Sin(dbl角度 * gconラジアンへ変換)
                        基準線出力(lngCAD, gcon基準線_直線, dbl開始X, dbl楕円中心Y, dbl穴X, dbl楕円中心Y, 0, 0)
                    End If
                Next
            End If
            If gblnキャンセル = False Then
                frm処理中.Close()
                System.Windows.Forms.Application.DoEvents()
            End If
            Exit Sub
        Catch ex As Exception
            ' Any error is shown in a message box, and End then terminates the whole application.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

End Class

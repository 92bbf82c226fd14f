' Computes the geometry of a 角処理 of kind C面, 逆R面 or R面 at a corner point from the previous,
' current and next points and a size, returning every result as an offset from the current point.
' Each kind first branches on whether the next segment is horizontal, vertical or sloped, then on
' how the previous segment lies; coordinates closer than 0.00001 count as equal. The R面 branch
' finds the arc centre size away from both segments and derives the cuts and label point from it,
' while C面 and 逆R面 place cuts size along each segment. A shared final pass sets the arc-direction
' and leader flags.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module bas出力
    ''' <summary>
    ''' stu角処理結果 is ByRef and receives every field at the end, including ones no branch touched,
    ''' which stay 0. In the C面 and 逆R面 branches the offset along a sloped previous segment always
    ''' takes negative X and along a sloped next segment positive X, so the previous point is
    ''' expected on the left of the corner and the next point on the right.
    ''' </summary>
    Public Sub 角処理(ByVal stu角処理用 As 角処理用, ByRef stu角処理結果 As 角処理結果)

        Dim bln引出し順向き As Boolean
        Dim byt円弧向き As Byte
        Dim dbl前相対傾き As Double
        Dim dbl後相対傾き As Double
        Dim dbl前切片 As Double
        Dim dbl後切片 As Double
        Dim dbl仮X As Double
        Dim dbl仮Y As Double
        Dim dbl後仮X As Double
        Dim dbl後仮Y As Double
        Dim dbl前傾き As Double
        Dim dbl後傾き As Double
        Dim dbl中心傾き As Double
        Dim dbl角度 As Double
        Dim intDirection1 As Integer
        Dim intDirection2 As Integer
        Dim lngCenterPoint As Integer
        Dim sng円弧中心相対X As Single
        Dim sng円弧中心相対Y As Single
        Dim sng前相対X As Single
        Dim sng前相対Y As Single
        Dim sng寸法相対X As Single
        Dim sng寸法相対Y As Single
        Dim sng後相対X As Single
        Dim sng後相対Y As Single
        Dim sng縦線相対Y As Single

        ' Every offset starts at 0 so a branch that sets only one coordinate, such as a vertical
        ' previous segment setting only Y, leaves the other on the corner.
        sng前相対X = 0
        sng前相対Y = 0
        sng後相対X = 0
        sng後相対Y = 0
        sng円弧中心相対X = 0
        sng円弧中心相対Y = 0
        sng寸法相対X = 0
        sng寸法相対Y = 0

        ' 縦線相対Y stays 0 unless an R面 branch sets it.
        sng縦線相対Y = 0

        ' C面 and 逆R面 share the cut-point computation and differ only in the label point, which C面
        ' overwrites at the end of this block.
        If stu角処理用.byt角処理 = gcon角処理_C面 Or stu角処理用.byt角処理 = gcon角処理_逆R面 Then

            ' Horizontal next segment: its cut is size to the right. intDirection1 is −1 when the
            ' previous point lies below the corner, so offsets along a vertical previous segment
            ' point back toward it.
            If System.Math.Abs(stu角処理用.sng現Y - stu角処理用.sng後Y) <= 0.00001 Then
                If stu角処理用.sng現Y > stu角処理用.sng前Y Then
                    intDirection1 = -1
                Else
                    intDirection1 = 1
                End If
                sng後相対X = stu角処理用.sng大きさ
                ' 0.7071 approximates cos 45°, putting the label size away from the corner on a
                ' diagonal; size 10 gives (7.071, ±7.071).
                sng寸法相対X = stu角処理用.sng大きさ * 0.7071
                sng寸法相対Y = intDirection1 * stu角処理用.sng大きさ * 0.7071
                If System.Math.Abs(stu角処理用.sng現X - stu角処理用.sng前X) <= 0.00001 Then
                    sng前相対Y = intDirection1 * stu角処理用.sng大きさ
                Else
                    ' For a sloped previous segment the cut is size back along it: with slope m
                    ' the X offset is −size/√(m²+1). Slope 1 and size 10 give (−7.071, −7.071).
                    dbl前傾き = (stu角処理用.sng現Y - stu角処理用.sng前Y) / (stu角処理用.sng現X - stu角処理用.sng前X)
                    sng前相対X = -1 * System.Math.Sqrt(System.Math.Abs(stu角処理用.sng大きさ ^ 2 / (dbl前傾き ^ 2 + 1)))
                    sng前相対Y = dbl前傾き * sng前相対X
                End If
            ElseIf System.Math.Abs(stu角処理用.sng現X - stu角処理用.sng後X) <= 0.00001 Then
                If stu角処理用.sng現Y > stu角処理用.sng後Y Then
                    intDirection2 = -1
                Else
                    intDirection2 = 1
                End If
                If stu角処理用.sng現Y > stu角処理用.sng前Y Then
                    intDirection1 = -1
                Else
                    intDirection1 = 1
                End If
                sng後相対Y = intDirection2 * stu角処理用.sng大きさ
                sng寸法相対X = -1 * stu角処理用.sng大きさ * 0.7071
                sng寸法相対Y = intDirection2 * stu角処理用.sng大きさ * 0.7071
                If System.Math.Abs(stu角処理用.sng現Y - stu角処理用.sng前Y) <= 0.00001 Then
                    sng前相対X = -1 * stu角処理用.sng大きさ
                Else
                    dbl前傾き = (stu角処理用.sng現Y - stu角処理用.sng前Y) / (stu角処理用.sng現X - stu角処理用.sng前X)
                    sng前相対X = -1 * System.Math.Sqrt(System.Math.Abs(stu角処理用.sng大きさ ^ 2 / (dbl前傾き ^ 2 + 1)))
                    sng前相対Y = dbl前傾き * sng前相対X
                    ' When the previous slope passes 0.7 in the matching direction, the 45°
                    ' default is replaced by a bisecting direction: the angle from 度数算出 is moved
                    ' halfway toward 270, so 240 becomes 255, giving X = 10·cos 255° ≈ −2.588 and
                    ' Y ≈ −9.659 at size 10.
                    If stu角処理用.sng現Y > stu角処理用.sng後Y Then
                        If dbl前傾き > 0.7 Then
                            dbl角度 = 度数算出(stu角処理用.sng前Y - stu角処理用.sng現Y, stu角処理用.sng前X - stu角処理用.sng現X, 0, 0)
                            dbl角度 = 270 - (270 - dbl角度) * 0.5
                            sng寸法相対X = stu角処理用.sng大きさ * System.Math.Cos(dbl角度 * (gconPi / 180))
                            sng寸法相対Y = -System.Math.Sqrt(System.Math.Pow(stu角処理用.sng大きさ, 2) - System.Math.Pow(sng寸法相対X, 2))
                        End If
                    Else
                        If dbl前傾き < -0.7 Then
                            dbl角度 = 度数算出(stu角処理用.sng前Y - stu角処理用.sng現Y, stu角処理用.sng前X - stu角処理用.sng現X, 0, 0)
                            ' (a−90)·0.5+90 is the midpoint of the angle and 90; 120 becomes 105,
                            ' and the positive root keeps the label above the corner.
                            dbl角度 = (dbl角度 - 90) * 0.5 + 90
                            sng寸法相対X = stu角処理用.sng大きさ * System.Math.Cos(dbl角度 * (gconPi / 180))
                            sng寸法相対Y = System.Math.Sqrt(System.Math.Pow(stu角処理用.sng大きさ, 2) - System.Math.Pow(sng寸法相対X, 2))
                        End If
                    End If
                End If
            Else
                ' Sloped next segment: its cut is size forward along it, with positive X.
                dbl後傾き = (stu角処理用.sng後Y - stu角処理用.sng現Y) / (stu角処理用.sng後X - stu角処理用.sng現X)
                sng後相対X = System.Math.Sqrt(System.Math.Abs(stu角処理用.sng大きさ ^ 2 / (dbl後傾き ^ 2 + 1)))
                sng後相対Y = dbl後傾き * sng後相対X
                If stu角処理用.sng現Y > stu角処理用.sng後Y Then
                    intDirection2 = -1
                Else
                    intDirection2 = 1
                End If
                If stu角処理用.sng現Y > stu角処理用.sng前Y Then
                    intDirection1 = -1
                Else
                    intDirection1 = 1
                End If
                ' Vertical previous segment: the label defaults to the right-hand diagonal on the
                ' previous point's side, then becomes a bisector when the next slope passes 0.7
                ' the other way.
                If System.Math.Abs(stu角処理用.sng現X - stu角処理用.sng前X) <= 0.00001 Then
                    sng前相対Y = intDirection1 * stu角処理用.sng大きさ
                    sng寸法相対Y = intDirection1 * stu角処理用.sng大きさ * 0.7071
                    sng寸法相対X = stu角処理用.sng大きさ * 0.7071
                    If stu角処理用.sng現Y > stu角処理用.sng前Y Then
                        If dbl後傾き < -0.7 Then
                            dbl角度 = 度数算出(stu角処理用.sng後Y - stu角処理用.sng現Y, stu角処理用.sng後X - stu角処理用.sng現X, 0, 0)
                            ' (a−270)·0.5+270 halves the angle's distance from 270; 300 becomes
                            ' 285 and the negative root keeps the label below.
                            dbl角度 = (dbl角度 - 270) * 0.5 + 270
                            sng寸法相対X = stu角処理用.sng大きさ * System.Math.Cos(dbl角度 * (gconPi / 180))
                            sng寸法相対Y = -System.Math.Sqrt(System.Math.Pow(stu角処理用.sng大きさ, 2) - System.Math.Pow(sng寸法相対X, 2))
                        End If
                    Else
                        If dbl後傾き > 0.7 Then
                            dbl角度 = 度数算出(stu角処理用.sng後Y - stu角処理用.sng現Y, stu角処理用.sng後X - stu角処理用.sng現X, 0, 0)
                            ' 90−(90−a)·0.5 is the midpoint of the angle and 90; 60 becomes 75,
                            ' placing the label above and right of the corner.
                            dbl角度 = 90 - (90 - dbl角度) * 0.5
                            sng寸法相対X = stu角処理用.sng大きさ * System.Math.Cos(dbl角度 * (gconPi / 180))
                            sng寸法相対Y = System.Math.Sqrt(System.Math.Pow(stu角処理用.sng大きさ, 2) - System.Math.Pow(sng寸法相対X, 2))
                        End If
                    End If
                ElseIf System.Math.Abs(stu角処理用.sng現Y - stu角処理用.sng前Y) <= 0.00001 Then
                    sng前相対X = -1 * stu角処理用.sng大きさ
                    sng寸法相対Y = intDirection2 * stu角処理用.sng大きさ * 0.7071
                    sng寸法相対X = -1 * stu角処理用.sng大きさ * 0.7071
                Else
                    dbl前傾き = (stu角処理用.sng現Y - stu角処理用.sng前Y) / (stu角処理用.sng現X - stu角処理用.sng前X)
                    sng前相対X = -1 * System.Math.Sqrt(System.Math.Abs(stu角処理用.sng大きさ ^ 2 / (dbl前傾き ^ 2 + 1)))
                    sng前相対Y = dbl前傾き * sng前相対X
                    ' With both segments sloped, lngCenterPoint takes its sign from the steeper
                    ' segment: 1 sends the default label to a right-hand diagonal and −1 to a
                    ' left-hand one. Equal magnitudes use the next slope's test.
                    If System.Math.Abs(dbl前傾き) > System.Math.Abs(dbl後傾き) Then
                        If dbl前傾き > 0 Then
                            lngCenterPoint = 1
                        Else
                            lngCenterPoint = -1
                        End If
                    Else
                        If dbl後傾き > 0 Then
                            lngCenterPoint = -1
                        Else
                            lngCenterPoint = 1
                        End If
                    End If
                    If lngCenterPoint = 1 Then
                        ' The vertical side follows the previous point, and the 0.7 test on the
                        ' next slope decides between bisecting and the 45° default.
                        If stu角処理用.sng現Y > stu角処理用.sng前Y Then
                            If dbl後傾き < -0.7 Then
                                dbl角度 = 度数算出(stu角処理用.sng後Y - stu角処理用.sng現Y, stu角処理用.sng後X - stu角処理用.sng現X, 0, 0)
                                dbl角度 = (dbl角度 - 270) * 0.5 + 270
                                sng寸法相対X = stu角処理用.sng大きさ * System.Math.Cos(dbl角度 * (gconPi / 180))
                                sng寸法相対Y = -System.Math.Sqrt(System.Math.Pow(stu角処理用.sng大きさ, 2) - System.Math.Pow(sng寸法相対X, 2))
                            Else
                                sng寸法相対Y = -stu角処理用.sng大きさ * 0.7071
                                sng寸法相対X = stu角処理用.sng大きさ * 0.7071
                            End If
                        Else
                            If dbl後傾き > 0.7 Then
                                dbl角度 = 度数算出(stu角処理用.sng後Y - stu角処理用.sng現Y, stu角処理用.sng後X - stu角処理用.sng現X, 0, 0)
                                dbl角度 = 90 - (90 - dbl角度) * 0.5
                                sng寸法相対X = stu角処理用.sng大きさ * System.Math.Cos(dbl角度 * (gconPi / 180))
                                sng寸法相対Y = System.Math.Sqrt(System.Math.Pow(stu角処理用.sng大きさ, 2) - System.Math.Pow(sng寸法相対X, 2))
                            Else
                                sng寸法相対Y = stu角処理用.sng大きさ * 0.7071
                                sng寸法相対X = stu角処理用.sng大きさ * 0.7071
                            End If
                        End If
                    Else
                        ' Here the vertical side follows the next point and the 0.7 test reads the
                        ' previous slope.
                        If stu角処理用.sng現Y > stu角処理用.sng後Y Then
                            If dbl前傾き > 0.7 Then
                                dbl角度 = 度数算出(stu角処理用.sng後Y - stu角処理用.sng現Y, stu角処理用.sng後X - stu角処理用.sng現X, 0, 0)
                                dbl角度 = 270 - (270 - dbl角度) * 0.5
                                sng寸法相対X = stu角処理用.sng大きさ * System.Math.Cos(dbl角度 * (gconPi / 180))
                                sng寸法相対Y = -System.Math.Sqrt(System.Math.Pow(stu角処理用.sng大きさ, 2) - System.Math.Pow(sng寸法相対X, 2))
                            Else
                                sng寸法相対Y = -stu角処理用.sng大きさ * 0.7071
                                sng寸法相対X = -stu角処理用.sng大きさ * 0.7071
                            End If
                        Else
                            If dbl前傾き < -0.7 Then
                                dbl角度 = 度数算出(stu角処理用.sng後Y - stu角処理用.sng現Y, stu角処理用.sng後X - stu角処理用.sng現X, 0, 0)
                                dbl角度 = (dbl角度 - 90) * 0.5 + 90
                                sng寸法相対X = stu角処理用.sng大きさ * System.Math.Cos(dbl角度 * (gconPi / 180))
                                sng寸法相対Y = System.Math.Sqrt(System.Math.Pow(stu角処理用.sng大きさ, 2) - System.Math.Pow(sng寸法相対X, 2))
                            Else
                                sng寸法相対Y = stu角処理用.sng大きさ * 0.7071
                                sng寸法相対X = -stu角処理用.sng大きさ * 0.7071
                            End If
                        End If
                    End If
                End If
            End If
            ' For C面 the label becomes the midpoint of the two cuts; a vertical previous and
            ' horizontal next segment at size 10 give (5, ±5).
            If stu角処理用.byt角処理 = gcon角処理_C面 Then
                sng寸法相対X = sng前相対X + (sng後相対X - sng前相対X) * 0.5
                sng寸法相対Y = sng前相対Y + (sng後相対Y - sng前相対Y) * 0.5
            End If

        ElseIf stu角処理用.byt角処理 = gcon角処理_R面 Then

            If System.Math.Abs(stu角処理用.sng現Y - stu角処理用.sng後Y) <= 0.00001 Then
                If stu角処理用.sng現Y > stu角処理用.sng前Y Then
                    intDirection1 = -1
                Else
                    intDirection1 = 1
                End If
                ' Vertical previous and horizontal next: the centre is simply (size, ±size) and
                ' each cut shares one coordinate with it.
                If System.Math.Abs(stu角処理用.sng現X - stu角処理用.sng前X) <= 0.00001 Then
                    sng後相対X = stu角処理用.sng大きさ
                    sng前相対Y = intDirection1 * stu角処理用.sng大きさ
                    sng円弧中心相対X = sng後相対X
                    sng円弧中心相対Y = sng前相対Y
                Else
                    ' The previous segment is offset by size along its normal: 前相対傾き is the
                    ' normal's slope, (仮X, 仮Y) the offset vector and 前切片 the offset line's
                    ' intercept. For slope 1 and size 10 these are −1, (7.071, −7.071) and
                    ' −14.142.
                    dbl前傾き = (stu角処理用.sng現Y - stu角処理用.sng前Y) / (stu角処理用.sng現X - stu角処理用.sng前X)
                    dbl前相対傾き = -1 / dbl前傾き
                    dbl仮X = System.Math.Sqrt(System.Math.Abs(stu角処理用.sng大きさ ^ 2 / (dbl前相対傾き ^ 2 + 1)))
                    dbl仮Y = dbl前相対傾き * dbl仮X
                    dbl前切片 = dbl仮Y - dbl前傾き * dbl仮X
                    sng円弧中心相対Y = intDirection1 * stu角処理用.sng大きさ
                    ' The centre sits on the offset line at height ±size, so it is also size away
                    ' from the horizontal next segment. Continuing the example with intDirection1
                    ' = −1: the centre is (4.142, −10) and the cuts are (−2.929, −2.929) and
                    ' (4.142, 0). Both cuts are 4.142 from the corner.
                    sng円弧中心相対X = (sng円弧中心相対Y - dbl前切片) / dbl前傾き
                    sng後相対X = sng円弧中心相対X
                    ' Subtracting the offset vector from the centre drops back onto the previous
                    ' segment, giving its cut.
                    sng前相対X = sng円弧中心相対X - dbl仮X
                    sng前相対Y = sng円弧中心相対Y - dbl仮Y
                    ' 縦線相対Y is where the arc's circle crosses the vertical through the corner on
                    ' its upper side, √(size²−cx²)+cy; the example gives √82.843 − 10 ≈ −0.898.
                    ' Abs keeps Sqrt from returning NaN when the centre lies more than size away
                    ' horizontally.
                    If stu角処理用.sng現Y > stu角処理用.sng前Y Then
                        sng縦線相対Y = System.Math.Sqrt(System.Math.Abs(stu角処理用.sng大きさ ^ 2 - sng円弧中心相対X ^ 2)) + sng円弧中心相対Y
                    End If
                End If
            ElseIf System.Math.Abs(stu角処理用.sng現X - stu角処理用.sng後X) <= 0.00001 Then
                If stu角処理用.sng現Y > stu角処理用.sng後Y Then
                    intDirection2 = -1
                Else
                    intDirection2 = 1
                End If
                If stu角処理用.sng現Y > stu角処理用.sng前Y Then
                    intDirection1 = -1
                Else
                    intDirection1 = 1
                End If
                ' Horizontal previous and vertical next: the centre is (−size, ±size) on the next
                ' point's side.
                If System.Math.Abs(stu角処理用.sng現Y - stu角処理用.sng前Y) <= 0.00001 Then
                    sng前相対X = -1 * stu角処理用.sng大きさ
                    sng後相対Y = intDirection2 * stu角処理用.sng大きさ
                    sng円弧中心相対X = sng前相対X
                    sng円弧中心相対Y = sng後相対Y
                Else
                    dbl前傾き = (stu角処理用.sng現Y - stu角処理用.sng前Y) / (stu角処理用.sng現X - stu角処理用.sng前X)
                    dbl前相対傾き = -1 / dbl前傾き
                    ' lngCenterPoint picks the side of the previous segment for the offset: 1 when
                    ' the previous and next points lie on the same vertical side of the corner, −1
                    ' otherwise.
                    If intDirection1 = intDirection2 Then
                        lngCenterPoint = 1
                    Else
                        lngCenterPoint = -1
                    End If
                    dbl仮X = lngCenterPoint * System.Math.Sqrt(System.Math.Abs(stu角処理用.sng大きさ ^ 2 / (dbl前相対傾き ^ 2 + 1)))
                    dbl仮Y = dbl前相対傾き * dbl仮X
                    dbl前切片 = dbl仮Y - dbl前傾き * dbl仮X
                    ' The centre is size left of the vertical next segment, found on the previous
                    ' offset line at X = −size; the next cut shares its height.
                    sng円弧中心相対X = -stu角処理用.sng大きさ
                    sng円弧中心相対Y = sng円弧中心相対X * dbl前傾き + dbl前切片
                    sng後相対Y = sng円弧中心相対Y
                    sng前相対X = sng円弧中心相対X - dbl仮X
                    sng前相対Y = sng円弧中心相対Y - dbl仮Y
                End If
            Else
                ' Sloped next segment: 後相対傾き is its normal's slope, used to build the next
                ' segment's offset line.
                dbl後傾き = (stu角処理用.sng後Y - stu角処理用.sng現Y) / (stu角処理用.sng後X - stu角処理用.sng現X)
                dbl後相対傾き = -1 / dbl後傾き
                If stu角処理用.sng現Y > stu角処理用.sng後Y Then
                    intDirection2 = -1
                Else
                    intDirection2 = 1
                End If
                If stu角処理用.sng現Y > stu角処理用.sng前Y Then
                    intDirection1 = -1
                Else
                    intDirection1 = 1
                End If
                ' Horizontal previous segment: the centre sits at height ±size toward the next
                ' point on the next offset line, so it is size from both segments; the previous
                ' cut shares its X.
                If System.Math.Abs(stu角処理用.sng現Y - stu角処理用.sng前Y) <= 0.00001 Then
                    dbl仮X = -1 * System.Math.Sqrt(System.Math.Abs(stu角処理用.sng大きさ ^ 2 / (dbl後相対傾き ^ 2 + 1)))
                    dbl仮Y = dbl後相対傾き * dbl仮X
                    dbl後切片 = dbl仮Y - dbl後傾き * dbl仮X
                    sng円弧中心相対Y = intDirection2 * stu角処理用.sng大きさ
                    sng円弧中心相対X = (sng円弧中心相対Y - dbl後切片) / dbl後傾き
                    sng前相対X = sng円弧中心相対X
                    sng後相対X = sng円弧中心相対X - dbl仮X
                    sng後相対Y = sng円弧中心相対Y - dbl仮Y
                    If stu角処理用.sng現Y > stu角処理用.sng後Y Then
                        sng縦線相対Y = System.Math.Sqrt(System.Math.Abs(stu角処理用.sng大きさ ^ 2 - sng円弧中心相対X ^ 2)) + sng円弧中心相対Y
                    End If
                ElseIf System.Math.Abs(stu角処理用.sng現X - stu角処理用.sng前X) <= 0.00001 Then
                    ' Vertical previous segment: the centre is at X = size on the next offset
                    ' line, and lngCenterPoint takes the opposite sign from the other branches'
                    ' same-side rule.
                    If intDirection1 = intDirection2 Then
                        lngCenterPoint = -1
                    Else
                        lngCenterPoint = 1
                    End If
                    dbl仮X = lngCenterPoint * System.Math.Sqrt(System.Math.Abs(stu角処理用.sng大きさ ^ 2 / (dbl後相対傾き ^ 2 + 1)))
                    dbl仮Y = dbl後相対傾き * dbl仮X
                    dbl後切片 = dbl仮Y - dbl後傾き * dbl仮X
                    sng円弧中心相対X = stu角処理用.sng大きさ
                    sng円弧中心相対Y = sng円弧中心相対X * dbl後傾き + dbl後切片
                    sng前相対Y = sng円弧中心相対Y
                    sng後相対X = sng円弧中心相対X - dbl仮X
                    sng後相対Y = sng円弧中心相対Y - dbl仮Y
                Else
                    ' Both sloped: each segment gets its own offset line, on opposite normal signs
                    ' because lngCenterPoint is negated between them, and the centre is where they
                    ' meet.
                    dbl前傾き = (stu角処理用.sng現Y - stu角処理用.sng前Y) / (stu角処理用.sng現X - stu角処理用.sng前X)
                    dbl前相対傾き = -1 / dbl前傾き
                    If intDirection1 = intDirection2 Then
                        lngCenterPoint = 1
                    Else
                        lngCenterPoint = -1
                    End If
                    dbl仮X = lngCenterPoint * System.Math.Sqrt(System.Math.Abs(stu角処理用.sng大きさ ^ 2 / (dbl前相対傾き ^ 2 + 1)))
                    dbl仮Y = dbl前相対傾き * dbl仮X
                    dbl前切片 = dbl仮Y - dbl前傾き * dbl仮X
                    lngCenterPoint = -1 * lngCenterPoint
                    dbl後仮X = lngCenterPoint * System.Math.Sqrt(System.Math.Abs(stu角処理用.sng大きさ ^ 2 / (dbl後相対傾き ^ 2 + 1)))
                    dbl後仮Y = dbl後相対傾き * dbl後仮X
                    dbl後切片 = dbl後仮Y - dbl後傾き * dbl後仮X
                    ' Solving m1·x+b1 = m2·x+b2 gives x = (b1−b2)/(m2−m1). A peak with slopes 1
                    ' and −1 at size 10 has both intercepts −14.142, so the centre is (0, −14.142)
                    ' and the cuts are (−7.071, −7.071) and (7.071, −7.071).
                    sng円弧中心相対X = (dbl前切片 - dbl後切片) / (dbl後傾き - dbl前傾き)
                    sng円弧中心相対Y = dbl前傾き * sng円弧中心相対X + dbl前切片
                    sng前相対X = sng円弧中心相対X - dbl仮X
                    sng前相対Y = sng円弧中心相対Y - dbl仮Y
                    sng後相対X = sng円弧中心相対X - dbl後仮X
                    sng後相対Y = sng円弧中心相対Y - dbl後仮Y
                    ' 縦線相対Y is set only when the previous slope exceeds the next; the peak example
                    ' gives 10 − 14.142 = −4.142.
                    If dbl前傾き > dbl後傾き Then
                        sng縦線相対Y = System.Math.Sqrt(System.Math.Abs(stu角処理用.sng大きさ ^ 2 - sng円弧中心相対X ^ 2)) + sng円弧中心相対Y
                    End If
                End If
            End If
            ' A centre straight above or below the corner puts the label on the vertical, size
            ' back toward the corner; the peak example gives (0, −4.142).
            If sng円弧中心相対X = 0 Then
                sng寸法相対X = 0
                If sng円弧中心相対Y > 0 Then
                    sng寸法相対Y = sng円弧中心相対Y - stu角処理用.sng大きさ
                Else
                    sng寸法相対Y = sng円弧中心相対Y + stu角処理用.sng大きさ
                End If
            Else
                ' The label goes on the arc, size back from the centre toward the corner. For
                ' centre (4.142, −10) and size 10 the slope is ≈ −2.414, which gives ≈ (0.315,
                ' −0.761). dbl中心傾き holds this corner-to-centre slope, and the direction tests
                ' below still read the segment slopes.
                dbl中心傾き = sng円弧中心相対Y / sng円弧中心相対X
                dbl仮X = System.Math.Sqrt(System.Math.Abs(stu角処理用.sng大きさ ^ 2 / (dbl中心傾き ^ 2 + 1)))
                dbl仮Y = dbl中心傾き * dbl仮X
                ' 仮X is never negative, so the sign of the centre's X decides whether the step
                ' toward the corner subtracts or adds the offset.
                If sng円弧中心相対X > 0 Then
                    sng寸法相対X = sng円弧中心相対X - dbl仮X
                    sng寸法相対Y = sng円弧中心相対Y - dbl仮Y
                Else
                    sng寸法相対X = sng円弧中心相対X + dbl仮X
                    sng寸法相対Y = sng円弧中心相対Y + dbl仮Y
                End If
            End If
        End If

        ' Flags follow the point layout for every kind. A horizontal next or vertical previous
        ' segment decides by the previous point: below the corner gives byt円弧向き 2 and bln引出し順向き
        ' False, otherwise 3 and True.
        If System.Math.Abs(stu角処理用.sng現Y - stu角処理用.sng後Y) <= 0.00001 Or System.Math.Abs(stu角処理用.sng現X - stu角処理用.sng前X) <= 0.00001 Then
            If stu角処理用.sng現Y > stu角処理用.sng前Y Then
                byt円弧向き = 2
                bln引出し順向き = False
            Else
                byt円弧向き = 3
                bln引出し順向き = True
            End If
        ElseIf System.Math.Abs(stu角処理用.sng現X - stu角処理用.sng後X) <= 0.00001 Or System.Math.Abs(stu角処理用.sng現Y - stu角処理用.sng前Y) <= 0.00001 Then
            If stu角処理用.sng現Y > stu角処理用.sng後Y Then
                byt円弧向き = 2
                bln引出し順向き = True
            Else
                byt円弧向き = 3
                bln引出し順向き = False
            End If
        Else
            ' With both segments sloped, byt円弧向き is 2 when the previous slope is greater, so the
            ' peak example with 1 and −1 gives 2. The leader flag follows the steeper segment's
            ' end point, and ties go to the next point.
            If dbl前傾き > dbl後傾き Then
                byt円弧向き = 2
            Else
                byt円弧向き = 3
            End If
            If System.Math.Abs(dbl前傾き) > System.Math.Abs(dbl後傾き) Then
                If stu角処理用.sng現Y > stu角処理用.sng前Y Then
                    bln引出し順向き = False
                Else
                    bln引出し順向き = True
                End If
            Else
                If stu角処理用.sng現Y > stu角処理用.sng後Y Then
                    bln引出し順向き = True
                Else
                    bln引出し順向き = False
                End If
            End If
        End If

        ' C面 has no arc, so byt円弧向き is cleared to 0 after the layout rules set it.
        If stu角処理用.byt角処理 = gcon角処理_C面 Then
            byt円弧向き = 0
        End If

        ' All results are written here together, so stu角処理結果 changes only on the way out.
        stu角処理結果.bln引出し順向き = bln引出し順向き
        stu角処理結果.byt円弧向き = byt円弧向き
        stu角処理結果.sng前相対X = sng前相対X
        stu角処理結果.sng前相対Y = sng前相対Y
        stu角処理結果.sng後相対X = sng後相対X
        stu角処理結果.sng後相対Y = sng後相対Y
        stu角処理結果.sng円弧中心相対X = sng円弧中心相対X
        stu角処理結果.sng円弧中心相対Y = sng円弧中心相対Y
        stu角処理結果.sng寸法相対X = sng寸法相対X
        stu角処理結果.sng寸法相対Y = sng寸法相対Y
        stu角処理結果.sng縦線相対Y = sng縦線相対Y

    End Sub


End Module

' Sends one command script to the CAD window LthWnd that draws a small filled outline around the
' base point (sng出力基準X, sng出力基準Y). byt種類 picks the shape, byt方向 its orientation and sng半径 its
' size. Each case first computes its corner points into the sngPx1 to sngPx4 locals. It then joins
' them into a single string in which every vbCr acts as an Enter key, and passes that string to
' MSG送信 once. Types 0 to 6 trace a hatch boundary of straight edges and one arc, with the shared
' flag gbln2007以降 choosing between two keystroke sequences, while types 7 and 8 fill a triangle,
' and nothing is kept between calls.
Partial Module bas出力

    '--------------------------------------------------------------------
    ' 機能      : 溶接記号の出力
    ' 
    ' 返り値    :
    '
    ' 機能説明  : 
    '
    ' 引き数    : ARG1 - CADのhWnd
    '             ARG2 - 出力基準X
    '             ARG3 - 出力基準Y
    '             ARG4 - 種類
    '             ARG5 - 方向
    '             ARG6 - 半径
    '
    ' 備考      : 
    '--------------------------------------------------------------------
    Public Sub 溶接出力(ByVal LthWnd As Long, ByVal sng出力基準X As Single, ByVal sng出力基準Y As Single, _
                             ByVal byt種類 As Byte, ByVal byt方向 As Byte, ByVal sng半径 As Single)

        ' The command and all its answers are built here first, so the CAD side receives the whole
        ' script in one MSG送信 call; vbCr separates one answer from the next.
        Dim strData As String
        ' Up to four outline points whose roles change with the shape and direction; locals start
        ' at 0, so a point that the chosen direction never sets goes out as 0,0.
        Dim sngPx1 As Single, sngPy1 As Single
        Dim sngPx2 As Single, sngPy2 As Single
        Dim sngPx3 As Single, sngPy3 As Single
        Dim sngPx4 As Single, sngPy4 As Single
        ' Centre of the rounded tip for types 3 to 6, always 7·sng倍率 from the base point along the
        ' shape's axis.
        Dim sngPx As Single, sngPy As Single
        ' Set only by types 3 to 6, whose offsets are fixed constants multiplied by it; the other
        ' types use sng半径 directly.
        Dim sng倍率 As Single


        ' Values 0 to 8 are handled; any other byt種類 matches no case and the call sends nothing.
        Select Case byt種類
            ' Type 0 is a half disc of radius sng半径 centred on the base point, with the diameter
            ' P1–P2 as its straight edge.
            Case 0  '円形

                ' Directions 0 to 3 turn the diameter by 90° each, with P1 and P2 always sng半径
                ' either side of the base point; any other byt方向 leaves both at 0,0.
                Select Case byt方向

                    Case 0  '上側

                        ' Example: base (10, 10) and sng半径 2 give P1 (10, 12) and P2 (10, 8).
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y + sng半径

                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y - sng半径
                    Case 1  '左側

                        sngPx1 = sng出力基準X - sng半径
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X + sng半径
                        sngPy2 = sng出力基準Y
                    Case 2  '下側

                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y - sng半径

                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y + sng半径

                    Case 3  '右側

                        sngPx1 = sng出力基準X + sng半径
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X - sng半径
                        sngPy2 = sng出力基準Y
                End Select

                ' Both branches send the same points in the same order; only the command name, the
                ' option keys before the first point and the number of closing Enters differ.
                If gbln2007以降 Then
                    ' Newer sequence: -HATCH, then the option keys P, S, W and N, each answered
                    ' with Enter, before the boundary points begin.
                    strData = "-HATCH" & vbCr & "P" & vbCr & "S" & vbCr & "W" & vbCr & "N" & vbCr
                    ' "0.####" writes at most four decimals and drops trailing zeros, so 12.5 goes
                    ' out as 12.5 and 9.33241 as 9.3324; x and y joined by a comma form one point
                    ' answer.
                    strData = strData & sngPx1.ToString("0.####") & "," & sngPy1.ToString("0.####") & vbCr
                    ' The first edge is straight, from P1 through the base point to P2.
                    strData = strData & sngPx2.ToString("0.####") & "," & sngPy2.ToString("0.####") & vbCr
                    ' A and then CE switch the boundary to an arc given by its centre, so the next
                    ' two points answered are the centre and the arc's end point.
                    strData = strData & "A" & vbCr
                    strData = strData & "CE" & vbCr
                    ' The centre is the base point, sng半径 from both P1 and P2, so the arc ending
                    ' at P1 sweeps 180° and brings the outline back to its start.
                    strData = strData & sng出力基準X.ToString("0.####") & "," & sng出力基準Y.ToString("0.####") & vbCr
                    ' In every hatch type except type 2, the arc's end point is the first point
                    ' sent, so the outline is already back at its start when CL is keyed.
                    strData = strData & sngPx1.ToString("0.####") & "," & sngPy1.ToString("0.####") & vbCr
                    ' CL closes the boundary; this sequence follows it with three Enters to finish
                    ' the input, where the older one uses two.
                    strData = strData & "CL" & vbCr & vbCr & vbCr
                    MSG送信(LthWnd, strData)
                Else
                    ' Older sequence: _HATCH, pattern key S, an empty Enter and N, then the same
                    ' boundary points as the branch above.
                    strData = "_HATCH" & vbCr & "S" & vbCr & vbCr & "N" & vbCr
                    strData = strData & sngPx1.ToString("0.####") & "," & sngPy1.ToString("0.####") & vbCr
                    strData = strData & sngPx2.ToString("0.####") & "," & sngPy2.ToString("0.####") & vbCr
                    strData = strData & "A" & vbCr
                    strData = strData & "CE" & vbCr
                    strData = strData & sng出力基準X.ToString("0.####") & "," & sng出力基準Y.ToString("0.####") & vbCr
                    strData = strData & sngPx1.ToString("0.####") & "," & sngPy1.ToString("0.####") & vbCr
                    ' Only two Enters follow CL here, one fewer than in the -HATCH branch.
                    strData = strData & "CL" & vbCr & vbCr
                    MSG送信(LthWnd, strData)
                End If

            ' Type 1 is a quarter disc: two radii at right angles joined by a 90° arc centred on
            ' the base point.
            Case 1  '旗(底辺の無い3角形)

                ' In every direction P1 and P2 lie sng半径 from the base point on perpendicular
                ' axes, with P1 90° counterclockwise of P2. For example, direction 0 with sng半径 4
                ' at the origin gives P1 (0, 4) and P2 (4, 0).
                Select Case byt方向

                    Case 0
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y + sng半径

                        sngPx2 = sng出力基準X + sng半径
                        sngPy2 = sng出力基準Y
                    Case 1
                        sngPx1 = sng出力基準X - sng半径
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y + sng半径
                    Case 2
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y - sng半径

                        sngPx2 = sng出力基準X - sng半径
                        sngPy2 = sng出力基準Y
                    Case 3
                        sngPx1 = sng出力基準X + sng半径
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y - sng半径
                End Select
                ' Same two keystroke sequences as type 0; only the boundary points differ.
                If gbln2007以降 Then
                    strData = "-HATCH" & vbCr & "P" & vbCr & "S" & vbCr & "W" & vbCr & "N" & vbCr
                    ' The path starts at P1, runs in to the base point and out to P2, so the two
                    ' straight edges are the sector's radii.
                    strData = strData & sngPx1.ToString("0.####") & "," & sngPy1.ToString("0.####") & vbCr
                    strData = strData & sng出力基準X.ToString("0.####") & "," & sng出力基準Y.ToString("0.####") & vbCr
                    strData = strData & sngPx2.ToString("0.####") & "," & sngPy2.ToString("0.####") & vbCr
                    strData = strData & "A" & vbCr
                    strData = strData & "CE" & vbCr
                    ' The arc is centred on the base point and ends back at P1, covering the 90°
                    ' from P2 to P1.
                    strData = strData & sng出力基準X.ToString("0.####") & "," & sng出力基準Y.ToString("0.####") & vbCr
                    strData = strData & sngPx1.ToString("0.####") & "," & sngPy1.ToString("0.####") & vbCr
                    strData = strData & "CL" & vbCr & vbCr & vbCr
                    MSG送信(LthWnd, strData)
                Else
                    strData = "_HATCH" & vbCr & "S" & vbCr & vbCr & "N" & vbCr
                    strData = strData & sngPx1.ToString("0.####") & "," & sngPy1.ToString("0.####") & vbCr
                    strData = strData & sng出力基準X.ToString("0.####") & "," & sng出力基準Y.ToString("0.####") & vbCr
                    strData = strData & sngPx2.ToString("0.####") & "," & sngPy2.ToString("0.####") & vbCr
                    strData = strData & "A" & vbCr
                    strData = strData & "CE" & vbCr
                    strData = strData & sng出力基準X.ToString("0.####") & "," & sng出力基準Y.ToString("0.####") & vbCr
                    strData = strData & sngPx1.ToString("0.####") & "," & sngPy1.ToString("0.####") & vbCr
                    strData = strData & "CL" & vbCr & vbCr
                    MSG送信(LthWnd, strData)
                End If


            ' Type 2 builds its outline from the corners of a square with sides of sng半径 that has
            ' the base point at one corner.
            Case 2  '旗(底辺のある3角形)

                ' The base point and P2 are opposite corners, and P1 and P3 are the other two.
                ' Direction 0 with sng半径 5 at the origin gives P1 (0, 5), P2 (5, 5) and P3 (5, 0).
                Select Case byt方向
                    Case 0
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y + sng半径

                        sngPx2 = sng出力基準X + sng半径
                        sngPy2 = sng出力基準Y + sng半径

                        sngPx3 = sng出力基準X + sng半径
                        sngPy3 = sng出力基準Y
                    Case 1
                        sngPx1 = sng出力基準X - sng半径
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X - sng半径
                        sngPy2 = sng出力基準Y + sng半径

                        sngPx3 = sng出力基準X
                        sngPy3 = sng出力基準Y + sng半径
                    Case 2
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y - sng半径

                        sngPx2 = sng出力基準X - sng半径
                        sngPy2 = sng出力基準Y - sng半径

                        sngPx3 = sng出力基準X - sng半径
                        sngPy3 = sng出力基準Y
                    Case 3
                        sngPx1 = sng出力基準X + sng半径
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X + sng半径
                        sngPy2 = sng出力基準Y - sng半径

                        sngPx3 = sng出力基準X
                        sngPy3 = sng出力基準Y - sng半径
                End Select

                If gbln2007以降 Then
                    strData = "-HATCH" & vbCr & "P" & vbCr & "S" & vbCr & "W" & vbCr & "N" & vbCr
                    ' Unlike types 0 and 1, the path starts at the base point and draws only one
                    ' straight edge, to P1, before the arc.
                    strData = strData & sng出力基準X.ToString("0.####") & "," & sng出力基準Y.ToString("0.####") & vbCr
                    strData = strData & sngPx1.ToString("0.####") & "," & sngPy1.ToString("0.####") & vbCr
                    strData = strData & "A" & vbCr
                    strData = strData & "CE" & vbCr
                    ' P2 is the arc centre here, and P1 and P3 both lie sng半径 from it, so the arc
                    ' from P1 to P3 is a quarter circle. In the example above it passes about
                    ' (1.46, 1.46), inside the square and toward the base point.
                    strData = strData & sngPx2.ToString("0.####") & "," & sngPy2.ToString("0.####") & vbCr
                    ' The arc ends on P3, not on the start, so CL is what joins P3 back to the
                    ' base point.
                    strData = strData & sngPx3.ToString("0.####") & "," & sngPy3.ToString("0.####") & vbCr
                    strData = strData & "CL" & vbCr & vbCr & vbCr
                    MSG送信(LthWnd, strData)
                Else
                    strData = "_HATCH" & vbCr & "S" & vbCr & vbCr & "N" & vbCr
                    strData = strData & sng出力基準X.ToString("0.####") & "," & sng出力基準Y.ToString("0.####") & vbCr
                    strData = strData & sngPx1.ToString("0.####") & "," & sngPy1.ToString("0.####") & vbCr
                    strData = strData & "A" & vbCr
                    strData = strData & "CE" & vbCr
                    strData = strData & sngPx2.ToString("0.####") & "," & sngPy2.ToString("0.####") & vbCr
                    strData = strData & sngPx3.ToString("0.####") & "," & sngPy3.ToString("0.####") & vbCr
                    strData = strData & "CL" & vbCr & vbCr
                    MSG送信(LthWnd, strData)
                End If

            ' Type 3 is a wedge: a straight side of length 2·sng半径 through the base point, two
            ' sides converging along the axis, and a rounded tip whose far point lies 10·sng倍率,
            ' that is 2·sng半径, from the base point.
            Case 3   '▼ 半形(底辺の無い3角形)

                ' sng倍率 scales a shape laid out for sng半径 = 5. At 5 it is 1 and at 10 it is
                ' 2, so 7.777 becomes 15.554. Every offset in this type grows with it, including
                ' the arc centre at 7·sng倍率.
                sng倍率 = sng半径 / 5!

                ' Directions 0 to 3 point the axis to +X, +Y, −X and −Y. P1 and P2 sit sng半径
                ' either side of the base point across the axis, and P3 and P4 are where the
                ' converging sides meet the tip arc.
                Select Case byt方向

                    ' With base (0, 0) and sng半径 10, sng倍率 is 2, giving P1 (0, 10), P2 (0, −10),
                    ' P3 (15.554, −5.798), P4 (15.554, 5.798) and centre (14, 0).
                    Case 0
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y + sng半径

                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y - sng半径

                        ' With sng倍率 1, P4 (7.777, 2.899) is about 3.0 from the centre (7, 0), at
                        ' 75° off the axis. The side from P1 (0, 5) to P4 is, within rounding, at
                        ' right angles to that radius, so each side meets the arc at a tangent.
                        sngPx3 = sng出力基準X + 7.777 * sng倍率
                        sngPy3 = sng出力基準Y - 2.899 * sng倍率

                        sngPx4 = sng出力基準X + 7.777 * sng倍率
                        sngPy4 = sng出力基準Y + 2.899 * sng倍率

                        sngPx = sng出力基準X + 7! * sng倍率
                        sngPy = sng出力基準Y
                    Case 1
                        sngPx1 = sng出力基準X - sng半径
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X + sng半径
                        sngPy2 = sng出力基準Y

                        sngPx3 = sng出力基準X + 2.899 * sng倍率
                        sngPy3 = sng出力基準Y + 7.777 * sng倍率

                        sngPx4 = sng出力基準X - 2.899 * sng倍率
                        sngPy4 = sng出力基準Y + 7.777 * sng倍率

                        sngPx = sng出力基準X
                        sngPy = sng出力基準Y + 7! * sng倍率
                    Case 2
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y - sng半径

                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y + sng半径

                        sngPx3 = sng出力基準X - 7.777 * sng倍率
                        sngPy3 = sng出力基準Y + 2.899 * sng倍率

                        sngPx4 = sng出力基準X - 7.777 * sng倍率
                        sngPy4 = sng出力基準Y - 2.899 * sng倍率

                        sngPx = sng出力基準X - 7! * sng倍率
                        sngPy = sng出力基準Y
                    Case 3
                        sngPx1 = sng出力基準X + sng半径
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X - sng半径
                        sngPy2 = sng出力基準Y

                        sngPx3 = sng出力基準X - 2.899 * sng倍率
                        sngPy3 = sng出力基準Y - 7.777 * sng倍率

                        sngPx4 = sng出力基準X + 2.899 * sng倍率
                        sngPy4 = sng出力基準Y - 7.777 * sng倍率

                        sngPx = sng出力基準X
                        sngPy = sng出力基準Y - 7! * sng倍率
                End Select

                If gbln2007以降 Then
                    strData = "-HATCH" & vbCr & "P" & vbCr & "S" & vbCr & "W" & vbCr & "N" & vbCr
                    ' The outline runs P4, P1, P2, P3 along the three straight sides; sending P4
                    ' first lets the arc that follows end on the starting point.
                    strData = strData & sngPx4.ToString("0.####") & "," & sngPy4.ToString("0.####") & vbCr
                    strData = strData & sngPx1.ToString("0.####") & "," & sngPy1.ToString("0.####") & vbCr
                    strData = strData & sngPx2.ToString("0.####") & "," & sngPy2.ToString("0.####") & vbCr
                    ' P4 lies 150° counterclockwise of P3 around the centre, so the arc from P3 to
                    ' P4 passes through the tip on the axis.
                    strData = strData & sngPx3.ToString("0.####") & "," & sngPy3.ToString("0.####") & vbCr
                    strData = strData & "A" & vbCr
                    strData = strData & "CE" & vbCr
                    strData = strData & sngPx.ToString("0.####") & "," & sngPy.ToString("0.####") & vbCr
                    strData = strData & sngPx4.ToString("0.####") & "," & sngPy4.ToString("0.####") & vbCr
                    strData = strData & "CL" & vbCr & vbCr & vbCr
                    MSG送信(LthWnd, strData)
                Else
                    strData = "_HATCH" & vbCr & "S" & vbCr & vbCr & "N" & vbCr
                    strData = strData & sngPx4.ToString("0.####") & "," & sngPy4.ToString("0.####") & vbCr
                    strData = strData & sngPx1.ToString("0.####") & "," & sngPy1.ToString("0.####") & vbCr
                    strData = strData & sngPx2.ToString("0.####") & "," & sngPy2.ToString("0.####") & vbCr
                    strData = strData & sngPx3.ToString("0.####") & "," & sngPy3.ToString("0.####") & vbCr
                    strData = strData & "A" & vbCr
                    strData = strData & "CE" & vbCr
                    strData = strData & sngPx.ToString("0.####") & "," & sngPy.ToString("0.####") & vbCr
                    strData = strData & sngPx4.ToString("0.####") & "," & sngPy4.ToString("0.####") & vbCr
                    strData = strData & "CL" & vbCr & vbCr
                    MSG送信(LthWnd, strData)
                End If

            ' Type 4 is one side of the type 3 wedge cut along its axis: one converging side, half
            ' the straight side, the axis line to the tip, and the tip arc.
            Case 4   '▼▼ 全形

                sng倍率 = sng半径 / 5!
                ' Eight directions form four pairs that share an axis: 0 and 1 on +X, 2 and 3 on
                ' +Y, 4 and 5 on −X, 6 and 7 on −Y, one direction for each side. Values beyond 7
                ' leave every point at 0,0.
                Select Case byt方向

                    ' Here the base point is P2 and the far tip is P3, so the path P4, P1, base,
                    ' tip runs along the outer side, the half base and the axis before the arc.
                    Case 0
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y + sng半径

                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y

                        ' The far point lies 2·sng半径 = 10·sng倍率 out on the axis, which is
                        ' 3·sng倍率 past the arc centre at 7. It is therefore on the arc's
                        ' circle, and the arc can start there. With sng半径 = 5, P3 is (10, 0) and
                        ' the centre is (7, 0).
                        sngPx3 = sng出力基準X + sng半径 * 2!
                        sngPy3 = sng出力基準Y

                        sngPx4 = sng出力基準X + 7.777 * sng倍率
                        sngPy4 = sng出力基準Y + 2.899 * sng倍率

                        sngPx = sng出力基準X + 7! * sng倍率
                        sngPy = sng出力基準Y
                    ' On the mirrored side the base point moves to P1 and the far tip to P4, so
                    ' the same send order still traces the outline, and the arc still ends on the
                    ' starting point P4.
                    Case 1
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y - sng半径

                        sngPx3 = sng出力基準X + 7.777 * sng倍率
                        sngPy3 = sng出力基準Y - 2.899 * sng倍率

                        ' In every direction of this type P4 lies 75° counterclockwise of P3
                        ' around the centre; here P3 is at −75° and P4 is on the axis at 0°.
                        sngPx4 = sng出力基準X + sng半径 * 2!
                        sngPy4 = sng出力基準Y

                        sngPx = sng出力基準X + 7! * sng倍率
                        sngPy = sng出力基準Y
                    Case 2
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X + sng半径
                        sngPy2 = sng出力基準Y

                        sngPx3 = sng出力基準X + 2.899 * sng倍率
                        sngPy3 = sng出力基準Y + 7.777 * sng倍率

                        sngPx4 = sng出力基準X
                        sngPy4 = sng出力基準Y + sng半径 * 2!

                        sngPx = sng出力基準X
                        sngPy = sng出力基準Y + 7! * sng倍率
                    Case 3
                        sngPx1 = sng出力基準X - sng半径
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y

                        sngPx3 = sng出力基準X
                        sngPy3 = sng出力基準Y + sng半径 * 2!

                        sngPx4 = sng出力基準X - 2.899 * sng倍率
                        sngPy4 = sng出力基準Y + 7.777 * sng倍率

                        sngPx = sng出力基準X
                        sngPy = sng出力基準Y + 7! * sng倍率
                    Case 4
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y + sng半径

                        sngPx3 = sng出力基準X - 7.777 * sng倍率
                        sngPy3 = sng出力基準Y + 2.899 * sng倍率

                        sngPx4 = sng出力基準X - sng半径 * 2!
                        sngPy4 = sng出力基準Y

                        sngPx = sng出力基準X - 7! * sng倍率
                        sngPy = sng出力基準Y
                    Case 5
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y - sng半径

                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y

                        sngPx3 = sng出力基準X - sng半径 * 2!
                        sngPy3 = sng出力基準Y

                        sngPx4 = sng出力基準X - 7.777 * sng倍率
                        sngPy4 = sng出力基準Y - 2.899 * sng倍率

                        sngPx = sng出力基準X - 7! * sng倍率
                        sngPy = sng出力基準Y
                    Case 6
                        sngPx1 = sng出力基準X + sng半径
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y

                        sngPx3 = sng出力基準X
                        sngPy3 = sng出力基準Y - sng半径 * 2!

                        sngPx4 = sng出力基準X + 2.899 * sng倍率
                        sngPy4 = sng出力基準Y - 7.777 * sng倍率

                        sngPx = sng出力基準X
                        sngPy = sng出力基準Y - 7! * sng倍率
                    Case 7
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X - sng半径
                        sngPy2 = sng出力基準Y

                        sngPx3 = sng出力基準X - 2.899 * sng倍率
                        sngPy3 = sng出力基準Y - 7.777 * sng倍率

                        sngPx4 = sng出力基準X
                        sngPy4 = sng出力基準Y - sng半径 * 2!

                        sngPx = sng出力基準X
                        sngPy = sng出力基準Y - 7! * sng倍率

                End Select

                ' Same keystroke layout and point order as type 3; each hatch type carries its own
                ' copy of this layout.
                If gbln2007以降 Then
                    strData = "-HATCH" & vbCr & "P" & vbCr & "S" & vbCr & "W" & vbCr & "N" & vbCr
                    strData = strData & sngPx4.ToString("0.####") & "," & sngPy4.ToString("0.####") & vbCr
                    strData = strData & sngPx1.ToString("0.####") & "," & sngPy1.ToString("0.####") & vbCr
                    strData = strData & sngPx2.ToString("0.####") & "," & sngPy2.ToString("0.####") & vbCr
                    strData = strData & sngPx3.ToString("0.####") & "," & sngPy3.ToString("0.####") & vbCr
                    strData = strData & "A" & vbCr
                    strData = strData & "CE" & vbCr
                    strData = strData & sngPx.ToString("0.####") & "," & sngPy.ToString("0.####") & vbCr
                    strData = strData & sngPx4.ToString("0.####") & "," & sngPy4.ToString("0.####") & vbCr
                    strData = strData & "CL" & vbCr & vbCr & vbCr
                    MSG送信(LthWnd, strData)
                Else
                    strData = "_HATCH" & vbCr & "S" & vbCr & vbCr & "N" & vbCr
                    strData = strData & sngPx4.ToString("0.####") & "," & sngPy4.ToString("0.####") & vbCr
                    strData = strData & sngPx1.ToString("0.####") & "," & sngPy1.ToString("0.####") & vbCr
                    strData = strData & sngPx2.ToString("0.####") & "," & sngPy2.ToString("0.####") & vbCr
                    strData = strData & sngPx3.ToString("0.####") & "," & sngPy3.ToString("0.####") & vbCr
                    strData = strData & "A" & vbCr
                    strData = strData & "CE" & vbCr
                    strData = strData & sngPx.ToString("0.####") & "," & sngPy.ToString("0.####") & vbCr
                    strData = strData & sngPx4.ToString("0.####") & "," & sngPy4.ToString("0.####") & vbCr
                    strData = strData & "CL" & vbCr & vbCr
                    MSG送信(LthWnd, strData)
                End If

            ' Only the constants differ from type 3. Directions 0 to 3 use the same axes, point
            ' roles and send order, and the arc's far point is again 7 + 3 = 10 times sng倍率 from
            ' the base point.
            Case 5   '▼▼▼ 半丸(底辺の無い3角形)

                sng倍率 = sng半径 / 5!

                Select Case byt方向

                    Case 0
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y + 7.505 * sng倍率

                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y - 7.505 * sng倍率

                        ' This is the type 3 construction at 60°. P3 and P4 sit 3 from the arc
                        ' centre (7, 0), since 8.5 − 7 = 1.5 = 3·cos60° and 2.598 ≈ 3·sin60°. P1
                        ' and P2 lie 7.505·sng倍率 out, about 1.5 times sng半径, and the lines
                        ' from them touch the circle at P3 and P4.
                        sngPx3 = sng出力基準X + 8.5 * sng倍率
                        sngPy3 = sng出力基準Y - 2.598 * sng倍率

                        sngPx4 = sng出力基準X + 8.5 * sng倍率
                        sngPy4 = sng出力基準Y + 2.598 * sng倍率

                        sngPx = sng出力基準X + 7! * sng倍率
                        sngPy = sng出力基準Y
                    Case 1
                        sngPx1 = sng出力基準X - 7.505 * sng倍率
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X + 7.505 * sng倍率
                        sngPy2 = sng出力基準Y

                        sngPx3 = sng出力基準X + 2.598 * sng倍率
                        sngPy3 = sng出力基準Y + 8.5 * sng倍率

                        sngPx4 = sng出力基準X - 2.598 * sng倍率
                        sngPy4 = sng出力基準Y + 8.5 * sng倍率

                        sngPx = sng出力基準X
                        sngPy = sng出力基準Y + 7! * sng倍率
                    Case 2
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y - 7.505 * sng倍率

                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y + 7.505 * sng倍率

                        sngPx3 = sng出力基準X - 8.5 * sng倍率
                        sngPy3 = sng出力基準Y + 2.598 * sng倍率

                        sngPx4 = sng出力基準X - 8.5 * sng倍率
                        sngPy4 = sng出力基準Y - 2.598 * sng倍率

                        sngPx = sng出力基準X - 7! * sng倍率
                        sngPy = sng出力基準Y
                    Case 3
                        sngPx1 = sng出力基準X + 7.505 * sng倍率
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X - 7.505 * sng倍率
                        sngPy2 = sng出力基準Y

                        sngPx3 = sng出力基準X - 2.598 * sng倍率
                        sngPy3 = sng出力基準Y - 8.5 * sng倍率

                        sngPx4 = sng出力基準X + 2.598 * sng倍率
                        sngPy4 = sng出力基準Y - 8.5 * sng倍率

                        sngPx = sng出力基準X
                        sngPy = sng出力基準Y - 7! * sng倍率
                End Select

                If gbln2007以降 Then
                    strData = "-HATCH" & vbCr & "P" & vbCr & "S" & vbCr & "W" & vbCr & "N" & vbCr
                    ' With sng倍率 1 and direction 0 the outline runs (8.5, 2.598), (0, 7.505), (0,
                    ' −7.505), (8.5, −2.598), then arcs about (7, 0) through (10, 0) back to the
                    ' start, a sweep of 120°.
                    strData = strData & sngPx4.ToString("0.####") & "," & sngPy4.ToString("0.####") & vbCr
                    strData = strData & sngPx1.ToString("0.####") & "," & sngPy1.ToString("0.####") & vbCr
                    strData = strData & sngPx2.ToString("0.####") & "," & sngPy2.ToString("0.####") & vbCr
                    strData = strData & sngPx3.ToString("0.####") & "," & sngPy3.ToString("0.####") & vbCr
                    strData = strData & "A" & vbCr
                    strData = strData & "CE" & vbCr
                    strData = strData & sngPx.ToString("0.####") & "," & sngPy.ToString("0.####") & vbCr
                    strData = strData & sngPx4.ToString("0.####") & "," & sngPy4.ToString("0.####") & vbCr
                    strData = strData & "CL" & vbCr & vbCr & vbCr
                    MSG送信(LthWnd, strData)
                Else
                    strData = "_HATCH" & vbCr & "S" & vbCr & vbCr & "N" & vbCr
                    strData = strData & sngPx4.ToString("0.####") & "," & sngPy4.ToString("0.####") & vbCr
                    strData = strData & sngPx1.ToString("0.####") & "," & sngPy1.ToString("0.####") & vbCr
                    strData = strData & sngPx2.ToString("0.####") & "," & sngPy2.ToString("0.####") & vbCr
                    strData = strData & sngPx3.ToString("0.####") & "," & sngPy3.ToString("0.####") & vbCr
                    strData = strData & "A" & vbCr
                    strData = strData & "CE" & vbCr
                    strData = strData & sngPx.ToString("0.####") & "," & sngPy.ToString("0.####") & vbCr
                    strData = strData & sngPx4.ToString("0.####") & "," & sngPy4.ToString("0.####") & vbCr
                    strData = strData & "CL" & vbCr & vbCr
                    MSG送信(LthWnd, strData)
                End If

            ' This is half of the type 5 outline, built like type 4. The far point at 2·sng半径 lies
            ' 3·sng倍率 past the arc centre, so it is on the circle. P1 stays at
            ' 7.505·sng倍率 as in type 5.
            Case 6   '▼▼▼▼ 半丸(底辺の無い3角形)

                sng倍率 = sng半径 / 5!

                ' Directions pair on an axis as in type 4 (0–1 +X, 2–3 +Y, 4–5 −X, 6–7 −Y). Which
                ' of P1 and P2 holds the base point varies by direction, and P4 always lies 60°
                ' counterclockwise of P3 around the centre.
                Select Case byt方向
                    Case 0
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y + 7.505 * sng倍率

                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y

                        sngPx3 = sng出力基準X + sng半径 * 2!
                        sngPy3 = sng出力基準Y

                        sngPx4 = sng出力基準X + 8.5 * sng倍率
                        sngPy4 = sng出力基準Y + 2.598 * sng倍率

                        sngPx = sng出力基準X + 7! * sng倍率
                        sngPy = sng出力基準Y
                    Case 1
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y - 7.505 * sng倍率

                        sngPx3 = sng出力基準X + 8.5 * sng倍率
                        sngPy3 = sng出力基準Y - 2.598 * sng倍率

                        sngPx4 = sng出力基準X + sng半径 * 2!
                        sngPy4 = sng出力基準Y

                        sngPx = sng出力基準X + 7! * sng倍率
                        sngPy = sng出力基準Y
                    Case 2
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X + 7.505 * sng倍率
                        sngPy2 = sng出力基準Y

                        sngPx3 = sng出力基準X + 2.598 * sng倍率
                        sngPy3 = sng出力基準Y + 8.5 * sng倍率

                        sngPx4 = sng出力基準X
                        sngPy4 = sng出力基準Y + sng半径 * 2!

                        sngPx = sng出力基準X
                        sngPy = sng出力基準Y + 7! * sng倍率
                    Case 3
                        sngPx1 = sng出力基準X - 7.505 * sng倍率
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y

                        sngPx3 = sng出力基準X
                        sngPy3 = sng出力基準Y + sng半径 * 2!

                        sngPx4 = sng出力基準X - 2.598 * sng倍率
                        sngPy4 = sng出力基準Y + 8.5 * sng倍率

                        sngPx = sng出力基準X
                        sngPy = sng出力基準Y + 7! * sng倍率
                    Case 4
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y + 7.505 * sng倍率

                        sngPx3 = sng出力基準X - 8.5 * sng倍率
                        sngPy3 = sng出力基準Y + 2.598 * sng倍率

                        sngPx4 = sng出力基準X - sng半径 * 2!
                        sngPy4 = sng出力基準Y

                        sngPx = sng出力基準X - 7! * sng倍率
                        sngPy = sng出力基準Y
                    Case 5
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y - 7.505 * sng倍率

                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y

                        sngPx3 = sng出力基準X - sng半径 * 2!
                        sngPy3 = sng出力基準Y

                        sngPx4 = sng出力基準X - 8.5 * sng倍率
                        sngPy4 = sng出力基準Y - 2.598 * sng倍率

                        sngPx = sng出力基準X - 7! * sng倍率
                        sngPy = sng出力基準Y
                    Case 6
                        sngPx1 = sng出力基準X + 7.505 * sng倍率
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y

                        sngPx3 = sng出力基準X
                        sngPy3 = sng出力基準Y - sng半径 * 2!

                        sngPx4 = sng出力基準X + 2.598 * sng倍率
                        sngPy4 = sng出力基準Y - 8.5 * sng倍率

                        sngPx = sng出力基準X
                        sngPy = sng出力基準Y - 7! * sng倍率
                    Case 7
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X - 7.505 * sng倍率
                        sngPy2 = sng出力基準Y

                        sngPx3 = sng出力基準X - 2.598 * sng倍率
                        sngPy3 = sng出力基準Y - 8.5 * sng倍率

                        sngPx4 = sng出力基準X
                        sngPy4 = sng出力基準Y - sng半径 * 2!

                        sngPx = sng出力基準X
                        sngPy = sng出力基準Y - 7! * sng倍率
                End Select

                ' Same send order as types 3 to 5, with P4 as both the first point and the arc's
                ' end.
                If gbln2007以降 Then
                    strData = "-HATCH" & vbCr & "P" & vbCr & "S" & vbCr & "W" & vbCr & "N" & vbCr
                    strData = strData & sngPx4.ToString("0.####") & "," & sngPy4.ToString("0.####") & vbCr
                    strData = strData & sngPx1.ToString("0.####") & "," & sngPy1.ToString("0.####") & vbCr
                    strData = strData & sngPx2.ToString("0.####") & "," & sngPy2.ToString("0.####") & vbCr
                    strData = strData & sngPx3.ToString("0.####") & "," & sngPy3.ToString("0.####") & vbCr
                    strData = strData & "A" & vbCr
                    strData = strData & "CE" & vbCr
                    strData = strData & sngPx.ToString("0.####") & "," & sngPy.ToString("0.####") & vbCr
                    strData = strData & sngPx4.ToString("0.####") & "," & sngPy4.ToString("0.####") & vbCr
                    strData = strData & "CL" & vbCr & vbCr & vbCr
                    MSG送信(LthWnd, strData)
                Else
                    strData = "_HATCH" & vbCr & "S" & vbCr & vbCr & "N" & vbCr
                    strData = strData & sngPx4.ToString("0.####") & "," & sngPy4.ToString("0.####") & vbCr
                    strData = strData & sngPx1.ToString("0.####") & "," & sngPy1.ToString("0.####") & vbCr
                    strData = strData & sngPx2.ToString("0.####") & "," & sngPy2.ToString("0.####") & vbCr
                    strData = strData & sngPx3.ToString("0.####") & "," & sngPy3.ToString("0.####") & vbCr
                    strData = strData & "A" & vbCr
                    strData = strData & "CE" & vbCr
                    strData = strData & sngPx.ToString("0.####") & "," & sngPy.ToString("0.####") & vbCr
                    strData = strData & sngPx4.ToString("0.####") & "," & sngPy4.ToString("0.####") & vbCr
                    strData = strData & "CL" & vbCr & vbCr
                    MSG送信(LthWnd, strData)
                End If

            ' Type 7 fills a triangle with _SOLID instead of a hatch, so gbln2007以降 plays no part
            ' and no arc is drawn.
            Case 7  'ひし形

                ' P1 is the apex, sng半径 out along the axis (0 +X, 1 +Y, 2 −X, 3 −Y), and P2 and P3
                ' are the ends of a base of length 2·sng半径 through the base point. Direction 0
                ' with sng半径 3 at the origin gives (3, 0), (0, −3), (0, 3).
                Select Case byt方向

                    Case 0
                        sngPx1 = sng出力基準X + sng半径
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y - sng半径

                        sngPx3 = sng出力基準X
                        sngPy3 = sng出力基準Y + sng半径
                    Case 1
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y + sng半径

                        sngPx2 = sng出力基準X + sng半径
                        sngPy2 = sng出力基準Y

                        sngPx3 = sng出力基準X - sng半径
                        sngPy3 = sng出力基準Y
                    Case 2
                        sngPx1 = sng出力基準X - sng半径
                        sngPy1 = sng出力基準Y

                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y + sng半径

                        sngPx3 = sng出力基準X
                        sngPy3 = sng出力基準Y - sng半径
                    Case 3
                        sngPx1 = sng出力基準X
                        sngPy1 = sng出力基準Y - sng半径

                        sngPx2 = sng出力基準X - sng半径
                        sngPy2 = sng出力基準Y

                        sngPx3 = sng出力基準X + sng半径
                        sngPy3 = sng出力基準Y
                End Select
                ' The three corners are answered in order right after the command name.
                strData = "_SOLID" & vbCr
                strData = strData & sngPx1.ToString("0.####") & "," & sngPy1.ToString("0.####") & vbCr
                strData = strData & sngPx2.ToString("0.####") & "," & sngPy2.ToString("0.####") & vbCr
                strData = strData & sngPx3.ToString("0.####") & "," & sngPy3.ToString("0.####") & vbCr
                ' Two bare Enters end the input: the first skips a fourth corner so that a
                ' triangle is filled, and the second finishes the command.
                strData = strData & vbCr & vbCr

                MSG送信(LthWnd, strData)

            ' Type 8 fills a right triangle with its right angle on the base point and legs of
            ' sng半径. It is half of the type 7 triangle for the same direction, the half
            ' counterclockwise of that apex.
            Case 8  'ひし形 塗

                ' P2 is sng半径 along the axis and P3 is sng半径 at 90° counterclockwise of it; P1 is
                ' not set because the base point itself is the first corner.
                Select Case byt方向

                    Case 0
                        sngPx2 = sng出力基準X + sng半径
                        sngPy2 = sng出力基準Y

                        sngPx3 = sng出力基準X
                        sngPy3 = sng出力基準Y + sng半径
                    Case 1
                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y + sng半径

                        sngPx3 = sng出力基準X - sng半径
                        sngPy3 = sng出力基準Y

                    Case 2
                        sngPx2 = sng出力基準X - sng半径
                        sngPy2 = sng出力基準Y

                        sngPx3 = sng出力基準X
                        sngPy3 = sng出力基準Y - sng半径
                    Case 3
                        sngPx2 = sng出力基準X
                        sngPy2 = sng出力基準Y - sng半径

                        sngPx3 = sng出力基準X + sng半径
                        sngPy3 = sng出力基準Y

                End Select
                strData = "_SOLID" & vbCr
                ' The base point goes out as the first corner; with sng半径 3 and direction 0 the
                ' corners are (0, 0), (3, 0) and (0, 3).
                strData = strData & sng出力基準X.ToString("0.####") & "," & sng出力基準Y.ToString("0.####") & vbCr
                strData = strData & sngPx2.ToString("0.####") & "," & sngPy2.ToString("0.####") & vbCr
                strData = strData & sngPx3.ToString("0.####") & "," & sngPy3.ToString("0.####") & vbCr
                ' Same two closing Enters as type 7.
                strData = strData & vbCr & vbCr
                MSG送信(LthWnd, strData)

        End Select

    End Sub


End Module

Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class frmネジ
    Inherits System.Windows.Forms.Form

#Region "作図処理"
    ''' <summary>
    ''' Handles the draw button in one pass. データ書込 and 基準点書込 run first, so they run even when a
    ''' later check rejects the input. Every rejected value shows a message and returns before 命令準備
    ''' is called, so nothing is sent for it. A failed layer check or a zero handle also ends the
    ''' click without sending. Otherwise it either builds top-view command strings hole by hole, or
    ''' computes every side-view endpoint first and then sends the lines in a fixed order.
    ''' </summary>
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click
        ' Set True only when a spring or plain washer is chosen for kinds 0 or 1. The side view
        ' then moves the start point back by the washer stack. Outside section it also moves the
        ' major start, and sometimes the minor start, forward by the same stack.
        Dim bln各寸法別記入 As Boolean
        ' Passed unchanged, together with lngPosition, to every 出力補助 call. It also decides whether
        ' a second centre line is sent at the very end.
        Dim bln両図形同時出力 As Boolean
        Dim blnSpringWasher As Boolean
        ' Holds only the result of レイヤーチェック.
        Dim blnResult As Boolean
        Dim bln垂直ブリッジ As Boolean
        ' True only for kinds 0 and 1 with a positive 山無し長さ that the washer check below does not
        ' cancel. It gates the thread-end and runout coordinates and their lines.
        Dim bln通常作図 As Boolean
        Dim blnWasher As Boolean
        ' True only for kinds 0 to 2 with the check box ticked, so every other kind takes the
        ' non-sectional paths even when the box is ticked.
        Dim bln断面図使用 As Boolean
        ' Row index 0 to 11 into the two washer tables. It stays 0 when no washer is chosen, and
        ' the tables are then not read.
        Dim bytUnderwasherSize As Byte
        Dim bytI As Byte
        ' Byte, like the loop index bytI, so the count shares the 0 to 255 range of mbyt穴数.
        Dim bytHoleCount As Byte
        Dim s As String
        Dim DblX As Double
        Dim DblY As Double
        Dim DblX2 As Double
        Dim DblY2 As Double
        ' DblDist, DblDist2, DblDist3, dblAngleT3 and the Dbl coordinates are scratch values
        ' shared between steps. Some steps read what an earlier step left in them, so reordering
        ' steps changes results.
        Dim DblDist As Double
        Dim DblDist2 As Double
        Dim DblDist3 As Double
        ' dblAngleT is the slope of the slanted axis and dblAngleT2 the slope perpendicular to it.
        ' dblAngleT3 is not an angle: it holds the Y part of a perpendicular offset, and at the
        ' end a Y offset of a centre-line end.
        Dim dblAngleT As Double
        Dim dblAngleT2 As Double
        Dim dblAngleT3 As Double
        ' lngLeftRight and lngLeftRight2 are ±1 multipliers. Multiplying a length by one of them
        ' gives the signed offset along the axis or across it, so one formula serves both drawing
        ' directions. lngAboveUnder plays the across role only in the slanted branch.
        Dim lngLeftRight As Integer
        Dim lngLeftRight2 As Integer
        Dim lngAboveUnder As Integer
        Dim lngPosition As Integer
        ' Returned by 命令準備 and passed first to every MSG送信, 出力補助 and 基準線出力 call below.
        Dim lngMCommandHead As Long
        '座金寸法
        Dim sngUnderwasherD As Single
        ' Spring washer: sngUnderwasherD is the inner diameter, sngSpringwasherD the outer
        ' diameter and sngSpringwasherW the thickness along the axis. Plain washer:
        ' sngUnderwasherDelta is the hole diameter, sngUnderwasherW the outer diameter and
        ' sngUnderwasherChamfer the thickness along the axis, as their use in the coordinates
        ' below shows.
        Dim sngUnderwasherDelta As Single
        Dim sngUnderwasherW As Single
        Dim sngUnderwasherChamfer As Single
        Dim sngSpringwasherD As Single
        Dim sngSpringwasherW As Single
        Dim sngSpringwasherLength As Single
        '平ワッシャの座標
        Dim sngWasherIn1X As Single
        ' Points 1 and 2 lie on the washer face nearer the head, and points 3 and 4 on the far
        ' face. Points 1 and 3 take the + side offset, 2 and 4 the − side. In points sit on the
        ' hole edge and Out points on the outer edge.
        Dim sngWasherIn1Y As Single
        Dim sngWasherIn2X As Single
        Dim sngWasherIn2Y As Single
        Dim sngWasherIn3X As Single
        Dim sngWasherIn3Y As Single
        Dim sngWasherIn4X As Single
        Dim sngWasherIn4Y As Single
        Dim sngWasherOut1X As Single
        Dim sngWasherOut1Y As Single
        Dim sngWasherOut2X As Single
        Dim sngWasherOut2Y As Single
        Dim sngWasherOut3X As Single
        Dim sngWasherOut3Y As Single
        Dim sngWasherOut4X As Single
        Dim sngWasherOut4Y As Single
        'スプリングワッシャの座標
        Dim sngSpringIn1X As Single
        ' Numbered like the plain-washer points. Points 1 and 2 are at sngPoint, 3 and 4 one
        ' spring-washer thickness along the axis. In points are on the inner diameter, Out points
        ' on the outer one.
        Dim sngSpringIn1Y As Single
        Dim sngSpringIn2X As Single
        Dim sngSpringIn2Y As Single
        Dim sngSpringIn3X As Single
        Dim sngSpringIn3Y As Single
        Dim sngSpringIn4X As Single
        Dim sngSpringIn4Y As Single
        Dim sngSpringOut1X As Single
        Dim sngSpringOut1Y As Single
        Dim sngSpringOut2X As Single
        Dim sngSpringOut2Y As Single
        Dim sngSpringOut3X As Single
        Dim sngSpringOut3Y As Single
        Dim sngSpringOut4X As Single
        Dim sngSpringOut4Y As Single
        'ヘッドの座標
        Dim sngHead1X As Single
        ' Head points 1 and 2 sit on the bearing face at sngPoint, and points 3 and 4 on the end
        ' face one head length back. Points 1 and 3 are on the + side at half the head diameter.
        Dim sngHead1Y As Single
        Dim sngHead2X As Single
        Dim sngHead2Y As Single
        Dim sngHead3X As Single
        Dim sngHead3Y As Single
        Dim sngHead4X As Single
        Dim sngHead4Y As Single
        '正三角形の座標
        Dim sngTri1X As Single
        ' Laid out like the head points, at the same two faces but at the smaller half-width
        ' DblDist2.
        Dim sngTri1Y As Single
        Dim sngTri2X As Single
        Dim sngTri2Y As Single
        Dim sngTri3X As Single
        Dim sngTri3Y As Single
        Dim sngTri4X As Single
        Dim sngTri4Y As Single
        'ネジ部の座標
        Dim sngMajor1X As Single
        ' Major1/2 start the major-diameter lines and MajorEnd1/2 end them. Minor1/2 start the
        ' minor-diameter lines, which end at Tip1/2. ThreadEnd1/2 mark where the unthreaded length
        ' ends on the major diameter, and Runout1/2 where the line down to the minor diameter
        ' starts. Suffix 1 is the + side, suffix 2 the − side.
        Dim sngMajor1Y As Single
        Dim sngMajor2X As Single
        Dim sngMajor2Y As Single
        Dim sngMajorEnd1X As Single
        Dim sngMajorEnd1Y As Single
        Dim sngMajorEnd2X As Single
        Dim sngMajorEnd2Y As Single
        Dim sngMinor1X As Single
        Dim sngMinor1Y As Single
        Dim sngMinor2X As Single
        Dim sngMinor2Y As Single
        Dim sngTip1X As Single
        Dim sngTip1Y As Single
        Dim sngTip2X As Single
        Dim sngTip2Y As Single
        Dim sngThreadEnd1X As Single
        Dim sngThreadEnd1Y As Single
        Dim sngThreadEnd2X As Single
        Dim sngThreadEnd2Y As Single
        Dim sngRunout1X As Single
        Dim sngRunout1Y As Single
        Dim sngRunout2X As Single
        Dim sngRunout2Y As Single
        '基準線の座標
        Dim sngCenter1X As Single
        ' Center1 is the centre-line end behind the head and Center2 the end past the tip.
        ' sngCenterLine1Y and 2Y are the Y values actually sent after the pitch-circle offset.
        ' sngPoint is the hole centre in top view and the bearing-face point on the axis in side
        ' view.
        Dim sngCenter1Y As Single
        Dim sngCenter2X As Single
        Dim sngCenter2Y As Single
        Dim sngCenterLine1Y As Single
        Dim sngCenterLine2Y As Single
        Dim sngPointX As Single
        Dim sngPointY As Single
        Dim sngKihonten2X As Single
        ' Second point of the side-view axis, either read from the form or derived from 首下長さ.
        Dim sngKihonten2Y As Single
        ' In degrees. It is kept after the position step so the radial centre line of the same
        ' hole can reuse it. With rdo作図数_1 checked it is never set.
        Dim sngHoleCenterAngle As Single
        Dim sngDistance As Single
        ' LC_Kijyunsen is reused for several values: the centre-line half length in top view, the
        ' thread depth in the runout steps, a chamfer offset, and a centre-line extension in the
        ' slanted branch. Each use sets it first.
        Dim LC_Kijyunsen As Single

        'データ上書き
        データ書込()

        基準点書込()

        'オプション設定
        bln垂直ブリッジ = rdo作図数_1.Checked
        ' Flags are reset on every click, and later steps read them rather than the controls.
        bln断面図使用 = False
        blnSpringWasher = False
        blnWasher = False
        bln通常作図 = False
        Select Case cbo図形種類.SelectedIndex
            Case 0, 1
                ' Kinds 0 and 1 need an unthreaded length shorter than 首下長さ. Kind 2 is checked
                ' against the head length instead.
                If msng山無し長さ >= msng首下長さ Then
                    Result = MsgBox("山無し長さが首下長さ以上になっています", vbInformation, "ネジ")
                    Return
                End If
            Case Else
        End Select
        Select Case cbo図形種類.SelectedIndex
            Case 0, 1, 2
                ' Equal diameters are rejected as well, so the head outline always extends past
                ' the thread.
                If msngヘッド径 <= msngネジ径 Then
                    Result = MsgBox("ヘッド径がネジ径以下になっています", vbInformation, "ネジ")
                    Return
                End If
                If chk断面図使用.Checked Then
                    bln断面図使用 = True
                End If
            Case Else
        End Select
        If cbo図形種類.SelectedIndex = 2 Then
            ' Equality is rejected too: the tip sits 首下長さ − ヘッド長さ from sngPointX and would fall
            ' onto it.
            If (msngヘッド長さ >= msng首下長さ) Then
                Result = MsgBox("ヘッド長さが長さ以上になっています", vbInformation, "ネジ")
                Return
            End If
        End If
        ' This applies to every kind. For kind 6 the values are the outer and inner diameters, so
        ' only the message differs.
        If (msng底径 >= msngネジ径) Then
            If cbo図形種類.SelectedIndex = 6 Then
                Result = MsgBox("内径が外径以上になっています", vbInformation, "ロールピン")
                Return
            Else
                Result = MsgBox("底径がネジ径以上になっています", vbInformation, "ネジ")
                Return
            End If
        End If
        ' With one point in use, point 2 is derived from 首下長さ, so this check is needed only when
        ' both points come from the form.
        If (rdo作図向き_1.Checked And cbo使用点数.SelectedIndex = 1) Then
            ' In side view with two points, identical points give the axis no direction.
            If (gsng基準点1X = gsng基準点2X And gsng基準点1Y = gsng基準点2Y) Then
                Result = MsgBox("基準点が同座標になっています", vbInformation, "ネジ")
                Return
            End If
        End If
        ' lngPosition and bln両図形同時出力 are set only for side view with rdo作図数_1 off; otherwise they
        ' stay 0 and False. lngPosition is +1 when the upper output is chosen and −1 when only the
        ' lower one is.
        If (rdo作図向き_1.Checked And bln垂直ブリッジ = False) Then
            ' Top view never reads these two boxes. Both unticked is rejected only in side view
            ' with rdo作図数_1 off.
            If chk上出力.Checked = False And chk下出力.Checked = False Then
                Result = MsgBox("出力するネジがありません", vbInformation, "ネジ")
                Return
            Else
                ' When both boxes are ticked, lngPosition takes +1 from the upper box and
                ' bln両図形同時出力 is set as well.
                If chk上出力.Checked Then
                    lngPosition = 1
                Else
                    lngPosition = -1
                End If
                If chk上出力.Checked And chk下出力.Checked Then
                    bln両図形同時出力 = True
                Else
                    bln両図形同時出力 = False
                End If
            End If
        End If
        Select Case cbo図形種類.SelectedIndex
            Case 0, 1
                ' Only a positive unthreaded length gives an unthreaded part; the washer check
                ' below may still cancel it.
                If msng山無し長さ > 0 Then
                    bln通常作図 = True
                End If
                ' The washer boxes are read only here, for kinds 0 and 1, so the other kinds never
                ' draw washers even when a box is ticked.
                If chkスプリングワッシャ.Checked Then
                    blnSpringWasher = True
                End If
                If chk平ワッシャ.Checked Then
                    blnWasher = True
                End If
                If blnSpringWasher Or blnWasher Then
                    ' Kind 0 reads the CS size list and kind 1 the hex list.
                    If cbo図形種類.SelectedIndex = 0 Then
                        Select Case cbo基準サイズ_CS.SelectedIndex
                            ' Only the first 12 entries of the CS size list and the first 11 of
                            ' the hex list have washer rows. The hex list is shifted by one, so
                            ' its index 0 reads row 1 of the tables below.
                            Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                                ' The CS index is used directly as the row. For example, index 11
                                ' gives a spring washer of 20.2 / 32.4 / 5.1 and a plain washer of
                                ' 21 / 40 / 3.2.
                                bytUnderwasherSize = cbo基準サイズ_CS.SelectedIndex
                            Case Else
                                ' A size with no table row ends the whole click with a message,
                                ' even when only one washer was asked for.
                                Result = MsgBox("同時出力はM2～M20までです", vbInformation, "ネジ")
                                Return
                        End Select
                    Else
                        Select Case cbo基準サイズ_六角.SelectedIndex
                            Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10
                                ' For example, hex index 4 gives row 5. That row sets the spring
                                ' washer to 8.2 / 14.6 / 2 and the plain washer to 8.5 / 18 / 1.6.
                                bytUnderwasherSize = cbo基準サイズ_六角.SelectedIndex + 1
                            Case Else
                                Result = MsgBox("同時出力はM2～M20までです", vbInformation, "ネジ")
                                Return
                        End Select
                    End If
                End If
                ' Rows 0 to 11 in this table and the plain-washer table must stay aligned with
                ' bytUnderwasherSize as set above.
                If blnSpringWasher Then
                    ' bytUnderwasherSize cannot fall outside rows 0 to 11 here, because the size
                    ' checks above return for anything else.
                    Select Case bytUnderwasherSize
                        Case 0
                            sngUnderwasherD = 2.1
                            sngSpringwasherD = 3.9
                            sngSpringwasherW = 0.5
                        Case 1
                            sngUnderwasherD = 3.1
                            sngSpringwasherD = 5.3
                            sngSpringwasherW = 0.7
                        Case 2
                            sngUnderwasherD = 4.1
                            sngSpringwasherD = 6.9
                            sngSpringwasherW = 1
                        Case 3
                            sngUnderwasherD = 5.1
                            sngSpringwasherD = 8.5
                            sngSpringwasherW = 1.3
                        Case 4
                            sngUnderwasherD = 6.1
                            sngSpringwasherD = 11.5
                            sngSpringwasherW = 1.5
                        Case 5
                            sngUnderwasherD = 8.2
                            sngSpringwasherD = 14.6
                            sngSpringwasherW = 2
                        Case 6
                            sngUnderwasherD = 10.2
                            sngSpringwasherD = 17.6
                            sngSpringwasherW = 2.5
                        Case 7
                            sngUnderwasherD = 12.2
                            sngSpringwasherD = 20.6
                            sngSpringwasherW = 3
                        Case 8
                            sngUnderwasherD = 14.2
                            sngSpringwasherD = 23.6
                            sngSpringwasherW = 3.5
                        Case 9
                            sngUnderwasherD = 16.2
                            sngSpringwasherD = 26.6
                            sngSpringwasherW = 4
                        Case 10
                            sngUnderwasherD = 18.2
                            sngSpringwasherD = 29.6
                            sngSpringwasherW = 4.6
                        Case 11
                            sngUnderwasherD = 20.2
                            sngSpringwasherD = 32.4
                            sngSpringwasherW = 5.1
                    End Select
                    ' Outside sectional view the inner diameter becomes 0.5, so the spring-washer
                    ' inner lines sit 0.25 either side of the axis.
                    If bln断面図使用 = False Then
                        sngUnderwasherD = 0.5
                    End If
                End If
                If blnWasher Then
                    ' For example, row 5 gives a hole of 8.5, an outer diameter of 18 and a
                    ' thickness of 1.6 along the axis.
                    Select Case bytUnderwasherSize
                        Case 0
                            sngUnderwasherDelta = 2.3
                            sngUnderwasherW = 6
                            sngUnderwasherChamfer = 0.4
                        Case 1
                            sngUnderwasherDelta = 3.3
                            sngUnderwasherW = 8
                            sngUnderwasherChamfer = 0.5
                        Case 2
                            sngUnderwasherDelta = 4.5
                            sngUnderwasherW = 10
                            sngUnderwasherChamfer = 0.8
                        Case 3
                            sngUnderwasherDelta = 5.5
                            sngUnderwasherW = 12
                            sngUnderwasherChamfer = 0.8
                        Case 4
                            sngUnderwasherDelta = 6.5
                            sngUnderwasherW = 13
                            sngUnderwasherChamfer = 1
                        Case 5
                            sngUnderwasherDelta = 8.5
                            sngUnderwasherW = 18
                            sngUnderwasherChamfer = 1.6
                        Case 6
                            sngUnderwasherDelta = 10.5
                            sngUnderwasherW = 22
                            sngUnderwasherChamfer = 1.6
                        Case 7
                            sngUnderwasherDelta = 12.5
                            sngUnderwasherW = 26
                            sngUnderwasherChamfer = 2.3
                        Case 8
                            sngUnderwasherDelta = 15.1
                            sngUnderwasherW = 30
                            sngUnderwasherChamfer = 2.6
                        Case 9
                            sngUnderwasherDelta = 17
                            sngUnderwasherW = 32
                            sngUnderwasherChamfer = 2.6
                        Case 10
                            sngUnderwasherDelta = 19
                            sngUnderwasherW = 36
                            sngUnderwasherChamfer = 2.6
                        Case 11
                            sngUnderwasherDelta = 21
                            sngUnderwasherW = 40
                            sngUnderwasherChamfer = 3.2
                    End Select
                End If
                ' sngSpringwasherLength is the total stack thickness under the head: spring-washer
                ' thickness plus sngUnderwasherChamfer for the plain washer. Row 5 with both
                ' washers gives 2 + 1.6 = 3.6.
                If blnSpringWasher Or blnWasher Then
                    bln各寸法別記入 = True
                    sngSpringwasherLength = 0
                    ' Either term can be absent. With only a spring washer at row 5 the stack is
                    ' 2, and with only a plain washer it is 1.6.
                    If blnSpringWasher Then
                        sngSpringwasherLength = sngSpringwasherLength + sngSpringwasherW
                    End If
                    If (blnWasher) Then
                        sngSpringwasherLength = sngSpringwasherLength + sngUnderwasherChamfer
                    End If
                    ' Without a sectional view, the unthreaded part is not drawn when it is not
                    ' longer than the washer stack.
                    If Not bln断面図使用 And msng山無し長さ <= sngSpringwasherLength Then
                        ' For example, row 5 with both washers gives a stack of 3.6. Outside
                        ' section, a 山無し長さ of 3 then leaves no unthreaded part, while 4 keeps it.
                        bln通常作図 = False
                    End If
                End If
            Case Else
        End Select
        '
        'ネジを生成する座標を求める
        If gstuオプション.blnレイヤーチェック = True Then
            ' Runs only when the layer-check option is on. A False result stops before any command
            ' is prepared.
            blnResult = レイヤーチェック(True, True, False, False, False)
            If blnResult = False Then
                Return
            End If
        End If
        ' A zero from 命令準備 stops here. Every MSG送信, 出力補助 and 基準線出力 call below receives this value.
        lngMCommandHead = 命令準備()
        If lngMCommandHead = 0 Then
            Return
        End If
        ' Top view draws one part per hole on the pitch circle, or one part at base point 1 when
        ' rdo作図数_1 is checked. The Else branch draws the side view.
        If rdo作図向き_2.Checked Then
            ' With rdo作図数_1 checked only one part is drawn, so the count is forced to 1 and mbyt穴数
            ' is ignored.
            If bln垂直ブリッジ Then
                bytHoleCount = 1
            Else
                bytHoleCount = mbyt穴数
            End If

            bytI = 0
            ' With 穴数 = 0 the loop body never runs, but the pitch-circle centre line after the
            ' loop is still sent when enabled.
            Do While bytI < bytHoleCount
                If bln垂直ブリッジ Then
                    sngPointX = gsng基準点1X
                    sngPointY = gsng基準点1Y
                Else
                    ' Holes are spread evenly from 開始角度. For example, 4 holes starting at 45 give
                    ' 45, 135, 225 and 315. One subtraction of 360 brings angles of 360 or more
                    ' back.
                    sngHoleCenterAngle = 360 * bytI / bytHoleCount + msng開始角度
                    ' Cos and Sin repeat every 360 degrees, so an angle still at or above 360
                    ' gives the same point. The subtraction changes only the value kept in
                    ' sngHoleCenterAngle.
                    If sngHoleCenterAngle >= 360 Then sngHoleCenterAngle = sngHoleCenterAngle - 360
                    ' gconPi / 180 converts degrees to radians.
                    sngPointX = gsng基準点1X + msngPCD * 0.5 * System.Math.Cos(sngHoleCenterAngle * (gconPi / 180))
                    sngPointY = gsng基準点1Y + msngPCD * 0.5 * System.Math.Sin(sngHoleCenterAngle * (gconPi / 180))
                End If

                If cbo図形種類.SelectedIndex = 1 Then
                    '正三角形作図
                    DblDist = System.Math.Sqrt((msngヘッド径 * 0.5) ^ 2 / 1.332929)
                    DblDist2 = 0.577 * DblDist

                    ' Each coordinate or value ends with vbCr, one entry per step of the command.
                    ' The last vertex repeats the first to close the outline, and the extra vbCr
                    ' ends the line command.
                    s = "_LINE" & vbCr &
                        sngPointX.ToString("0.####") & "," & (sngPointY - msngヘッド径 * 0.5).ToString("0.####") & vbCr &
                        (sngPointX + DblDist).ToString("0.####") & "," & (sngPointY - DblDist2).ToString("0.####") & vbCr &
                        (sngPointX + DblDist).ToString("0.####") & "," & (sngPointY + DblDist2).ToString("0.####") & vbCr &
                        sngPointX.ToString("0.####") & "," & (sngPointY + msngヘッド径 * 0.5).ToString("0.####") & vbCr &
                        (sngPointX - DblDist).ToString("0.####") & "," & (sngPointY + DblDist2).ToString("0.####") & vbCr &
                        (sngPointX - DblDist).ToString("0.####") & "," & (sngPointY - DblDist2).ToString("0.####") & vbCr &
                        sngPointX.ToString("0.####") & "," & (sngPointY - msngヘッド径 * 0.5).ToString("0.####") & vbCr & vbCr
                    MSG送信(lngMCommandHead, s)
                Else
                    ' Kinds 0 and 2 draw only the head circle, kind 6 replaces this string with
                    ' arcs, and the remaining kinds draw major and minor circles.
                    s = "_CIRCLE" & vbCr &
                        sngPointX.ToString("0.####") & "," & sngPointY.ToString("0.####") & vbCr
                    ' At this point s already holds "_CIRCLE" and the centre. Cases 0, 2 and Else
                    ' append a radius, and case 6 discards the string and builds arcs instead.
                    Select Case cbo図形種類.SelectedIndex
                        Case 0, 2
                            ' The appended value is half of ヘッド径; for example, ヘッド径 13 appends
                            ' 6.5.
                            s = s & (msngヘッド径 * 0.5).ToString("0.####") & vbCr
                            MSG送信(lngMCommandHead, s)
                        Case 6
                            ' Roll-pin end view: both arcs stop at Y ± (ネジ径 − 底径) / 4, leaving a
                            ' gap on the +X side that the two lines below close. With ネジ径 = 10 and
                            ' 底径 = 8, the gap ends are at Y ± 0.5, the outer arc ends at X + 4.975
                            ' and the inner arc at X + 3.969.
                            DblDist2 = (msngネジ径 - msng底径) * 0.25
                            ' Pythagoras gives DblDist, the X offset where the horizontal line at
                            ' Y ± DblDist2 meets the outer circle. Abs keeps the argument of Sqrt
                            ' non-negative. Each arc string holds the "C" option, the centre, a
                            ' start point above the axis and an end point below it.
                            DblDist = System.Math.Sqrt(System.Math.Abs((msngネジ径 * 0.5) ^ 2 - DblDist2 ^ 2))
                            DblX = sngPointX + DblDist
                            DblY = sngPointY + DblDist2
                            DblY2 = sngPointY - DblDist2
                            s = "_ARC" & vbCr & "C" & vbCr & sngPointX.ToString("0.####") & "," _
                                & sngPointY.ToString("0.####") _
                                & vbCr _
                                & DblX.ToString("0.####") & "," & DblY.ToString("0.####") & vbCr _
                                & DblX.ToString("0.####") & "," & DblY2.ToString("0.####") & vbCr
                            Call MSG送信(lngMCommandHead, s)
                            'ネジ底径内径
                            DblDist = System.Math.Sqrt(System.Math.Abs((msng底径 * 0.5) ^ 2 - DblDist2 ^ 2))
                            ' The inner arc reuses DblY and DblY2 from the outer arc, so both arcs
                            ' end at the same two Y values and the closing lines below stay
                            ' horizontal. DblX still holds the outer end for those lines.
                            DblX2 = sngPointX + DblDist
                            s = "_ARC" & vbCr & "C" & vbCr & sngPointX.ToString("0.####") & "," _
                                & sngPointY.ToString("0.####") _
                                & vbCr _
                                & DblX2.ToString("0.####") & "," & DblY.ToString("0.####") & vbCr _
                                & DblX2.ToString("0.####") & "," & DblY2.ToString("0.####") & vbCr
                            MSG送信(lngMCommandHead, s)

                            '直線
                            s = "_LINE" & vbCr _
                                & DblX.ToString("0.####") & "," & DblY.ToString("0.####") & vbCr _
                                & DblX2.ToString("0.####") & "," & DblY.ToString("0.####") & vbCr & vbCr
                            MSG送信(lngMCommandHead, s)

                            ' This second line closes the gap at DblY2, the end below the axis.
                            s = "_LINE" & vbCr _
                                & DblX.ToString("0.####") & "," & DblY2.ToString("0.####") & vbCr _
                                & DblX2.ToString("0.####") & "," & DblY2.ToString("0.####") & vbCr & vbCr
                            MSG送信(lngMCommandHead, s)

                        Case Else
                            ' s still holds the centre from before the Select, so the first circle
                            ' gets radius ネジ径/2. s is then rebuilt for a second circle of radius
                            ' 底径/2. For example, ネジ径 10 and 底径 8.5 give radii 5 and 4.25.
                            s = s & (msngネジ径 * 0.5).ToString("0.####") & vbCr
                            MSG送信(lngMCommandHead, s)
                            s = "_CIRCLE" & vbCr &
                                sngPointX.ToString("0.####") & "," & sngPointY.ToString("0.####") & vbCr
                            s = s & (msng底径 * 0.5).ToString("0.####") & vbCr
                            Call MSG送信(lngMCommandHead, s)
                    End Select
                End If
                ' Washer circles use the same centre and follow the part itself.
                If blnSpringWasher Then
                    ' For example, row 5 gives a spring-washer circle of radius 7.3. This flag can
                    ' only be set for kinds 0 and 1.
                    s = "_CIRCLE" & vbCr &
                        sngPointX.ToString("0.####") & "," & sngPointY.ToString("0.####") & vbCr &
                        (sngSpringwasherD * 0.5).ToString("0.####") & vbCr
                    Call MSG送信(lngMCommandHead, s)
                End If
                If blnWasher Then
                    ' For example, row 5 gives radius 9, larger than the spring washer's 7.3,
                    ' which is why the centre-line length below tests the plain washer first.
                    s = "_CIRCLE" & vbCr &
                        sngPointX.ToString("0.####") & "," & sngPointY.ToString("0.####") & vbCr &
                        (sngUnderwasherW * 0.5).ToString("0.####") & vbCr
                    Call MSG送信(lngMCommandHead, s)
                End If
                If chk基準線使用.Checked Then
                    ' Centre lines reach past the largest circle drawn, plus 余分長さ at each end. The
                    ' largest is the plain washer, then the spring washer, then the head, then the
                    ' thread diameter.
                    If blnWasher Then
                        ' For example, a row 5 plain washer gives 9, so with 余分長さ 2 each centre
                        ' line spans 22.
                        LC_Kijyunsen = sngUnderwasherW * 0.5
                    ElseIf blnSpringWasher Then
                        LC_Kijyunsen = sngSpringwasherD * 0.5
                    Else
                        Select Case cbo図形種類.SelectedIndex
                            Case 0, 1, 2
                                LC_Kijyunsen = msngヘッド径 * 0.5
                            Case Else
                                LC_Kijyunsen = msngネジ径 * 0.5
                        End Select
                    End If

                    If bln垂直ブリッジ Then
                        ' Two crossing lines go through the part centre, horizontal first and then
                        ' vertical. Each is 2 × (LC_Kijyunsen + 余分長さ) long.
                        Call 基準線出力(lngMCommandHead, gcon基準線_直線, sngPointX - LC_Kijyunsen - msng余分長さ, sngPointY, sngPointX + LC_Kijyunsen + msng余分長さ, sngPointY, 0, 0)
                        Call 基準線出力(lngMCommandHead, gcon基準線_直線, sngPointX, sngPointY - LC_Kijyunsen - msng余分長さ, sngPointX, sngPointY + LC_Kijyunsen + msng余分長さ, 0, 0)
                    Else
                        '穴の中心を通る放射方向の基準線
                        sngDistance = msngPCD * 0.5 - LC_Kijyunsen - msng余分長さ
                        ' For example, PCD 100, LC_Kijyunsen 6.5, 余分長さ 2 and angle 90 put the ends
                        ' about 41.5 and 58.5 above base point 1. If PCD/2 is smaller than
                        ' LC_Kijyunsen + 余分長さ, sngDistance is negative and the first end lies on
                        ' the far side of base point 1.
                        sngCenter1X = gsng基準点1X + sngDistance * System.Math.Cos(sngHoleCenterAngle * (gconPi / 180))
                        sngCenter1Y = gsng基準点1Y + sngDistance * System.Math.Sin(sngHoleCenterAngle * (gconPi / 180))
                        sngDistance = msngPCD * 0.5 + LC_Kijyunsen + msng余分長さ
                        sngCenter2X = gsng基準点1X + sngDistance * System.Math.Cos(sngHoleCenterAngle * (gconPi / 180))
                        sngCenter2Y = gsng基準点1Y + sngDistance * System.Math.Sin(sngHoleCenterAngle * (gconPi / 180))
                        Call 基準線出力(lngMCommandHead, gcon基準線_直線, sngCenter1X, sngCenter1Y, sngCenter2X, sngCenter2Y, 0, 0)
                    End If
                End If
                bytI += 1
            Loop
            If bln垂直ブリッジ = False And chk基準線使用.Checked Then
                ' Sent once after the loop, from the pitch-circle centre to PCD/2 above it, with
                ' first argument 1.
                Call 基準線出力(lngMCommandHead, gcon基準線_円, gsng基準点1X, gsng基準点1Y, gsng基準点1X, gsng基準点1Y + msngPCD * 0.5, 0, 0)
            End If
        Else
            ' The second base point is taken from the form only when two points are selected and
            ' rdo作図数_1 is checked. Otherwise the axis runs 首下長さ left or right of point 1.
            If cbo使用点数.SelectedIndex = 0 Or bln垂直ブリッジ = False Then
                ' This branch keeps point 2 on point 1's Y, so the vertical and slanted branches
                ' below are reached only with two points selected and rdo作図数_1 checked. For
                ' example, point 1 at (0,0), 首下長さ 30 and rdo出力方向_1 give point 2 at (−30,0), so
                ' lngLeftRight becomes −1.
                sngKihonten2Y = gsng基準点1Y
                If rdo出力方向_1.Checked Then
                    sngKihonten2X = gsng基準点1X - msng首下長さ
                Else
                    sngKihonten2X = gsng基準点1X + msng首下長さ
                End If
            Else
                sngKihonten2X = gsng基準点2X
                sngKihonten2Y = gsng基準点2Y
            End If
            ' Horizontal axis: lngLeftRight gives the direction along X and lngLeftRight2 the
            ' matching side in Y. Reversing the direction mirrors the whole drawing.
            If gsng基準点1Y = sngKihonten2Y Then
                If gsng基準点1X < sngKihonten2X Then
                    ' Point 2 to the right gives +1 for both multipliers. Because lngLeftRight2
                    ' follows the same sign, a right-to-left axis also flips the sides: the + side
                    ' points (1 and 3) then land below the axis.
                    lngLeftRight = 1
                    lngLeftRight2 = 1
                Else
                    lngLeftRight = -1
                    lngLeftRight2 = -1
                End If
                ' For kind 2 the head lies between base point 1 and sngPointX. For all other kinds
                ' the head is drawn behind base point 1.
                If cbo図形種類.SelectedIndex = 2 Then
                    ' For example, base X 0, ヘッド長さ 5 and direction +1 give sngPointX 5, and the
                    ' head then spans X 0 to 5.
                    sngPointX = gsng基準点1X + lngLeftRight * msngヘッド長さ
                Else
                    sngPointX = gsng基準点1X
                End If
                If bln各寸法別記入 Then
                    ' With washers, everything starts back by the washer stack thickness. Base
                    ' point 1 then marks the face of the stack farther from the head.
                    sngPointX = sngPointX - lngLeftRight * sngSpringwasherLength
                End If
                sngPointY = gsng基準点1Y

                'ヘッド部分の座標
                Select Case cbo図形種類.SelectedIndex
                    Case 0, 1, 2
                        ' For example, sngPointX 0, direction +1, ヘッド長さ 5 and ヘッド径 13 give head
                        ' corners at (0, +6.5), (0, −6.5), (−5, +6.5) and (−5, −6.5) relative to
                        ' sngPointY.
                        sngHead1X = sngPointX
                        sngHead2X = sngPointX
                        sngHead3X = sngPointX - lngLeftRight * msngヘッド長さ
                        sngHead4X = sngHead3X
                        sngHead3Y = sngPointY + lngLeftRight2 * (msngヘッド径 * 0.5)
                        sngHead4Y = sngPointY - lngLeftRight2 * (msngヘッド径 * 0.5)
                        sngHead1Y = sngHead3Y
                        sngHead2Y = sngHead4Y
                        If cbo図形種類.SelectedIndex = 1 Then
                            '正三角形作図
                            sngTri3X = sngHead3X
                            sngTri4X = sngHead4X
                            ' For example, ヘッド径 13 gives DblDist ≈ 5.630 and DblDist2 ≈ 3.249, so
                            ' the two lines run the length of the head at Y ± 3.249.
                            sngTri1X = sngPointX
                            sngTri2X = sngPointX
                            DblDist = System.Math.Sqrt((msngヘッド径 * 0.5) ^ 2 / 1.332929)
                            DblDist2 = 0.577 * DblDist
                            sngTri3Y = sngPointY + lngLeftRight2 * DblDist2
                            sngTri4Y = sngPointY - lngLeftRight2 * DblDist2
                            sngTri1Y = sngTri3Y
                            sngTri2Y = sngTri4Y
                        End If
                End Select
                '
                'ネジ大径の位置の計算
                Select Case cbo図形種類.SelectedIndex
                    Case 2, 3
                        ' For kinds 2 and 3 the major diameter starts one thread depth (ネジ径 −
                        ' 底径)/2 along the axis from the end face. This equals the radial step, so
                        ' the end-face lines form a 45-degree chamfer; ネジ径 10 and 底径 8.5 give
                        ' 0.75.
                        sngMajor1X = sngPointX + lngLeftRight * ((msngネジ径 - msng底径) * 0.5)
                    Case Else
                        sngMajor1X = sngPointX
                End Select
                sngMajor2X = sngMajor1X
                ' For example, ネジ径 10 puts the major lines at Y ± 5.
                sngMajor1Y = sngPointY + lngLeftRight2 * (msngネジ径 * 0.5)
                sngMajor2Y = sngPointY - lngLeftRight2 * (msngネジ径 * 0.5)

                'ネジ底径の位置の計算
                Select Case cbo図形種類.SelectedIndex
                    Case 0, 1
                        ' For example, 山無し長さ 10 starts the minor lines at sngPointX + 10, leaving
                        ' the first 10 as shank on the major diameter.
                        sngMinor1X = sngPointX + lngLeftRight * msng山無し長さ
                    Case Else
                        sngMinor1X = sngPointX
                End Select
                sngMinor2X = sngMinor1X
                sngMinor1Y = sngPointY + lngLeftRight2 * (msng底径 * 0.5)
                sngMinor2Y = sngPointY - lngLeftRight2 * (msng底径 * 0.5)
                ' Without a sectional view, the major line starts after the washer stack instead
                ' of at the head. The minor line moves too only when no unthreaded part will be
                ' drawn.
                If bln各寸法別記入 And Not bln断面図使用 Then
                    '山無しの位置を座金の分だけ移動
                    sngMajor1X = sngPointX + lngLeftRight * sngSpringwasherLength
                    sngMajor2X = sngMajor1X
                    If Not bln通常作図 Then
                        sngMinor1X = sngPointX + lngLeftRight * sngSpringwasherLength
                        sngMinor2X = sngMinor1X
                    End If
                End If
                If cbo図形種類.SelectedIndex = 2 Then
                    ' Kind 2 measures 首下長さ from base point 1, so the head length is taken off from
                    ' sngPointX.
                    sngTip1X = sngPointX + lngLeftRight * (msng首下長さ - msngヘッド長さ)
                Else
                    ' For example, 首下長さ 30 puts the tip at sngPointX + 30. For kind 2 with ヘッド長さ 5
                    ' it is at sngPointX + 25, which is 30 from base point 1.
                    sngTip1X = sngPointX + lngLeftRight * msng首下長さ
                End If
                sngTip2X = sngTip1X
                If cbo図形種類.SelectedIndex = 4 Or cbo図形種類.SelectedIndex = 5 Then
                    '面取り作図
                    sngTip1Y = sngPointY + lngLeftRight2 * (msng底径 * 0.5 - msng首下長さ * 0.031)
                    sngTip2Y = sngPointY - lngLeftRight2 * (msng底径 * 0.5 - msng首下長さ * 0.031)
                    ' For example, ネジ径 10, 底径 8.5 and 首下長さ 30 give a tip half-width of 4.25 − 0.93
                    ' = 3.32, DblDist ≈ 0.774 and DblDist2 ≈ 0.024. The major lines then end 0.774
                    ' before the tip, at a half-width of about 4.094.
                    DblDist = (msngネジ径 - msng底径) * 0.5 / 0.969
                    DblDist2 = 0.031 * DblDist
                    sngMajorEnd1X = sngTip1X - lngLeftRight * DblDist
                    sngMajorEnd2X = sngMajorEnd1X
                    sngMajorEnd1Y = sngPointY + lngLeftRight2 * (msngネジ径 * 0.5 - msng首下長さ * 0.031 + DblDist2)
                    sngMajorEnd2Y = sngPointY - lngLeftRight2 * (msngネジ径 * 0.5 - msng首下長さ * 0.031 + DblDist2)
                Else
                    sngTip1Y = sngMinor1Y
                    sngTip2Y = sngMinor2Y
                    If cbo図形種類.SelectedIndex = 6 Then
                        sngMajorEnd1X = sngTip1X
                    Else
                        ' Other kinds end the major line one thread depth before the tip, giving a
                        ' 45-degree slope down to the minor diameter at the tip. Kind 6 runs the
                        ' major line to the tip and closes it with separate lines.
                        sngMajorEnd1X = sngTip1X - lngLeftRight * ((msngネジ径 - msng底径) * 0.5)
                    End If
                    sngMajorEnd2X = sngMajorEnd1X
                    sngMajorEnd1Y = sngMajor1Y
                    sngMajorEnd2Y = sngMajor2Y
                End If
                If bln通常作図 Then
                    ' For example, 山無し長さ 10 places the thread-end line across the major diameter
                    ' at sngPointX + 10.
                    sngThreadEnd1X = sngPointX + lngLeftRight * msng山無し長さ
                    sngThreadEnd2X = sngThreadEnd1X
                    sngThreadEnd1Y = sngMajor1Y
                    sngThreadEnd2Y = sngMajor2Y
                    LC_Kijyunsen = (msngネジ径 - msng底径) * 0.5
                    ' When the washer stack reaches into the last thread depth of the unthreaded
                    ' part, the runout starts at the washer face. Its half-width is the minor
                    ' radius plus the unthreaded length left past the washers, so the slope stays
                    ' 45 degrees.
                    If Not bln断面図使用 And bln各寸法別記入 And sngSpringwasherLength > msng山無し長さ - LC_Kijyunsen Then
                        sngRunout1X = sngPointX + lngLeftRight * sngSpringwasherLength
                        sngRunout2X = sngRunout1X
                        ' For example, a stack of 3.6, 山無し長さ 4, ネジ径 10 and 底径 8.5 give 3.6 > 4 −
                        ' 0.75, so the runout starts at sngPointX + 3.6 with a half-width of 4.25
                        ' + 0.4 = 4.65. For kinds 0 and 1, sngTip1Y lies on the minor diameter.
                        sngRunout1Y = sngTip1Y + lngLeftRight2 * (msng山無し長さ - sngSpringwasherLength)
                        sngRunout2Y = sngTip2Y - lngLeftRight2 * (msng山無し長さ - sngSpringwasherLength)
                    Else
                        ' When the thread depth is at least the unthreaded length, the runout
                        ' starts at the head end. Otherwise it starts one thread depth before the
                        ' thread end, so the line down to the minor diameter is at 45 degrees.
                        If (msngネジ径 - msng底径) * 0.5 >= msng山無し長さ Then
                            sngRunout1X = sngPointX
                        Else
                            ' For example, 山無し長さ 10 and a thread depth of 0.75 put the runout
                            ' start at sngPointX + 9.25 on the major diameter.
                            sngRunout1X = sngThreadEnd1X - lngLeftRight * LC_Kijyunsen
                        End If
                        sngRunout2X = sngRunout1X
                        sngRunout1Y = sngMajor1Y
                        sngRunout2Y = sngMajor2Y
                    End If
                End If
                If blnSpringWasher Then
                    ' For example, row 5 in section runs the spring washer from sngPointX to
                    ' sngPointX + 2, between half-widths 4.1 and 7.3. Outside section the inner
                    ' half-width is 0.25.
                    sngSpringIn1X = sngPointX
                    sngSpringIn2X = sngPointX
                    sngSpringOut1X = sngPointX
                    sngSpringOut2X = sngPointX
                    sngSpringIn3X = sngPointX + lngLeftRight * sngSpringwasherW
                    sngSpringIn4X = sngSpringIn3X
                    sngSpringOut3X = sngSpringIn3X
                    sngSpringOut4X = sngSpringIn3X
                    sngSpringIn1Y = sngPointY + lngLeftRight2 * (sngUnderwasherD * 0.5)
                    sngSpringIn3Y = sngSpringIn1Y
                    sngSpringIn2Y = sngPointY - lngLeftRight2 * (sngUnderwasherD * 0.5)
                    sngSpringIn4Y = sngSpringIn2Y
                    sngSpringOut1Y = sngPointY + lngLeftRight2 * (sngSpringwasherD * 0.5)
                    sngSpringOut3Y = sngSpringOut1Y
                    sngSpringOut2Y = sngPointY - lngLeftRight2 * (sngSpringwasherD * 0.5)
                    sngSpringOut4Y = sngSpringOut2Y
                End If
                If blnWasher Then
                    ' With both washers, the plain washer starts where the spring washer ends.
                    If blnSpringWasher Then
                        ' For example, row 5 with both washers spans the plain washer from
                        ' sngPointX + 2 to sngPointX + 3.6, between half-widths 4.25 and 9. It
                        ' ends where the major lines start outside section.
                        sngWasherIn1X = sngSpringIn3X
                    Else
                        sngWasherIn1X = sngPointX
                    End If
                    sngWasherIn2X = sngWasherIn1X
                    sngWasherOut1X = sngWasherIn1X
                    sngWasherOut2X = sngWasherIn1X
                    sngWasherIn3X = sngWasherIn1X + lngLeftRight * sngUnderwasherChamfer
                    sngWasherIn4X = sngWasherIn3X
                    sngWasherOut3X = sngWasherIn3X
                    sngWasherOut4X = sngWasherIn3X
                    sngWasherIn1Y = sngPointY + lngLeftRight2 * (sngUnderwasherDelta * 0.5)
                    sngWasherIn3Y = sngWasherIn1Y
                    sngWasherIn2Y = sngPointY - lngLeftRight2 * (sngUnderwasherDelta * 0.5)
                    sngWasherIn4Y = sngWasherIn2Y
                    sngWasherOut1Y = sngPointY + lngLeftRight2 * (sngUnderwasherW * 0.5)
                    sngWasherOut3Y = sngWasherOut1Y
                    sngWasherOut2Y = sngPointY - lngLeftRight2 * (sngUnderwasherW * 0.5)
                    sngWasherOut4Y = sngWasherOut2Y
                End If
                '基準線の座標
                Select Case cbo図形種類.SelectedIndex
                    Case 0, 1, 2
                        ' Headed kinds start the centre line 余分長さ behind the head end face. The
                        ' other kinds start it 余分長さ behind the minor start, which for them is the
                        ' end face at sngPointX.
                        sngCenter1X = sngHead3X - lngLeftRight * msng余分長さ
                    Case Else
                        sngCenter1X = sngMinor1X - lngLeftRight * msng余分長さ
                End Select
                ' For example, a tip at sngPointX + 30 with 余分長さ 2 ends the centre line at
                ' sngPointX + 32.
                sngCenter2X = sngTip1X + lngLeftRight * msng余分長さ
                sngCenter1Y = sngPointY
                sngCenter2Y = sngPointY
            Else
                'X軸と等しくなかった(傾き)
                If gsng基準点1X = sngKihonten2X Then
                    ' Vertical axis: lngLeftRight2 is the direction along Y (−1 when point 2 is
                    ' below point 1), and lngLeftRight has the opposite sign for X offsets.
                    If gsng基準点1Y > sngKihonten2Y Then
                        lngLeftRight = 1
                        lngLeftRight2 = -1
                    Else
                        lngLeftRight = -1
                        lngLeftRight2 = 1
                    End If
                    If cbo図形種類.SelectedIndex = 2 Then
                        sngPointY = gsng基準点1Y + lngLeftRight2 * msngヘッド長さ
                    Else
                        sngPointY = gsng基準点1Y
                    End If
                    If bln各寸法別記入 Then
                        ' As in the horizontal case, base point 1 marks the washer face farther from the head.
                        sngPointY = sngPointY - lngLeftRight2 * sngSpringwasherLength
                    End If
                    sngPointX = gsng基準点1X
                    Select Case cbo図形種類.SelectedIndex
                        Case 0, 1, 2
                            ' The head corners mirror the horizontal layout with X and Y swapped.
                            ' For example, point 2 below point 1 gives lngLeftRight2 −1, so the
                            ' end face is at sngPointY + ヘッド長さ and the + side points are to the
                            ' right.
                            sngHead1Y = sngPointY
                            sngHead2Y = sngPointY
                            sngHead3Y = sngPointY - lngLeftRight2 * msngヘッド長さ
                            sngHead4Y = sngHead3Y
                            sngHead3X = sngPointX + lngLeftRight * (msngヘッド径 * 0.5)
                            sngHead4X = sngPointX - lngLeftRight * (msngヘッド径 * 0.5)
                            sngHead1X = sngHead3X
                            sngHead2X = sngHead4X
                            If cbo図形種類.SelectedIndex = 1 Then
                                '正三角形作図
                                sngTri3Y = sngHead3Y
                                sngTri4Y = sngHead4Y
                                sngTri1Y = sngPointY
                                sngTri2Y = sngPointY
                                DblDist = System.Math.Sqrt((msngヘッド径 * 0.5) ^ 2 / 1.332929)
                                DblDist2 = 0.577 * DblDist
                                sngTri3X = sngPointX + lngLeftRight * DblDist2
                                sngTri4X = sngPointX - lngLeftRight * DblDist2
                                sngTri1X = sngTri3X
                                sngTri2X = sngTri4X
                            End If
                    End Select
                    'ネジの大径
                    Select Case cbo図形種類.SelectedIndex
                        Case 2, 3
                            ' As in the horizontal case, kinds 2 and 3 start the major lines one
                            ' thread depth from the end face, now measured along Y.
                            sngMajor1Y = sngPointY + lngLeftRight2 * ((msngネジ径 - msng底径) * 0.5)
                        Case Else
                            sngMajor1Y = sngPointY
                    End Select
                    sngMajor2Y = sngMajor1Y
                    sngMajor1X = sngPointX + lngLeftRight * (msngネジ径 * 0.5)
                    sngMajor2X = sngPointX - lngLeftRight * (msngネジ径 * 0.5)

                    'ネジの底径
                    Select Case cbo図形種類.SelectedIndex
                        ' Kinds 0 and 1 start the minor lines 山無し長さ along Y, and the other kinds
                        ' start them at the end face.
                        Case 0, 1
                            '山無し位置の計算
                            sngMinor1Y = sngPointY + lngLeftRight2 * msng山無し長さ
                        Case Else
                            sngMinor1Y = sngPointY
                    End Select
                    sngMinor2Y = sngMinor1Y
                    sngMinor1X = sngPointX + lngLeftRight * (msng底径 * 0.5)
                    sngMinor2X = sngPointX - lngLeftRight * (msng底径 * 0.5)
                    If bln各寸法別記入 And Not bln断面図使用 Then
                        '山無しの位置を座金の分だけ移動
                        sngMajor1Y = sngPointY + lngLeftRight2 * sngSpringwasherLength
                        sngMajor2Y = sngMajor1Y
                        If Not bln通常作図 Then
                            sngMinor1Y = sngPointY + lngLeftRight2 * sngSpringwasherLength
                            sngMinor2Y = sngMinor1Y
                        End If
                    End If
                    If cbo図形種類.SelectedIndex = 2 Then
                        sngTip1Y = sngPointY + lngLeftRight2 * (msng首下長さ - msngヘッド長さ)
                    Else
                        sngTip1Y = sngPointY + lngLeftRight2 * msng首下長さ
                    End If
                    sngTip2Y = sngTip1Y
                    If cbo図形種類.SelectedIndex = 4 Or cbo図形種類.SelectedIndex = 5 Then
                        '面取り作図
                        sngTip1X = sngPointX + lngLeftRight * (msng底径 * 0.5 - msng首下長さ * 0.031)
                        ' The chamfer values match the horizontal branch, with the tip half-width
                        ' now taken in X. For example, ネジ径 10, 底径 8.5 and 首下長さ 30 again give 3.32
                        ' across and a major end 0.774 before the tip.
                        sngTip2X = sngPointX - lngLeftRight * (msng底径 * 0.5 - msng首下長さ * 0.031)
                        DblDist = (msngネジ径 - msng底径) * 0.5 / 0.969
                        DblDist2 = 0.031 * DblDist
                        sngMajorEnd1Y = sngTip1Y - lngLeftRight2 * DblDist
                        sngMajorEnd2Y = sngMajorEnd1Y
                        sngMajorEnd1X = sngPointX + lngLeftRight * (msngネジ径 * 0.5 - msng首下長さ * 0.031 + DblDist2)
                        sngMajorEnd2X = sngPointX - lngLeftRight * (msngネジ径 * 0.5 - msng首下長さ * 0.031 + DblDist2)
                    Else
                        sngTip1X = sngMinor1X
                        sngTip2X = sngMinor2X
                        If cbo図形種類.SelectedIndex = 6 Then
                            sngMajorEnd1Y = sngTip1Y
                        Else
                            sngMajorEnd1Y = sngTip1Y - lngLeftRight2 * ((msngネジ径 - msng底径) * 0.5)
                        End If
                        sngMajorEnd2Y = sngMajorEnd1Y
                        sngMajorEnd1X = sngMajor1X
                        sngMajorEnd2X = sngMajor2X
                    End If
                    If bln通常作図 Then
                        ' The thread end and the three runout cases follow the horizontal branch
                        ' along Y, with half-widths measured in X.
                        sngThreadEnd1Y = sngPointY + lngLeftRight2 * msng山無し長さ
                        sngThreadEnd2Y = sngThreadEnd1Y
                        sngThreadEnd1X = sngMajor1X
                        sngThreadEnd2X = sngMajor2X
                        LC_Kijyunsen = (msngネジ径 - msng底径) * 0.5
                        If Not bln断面図使用 And bln各寸法別記入 And sngSpringwasherLength > msng山無し長さ - LC_Kijyunsen Then
                            sngRunout1Y = sngPointY + lngLeftRight2 * sngSpringwasherLength
                            sngRunout2Y = sngRunout1Y
                            sngRunout1X = sngTip1X + lngLeftRight * (msng山無し長さ - sngSpringwasherLength)
                            sngRunout2X = sngTip2X - lngLeftRight * (msng山無し長さ - sngSpringwasherLength)
                        Else
                            If (msngネジ径 - msng底径) * 0.5 >= msng山無し長さ Then
                                sngRunout1Y = sngPointY
                            Else
                                sngRunout1Y = sngThreadEnd1Y - lngLeftRight2 * ((msngネジ径 - msng底径) * 0.5)
                            End If
                            sngRunout2Y = sngRunout1Y
                            sngRunout1X = sngMajor1X
                            sngRunout2X = sngMajor2X
                        End If
                    End If
                    ' The spring- and plain-washer points mirror the horizontal layout with X and
                    ' Y swapped, and the plain washer again starts where the spring washer ends.
                    If blnSpringWasher Then
                        sngSpringIn1Y = sngPointY
                        sngSpringIn2Y = sngPointY
                        sngSpringOut1Y = sngPointY
                        sngSpringOut2Y = sngPointY
                        sngSpringIn3Y = sngPointY + lngLeftRight2 * sngSpringwasherW
                        sngSpringIn4Y = sngSpringIn3Y
                        sngSpringOut3Y = sngSpringIn3Y
                        sngSpringOut4Y = sngSpringIn3Y
                        sngSpringIn1X = sngPointX + lngLeftRight * (sngUnderwasherD * 0.5)
                        sngSpringIn3X = sngSpringIn1X
                        sngSpringIn2X = sngPointX - lngLeftRight * (sngUnderwasherD * 0.5)
                        sngSpringIn4X = sngSpringIn2X
                        sngSpringOut1X = sngPointX + lngLeftRight * (sngSpringwasherD * 0.5)
                        sngSpringOut3X = sngSpringOut1X
                        sngSpringOut2X = sngPointX - lngLeftRight * (sngSpringwasherD * 0.5)
                        sngSpringOut4X = sngSpringOut2X
                    End If
                    If blnWasher Then
                        If blnSpringWasher Then
                            sngWasherIn1Y = sngSpringIn3Y
                        Else
                            sngWasherIn1Y = sngPointY
                        End If
                        sngWasherIn2Y = sngWasherIn1Y
                        sngWasherOut1Y = sngWasherIn1Y
                        sngWasherOut2Y = sngWasherIn1Y
                        sngWasherIn3Y = sngWasherIn1Y + lngLeftRight2 * sngUnderwasherChamfer
                        sngWasherIn4Y = sngWasherIn3Y
                        sngWasherOut3Y = sngWasherIn3Y
                        sngWasherOut4Y = sngWasherIn3Y
                        sngWasherIn1X = sngPointX + lngLeftRight * (sngUnderwasherDelta * 0.5)
                        sngWasherIn3X = sngWasherIn1X
                        sngWasherIn2X = sngPointX - lngLeftRight * (sngUnderwasherDelta * 0.5)
                        sngWasherIn4X = sngWasherIn2X
                        sngWasherOut1X = sngPointX + lngLeftRight * (sngUnderwasherW * 0.5)
                        sngWasherOut3X = sngWasherOut1X
                        sngWasherOut2X = sngPointX - lngLeftRight * (sngUnderwasherW * 0.5)
                        sngWasherOut4X = sngWasherOut2X
                    End If
                    '基準線の座標
                    Select Case cbo図形種類.SelectedIndex
                        Case 0, 1, 2
                            sngCenter1Y = sngHead3Y - lngLeftRight2 * msng余分長さ
                        Case Else
                            sngCenter1Y = sngMinor1Y - lngLeftRight2 * msng余分長さ
                    End Select
                    sngCenter2Y = sngTip1Y + lngLeftRight2 * msng余分長さ
                    ' The vertical centre line runs through sngPointX, from 余分長さ behind the head
                    ' or minor start to 余分長さ past the tip.
                    sngCenter1X = sngPointX
                    sngCenter2X = sngPointX
                Else
                    '傾いていた図形だったら
                    'X,Y軸に平行でないときの計算
                    dblAngleT = CDbl(sngKihonten2Y - gsng基準点1Y) / CDbl(sngKihonten2X - gsng基準点1X)
                    '基準点を通る斜線に垂直な線の傾き
                    dblAngleT2 = -1 / dblAngleT
                    ' The two earlier branches catch equal Y and equal X, so here dblAngleT is
                    ' finite and non-zero, and −1/dblAngleT is defined. Sqrt returns only a
                    ' magnitude, so lngLeftRight supplies the sign of every step along the axis.
                    If gsng基準点1X < sngKihonten2X Then
                        lngLeftRight = 1
                    Else
                        lngLeftRight = -1
                    End If
                    ' lngAboveUnder is +1 when point 2 lies below point 1.
                    If gsng基準点1Y > sngKihonten2Y Then
                        lngAboveUnder = 1
                    Else
                        lngAboveUnder = -1
                    End If

                    'ヘッド部分の座標を求める
                    DblDist = lngLeftRight * System.Math.Sqrt(msngヘッド長さ ^ 2 / (dblAngleT ^ 2 + 1))
                    ' A distance L along the axis splits into dx = ±L / Sqrt(m² + 1) and dy =
                    ' m·dx, where m is dblAngleT. For example, points (0,0) and (30,40) give m =
                    ' 4/3, so ヘッド長さ 5 gives dx = 3 and dy = 4.
                    DblDist2 = dblAngleT * DblDist
                    If cbo図形種類.SelectedIndex = 2 Then
                        ' For kind 2, sngPoint moves ヘッド長さ toward point 2 and DblX, DblY hold base
                        ' point 1 as the head end face. For the other kinds, sngPoint stays at
                        ' point 1 and DblX, DblY step back to the end face.
                        sngPointX = gsng基準点1X + DblDist
                        sngPointY = gsng基準点1Y + DblDist2
                        DblX = gsng基準点1X
                        DblY = gsng基準点1Y
                    Else
                        sngPointX = gsng基準点1X
                        sngPointY = gsng基準点1Y
                        DblX = gsng基準点1X - DblDist
                        DblY = gsng基準点1Y - DblDist2
                    End If
                    If bln各寸法別記入 Then
                        ' As in the horizontal case, base point 1 marks the washer face farther from the head.
                        DblDist = lngLeftRight * System.Math.Sqrt(sngSpringwasherLength ^ 2 / (dblAngleT ^ 2 + 1))
                        DblDist2 = dblAngleT * DblDist
                        sngPointX = sngPointX - DblDist
                        sngPointY = sngPointY - DblDist2
                        DblX = DblX - DblDist
                        DblY = DblY - DblDist2
                    End If
                    Select Case cbo図形種類.SelectedIndex
                        Case 0, 1, 2
                            ' The same split on the perpendicular slope dblAngleT2 places points
                            ' at a given half-width either side of the axis. lngAboveUnder picks
                            ' which side gets the + offset.
                            DblDist3 = lngAboveUnder * System.Math.Sqrt((msngヘッド径 * 0.5) ^ 2 / (dblAngleT2 ^ 2 + 1))
                            ' Continuing with m = 4/3, dblAngleT2 is −0.75, and ヘッド径 13 gives an
                            ' offset of 5.2 in X and 3.9 in Y. Point 2 above point 1 makes
                            ' lngAboveUnder −1, so DblDist3 = −5.2, dblAngleT3 = 3.9, and head
                            ' point 1 sits at sngPoint + (−5.2, 3.9).
                            dblAngleT3 = dblAngleT2 * DblDist3
                            sngHead1X = sngPointX + DblDist3
                            sngHead1Y = sngPointY + dblAngleT3
                            sngHead2X = sngPointX - DblDist3
                            sngHead2Y = sngPointY - dblAngleT3
                            sngHead3X = DblX + DblDist3
                            sngHead3Y = DblY + dblAngleT3
                            sngHead4X = DblX - DblDist3
                            sngHead4Y = DblY - dblAngleT3
                            If cbo図形種類.SelectedIndex = 1 Then
                                '正三角形作図
                                DblDist = System.Math.Sqrt((msngヘッド径 * 0.5) ^ 2 / 1.332929)
                                ' DblDist2 is the same half-width as in the other branches; only
                                ' its split across the slanted axis differs.
                                DblDist2 = 0.577 * DblDist
                                DblDist3 = lngAboveUnder * System.Math.Sqrt(DblDist2 ^ 2 / (dblAngleT2 ^ 2 + 1))
                                dblAngleT3 = dblAngleT2 * DblDist3
                                sngTri3X = DblX + DblDist3
                                sngTri3Y = DblY + dblAngleT3
                                sngTri4X = DblX - DblDist3
                                sngTri4Y = DblY - dblAngleT3
                                sngTri1X = sngPointX + DblDist3
                                sngTri1Y = sngPointY + dblAngleT3
                                sngTri2X = sngPointX - DblDist3
                                sngTri2Y = sngPointY - dblAngleT3
                            End If
                    End Select

                    '座標の平行移動
                    Select Case cbo図形種類.SelectedIndex
                        ' The major diameter starts one thread depth along the axis for kinds 2
                        ' and 3. It starts the washer stack thickness along when washers are drawn
                        ' without a section, and at the end face otherwise.
                        Case 2, 3
                            ' For example, with m = 4/3 a thread depth of 0.75 gives an axis step
                            ' of dx = 0.45 and dy = 0.6.
                            DblDist = lngLeftRight * System.Math.Sqrt(((msngネジ径 - msng底径) * 0.5) ^ 2 / (dblAngleT ^ 2 + 1))
                            DblDist2 = dblAngleT * DblDist
                        Case Else
                            If bln各寸法別記入 And Not bln断面図使用 Then
                                DblDist = lngLeftRight * System.Math.Sqrt(sngSpringwasherLength ^ 2 / (dblAngleT ^ 2 + 1))
                                DblDist2 = dblAngleT * DblDist
                            Else
                                DblDist = 0
                                DblDist2 = 0
                            End If
                    End Select
                    ' DblX and DblY now hold the start of the major lines on the axis. The
                    ' perpendicular half-width is added next.
                    DblX = sngPointX + DblDist
                    DblY = sngPointY + DblDist2
                    'ネジ大径
                    DblDist3 = lngAboveUnder * System.Math.Sqrt((msngネジ径 * 0.5) ^ 2 / (dblAngleT2 ^ 2 + 1))
                    ' For example, ネジ径 10 with dblAngleT2 −0.75 gives a perpendicular offset of 4
                    ' in X and 3 in Y.
                    dblAngleT3 = dblAngleT2 * DblDist3
                    sngMajor1X = DblX + DblDist3
                    sngMajor1Y = DblY + dblAngleT3
                    sngMajor2X = DblX - DblDist3
                    sngMajor2Y = DblY - dblAngleT3
                    'ネジ底径
                    If bln通常作図 Then
                        ' This gives the same minor start as the horizontal branch: 山無し長さ when an
                        ' unthreaded part is drawn, the washer stack when the washer check
                        ' cancelled it, and the end face otherwise.
                        DblDist = lngLeftRight * System.Math.Sqrt(msng山無し長さ ^ 2 / (dblAngleT ^ 2 + 1))
                        DblDist2 = dblAngleT * DblDist
                    ElseIf bln各寸法別記入 And Not bln断面図使用 Then
                        DblDist = lngLeftRight * System.Math.Sqrt(sngSpringwasherLength ^ 2 / (dblAngleT ^ 2 + 1))
                        DblDist2 = dblAngleT * DblDist
                    Else
                        DblDist = 0
                        DblDist2 = 0
                    End If
                    DblX = sngPointX + DblDist
                    DblY = sngPointY + DblDist2
                    DblDist3 = lngAboveUnder * System.Math.Sqrt((msng底径 * 0.5) ^ 2 / (dblAngleT2 ^ 2 + 1))
                    dblAngleT3 = dblAngleT2 * DblDist3
                    sngMinor1X = DblX + DblDist3
                    sngMinor1Y = DblY + dblAngleT3
                    sngMinor2X = DblX - DblDist3
                    sngMinor2Y = DblY - dblAngleT3
                    '首下
                    If cbo図形種類.SelectedIndex = 2 Then
                        ' Kind 2 again measures 首下長さ from base point 1, so the head length is
                        ' taken off.
                        DblDist = lngLeftRight * System.Math.Sqrt((msng首下長さ - msngヘッド長さ) ^ 2 / (dblAngleT ^ 2 + 1))
                    Else
                        DblDist = lngLeftRight * System.Math.Sqrt(msng首下長さ ^ 2 / (dblAngleT ^ 2 + 1))
                    End If
                    DblDist2 = dblAngleT * DblDist
                    DblX = sngPointX + DblDist
                    DblY = sngPointY + DblDist2
                    ' For kinds other than 4 and 5, DblDist3 and dblAngleT3 still hold the
                    ' minor-radius offset from the 底径 step above, so the tip points land on the
                    ' minor diameter. No step between there and here may overwrite them.
                    If cbo図形種類.SelectedIndex = 4 Or cbo図形種類.SelectedIndex = 5 Then
                        '面取り作図
                        DblDist3 = lngAboveUnder * System.Math.Sqrt((msng底径 * 0.5 - msng首下長さ * 0.031) ^ 2 / (dblAngleT2 ^ 2 + 1))
                        dblAngleT3 = dblAngleT2 * DblDist3
                    End If
                    sngTip1X = DblX + DblDist3
                    sngTip1Y = DblY + dblAngleT3
                    sngTip2X = DblX - DblDist3
                    sngTip2Y = DblY - dblAngleT3
                    If cbo図形種類.SelectedIndex = 4 Or cbo図形種類.SelectedIndex = 5 Then
                        ' For kinds 4 and 5, DblDist3 first holds the chamfer length along the
                        ' axis, with the same numbers as the horizontal branch (about 0.774 for
                        ' ネジ径 10 and 底径 8.5). It is then reused for the perpendicular offset.
                        DblDist3 = (msngネジ径 - msng底径) * 0.5 / 0.969
                        ' LC_Kijyunsen holds the small widening of the major end, about 0.024 in
                        ' that example.
                        LC_Kijyunsen = 0.031 * DblDist3
                        DblDist = lngLeftRight * System.Math.Sqrt((msng首下長さ - DblDist3) ^ 2 / (dblAngleT ^ 2 + 1))
                        DblDist2 = dblAngleT * DblDist
                        DblX = sngPointX + DblDist
                        DblY = sngPointY + DblDist2
                        DblDist3 = lngAboveUnder * System.Math.Sqrt((msngネジ径 * 0.5 - msng首下長さ * 0.031 + LC_Kijyunsen) ^ 2 / (dblAngleT2 ^ 2 + 1))
                        dblAngleT3 = dblAngleT2 * DblDist3
                    Else
                        ' As in the horizontal branch, the major lines end one thread depth before
                        ' the tip, and kind 2 also takes off the head length. Kind 6 runs them all
                        ' the way to the tip.
                        Select Case cbo図形種類.SelectedIndex
                            Case 2
                                DblDist = lngLeftRight * System.Math.Sqrt((msng首下長さ - msngヘッド長さ - (msngネジ径 - msng底径) * 0.5) ^ 2 / (dblAngleT ^ 2 + 1))
                            Case 6
                                DblDist = lngLeftRight * System.Math.Sqrt(msng首下長さ ^ 2 / (dblAngleT ^ 2 + 1))
                            Case Else
                                DblDist = lngLeftRight * System.Math.Sqrt((msng首下長さ - (msngネジ径 - msng底径) * 0.5) ^ 2 / (dblAngleT ^ 2 + 1))
                        End Select
                        DblDist2 = dblAngleT * DblDist
                        DblX = sngPointX + DblDist
                        DblY = sngPointY + DblDist2
                        DblDist3 = lngAboveUnder * System.Math.Sqrt((msngネジ径 * 0.5) ^ 2 / (dblAngleT2 ^ 2 + 1))
                        dblAngleT3 = dblAngleT2 * DblDist3
                    End If
                    ' The MajorEnd points use whatever DblDist3 the chosen branch left: the
                    ' adjusted half-width for kinds 4 and 5, and the major radius for the other
                    ' kinds.
                    sngMajorEnd1X = DblX + DblDist3
                    sngMajorEnd1Y = DblY + dblAngleT3
                    sngMajorEnd2X = DblX - DblDist3
                    sngMajorEnd2Y = DblY - dblAngleT3
                    If bln通常作図 Then
                        '山無し位置の計算
                        DblDist = lngLeftRight * System.Math.Sqrt(msng山無し長さ ^ 2 / (dblAngleT ^ 2 + 1))
                        DblDist2 = dblAngleT * DblDist
                        DblX = sngPointX + DblDist
                        DblY = sngPointY + DblDist2
                        DblDist3 = lngAboveUnder * System.Math.Sqrt((msngネジ径 * 0.5) ^ 2 / (dblAngleT2 ^ 2 + 1))
                        dblAngleT3 = dblAngleT2 * DblDist3
                        sngThreadEnd1X = DblX + DblDist3
                        sngThreadEnd1Y = DblY + dblAngleT3
                        sngThreadEnd2X = DblX - DblDist3
                        sngThreadEnd2Y = DblY - dblAngleT3
                        LC_Kijyunsen = (msngネジ径 - msng底径) * 0.5
                        ' Same three runout cases as the horizontal branch. In the first case the
                        ' perpendicular half-width is the minor radius plus the unthreaded length
                        ' left past the washers.
                        If Not bln断面図使用 And bln各寸法別記入 And sngSpringwasherLength > msng山無し長さ - LC_Kijyunsen Then
                            DblDist = lngLeftRight * System.Math.Sqrt(sngSpringwasherLength ^ 2 / (dblAngleT ^ 2 + 1))
                            DblDist2 = dblAngleT * DblDist
                            DblX = sngPointX + DblDist
                            DblY = sngPointY + DblDist2
                            DblDist3 = lngAboveUnder * System.Math.Sqrt((msng底径 * 0.5 + (msng山無し長さ - sngSpringwasherLength)) ^ 2 / (dblAngleT2 ^ 2 + 1))
                            dblAngleT3 = dblAngleT2 * DblDist3
                            sngRunout1X = DblX + DblDist3
                            sngRunout1Y = DblY + dblAngleT3
                            sngRunout2X = DblX - DblDist3
                            sngRunout2Y = DblY - dblAngleT3
                        ElseIf (msngネジ径 - msng底径) * 0.5 >= msng山無し長さ Then
                            'ネジ大径
                            sngRunout1X = sngMajor1X
                            sngRunout1Y = sngMajor1Y
                            sngRunout2X = sngMajor2X
                            sngRunout2Y = sngMajor2Y
                        Else
                            ' Third case: the runout starts one thread depth before the thread
                            ' end. For example, 山無し長さ 10 and a depth of 0.75 put it 9.25 along the
                            ' axis.
                            DblDist = lngLeftRight * System.Math.Sqrt((msng山無し長さ - (msngネジ径 - msng底径) * 0.5) ^ 2 / (dblAngleT ^ 2 + 1))
                            DblDist2 = dblAngleT * DblDist
                            DblX = sngPointX + DblDist
                            DblY = sngPointY + DblDist2
                            ' DblDist3 and dblAngleT3 still hold the major-radius offset set at
                            ' the thread-end step, so both runout points sit on the major
                            ' diameter.
                            sngRunout1X = DblX + DblDist3
                            sngRunout1Y = DblY + dblAngleT3
                            sngRunout2X = DblX - DblDist3
                            sngRunout2Y = DblY - dblAngleT3
                        End If
                    End If
                    If blnSpringWasher Then
                        ' The spring washer spans sngSpringwasherW along the axis from sngPoint.
                        ' DblDist3 is recomputed for the inner and outer diameters in turn.
                        DblDist = lngLeftRight * System.Math.Sqrt(sngSpringwasherW ^ 2 / (dblAngleT ^ 2 + 1))
                        DblDist2 = dblAngleT * DblDist
                        DblX = sngPointX + DblDist
                        DblY = sngPointY + DblDist2
                        DblDist3 = lngAboveUnder * System.Math.Sqrt((sngUnderwasherD * 0.5) ^ 2 / (dblAngleT2 ^ 2 + 1))
                        dblAngleT3 = dblAngleT2 * DblDist3
                        sngSpringIn1X = sngPointX + DblDist3
                        sngSpringIn1Y = sngPointY + dblAngleT3
                        sngSpringIn2X = sngPointX - DblDist3
                        sngSpringIn2Y = sngPointY - dblAngleT3
                        sngSpringIn3X = DblX + DblDist3
                        sngSpringIn3Y = DblY + dblAngleT3
                        sngSpringIn4X = DblX - DblDist3
                        sngSpringIn4Y = DblY - dblAngleT3
                        DblDist3 = lngAboveUnder * System.Math.Sqrt((sngSpringwasherD * 0.5) ^ 2 / (dblAngleT2 ^ 2 + 1))
                        dblAngleT3 = dblAngleT2 * DblDist3
                        sngSpringOut1X = sngPointX + DblDist3
                        sngSpringOut1Y = sngPointY + dblAngleT3
                        sngSpringOut2X = sngPointX - DblDist3
                        sngSpringOut2Y = sngPointY - dblAngleT3
                        sngSpringOut3X = DblX + DblDist3
                        sngSpringOut3Y = DblY + dblAngleT3
                        sngSpringOut4X = DblX - DblDist3
                        sngSpringOut4Y = DblY - dblAngleT3
                    End If
                    If blnWasher Then
                        If blnSpringWasher Then
                            ' With both washers, DblX and DblY start at the far face of the spring
                            ' washer; otherwise they start at sngPoint.
                            DblDist = lngLeftRight * System.Math.Sqrt(sngSpringwasherW ^ 2 / (dblAngleT ^ 2 + 1))
                            DblDist2 = dblAngleT * DblDist
                            DblX = sngPointX + DblDist
                            DblY = sngPointY + DblDist2
                        Else
                            DblX = sngPointX
                            DblY = sngPointY
                        End If
                        ' The plain washer spans sngUnderwasherChamfer along the axis, starting
                        ' after the spring washer when one is drawn.
                        DblDist = lngLeftRight * System.Math.Sqrt(sngUnderwasherChamfer ^ 2 / (dblAngleT ^ 2 + 1))
                        ' For example, row 5 with both washers spans the plain washer from 2 to
                        ' 3.6 along the axis.
                        DblDist2 = dblAngleT * DblDist
                        DblX2 = DblX + DblDist
                        DblY2 = DblY + DblDist2
                        DblDist3 = lngAboveUnder * System.Math.Sqrt((sngUnderwasherDelta * 0.5) ^ 2 / (dblAngleT2 ^ 2 + 1))
                        dblAngleT3 = dblAngleT2 * DblDist3
                        sngWasherIn1X = DblX + DblDist3
                        sngWasherIn1Y = DblY + dblAngleT3
                        sngWasherIn2X = DblX - DblDist3
                        sngWasherIn2Y = DblY - dblAngleT3
                        sngWasherIn3X = DblX2 + DblDist3
                        sngWasherIn3Y = DblY2 + dblAngleT3
                        sngWasherIn4X = DblX2 - DblDist3
                        sngWasherIn4Y = DblY2 - dblAngleT3
                        DblDist3 = lngAboveUnder * System.Math.Sqrt((sngUnderwasherW * 0.5) ^ 2 / (dblAngleT2 ^ 2 + 1))
                        dblAngleT3 = dblAngleT2 * DblDist3
                        sngWasherOut1X = DblX + DblDist3
                        sngWasherOut1Y = DblY + dblAngleT3
                        sngWasherOut2X = DblX - DblDist3
                        sngWasherOut2Y = DblY - dblAngleT3
                        sngWasherOut3X = DblX2 + DblDist3
                        sngWasherOut3Y = DblY2 + dblAngleT3
                        sngWasherOut4X = DblX2 - DblDist3
                        sngWasherOut4Y = DblY2 - dblAngleT3
                    End If
                    '基準線の座標
                    Select Case cbo図形種類.SelectedIndex
                        Case 0, 1, 2
                            ' For headed kinds sngPoint is the bearing face, so stepping back
                            ' ヘッド長さ + 余分長さ places the start 余分長さ behind the head end face. This
                            ' includes kind 2, whose end face is base point 1 or, with washers,
                            ' the point moved back from it.
                            LC_Kijyunsen = msngヘッド長さ + msng余分長さ
                        Case Else
                            LC_Kijyunsen = msng余分長さ
                    End Select
                    ' (0 − lngLeftRight) points away from the tip, so the centre line starts
                    ' behind the head by 余分長さ.
                    DblDist = (0 - lngLeftRight) * System.Math.Sqrt(LC_Kijyunsen ^ 2 / (dblAngleT ^ 2 + 1))
                    DblDist2 = dblAngleT * DblDist
                    sngCenter1X = sngPointX + DblDist
                    sngCenter1Y = sngPointY + DblDist2
                    ' The centre line ends 余分長さ past the tip. Kind 2 again takes the head length
                    ' off.
                    If cbo図形種類.SelectedIndex = 2 Then
                        ' For example, 首下長さ 30 and 余分長さ 2 put the end 32 along the axis from
                        ' sngPoint, or 27 for kind 2 with ヘッド長さ 5.
                        DblDist = lngLeftRight * System.Math.Sqrt((msng首下長さ - msngヘッド長さ + msng余分長さ) ^ 2 / (dblAngleT ^ 2 + 1))
                    Else
                        DblDist = lngLeftRight * System.Math.Sqrt((msng首下長さ + msng余分長さ) ^ 2 / (dblAngleT ^ 2 + 1))
                    End If
                    DblDist2 = dblAngleT * DblDist
                    sngCenter2X = sngPointX + DblDist
                    sngCenter2Y = sngPointY + DblDist2
                End If
            End If
            'ヘッド部分の作図
            Select Case cbo図形種類.SelectedIndex
                ' Every outline segment below goes through 出力補助 with the same handle, bln垂直ブリッジ,
                ' lngPosition and bln両図形同時出力, so each segment receives the same output options.
                Case 0, 1, 2
                    ' For kind 2 the head sides run from the end-face corners straight to the
                    ' start of the minor lines, so they slant when ヘッド径 and 底径 differ. No separate
                    ' bearing-face line is drawn for kind 2.
                    If cbo図形種類.SelectedIndex = 2 Then
                        出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngHead3X, sngHead3Y, sngMinor1X, sngMinor1Y)
                        出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngHead4X, sngHead4Y, sngMinor2X, sngMinor2Y)
                    Else
                        出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngHead3X, sngHead3Y, sngHead1X, sngHead1Y)
                        出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngHead4X, sngHead4Y, sngHead2X, sngHead2Y)
                        ' Outside sectional view the head is closed by a line across its bearing
                        ' face. In section the bearing-face lines stop at the major diameter, or
                        ' at the minor diameter when there is no unthreaded part.
                        If bln断面図使用 = False Then
                            出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngHead1X, sngHead1Y, sngHead2X, sngHead2Y)
                        Else
                            ' In section with 山無し長さ exactly 0, the bearing-face lines run to the
                            ' minor start, because the major lines start at the same face.
                            If msng山無し長さ = 0 Then
                                出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngHead1X, sngHead1Y, sngMinor1X, sngMinor1Y)
                                出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngHead2X, sngHead2Y, sngMinor2X, sngMinor2Y)
                            Else
                                出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngHead1X, sngHead1Y, sngMajor1X, sngMajor1Y)
                                出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngHead2X, sngHead2Y, sngMajor2X, sngMajor2Y)
                            End If
                        End If
                    End If
                    '頭部端面の作図
                    出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngHead3X, sngHead3Y, sngHead4X, sngHead4Y)
                    ' The flat lines on the head side are drawn only outside sectional view.
                    If cbo図形種類.SelectedIndex = 1 And bln断面図使用 = False Then
                        出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngTri3X, sngTri3Y, sngTri1X, sngTri1Y)
                        出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngTri4X, sngTri4Y, sngTri2X, sngTri2Y)
                    End If
            End Select
            Select Case cbo図形種類.SelectedIndex
                ' These lines form the end-face chamfer, from the minor start out to the major
                ' start one thread depth along the axis.
                Case 2, 3
                    '底面の作図
                    出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngMinor1X, sngMinor1Y, sngMajor1X, sngMajor1Y)
                    出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngMinor2X, sngMinor2Y, sngMajor2X, sngMajor2Y)
                    ' Kind 3 always draws the end-face line across the minor diameter; kind 2
                    ' draws it only outside sectional view.
                    If cbo図形種類.SelectedIndex = 3 Or bln断面図使用 = False Then
                        出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngMinor1X, sngMinor1Y, sngMinor2X, sngMinor2Y)
                    End If
                ' Kinds 4 and 5 close the start end with one line across the major diameter.
                Case 4, 5
                    出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngMajor1X, sngMajor1Y, sngMajor2X, sngMajor2Y)
            End Select
            '大径
            出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngMajor1X, sngMajor1Y, sngMajorEnd1X, sngMajorEnd1Y)
            出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngMajor2X, sngMajor2Y, sngMajorEnd2X, sngMajorEnd2Y)
            '底径
            出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngMinor1X, sngMinor1Y, sngTip1X, sngTip1Y)
            出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngMinor2X, sngMinor2Y, sngTip2X, sngTip2Y)
            ' Kind 6 has no tapered tip: the major line already reaches the tip, and these two
            ' lines close both ends across the major diameter.
            If cbo図形種類.SelectedIndex = 6 Then
                出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngMajorEnd1X, sngMajorEnd1Y, sngMajorEnd2X, sngMajorEnd2Y)
                出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngMajor1X, sngMajor1Y, sngMajor2X, sngMajor2Y)
            Else
                '先端部分の作図
                出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngMajorEnd1X, sngMajorEnd1Y, sngTip1X, sngTip1Y)
                出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngMajorEnd2X, sngMajorEnd2Y, sngTip2X, sngTip2Y)
                出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngTip1X, sngTip1Y, sngTip2X, sngTip2Y)
            End If
            '山無しの作図
            If bln通常作図 Then
                ' The thread-end line across the major diameter is left out in sectional view.
                If bln断面図使用 = False Then
                    出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngThreadEnd1X, sngThreadEnd1Y, sngThreadEnd2X, sngThreadEnd2Y)
                End If
                出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngRunout1X, sngRunout1Y, sngMinor1X, sngMinor1Y)
                出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngRunout2X, sngRunout2Y, sngMinor2X, sngMinor2Y)
            End If
            '座金
            If blnSpringWasher Then
                出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngSpringOut1X, sngSpringOut1Y, sngSpringOut3X, sngSpringOut3Y)
                出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngSpringOut2X, sngSpringOut2Y, sngSpringOut4X, sngSpringOut4Y)
                出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngSpringIn1X, sngSpringIn1Y, sngSpringIn3X, sngSpringIn3Y)
                出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngSpringIn2X, sngSpringIn2Y, sngSpringIn4X, sngSpringIn4Y)
                出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngSpringOut1X, sngSpringOut1Y, sngSpringIn1X, sngSpringIn1Y)
                出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngSpringOut2X, sngSpringOut2Y, sngSpringIn2X, sngSpringIn2Y)
                出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngSpringOut3X, sngSpringOut3Y, sngSpringIn3X, sngSpringIn3Y)
                出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngSpringOut4X, sngSpringOut4Y, sngSpringIn4X, sngSpringIn4Y)
            End If
            ' The two outer lines of the plain washer are drawn in both views; only the lines that
            ' close the profile differ.
            If blnWasher Then
                出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngWasherOut1X, sngWasherOut1Y, sngWasherOut3X, sngWasherOut3Y)
                出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngWasherOut2X, sngWasherOut2Y, sngWasherOut4X, sngWasherOut4Y)
                ' In section the plain washer gets its full profile on each side. Otherwise the
                ' outer rectangle is closed by lines across the full width at both faces.
                If bln断面図使用 Then
                    出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngWasherIn1X, sngWasherIn1Y, sngWasherIn3X, sngWasherIn3Y)
                    出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngWasherIn2X, sngWasherIn2Y, sngWasherIn4X, sngWasherIn4Y)
                    出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngWasherOut1X, sngWasherOut1Y, sngWasherIn1X, sngWasherIn1Y)
                    出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngWasherOut2X, sngWasherOut2Y, sngWasherIn2X, sngWasherIn2Y)
                    出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngWasherOut3X, sngWasherOut3Y, sngWasherIn3X, sngWasherIn3Y)
                    出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngWasherOut4X, sngWasherOut4Y, sngWasherIn4X, sngWasherIn4Y)
                Else
                    出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngWasherOut1X, sngWasherOut1Y, sngWasherOut2X, sngWasherOut2Y)
                    出力補助(lngMCommandHead, bln垂直ブリッジ, lngPosition, bln両図形同時出力, sngWasherOut3X, sngWasherOut3Y, sngWasherOut4X, sngWasherOut4Y)
                End If
            End If
            ' The centre line is sent only after every outline segment.
            If chk基準線使用.Checked Then
                If bln垂直ブリッジ Then
                    ' With rdo作図数_1 checked, the centre-line Y values are used as computed.
                    sngCenterLine1Y = sngCenter1Y
                    sngCenterLine2Y = sngCenter2Y
                Else
                    ' The centre-line ends get the same lngPosition × PCD/2 offset in Y from base
                    ' point 1. Here DblDist2 and dblAngleT3 hold only the Y offsets of the two
                    ' ends.
                    DblDist2 = sngCenter1Y - gsng基準点1Y
                    ' With rdo作図数_1 off, the axis is always horizontal through base point 1, so
                    ' both Y offsets are 0 here.
                    dblAngleT3 = sngCenter2Y - gsng基準点1Y
                    ' For example, base point Y 0, PCD 100 and lngPosition 1 give Y 50 for both
                    ' ends, and lngPosition −1 gives −50.
                    sngCenterLine1Y = gsng基準点1Y + lngPosition * msngPCD * 0.5 + DblDist2
                    sngCenterLine2Y = gsng基準点1Y + lngPosition * msngPCD * 0.5 + dblAngleT3
                End If

                ' Only the Y values are shifted; the X ends stay as computed for the axis.
                Call 基準線出力(lngMCommandHead, gcon基準線_直線, sngCenter1X, sngCenterLine1Y, sngCenter2X, sngCenterLine2Y, 0, 0)
                ' With both outputs on, a second copy of the centre line goes at −PCD/2.
                If bln垂直ブリッジ = False And bln両図形同時出力 Then
                    '芯をずらしているから
                    sngCenterLine1Y = gsng基準点1Y - msngPCD * 0.5 + DblDist2
                    sngCenterLine2Y = gsng基準点1Y - msngPCD * 0.5 + dblAngleT3

                    Call 基準線出力(lngMCommandHead, gcon基準線_直線, sngCenter1X, sngCenterLine1Y, sngCenter2X, sngCenterLine2Y, 0, 0)
                End If
            End If
        End If
    End Sub
#End Region
End Class

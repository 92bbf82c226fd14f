' Turns hole and shaft data into drawing command text, which MSG送信 sends to the window handle
' LthWnd. 平面穴出力 either sends a whole circle for a hole, or works out where the hole meets the
' outer or inner boundary circle around a given center and sends an arc between those points. A
' hole that crosses both boundaries yields two arcs, and one that lies between them without
' crossing either yields nothing. 軸出力 reads the TM_軸 row for one figure number, may send dimension
' settings, and picks from the drawing type which of the front, side and back views to draw,
' calling them in that order. Between views it lets pending input be processed, and it stops early
' when the shared flag gblnキャンセル is set.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Partial Module bas出力

    ''' <summary>
    ''' Draws one hole: sng中心X/Y and the two 無し範囲 radii give the boundary circles, sng穴中心X/Y and
    ''' sng穴半径 give the hole, and sngPCD半径 is compared against the radii to decide which case
    ''' applies.
    ''' </summary>
    Public Sub 平面穴出力(ByVal LthWnd As Long, ByVal sng中心X As Single, ByVal _
                            sng中心Y As Single, ByVal sng無し範囲外半径 As Single, ByVal _
                            sng無し範囲内半径 As Single, ByVal sng穴中心X As Single, ByVal _
                            sng穴中心Y As Single, ByVal sng穴半径 As Single, ByVal _
                            sngPCD半径 As Single)


        Dim strデータ As String

        Dim dblA As Double
        Dim dblB As Double
        Dim dblC As Double
        Dim dbl判別式 As Double
        Dim lngプラスマイナス As Integer
        Dim sngY候補1 As Single
        Dim sng距離1 As Single
        Dim sngY候補2 As Single
        Dim sng距離2 As Single
        Dim sng円交点K2X As Single
        Dim sng円交点K2Y As Single
        Dim sng円交点K1X As Single
        Dim sng円交点K1Y As Single
        Dim sng差X As Single
        Dim sng差Y As Single

        ' A whole circle is sent when sngPCD半径 is zero or the hole touches neither boundary. With
        ' PCD 10, hole radius 2 and outer radius 8, 10 - 2 >= 8 holds, so the hole sits wholly
        ' outside.
        If sngPCD半径 = 0 Or sngPCD半径 - sng穴半径 >= sng無し範囲外半径 Or sngPCD半径 + sng穴半径 <= sng無し範囲内半径 Then
            ' The circle is given by its center, then the point straight above it at distance
            ' sng穴半径. Format 0.#### writes up to four decimals with no trailing zeros.
            strデータ = "_CIRCLE " & sng穴中心X.ToString("0.####") & "," & sng穴中心Y.ToString("0.####") & vbCr & _
                        sng穴中心X.ToString("0.####") & "," & (sng穴中心Y + sng穴半径).ToString("0.####") & vbCr
            Call MSG送信(LthWnd, strデータ)
        Else
            ' The hole crosses the outer boundary, so it is cut at the two points where the
            ' circles meet.
            If sngPCD半径 - sng穴半径 < sng無し範囲外半径 And _
                    sngPCD半径 + sng穴半径 > sng無し範囲外半径 Then

                ' Working relative to the hole center makes the hole x²+y²=r² and the boundary
                ' (x-差X)²+(y-差Y)²=R². Subtracting gives a line, and putting it back gives the
                ' quadratic A·x²+B·x+C=0.
                sng差X = sng中心X - sng穴中心X
                sng差Y = sng中心Y - sng穴中心Y

                '計算
                dblA = 4 * (sng差X ^ 2 + sng差Y ^ 2)

                dblB = 4 * sng差X * (sng無し範囲外半径 ^ 2 - sng差X ^ 2 - _
                        sng穴半径 ^ 2 - sng差Y ^ 2)

                dblC = sng穴半径 ^ 2 * (sng差X ^ 2 - sng差Y ^ 2 - _
                        sng無し範囲外半径 ^ 2) + sng差X ^ 2 * sng差Y ^ 2 - _
                        sng差X ^ 2 * sng無し範囲外半径 ^ 2 - sng差Y ^ 2 * _
                        sng無し範囲外半径 ^ 2

                dblC = dblC * 2 + sng差X ^ 4 + sng差Y ^ 4 + _
                         sng穴半径 ^ 4 + sng無し範囲外半径 ^ 4

                ' Worked case: hole at the origin with r=1, 差X=2, 差Y=0, R=2 gives A=16, B=-8, C=1
                ' and a discriminant of 0, so x=0.25 and y=±0.968. When 差Y is 0, both meeting
                ' points share one x.
                dbl判別式 = dblB ^ 2 - 4 * dblA * dblC

                If sng差Y > 0 Then
                    lngプラスマイナス = -1
                Else
                    lngプラスマイナス = 1
                End If

                ' Math.Abs keeps a slightly negative discriminant, caused by Single rounding, from
                ' turning into NaN.
                sng円交点K1X = (-dblB + lngプラスマイナス * Math.Sqrt(Math.Abs(dbl判別式))) / _
                        (2 * dblA)

                sngY候補1 = CSng(Math.Sqrt(Math.Abs(sng穴半径 ^ 2 - sng円交点K1X ^ 2)))
                sngY候補2 = CSng(-Math.Sqrt(Math.Abs(sng穴半径 ^ 2 - sng円交点K1X ^ 2)))
                sng円交点K1X = sng穴中心X + sng円交点K1X

                ' With 差Y at 0 the distance test cannot tell the two y values apart, so the sign
                ' of 差X decides. In the worked case K1 gets +0.968 and K2 gets -0.968.
                If sng差Y = 0 Then
                    If sng差X > 0 Then
                        sng円交点K1Y = sngY候補1
                    Else
                        sng円交点K1Y = sngY候補2
                    End If
                Else
                    ' The y candidate kept is the one whose 距離計算 result from the boundary center
                    ' lies closer to the boundary radius, since only one of ±y lies on both
                    ' circles for this x.
                    sng距離1 = 距離計算(sng中心X, sng中心Y, sng円交点K1X, sng穴中心Y + sngY候補1)
                    sng距離2 = 距離計算(sng中心X, sng中心Y, _
                        sng円交点K1X, sng穴中心Y + sngY候補2)
                    If Math.Abs(sng距離1 - sng無し範囲外半径) < Math.Abs(sng距離2 - _
                                            sng無し範囲外半径) Then
                        sng円交点K1Y = sngY候補1
                    Else
                        sng円交点K1Y = sngY候補2
                    End If
                End If

                ' Converts the chosen relative y back to drawing coordinates.
                sng円交点K1Y = sng穴中心Y + sng円交点K1Y

                If sng差Y > 0 Then
                    lngプラスマイナス = 1
                Else
                    lngプラスマイナス = -1
                End If

                sng円交点K2X = (-dblB + lngプラスマイナス * Math.Sqrt(Math.Abs(dbl判別式))) / _
                            (2 * dblA)

                sngY候補1 = CSng(Math.Sqrt(Math.Abs(sng穴半径 ^ 2 - _
                             sng円交点K2X ^ 2)))
                sngY候補2 = CSng(-Math.Sqrt(Math.Abs(sng穴半径 ^ 2 - _
                              sng円交点K2X ^ 2)))
                sng円交点K2X = sng穴中心X + sng円交点K2X

                If sng差Y = 0 Then
                    If sng差X > 0 Then
                        sng円交点K2Y = sngY候補2
                    Else
                        sng円交点K2Y = sngY候補1
                    End If
                Else
                    sng距離1 = 距離計算(sng中心X, sng中心Y, _
                        sng円交点K2X, sng穴中心Y + sngY候補1)
                    sng距離2 = 距離計算(sng中心X, sng中心Y, _
                        sng円交点K2X, sng穴中心Y + sngY候補2)
                    If Math.Abs(sng距離1 - sng無し範囲外半径) < Math.Abs(sng距離2 - _
                                            sng無し範囲外半径) Then
                        sng円交点K2Y = sngY候補1
                    Else
                        sng円交点K2Y = sngY候補2
                    End If
                End If

                sng円交点K2Y = sng穴中心Y + sng円交点K2Y

                'データ送信
                strデータ = "_ARC" & vbCr & "C" & vbCr & _
                            sng穴中心X.ToString("0.####") & "," & sng穴中心Y.ToString("0.####") & vbCr & _
                            sng円交点K1X.ToString("0.####") & "," & sng円交点K1Y.ToString("0.####") & vbCr & _
                            sng円交点K2X.ToString("0.####") & "," & sng円交点K2Y.ToString("0.####") & vbCr
                ' The arc command gives the hole center, then the start point K1, then the end
                ' point K2.
                Call MSG送信(LthWnd, strデータ)
            End If

            ' Same intersection for the inner boundary. This check is independent of the outer
            ' one, so both arcs can be sent for one hole.
            If sngPCD半径 - sng穴半径 < sng無し範囲内半径 And _
                    sngPCD半径 + sng穴半径 > sng無し範囲内半径 Then

                sng差X = sng中心X - sng穴中心X
                sng差Y = sng中心Y - sng穴中心Y

                '計算
                dblA = 4 * (sng差X ^ 2 + sng差Y ^ 2)

                dblB = 4 * sng差X * (sng無し範囲内半径 ^ 2 - sng差X ^ 2 - _
                        sng穴半径 ^ 2 - sng差Y ^ 2)

                dblC = sng穴半径 ^ 2 * (sng差X ^ 2 - sng差Y ^ 2 - _
                        sng無し範囲内半径 ^ 2) + sng差X ^ 2 * sng差Y ^ 2 - _
                        sng差X ^ 2 * sng無し範囲内半径 ^ 2 - sng差Y ^ 2 * _
                        sng無し範囲内半径 ^ 2

                dblC = dblC * 2 + sng差X ^ 4 + sng差Y ^ 4 + _
                         sng穴半径 ^ 4 + sng無し範囲内半径 ^ 4

                dbl判別式 = dblB ^ 2 - 4 * dblA * dblC

                ' The roots go to K2 first and K1 second, the reverse of the outer case. Start and
                ' end therefore swap, and the arc covers the opposite side of the hole.
                If sng差Y > 0 Then
                    lngプラスマイナス = -1
                Else
                    lngプラスマイナス = 1
                End If

                sng円交点K2X = (-dblB + lngプラスマイナス * Math.Sqrt(Math.Abs(dbl判別式))) / _
                        (2 * dblA)

                sngY候補1 = CSng(Math.Sqrt(Math.Abs(sng穴半径 ^ 2 - sng円交点K2X ^ 2)))
                sngY候補2 = CSng(-Math.Sqrt(Math.Abs(sng穴半径 ^ 2 - sng円交点K2X ^ 2)))
                sng円交点K2X = sng穴中心X + sng円交点K2X

                ' The ±y choice for 差Y equal to 0 is also mirrored compared with the outer block.
                If sng差Y = 0 Then
                    If sng差X > 0 Then
                        sng円交点K2Y = sngY候補1
                    Else
                        sng円交点K2Y = sngY候補2
                    End If
                Else
                    sng距離1 = 距離計算(sng中心X, sng中心Y, sng円交点K2X, sng穴中心Y + sngY候補1)
                    sng距離2 = 距離計算(sng中心X, sng中心Y, _
                            sng円交点K2X, sng穴中心Y + sngY候補2)
                    If Math.Abs(sng距離1 - sng無し範囲内半径) < Math.Abs(sng距離2 - _
                                             sng無し範囲内半径) Then
                        sng円交点K2Y = sngY候補1
                    Else
                        sng円交点K2Y = sngY候補2
                    End If
                End If

                sng円交点K2Y = sng穴中心Y + sng円交点K2Y

                If sng差Y > 0 Then
                    lngプラスマイナス = 1
                Else
                    lngプラスマイナス = -1
                End If

                sng円交点K1X = (-dblB + lngプラスマイナス * Math.Sqrt(Math.Abs(dbl判別式))) / _
                            (2 * dblA)

                sngY候補1 = CSng(Math.Sqrt(Math.Abs(sng穴半径 ^ 2 - sng円交点K1X ^ 2)))
                sngY候補2 = CSng(-Math.Sqrt(Math.Abs(sng穴半径 ^ 2 - sng円交点K1X ^ 2)))
                sng円交点K1X = sng穴中心X + sng円交点K1X

                If sng差Y = 0 Then
                    If sng差X > 0 Then
                        sng円交点K1Y = sngY候補2
                    Else
                        sng円交点K1Y = sngY候補1
                    End If
                Else
                    sng距離1 = 距離計算(sng中心X, sng中心Y, sng円交点K1X, _
                          sng穴中心Y + sngY候補1)
                    sng距離2 = 距離計算(sng中心X, sng中心Y, sng円交点K1X, _
                          sng穴中心Y + sngY候補2)
                    If Math.Abs(sng距離1 - sng無し範囲内半径) < _
                            Math.Abs(sng距離2 - sng無し範囲内半径) Then
                        sng円交点K1Y = sngY候補1
                    Else
                        sng円交点K1Y = sngY候補2
                    End If
                End If

                sng円交点K1Y = sng穴中心Y + sng円交点K1Y

                'データ送信
                strデータ = "_ARC" & vbCr & "C" & vbCr & _
                            sng穴中心X.ToString("0.####") & "," & sng穴中心Y.ToString("0.####") & vbCr & _
                            sng円交点K1X.ToString("0.####") & "," & sng円交点K1Y.ToString("0.####") & vbCr & _
                            sng円交点K2X.ToString("0.####") & "," & sng円交点K2Y.ToString("0.####") & vbCr
                ' The second arc goes to the same window, after any outer arc.
                Call MSG送信(LthWnd, strデータ)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns False when no TM_軸 row exists or when drawing is cancelled between views, and True
    ''' otherwise. The view routines' results go into blnReturn but do not change the return value.
    ''' </summary>
    Public Function 軸出力(ByVal LthWnd As Long, ByVal sng基準X As Single, ByVal sng基準Y As Single, _
                   ByVal lng図形番号 As Long, _
                   ByVal stu軸チェック As [bas共通変数].軸チェック用) As Boolean


        Dim cn As New OleDbConnection
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet
        Dim dv As New DataView
        Dim dr As DataRowView

        Dim byt作図種類 As Byte
        Dim bln正面出力 As Boolean
        Dim bln側面出力 As Boolean
        Dim bln裏面出力 As Boolean
        Dim blnReturn As Boolean

        cn.ConnectionString = bas共通変数.gstr接続文字列

        ' The figure number is concatenated straight into the query text. The adapter opens and
        ' closes the connection itself during Fill.
        da = New OleDbDataAdapter( _
                "SELECT * FROM TM_軸 WHERE 図形番号 = " & lng図形番号 & ";", cn)

        da.Fill(ds, "TM_軸")

        dv.Table = ds.Tables("TM_軸")

        ' Only the first matching row is used. An empty result shows an error box, stores its
        ' answer in the shared Result, and ends the function before any drawing.
        If dv.Count = 0 Then
            Result = MsgBox("軸テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            Return False
        Else
            dr = dv.Item(0)
            byt作図種類 = dr("作図種類")

            '寸法出力
            If dr("寸法使用") = True Then
                ' Dimension settings are sent before any view, so they apply to all views drawn
                ' afterwards.
                Call 設定出力_寸法サブ(LthWnd)
            End If
        End If

        ' For attached output only the side view is drawn, whatever the drawing type.
        If stu軸チェック.bln付属出力 = True Then
            bln正面出力 = False
            bln側面出力 = True
            bln裏面出力 = False
            GoTo Skip
        End If

        '正面出力の有無
        Select Case byt作図種類
            ' Each combined type (front and side, front and back, side and back, all) turns on
            ' every view it names, so one type can enable several views.
            Case gcon作図種類_正面図, gcon作図種類_正面図と側面図, gcon作図種類_正面図と裏面図, gcon作図種類_全図
                bln正面出力 = True
            Case Else
                bln正面出力 = False
        End Select

        '側面出力の有無
        Select Case byt作図種類
            Case gcon作図種類_側面図, gcon作図種類_正面図と側面図, gcon作図種類_側面図と裏面図, gcon作図種類_全図
                bln側面出力 = True
            Case Else
                bln側面出力 = False
        End Select


        '裏面出力の有無
        Select Case byt作図種類
            Case gcon作図種類_裏面図, gcon作図種類_側面図と裏面図, gcon作図種類_正面図と裏面図, gcon作図種類_全図
                bln裏面出力 = True
            Case Else
                bln裏面出力 = False
        End Select

Skip:

        '正面出力
        If bln正面出力 = True Then
            blnReturn = 軸出力_正面(LthWnd, sng基準X, sng基準Y, lng図形番号, stu軸チェック)

        End If

        ' Processes queued input only when some is pending, so a cancel request can be seen
        ' between views.
        If GetInputState() <> 0 Then Application.DoEvents()

        ' The cancel flag is checked after the front view and after the side view, but not after
        ' the back view.
        If gblnキャンセル = True Then
            Return False
        End If

        '側面出力
        If bln側面出力 = True Then
            blnReturn = 軸出力_側面(LthWnd, sng基準X, sng基準Y, lng図形番号, stu軸チェック)

        End If

        If GetInputState() <> 0 Then Application.DoEvents()

        If gblnキャンセル = True Then
            Return False
        End If

        '裏面出力
        If bln裏面出力 = True Then
            blnReturn = 軸出力_裏面(LthWnd, sng基準X, sng基準Y, lng図形番号, stu軸チェック)

        End If

        ' Reaching this line means no cancel was seen before the back view.
        Return True

    End Function

End Module

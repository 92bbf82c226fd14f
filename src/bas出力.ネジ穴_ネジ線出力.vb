' Produces CAD command-line text that draws the outline of machined and threaded holes, each as a
' profile running along X from 基準X, and sends it to the window LthWnd through MSG送信. ネジ穴出力 spreads
' a pattern of holes around a pitch circle but draws only the holes that land at 90 or 270
' degrees. It turns each hole type into a chain of profile segments, where each segment's end X
' becomes the next segment's start X. ネジ線出力 draws one segment as upper and lower edge lines, or as
' a single centre line. It clips or shifts the segment around a shortened band and can close it
' with a vertical end line. Both routines read the global options that choose layers and linetype
' scales. ネジ穴出力 reports back the far-side depth and whether a top or bottom hole was drawn.
Partial Module bas出力

    ''' <summary>
    ''' ネジ穴出力関数
    ''' </summary>
    ''' <param name="LthWnd">出力対象ウインドウの識別子</param>
    ''' <param name="sng基準X">基準X座標</param>
    ''' <param name="sng基準Y">基準Y座標</param>
    ''' <param name="sng貫通距離">貫通加工時の加工距離</param>
    Private Sub ネジ穴出力(ByVal LthWnd As Long, _
                     ByVal stuネジ穴出力 As bas共通変数.ネジ穴出力, _
                     ByVal sng基準X As Single, _
                     ByVal sng基準Y As Single, _
                     ByVal sng貫通距離 As Single, _
                     ByVal bln短縮表示 As Boolean, _
                     ByVal sng短縮距離 As Single, _
                     ByVal sng短縮線幅 As Single, _
                     ByVal sng中心X As Single, _
                     ByVal bln基準線使用 As Boolean, _
                     ByVal sng余分長さ As Single, _
                     ByRef blnバック_上出力済み As Boolean, _
                     ByRef blnバック_下出力済み As Boolean, _
                     ByRef sng反対距離 As Single, _
                     ByRef bln図面内部線 As Boolean)

        ' sng座標X goes to ネジ線出力 as its start X, and sng開始X goes as its end X. After a call, copying
        ' the end into sng座標X makes the next segment continue from it.
        Dim sng座標X As Single
        Dim sng座標Y As Single
        Dim sng角度 As Single
        Dim sng開始X As Single
        Dim sng開始径 As Single
        Dim sng終了径 As Single
        Dim bln縦線 As Boolean
        Dim byt線種類 As Byte
        Dim blnバック_上 As Boolean
        Dim blnバック_下 As Boolean
        Dim Muki As Integer
        Dim Byt_Cnt As Byte

        ' Every depth below is multiplied by Muki. A value of 1 draws toward +X from 基準X, and -1
        ' mirrors the profile toward -X.
        If stuネジ穴出力.bln向き = False Then
            Muki = 1
        Else
            Muki = -1
        End If

        ' Type 7 always gives one hole on the axis. With PCD forced to 0, the next test also
        ' forces the angle to 90, so the hole is drawn once at Y = 基準Y.
        If stuネジ穴出力.byt種類 = 7 Then
            stuネジ穴出力.sngPCD = 0
            stuネジ穴出力.byt穴数 = 1
        End If

        ' With no pitch circle, an angle of 90 sends the only hole down the upper branch, where Y
        ' = 基準Y + 0 and the hole counts as the top hole.
        If stuネジ穴出力.sngPCD = 0 Then
            stuネジ穴出力.sng開始角度 = 90
        End If

        ' The line type chosen here applies to every outline segment of every hole. Centre lines
        ' pass the reference type separately.
        If bln図面内部線 = False Then
            byt線種類 = gcon線種類_図形線
        Else
            byt線種類 = gcon線種類_図面内部線
        End If

        ' The local flags collect the positions that were hit and are copied to the ByRef outputs
        ' only after the loop ends. 反対距離 is cleared first, so a cancelled run returns 0.
        blnバック_上 = False
        blnバック_下 = False
        sng反対距離 = 0
        Byt_Cnt = 0
        ' Holes are spaced evenly from the start angle. For example, 6 holes starting at 30 give
        ' 30, 90, 150, 210, 270 and 330, and only 90 and 270 reach the drawing code. A hole count
        ' of 0 skips the loop.
        Do While Byt_Cnt < stuネジ穴出力.byt穴数
            sng角度 = CSng((360 * Byt_Cnt) / stuネジ穴出力.byt穴数)
            sng角度 = sng角度 + stuネジ穴出力.sng開始角度
            ' A single subtraction brings sums from 360 up to just below 720 back into the range 0
            ' to 360.
            If sng角度 >= 360 Then
                sng角度 = sng角度 - 360
            End If
            ' The Single angle is compared exactly, so a hole at any other angle produces no
            ' output at all.
            Select Case sng角度
                Case 90, 270
                    If sng角度 = 90 Then
                        ' The top hole sits at half the PCD above 基準Y, and the bottom hole sits
                        ' the same distance below it.
                        sng座標Y = CSng(sng基準Y + stuネジ穴出力.sngPCD * 0.5)
                        blnバック_上 = True
                    Else
                        sng座標Y = CSng(sng基準Y - stuネジ穴出力.sngPCD * 0.5)
                        blnバック_下 = True
                    End If
                    sng座標X = sng基準X
                    bln縦線 = False
                    Select Case stuネジ穴出力.byt種類
                        Case 0 'ネジ
                            ' Type 0 first draws a 数値1-diameter segment from 基準X to depth 数値3,
                            ' closed by an end line.
                            sng開始径 = stuネジ穴出力.sng数値1
                            sng終了径 = stuネジ穴出力.sng数値1
                            sng開始X = CSng(sng基準X + Muki * stuネジ穴出力.sng数値3) '生ネジ
                            bln縦線 = True
                            Call ネジ線出力(LthWnd, sng基準X, sng座標Y, sng座標X, sng開始径, sng開始X, sng終了径, bln縦線, bln短縮表示, sng短縮距離, sng短縮線幅, sng中心X, byt線種類)
                            ' The 数値2 segment also starts at 基準X, because sng座標X is unchanged. It
                            ' stops short of 数値4 by 数値2*0.5*0.577: with 数値2 = 8 and 数値4 = 20, it
                            ' ends at 17.692.
                            sng開始X = CSng(sng基準X + Muki * (stuネジ穴出力.sng数値4 - stuネジ穴出力.sng数値2 * 0.5 * 0.577)) '谷径
                            sng開始径 = stuネジ穴出力.sng数値2
                            sng終了径 = stuネジ穴出力.sng数値2
                            Call ネジ線出力(LthWnd, sng基準X, sng座標Y, sng座標X, sng開始径, sng開始X, sng終了径, bln縦線, bln短縮表示, sng短縮距離, sng短縮線幅, sng中心X, byt線種類)
                            ' The last segment tapers from 数値2 down to 0 between 17.692 and 20 in
                            ' that example. It needs no end line because it closes at a point.
                            sng終了径 = 0
                            sng座標X = sng開始X
                            sng開始X = CSng(sng基準X + Muki * stuネジ穴出力.sng数値4) '谷径開始
                            bln縦線 = False
                            Call ネジ線出力(LthWnd, sng基準X, sng座標Y, sng座標X, sng開始径, sng開始X, sng終了径, bln縦線, bln短縮表示, sng短縮距離, sng短縮線幅, sng中心X, byt線種類)
                        Case 1 '通し
                            ' Type 1 draws two concentric lines of diameters 数値1 and 数値2, both
                            ' spanning the full 貫通距離, with no end lines.
                            sng開始径 = stuネジ穴出力.sng数値1
                            sng終了径 = stuネジ穴出力.sng数値1
                            sng開始X = CSng(sng基準X + Muki * sng貫通距離)
                            bln縦線 = False
                            Call ネジ線出力(LthWnd, sng基準X, sng座標Y, sng座標X, sng開始径, sng開始X, sng終了径, bln縦線, bln短縮表示, sng短縮距離, sng短縮線幅, sng中心X, byt線種類)
                            sng開始径 = stuネジ穴出力.sng数値2
                            sng終了径 = stuネジ穴出力.sng数値2
                            Call ネジ線出力(LthWnd, sng基準X, sng座標Y, sng座標X, sng開始径, sng開始X, sng終了径, bln縦線, bln短縮表示, sng短縮距離, sng短縮線幅, sng中心X, byt線種類)
                        Case 2 '皿
                            ' Type 2 draws 数値1 until 数値2 - 数値1*0.5*0.577 and then tapers to 0 at
                            ' depth 数値2.
                            sng開始径 = stuネジ穴出力.sng数値1
                            sng終了径 = stuネジ穴出力.sng数値1
                            sng開始X = CSng(sng基準X + Muki * (stuネジ穴出力.sng数値2 - stuネジ穴出力.sng数値1 * 0.5 * 0.577)) '雌ネジ底
                            bln縦線 = True
                            Call ネジ線出力(LthWnd, sng基準X, sng座標Y, sng座標X, sng開始径, sng開始X, sng終了径, bln縦線, bln短縮表示, sng短縮距離, sng短縮線幅, sng中心X, byt線種類)
                            sng終了径 = 0
                            sng座標X = sng開始X
                            sng開始X = CSng(sng基準X + Muki * stuネジ穴出力.sng数値2) '皿開始
                            bln縦線 = False
                            Call ネジ線出力(LthWnd, sng基準X, sng座標Y, sng座標X, sng開始径, sng開始X, sng終了径, bln縦線, bln短縮表示, sng短縮距離, sng短縮線幅, sng中心X, byt線種類)
                        Case 3 '座ぐり
                            ' Type 3 draws a single 数値1 line through the full 貫通距離.
                            sng開始径 = stuネジ穴出力.sng数値1
                            sng終了径 = stuネジ穴出力.sng数値1
                            sng開始X = CSng(sng基準X + Muki * sng貫通距離)
                            bln縦線 = False
                            Call ネジ線出力(LthWnd, sng基準X, sng座標Y, sng座標X, sng開始径, sng開始X, sng終了径, bln縦線, bln短縮表示, sng短縮距離, sng短縮線幅, sng中心X, byt線種類)
                        Case 4 '皿+通し
                            ' Type 4 draws 数値1 to depth 数値2 with a step line there, then continues
                            ' with 数値3 from that point to 貫通距離.
                            sng開始径 = stuネジ穴出力.sng数値1
                            sng終了径 = stuネジ穴出力.sng数値1
                            sng開始X = CSng(sng基準X + Muki * stuネジ穴出力.sng数値2)
                            bln縦線 = True
                            Call ネジ線出力(LthWnd, sng基準X, sng座標Y, sng座標X, sng開始径, sng開始X, sng終了径, bln縦線, bln短縮表示, sng短縮距離, sng短縮線幅, sng中心X, byt線種類)
                            sng開始径 = stuネジ穴出力.sng数値3
                            sng終了径 = stuネジ穴出力.sng数値3
                            sng座標X = sng開始X
                            sng開始X = CSng(sng基準X + Muki * sng貫通距離)
                            bln縦線 = False
                            Call ネジ線出力(LthWnd, sng基準X, sng座標Y, sng座標X, sng開始径, sng開始X, sng終了径, bln縦線, bln短縮表示, sng短縮距離, sng短縮線幅, sng中心X, byt線種類)
                        Case 5 '皿+座ぐり
                            ' Type 5 tapers from 数値2 to 数値3 over half their difference: 20 to 10
                            ' takes 5 units. 数値3 then continues to 貫通距離, because 終了径 still holds
                            ' 数値3.
                            sng開始径 = stuネジ穴出力.sng数値2
                            sng終了径 = stuネジ穴出力.sng数値3
                            sng開始X = CSng(sng基準X + Muki * (stuネジ穴出力.sng数値2 - stuネジ穴出力.sng数値3) * 0.5)
                            bln縦線 = True
                            Call ネジ線出力(LthWnd, sng基準X, sng座標Y, sng座標X, sng開始径, sng開始X, sng終了径, bln縦線, bln短縮表示, sng短縮距離, sng短縮線幅, sng中心X, byt線種類)
                            sng開始径 = stuネジ穴出力.sng数値3
                            sng座標X = sng開始X
                            sng開始X = CSng(sng基準X + Muki * sng貫通距離)
                            bln縦線 = False
                            Call ネジ線出力(LthWnd, sng基準X, sng座標Y, sng座標X, sng開始径, sng開始X, sng終了径, bln縦線, bln短縮表示, sng短縮距離, sng短縮線幅, sng中心X, byt線種類)
                        Case 6 'ワイヤーカット
                            ' Type 6 narrows the diameter by 0.031*2 per unit of depth: with 数値1 =
                            ' 10 and 数値3 = 20, the end is 10 - 1.24 = 8.76. 数値2 is treated the
                            ' same over the same span, then 数値4 runs from 数値3 to 貫通距離.
                            sng開始径 = stuネジ穴出力.sng数値1
                            sng終了径 = stuネジ穴出力.sng数値1 - 0.031 * stuネジ穴出力.sng数値3 * 2
                            sng開始X = CSng(sng基準X + Muki * stuネジ穴出力.sng数値3)
                            bln縦線 = True
                            Call ネジ線出力(LthWnd, sng基準X, sng座標Y, sng座標X, sng開始径, sng開始X, sng終了径, bln縦線, bln短縮表示, sng短縮距離, sng短縮線幅, sng中心X, byt線種類)
                            sng開始径 = stuネジ穴出力.sng数値2
                            sng終了径 = stuネジ穴出力.sng数値2 - 0.031 * stuネジ穴出力.sng数値3 * 2
                            bln縦線 = False
                            Call ネジ線出力(LthWnd, sng基準X, sng座標Y, sng座標X, sng開始径, sng開始X, sng終了径, bln縦線, bln短縮表示, sng短縮距離, sng短縮線幅, sng中心X, byt線種類)
                            sng開始径 = stuネジ穴出力.sng数値4
                            sng終了径 = stuネジ穴出力.sng数値4
                            sng座標X = sng開始X
                            sng開始X = CSng(sng基準X + Muki * sng貫通距離)
                            Call ネジ線出力(LthWnd, sng基準X, sng座標Y, sng座標X, sng開始径, sng開始X, sng終了径, bln縦線, bln短縮表示, sng短縮距離, sng短縮線幅, sng中心X, byt線種類)
                        Case 7
                            sng開始径 = stuネジ穴出力.sng数値1
                            bln縦線 = True
                            ' For shape 4, a cone first takes the diameter from 数値1 to the tabled
                            ' size. Its length is half the difference divided by tan 60°: with 10
                            ' and size 5 (6.7), the length is 1.65 / 1.732 ≈ 0.953.
                            If stuネジ穴出力.byt形状 = 4 Then '球面座
                                Select Case stuネジ穴出力.byt基準サイズ
                                    Case 0
                                        sng終了径 = 2.12
                                    Case 1
                                        sng終了径 = 2.65
                                    Case 2
                                        sng終了径 = 3.35
                                    Case 3
                                        sng終了径 = 4.25
                                    Case 4
                                        sng終了径 = 5.3
                                    Case 5
                                        sng終了径 = 6.7
                                    Case 6
                                        sng終了径 = 8.5
                                    Case 7
                                        sng終了径 = 10.6
                                    Case 8
                                        sng終了径 = 13.2
                                    Case 9
                                        sng終了径 = 17
                                    Case 10
                                        sng終了径 = 21.2
                                End Select
                                sng開始X = CSng(sng基準X + Muki * (sng開始径 - sng終了径) * 0.5 / Math.Tan(gconPi / 180 * 60))
                                Call ネジ線出力(LthWnd, sng基準X, sng座標Y, sng座標X, sng開始径, sng開始X, sng終了径, bln縦線, bln短縮表示, sng短縮距離, sng短縮線幅, sng中心X, byt線種類)
                                sng開始径 = sng終了径
                                sng座標X = sng開始X
                            End If
                            ' The next segment tapers from the current diameter to 数値2 and ends at
                            ' 数値3 - 数値4. 数値2 then runs straight to 数値3 - 数値2*0.5*0.577, and a cone
                            ' takes it to 0 at 数値3.
                            sng終了径 = stuネジ穴出力.sng数値2
                            sng開始X = CSng(sng基準X + Muki * (stuネジ穴出力.sng数値3 - stuネジ穴出力.sng数値4))
                            Call ネジ線出力(LthWnd, sng基準X, sng座標Y, sng座標X, sng開始径, sng開始X, sng終了径, bln縦線, bln短縮表示, sng短縮距離, sng短縮線幅, sng中心X, byt線種類)
                            sng開始径 = sng終了径
                            sng座標X = sng開始X
                            sng開始X = CSng(sng基準X + Muki * (stuネジ穴出力.sng数値3 - stuネジ穴出力.sng数値2 * 0.5 * 0.577))
                            Call ネジ線出力(LthWnd, sng基準X, sng座標Y, sng座標X, sng開始径, sng開始X, sng終了径, bln縦線, bln短縮表示, sng短縮距離, sng短縮線幅, sng中心X, byt線種類)
                            sng終了径 = 0
                            sng座標X = sng開始X
                            sng開始X = CSng(sng基準X + Muki * stuネジ穴出力.sng数値3)
                            bln縦線 = False
                            Call ネジ線出力(LthWnd, sng基準X, sng座標Y, sng座標X, sng開始径, sng開始X, sng終了径, bln縦線, bln短縮表示, sng短縮距離, sng短縮線幅, sng中心X, byt線種類)
                    End Select
                    ' Only patterned holes (PCD > 0) get a centre line. It runs from 余分長さ behind
                    ' 基準X to 余分長さ past the last segment's end, and is drawn as one line at the
                    ' hole's Y because both diameters are 0.
                    If bln基準線使用 And stuネジ穴出力.sngPCD > 0 Then
                        sng座標X = sng基準X - Muki * sng余分長さ
                        sng開始X = sng開始X + Muki * sng余分長さ
                        Call ネジ線出力(LthWnd, sng基準X, sng座標Y, sng座標X, 0, sng開始X, 0, False, bln短縮表示, sng短縮距離, sng短縮線幅, sng中心X, gcon線種類_基準線)
                    End If
            End Select
            ' The counter stays below byt穴数, so CByte never goes past 255.
            Byt_Cnt = CByte(Byt_Cnt + 1)
            ' When GetInputState reports pending input, DoEvents lets the window process it
            ' between holes, so gblnキャンセル can be checked straight after.
            If basWinAPI.GetInputState Then Application.DoEvents()
            ' Leaving here skips the final assignments, so the ByRef back flags keep the caller's
            ' values and 反対距離 stays 0.
            If gblnキャンセル Then Exit Sub
        Loop
        ' Types 0, 2 and 7 report the depth of their own bottom, and every other type reports
        ' 貫通距離.
        Select Case stuネジ穴出力.byt種類
            Case 0
                sng反対距離 = stuネジ穴出力.sng数値4
            Case 2
                sng反対距離 = stuネジ穴出力.sng数値2
            Case 7
                sng反対距離 = stuネジ穴出力.sng数値3
            Case Else
                sng反対距離 = sng貫通距離
        End Select

        blnバック_上出力済み = blnバック_上
        blnバック_下出力済み = blnバック_下
    End Sub

    ''' <summary>
    ''' ネジ線を描く
    ''' </summary>
    ''' <param name="LthWnd">アクティブはアプリケーションのウィンドウハンドル</param>
    ''' <param name="sng出力Y">線を描く縦座標</param>
    ''' <param name="sng開始X">線分の一方の端のX座標</param>
    ''' <param name="sng開始径">線分の一方の端の縦幅</param>
    ''' <param name="sng終了X">線分の別の端のX座標</param>
    ''' <param name="sng終了径">線分の別の端の縦幅</param>
    ''' <param name="bln縦線">終了X座標でY方向の線を描くか指定</param>
    ''' <param name="bln短縮表示">図形を短縮表示するかどうか</param>
    ''' <param name="sng短縮距離">基準線から短縮される長さ</param>
    ''' <param name="sng短縮線幅">基準線から短縮される線の幅</param>
    ''' <param name="sng中心X">短縮の基準となる中心のX座標</param>
    ''' <param name="byt線種類">0:図形線  1:基準線 2:図面内部線</param>
    ''' <remarks>ネジ穴出力時のコマンドを生成する。</remarks>
    Private Sub ネジ線出力(ByVal LthWnd As Long, _
                           ByVal sng基準X As Single, _
                           ByVal sng出力Y As Single, _
                           ByVal sng開始X As Single, _
                           ByVal sng開始径 As Single, _
                           ByVal sng終了X As Single, _
                           ByVal sng終了径 As Single, _
                           ByVal bln縦線 As Boolean, _
                           ByVal bln短縮表示 As Boolean, _
                           ByVal sng短縮距離 As Single, _
                           ByVal sng短縮線幅 As Single, _
                           ByVal sng中心X As Single, _
                           ByVal byt線種類 As Byte)

        Dim strコマンド As String
        Dim sng短縮X_1 As Single
        Dim sng傾き As Double
        Dim sng短縮X_2 As Single
        Dim sng反対始点径 As Single
        Dim sng反対終点径 As Single
        Dim sng反対始点X As Single
        Dim sng反対終点X As Single
        Dim bln短縮反映 As Boolean
        Dim bln反対反映 As Boolean
        Dim bln向き As Boolean
        Dim sng始端X As Single
        Dim sng始端径 As Single
        Dim sng終端径 As Single
        Dim sng終端X As Single
        Dim bln縦揃え As Boolean

        ' The working copies start equal to the arguments. The shortening logic may clip them or
        ' replace them with the shifted copy before drawing.
        sng始端X = sng開始X
        sng始端径 = sng開始径
        sng終端X = sng終了X
        sng終端径 = sng終了径
        bln縦揃え = bln縦線

        '傾きを求める
        If sng始端径 <> sng終端径 Then
            ' sng傾き is the change in half-diameter per unit of X, and it is doubled wherever a
            ' diameter is re-derived. For example, 10 to 0 over 17.692 to 20 gives -2.166. It is
            ' left at 0 when the diameters are equal, and every use of it is guarded by an
            ' inequality test.
            sng傾き = (sng終端径 - sng始端径) * 0.5 / (sng終端X - sng始端X)
        End If

        ' Equal X values count as reversed, so they take the -X branch.
        If sng始端X < sng終端X Then
            bln向き = False
        Else
            bln向き = True '開始位置が終了位置より右にある場合
        End If

        If bln短縮表示 Then
            ' X_1 is the band's right edge and X_2 its left edge: a centre of 100 and a width of
            ' 10 give 105 and 95.
            sng短縮X_1 = sng中心X + sng短縮線幅 * 0.5 '短縮線は中心位置から幅の1/2の位置にある
            sng短縮X_2 = sng中心X - sng短縮線幅 * 0.5
        End If

        ' bln短縮反映 set to False suppresses all drawing for a segment hidden by the band. bln反対反映
        ' marks an extra copy shifted by 短縮距離.
        bln短縮反映 = True '初期値
        bln反対反映 = False
        If bln短縮表示 Then
            If bln向き = False Then
                ' Shortening applies only when the hole starts left of the band's right edge.
                ' Otherwise the segment is drawn exactly as given.
                If sng基準X < sng短縮X_1 Then
                    If sng終端X > sng短縮X_1 Then
                        ' The part beyond X_1 is drawn shifted left by 短縮距離, with its start
                        ' clamped to X_1 and its diameter re-derived along the slope. For example,
                        ' 0→180 with 短縮距離 50 yields 105→130.
                        sng反対終点X = sng終端X - sng短縮距離
                        sng反対始点X = sng始端X - sng短縮距離
                        If sng反対終点X > sng短縮X_1 Then
                            If sng反対始点X < sng短縮X_1 Then
                                sng反対始点X = sng短縮X_1
                            End If
                            bln反対反映 = True
                            sng反対始点径 = sng始端径
                            sng反対終点径 = sng終端径
                            If sng反対始点径 <> sng反対終点径 Then
                                sng反対始点径 = CSng(sng反対終点径 + sng傾き * ((sng反対始点X - sng反対終点X) * 2))
                            End If
                        End If
                    End If
                    ' An end that lands in the hidden span, from X_2 up to X_1 + 短縮距離, gets no end
                    ' line. For example, 150 - 50 = 100 ≤ 105.
                    If sng終端X >= sng短縮X_2 And sng終端X - sng短縮距離 <= sng短縮X_1 Then
                        bln縦揃え = False
                    End If
                    ' A segment starting at or past X_2 is not drawn as given. If a shifted copy
                    ' exists, it takes the segment's place and its flag is cleared, so it is not
                    ' drawn twice.
                    If sng始端X >= sng短縮X_2 Then
                        If bln反対反映 = False Then
                            bln短縮反映 = False
                        Else '反対が描かれるなら短縮線の描画を反映する
                            sng始端X = sng反対始点X
                            sng始端径 = sng反対始点径
                            sng終端X = sng反対終点X
                            sng終端径 = sng反対終点径
                            bln反対反映 = False
                        End If
                    Else
                        ' Otherwise the original is clipped at X_2. The example 0→180 becomes 0→95
                        ' plus the copy 105→130, with the end line at 130.
                        If sng終端X > sng短縮X_2 Then
                            sng終端X = sng短縮X_2
                            If sng始端径 <> sng終端径 Then
                                sng終端径 = CSng(sng始端径 + sng傾き * ((sng終端X - sng始端X) * 2))
                            End If
                        End If
                    End If
                End If
            Else '向きが逆のとき
                ' This branch mirrors the one above for segments drawn toward -X: the copy shifts
                ' right by 短縮距離 and clamps at X_2, and the original clips at X_1. sng終了X still
                ' equals sng終端X here.
                If sng基準X > sng短縮X_2 Then
                    If sng終了X < sng短縮X_2 Then
                        sng反対終点X = sng終端X + sng短縮距離
                        sng反対始点X = sng始端X + sng短縮距離
                        If sng反対終点X < sng短縮X_2 Then
                            If sng反対始点X > sng短縮X_2 Then
                                sng反対始点X = sng短縮X_2
                            End If
                            bln反対反映 = True
                            sng反対始点径 = sng始端径
                            sng反対終点径 = sng終端径
                            If sng反対始点径 <> sng反対終点径 Then
                                sng反対始点径 = CSng(sng反対終点径 + sng傾き * ((sng反対始点X - sng反対終点X) * 2))
                            End If
                        End If
                    End If
                    If sng終端X <= sng短縮X_1 And sng終端X + sng短縮距離 >= sng短縮X_2 Then
                        bln縦揃え = False
                    End If
                    If sng始端X <= sng短縮X_1 Then
                        If bln反対反映 = False Then
                            bln短縮反映 = False
                        Else '反対が描かれるなら短縮線の描画を反映する
                            sng始端X = sng反対始点X
                            sng始端径 = sng反対始点径
                            sng終端X = sng反対終点X
                            sng終端径 = sng反対終点径
                            bln反対反映 = False
                        End If
                    Else
                        If sng終端X < sng短縮X_1 Then
                            sng終端X = sng短縮X_1
                            If sng始端径 <> sng終端径 Then
                                sng終端径 = CSng(sng始端径 + sng傾き * ((sng終端X - sng始端X) * 2))
                            End If
                        End If
                    End If
                End If
            End If
        End If

        If bln短縮反映 Then
            '基準線の場合はレイヤーと線種尺度を切り替える
            If byt線種類 = gcon線種類_基準線 Then '基準線
                If gstuオプション.bln基準線レイヤー使用 Then
                    strコマンド = "-LAYER" & ControlChars.Cr & "N" & ControlChars.Cr & gstuオプション.str基準線レイヤー名 & ControlChars.Cr & "S" & ControlChars.Cr & gstuオプション.str基準線レイヤー名 & ControlChars.Cr & ControlChars.Cr
                    Call MSG送信(LthWnd, strコマンド)
                    strコマンド = "CELTSCALE" & ControlChars.Cr & gstuオプション.sng基準線線種尺度.ToString("0.####") & ControlChars.Cr
                    Call MSG送信(LthWnd, strコマンド)
                End If
                '短縮終点
                strコマンド = "_LINE" & ControlChars.Cr & _
                              sng始端X.ToString("0.####") & "," & _
                              sng出力Y.ToString("0.####") & ControlChars.Cr & _
                              sng終端X.ToString("0.####") & "," & _
                              sng出力Y.ToString("0.####") & ControlChars.Cr & ControlChars.Cr
                ' Each point is sent as x,y with up to four decimals followed by Cr. The extra Cr
                ' after the last point ends the line command.
                Call MSG送信(LthWnd, strコマンド)
            Else
                ' Inner lines only set their layer current, with no N option, before setting their
                ' own linetype scale.
                If byt線種類 = gcon線種類_図面内部線 And gstuオプション.bln図面内部線レイヤー使用 Then
                    strコマンド = "-LAYER" & ControlChars.Cr & "S" & ControlChars.Cr & gstuオプション.str図面内部線レイヤー名 & ControlChars.Cr & ControlChars.Cr
                    Call MSG送信(LthWnd, strコマンド)
                    strコマンド = "CELTSCALE" & ControlChars.Cr & gstuオプション.sng図面内部線線種尺度.ToString("0.####") & ControlChars.Cr
                    Call MSG送信(LthWnd, strコマンド)
                End If
                '短縮終点
                strコマンド = "_LINE" & ControlChars.Cr & _
                              sng始端X.ToString("0.####") & "," & _
                              (sng出力Y + sng始端径 * 0.5).ToString("0.####") & ControlChars.Cr & _
                              sng終端X.ToString("0.####") & "," & _
                              (sng出力Y + sng終端径 * 0.5).ToString("0.####") & ControlChars.Cr & ControlChars.Cr
                ' An outline is a pair of lines at plus and minus half the diameter. An end
                ' diameter of 0 makes both lines meet on sng出力Y.
                Call MSG送信(LthWnd, strコマンド)
                strコマンド = "_LINE" & ControlChars.Cr & _
                              sng始端X.ToString("0.####") & "," & _
                          (sng出力Y - sng始端径 * 0.5).ToString("0.####") & ControlChars.Cr & _
                              sng終端X.ToString("0.####") & "," & _
                          (sng出力Y - sng終端径 * 0.5).ToString("0.####") & ControlChars.Cr & ControlChars.Cr
                Call MSG送信(LthWnd, strコマンド)
            End If

            ' The shifted copy is drawn while the same layer and scale are still current.
            If bln反対反映 Then
                '反対側の線を描く
                If byt線種類 = gcon線種類_基準線 Then
                    strコマンド = "_LINE" & ControlChars.Cr & _
                             sng反対始点X.ToString("0.####") & "," & _
                             sng出力Y.ToString("0.####") & ControlChars.Cr & _
                             sng反対終点X.ToString("0.####") & "," & _
                             sng出力Y.ToString("0.####") & ControlChars.Cr & ControlChars.Cr
                    Call MSG送信(LthWnd, strコマンド)
                Else
                    strコマンド = "_LINE" & ControlChars.Cr & _
                             sng反対始点X.ToString("0.####") & "," & _
                             (sng出力Y + sng反対始点径 * 0.5).ToString("0.####") & ControlChars.Cr & _
                             sng反対終点X.ToString("0.####") & "," & _
                             (sng出力Y + sng反対終点径 * 0.5).ToString("0.####") & ControlChars.Cr & ControlChars.Cr
                    Call MSG送信(LthWnd, strコマンド)
                    strコマンド = "_LINE" & ControlChars.Cr & _
                                 sng反対始点X.ToString("0.####") & "," & _
                                 (sng出力Y - sng反対始点径 * 0.5).ToString("0.####") & ControlChars.Cr & _
                                 sng反対終点X.ToString("0.####") & "," & _
                                 (sng出力Y - sng反対終点径 * 0.5).ToString("0.####") & ControlChars.Cr & ControlChars.Cr
                    Call MSG送信(LthWnd, strコマンド)
                End If
            End If

            If bln縦揃え Then
                '縦の線を描く
                If bln反対反映 = False Then
                    ' Without a copy, the end line goes at the possibly clipped end. With a copy,
                    ' it goes at the copy's end, and in both cases it spans the full diameter
                    ' there.
                    sng反対終点X = sng終端X
                    sng反対終点径 = sng終端径
                End If
                strコマンド = "_LINE" & ControlChars.Cr & _
                              sng反対終点X.ToString("0.####") & "," & _
                              (sng出力Y + sng反対終点径 * 0.5).ToString("0.####") & ControlChars.Cr & _
                              sng反対終点X.ToString("0.####") & "," & _
                              (sng出力Y - sng反対終点径 * 0.5).ToString("0.####") & ControlChars.Cr & ControlChars.Cr
                Call MSG送信(LthWnd, strコマンド)
            End If

            ' After either special line type, the outline layer and scale are restored when that
            ' option is on. Outline lines never switch layers, so they need no restore.
            If byt線種類 = gcon線種類_基準線 Or byt線種類 = gcon線種類_図面内部線 Then
                If gstuオプション.bln図形線レイヤー使用 Then
                    strコマンド = "-LAYER" & ControlChars.Cr & "S" & ControlChars.Cr & gstuオプション.str図形線レイヤー名 & ControlChars.Cr & ControlChars.Cr
                    Call MSG送信(LthWnd, strコマンド)
                    strコマンド = "CELTSCALE" & ControlChars.Cr & gstuオプション.sng図形線線種尺度.ToString("0.####") & ControlChars.Cr
                    Call MSG送信(LthWnd, strコマンド)
                End If
            End If
        End If
    End Sub
End Module

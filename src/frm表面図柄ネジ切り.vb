Option Explicit On
Partial Public Class frm表面図柄
    Inherits System.Windows.Forms.Form

#Region "ネジ切り"
    ''' <summary>
    ''' Where the thread pattern goes. Each strand is worked out in a local frame: x as in the
    ''' drawing, y measured from the axis, and every strand falling to the right. int向き = -1
    ''' turns the frame upside down (図柄上下反転), and a mirrored piece is reflected about 中央X
    ''' (the other hand of 反転 and 交差).
    ''' </summary>
    Private Structure ネジ出力先
        Dim ml As Long
        Dim byt種類 As Byte
        Dim dbl左端X As Double
        Dim dbl右端X As Double
        Dim dbl中央X As Double
        Dim dbl基準Y As Double
        Dim int向き As Integer
    End Structure

    ''' <summary>
    ''' Draws a helical groove (thread) on the side view of a cylinder. As with スパイラルフィン, each
    ''' strand seen from the front is a straight line between the two silhouettes: it crosses the
    ''' diameter in half a lead (位置関係) or at the true helix angle (山幅・角度), and the groove
    ''' bottom crosses the root diameter over the same axial run, so both meet the silhouettes at
    ''' the same x. Each strand is drawn as its two surface edges, its bottom edges, and the groove
    ''' profile where it cuts the top and bottom silhouettes; the outline is broken there, as in
    ''' 溝切り. Strands are one lead / 条数 apart, and one passes R·sin(開始角度) above the axis at
    ''' the middle of the length. 交差 adds the mirror image about the middle; 反転 keeps the
    ''' right half, mirrors it onto the left half and rounds each turn at the middle with 中心半径.
    ''' </summary>
    Private Sub ネジ切り()
        Try
            Dim ml As Long
            Dim stu出力 As ネジ出力先
            Dim byt種類, byt形状 As Byte
            Dim bln上げ, bln谷線 As Boolean
            Dim dbl半径, dbl左端X, dbl右端X, dbl中央X, dbl基準Y As Double
            Dim dblRa, dblRa2, dblP, dblα, dblα2 As Double
            Dim dbl交点X, dbl交点Y, dblC1, dblC2, dblX1, dblX2, dbl条ピッチ As Double
            Dim dbl斜辺, dbl斜辺2, dbl開先半幅, dbl谷半径, dbl谷半幅, dbl中心半径 As Double
            Dim dbl延長X, dbl延長Y, dbl開始X, dbl範囲左X, dbl範囲右X As Double
            Dim dbl条X, dbl隅中心Y, dbl谷隅中心Y, dbl外Y, dbl谷Y, dbl深さ向き, dbl谷中X As Double
            Dim dbl外X(1), dbl谷X(1) As Double
            Dim bln外(1), bln谷(1), bln外隅(1), bln谷隅(1) As Boolean
            Dim bln谷中, bln谷中隅 As Boolean
            Dim lng条, lng開始, lng終了 As Long
            Dim int段, int側, int符号 As Integer
            Dim lst上隙間 As New List(Of Double())
            Dim lst下隙間 As New List(Of Double())
            Dim lst隙間 As List(Of Double())
            Dim mstr送信 As String

            ' SelectedIndex -1 does not fit a Byte; the conversion throws and the Catch ends the
            ' program, as in the other patterns.
            byt種類 = cboネジ種類.SelectedIndex
            byt形状 = cbo形状.SelectedIndex
            dbl半径 = msng径 * 0.5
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

            '傾きと幅(btn作図の確認と同じ計算)
            If byt種類 = 2 Then
                bln上げ = False
            Else
                bln上げ = rdo図柄上下反転_1.Checked
            End If
            If rdo優先事項_1.Checked Then
                dblRa = msng径 * gconPi / msngリード
            Else
                dblRa = msng径 / (msngリード * 0.5)
            End If
            dblP = msng径 / dblRa
            If byt形状 = 2 Then
                If msng深さ > msng開先幅 * 0.5 Then
                    dblRa2 = (msng径 - (msng深さ - msng開先幅 * 0.5) * 2) / dblP
                Else
                    dblRa2 = dblRa
                End If
            Else
                dblRa2 = (msng径 - msng深さ * 2) / dblP
            End If
            dblα = -1 / dblRa
            dblα2 = -1 / dblRa2
            dbl条ピッチ = msngリード / msrt条数
            ' X1 and X2 are the axial half widths of the groove at the surface and at the bottom.
            dbl交点X = System.Math.Sqrt(System.Math.Abs((msng開先幅 * 0.5) ^ 2 / (dblα ^ 2 + 1)))
            dbl交点Y = dblα * dbl交点X
            dblC1 = dbl交点Y - dblRa * dbl交点X
            dblX1 = System.Math.Abs(-dblC1 / dblRa)
            Select Case byt形状
                Case 0, 2
                    If byt形状 = 0 Then
                        dbl交点X = System.Math.Sqrt(System.Math.Abs((msng底幅 * 0.5) ^ 2 / (dblα2 ^ 2 + 1)))
                    Else
                        dbl交点X = System.Math.Sqrt(System.Math.Abs((msng開先幅 * 0.5) ^ 2 / (dblα2 ^ 2 + 1)))
                    End If
                    dbl交点Y = dblα2 * dbl交点X
                    dblC2 = dbl交点Y - dblRa2 * dbl交点X
                    dblX2 = System.Math.Abs(-dblC2 / dblRa2)
                Case Else
                    dblX2 = 0
            End Select
            dbl斜辺 = Math.Sqrt(1 + dblRa ^ 2)
            dbl斜辺2 = Math.Sqrt(1 + dblRa2 ^ 2)

            ' The bottom lines lie on 谷半径 and are 谷半幅 (measured square to the strand) off its
            ' centre: the bottom width for 四角, one line for 三角, and for 円弧 the point where the
            ' straight walls meet the arc. A 円弧 no deeper than half its width has no walls, only
            ' the arc, so no bottom lines.
            dbl開先半幅 = msng開先幅 * 0.5
            bln谷線 = True
            Select Case byt形状
                Case 0
                    dbl谷半径 = dbl半径 - msng深さ
                    dbl谷半幅 = msng底幅 * 0.5
                Case 1
                    dbl谷半径 = dbl半径 - msng深さ
                    dbl谷半幅 = 0
                Case Else
                    dbl谷半幅 = dbl開先半幅
                    If msng深さ > dbl開先半幅 Then
                        dbl谷半径 = dbl半径 - (msng深さ - dbl開先半幅)
                    Else
                        dbl谷半径 = dbl半径
                        bln谷線 = False
                    End If
            End Select
            If byt種類 = 1 Then
                dbl中心半径 = msng中心半径
            Else
                dbl中心半径 = 0
            End If
            ' Reference lines run along each strand, 余分長さ past both silhouettes.
            If chk基準線使用.Checked = True Then
                dbl延長X = msng余分長さ / dbl斜辺
                dbl延長Y = dblRa * dbl延長X
            End If

            If bln上げ Then
                stu出力.int向き = -1
            Else
                stu出力.int向き = 1
            End If
            ' The strand that passes R·sin(開始角度) above the axis at the middle of the length.
            dbl開始X = dbl中央X + stu出力.int向き * dbl半径 * Math.Sin(msng開始角度 * (gconPi / 180)) / dblRa
            ' Strands whose drawing can reach the part: half a run (dblP / 2) and a groove width
            ' either side of it; for 反転 also the turns near the middle.
            If byt種類 = 1 Then
                dbl範囲左X = dbl中央X
            Else
                dbl範囲左X = dbl左端X
            End If
            dbl範囲左X = dbl範囲左X - dblP * 0.5 - Math.Max(dblX1, dblX2) - dbl延長X - dbl条ピッチ
            dbl範囲右X = dbl右端X + dblP * 0.5 + Math.Max(dblX1, dblX2) + dbl延長X + dbl条ピッチ
            If byt種類 = 1 Then
                dbl範囲右X = Math.Max(dbl範囲右X, dbl中央X + dblP * 0.5 + dbl延長X + (dbl中心半径 + dbl開先半幅 + dbl谷半幅) * dbl斜辺2 / dblRa2 + dbl条ピッチ)
            End If
            lng開始 = CLng(Math.Floor((dbl範囲左X - dbl開始X) / dbl条ピッチ))
            lng終了 = CLng(Math.Ceiling((dbl範囲右X - dbl開始X) / dbl条ピッチ))

            'CAD準備
            ml = 命令準備()
            If ml = 0 Then Exit Sub
            gblnキャンセル = False
            frm処理中.Show()
            System.Windows.Forms.Application.DoEvents()

            stu出力.ml = ml
            stu出力.byt種類 = byt種類
            stu出力.dbl左端X = dbl左端X
            stu出力.dbl右端X = dbl右端X
            stu出力.dbl中央X = dbl中央X
            stu出力.dbl基準Y = dbl基準Y

            'ボックス描画
            If chkボックス使用.Checked = True Then
                mstr送信 = "_LINE" & vbCr & dbl左端X.ToString("0.####") & "," & (dbl基準Y + dbl半径).ToString("0.####") & vbCr & dbl左端X.ToString("0.####") & "," & (dbl基準Y - dbl半径).ToString("0.####") & vbCr & vbCr
                MSG送信(ml, mstr送信)
                mstr送信 = "_LINE" & vbCr & dbl右端X.ToString("0.####") & "," & (dbl基準Y + dbl半径).ToString("0.####") & vbCr & dbl右端X.ToString("0.####") & "," & (dbl基準Y - dbl半径).ToString("0.####") & vbCr & vbCr
                MSG送信(ml, mstr送信)
                If chk基準線使用.Checked = True Then
                    基準線出力(ml, gcon基準線_直線, (dbl左端X - msng余分長さ), gsng基準点1Y, (dbl右端X + msng余分長さ), gsng基準点1Y, 0, 0)
                End If
            End If

            'ネジ描画
            For lng条 = lng開始 To lng終了
                dbl条X = dbl開始X + lng条 * dbl条ピッチ
                ' 反転: this strand and its mirror meet on 中央X; the turn there is a circle of 中心半径
                ' centred below that meeting point, and every edge gets a concentric arc.
                dbl隅中心Y = dblRa * (dbl条X - dbl中央X) - dbl中心半径 * dbl斜辺
                dbl谷隅中心Y = dblRa2 * (dbl条X - dbl中央X) - dbl中心半径 * dbl斜辺2

                '外径側の縁
                For int側 = 0 To 1
                    int符号 = int側 * 2 - 1
                    ネジ辺出力(stu出力, dbl条X + int符号 * dblX1, dblRa, dbl中心半径 + int符号 * dbl開先半幅, dbl隅中心Y, dbl半径, False)
                Next
                '溝底側の縁
                If bln谷線 Then
                    If dbl谷半幅 > 0 Then
                        For int側 = 0 To 1
                            int符号 = int側 * 2 - 1
                            ネジ辺出力(stu出力, dbl条X + int符号 * dblX2, dblRa2, dbl中心半径 + int符号 * dbl谷半幅, dbl谷隅中心Y, dbl谷半径, False)
                        Next
                    Else
                        ネジ辺出力(stu出力, dbl条X, dblRa2, dbl中心半径, dbl谷隅中心Y, dbl谷半径, False)
                    End If
                End If

                '上下の外形での溝断面
                For int段 = 0 To 1
                    If int段 = 0 Then
                        dbl深さ向き = -1
                        lst隙間 = lst上隙間
                    Else
                        dbl深さ向き = 1
                        lst隙間 = lst下隙間
                    End If
                    dbl外Y = -dbl深さ向き * dbl半径
                    dbl谷Y = -dbl深さ向き * dbl谷半径
                    For int側 = 0 To 1
                        int符号 = int側 * 2 - 1
                        bln外(int側) = ネジ辺交点(stu出力, dbl条X + int符号 * dblX1, dblRa, dbl中心半径 + int符号 * dbl開先半幅, dbl隅中心Y, dbl外Y, dbl外X(int側), bln外隅(int側))
                        If bln谷線 And dbl谷半幅 > 0 Then
                            bln谷(int側) = ネジ辺交点(stu出力, dbl条X + int符号 * dblX2, dblRa2, dbl中心半径 + int符号 * dbl谷半幅, dbl谷隅中心Y, dbl谷Y, dbl谷X(int側), bln谷隅(int側))
                        Else
                            bln谷(int側) = False
                        End If
                    Next
                    If bln谷線 And dbl谷半幅 = 0 Then
                        bln谷中 = ネジ辺交点(stu出力, dbl条X, dblRa2, dbl中心半径, dbl谷隅中心Y, dbl谷Y, dbl谷中X, bln谷中隅)
                    Else
                        bln谷中 = False
                    End If

                    ' The outline is open between the two surface edges. In a 反転 turn whose inner
                    ' edge stays below the silhouette the opening runs on to the middle. Where the
                    ' silhouette cuts a turn, its bottom is the turn arc itself, so only the walls are
                    ' drawn.
                    If bln外(1) Then
                        If bln外(0) Then
                            ネジ隙間追加(stu出力, lst隙間, dbl外X(0), dbl外X(1))
                        Else
                            ネジ隙間追加(stu出力, lst隙間, dbl中央X, dbl外X(1))
                        End If
                    End If

                    Select Case byt形状
                        Case 0
                            For int側 = 0 To 1
                                If bln外(int側) And bln谷(int側) Then ネジ対称線分出力(stu出力, dbl外X(int側), dbl外Y, dbl谷X(int側), dbl谷Y, dbl半径, False)
                            Next
                            If bln谷(0) And bln谷(1) And Not (bln谷隅(0) Or bln谷隅(1)) Then ネジ対称線分出力(stu出力, dbl谷X(0), dbl谷Y, dbl谷X(1), dbl谷Y, dbl半径, False)
                        Case 1
                            For int側 = 0 To 1
                                If bln外(int側) And bln谷中 Then ネジ対称線分出力(stu出力, dbl外X(int側), dbl外Y, dbl谷中X, dbl谷Y, dbl半径, False)
                            Next
                        Case Else
                            If bln谷線 Then
                                For int側 = 0 To 1
                                    If bln外(int側) And bln谷(int側) Then ネジ対称線分出力(stu出力, dbl外X(int側), dbl外Y, dbl谷X(int側), dbl谷Y, dbl半径, False)
                                Next
                                ' The arc bottom is at the full depth, half the width below 谷半径.
                                If bln谷(0) And bln谷(1) And Not (bln谷隅(0) Or bln谷隅(1)) Then ネジ弧断面出力(stu出力, dbl谷X(0), dbl谷X(1), dbl谷Y, dbl開先半幅, dbl深さ向き, dbl半径)
                            Else
                                If bln外(0) And bln外(1) And Not (bln外隅(0) Or bln外隅(1)) Then ネジ弧断面出力(stu出力, dbl外X(0), dbl外X(1), dbl外Y, msng深さ, dbl深さ向き, dbl半径)
                            End If
                    End Select
                Next

                If chk基準線使用.Checked = True Then
                    ネジ辺出力(stu出力, dbl条X, dblRa, dbl中心半径, dbl隅中心Y, dbl半径 + dbl延長Y, True)
                End If

                System.Windows.Forms.Application.DoEvents()
                If gblnキャンセル = True Then
                    frm処理中.Close()
                    System.Windows.Forms.Application.DoEvents()
                    Exit Sub
                End If
            Next

            '外形線(溝の口を除く)
            ネジ外形線出力(stu出力, lst上隙間, dbl半径)
            ネジ外形線出力(stu出力, lst下隙間, -dbl半径)

            If gblnキャンセル = False Then
                frm処理中.Close()
                System.Windows.Forms.Application.DoEvents()
            End If
            Exit Sub
        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    ''' <summary>
    ''' One edge of a strand: the line through (軸X, 0) falling to the right with slope 傾き, between
    ''' heights ±高さ. For 反転 only its right half is drawn, then mirrored; with 隅半径 > 0 it turns
    ''' on the arc about (中央X, 隅中心Y), drawn once, otherwise it stops at 中央X.
    ''' </summary>
    Private Sub ネジ辺出力(ByRef stu As ネジ出力先, ByVal dbl軸X As Double, ByVal dbl傾き As Double, ByVal dbl隅半径 As Double, ByVal dbl隅中心Y As Double, ByVal dbl高さ As Double, ByVal bln基準線 As Boolean)
        Dim dbl斜辺, dbl接点X, dbl接点Y, dbl角 As Double

        dbl斜辺 = Math.Sqrt(1 + dbl傾き ^ 2)
        If stu.byt種類 = 1 And dbl隅半径 > 0 Then
            ' The tangent point is the foot of the arc centre on this edge.
            dbl接点X = stu.dbl中央X + dbl隅半径 * dbl傾き / dbl斜辺
            dbl接点Y = dbl隅中心Y + dbl隅半径 / dbl斜辺
            If dbl接点Y > -dbl高さ Then
                ネジ対称線分出力(stu, dbl接点X, dbl接点Y, dbl軸X + dbl高さ / dbl傾き, -dbl高さ, dbl高さ, bln基準線)
            End If
            dbl角 = Math.Atan2(1, dbl傾き)
            ネジ円弧出力(stu, stu.dbl中央X, dbl隅中心Y, dbl隅半径, dbl角, Math.PI - dbl角, stu.dbl左端X, stu.dbl右端X, -dbl高さ, dbl高さ, False, bln基準線)
        Else
            ネジ対称線分出力(stu, dbl軸X - dbl高さ / dbl傾き, dbl高さ, dbl軸X + dbl高さ / dbl傾き, -dbl高さ, dbl高さ, bln基準線)
        End If
    End Sub

    ''' <summary>
    ''' Where the edge of ネジ辺出力 is at height dblY. For 反転 only its right half counts, which
    ''' meets each height at most once; False when it does not reach dblY there. bln隅 tells that
    ''' the point is on the turn arc.
    ''' </summary>
    Private Function ネジ辺交点(ByRef stu As ネジ出力先, ByVal dbl軸X As Double, ByVal dbl傾き As Double, ByVal dbl隅半径 As Double, ByVal dbl隅中心Y As Double, ByVal dblY As Double, ByRef dblX As Double, ByRef bln隅 As Boolean) As Boolean
        dblX = dbl軸X - dblY / dbl傾き
        bln隅 = False
        If stu.byt種類 <> 1 Then Return True
        If dbl隅半径 > 0 Then
            If dblY <= dbl隅中心Y + dbl隅半径 / Math.Sqrt(1 + dbl傾き ^ 2) Then Return True
            If dblY <= dbl隅中心Y + dbl隅半径 Then
                dblX = stu.dbl中央X + Math.Sqrt(Math.Abs(dbl隅半径 ^ 2 - (dblY - dbl隅中心Y) ^ 2))
                bln隅 = True
                Return True
            End If
            Return False
        End If
        Return dblX >= stu.dbl中央X
    End Function

    ''' <summary>
    ''' A line of the strand pattern: over the whole part (通常), also mirrored (交差), or kept right
    ''' of the middle and mirrored onto the left half (反転).
    ''' </summary>
    Private Sub ネジ対称線分出力(ByRef stu As ネジ出力先, ByVal dblX1 As Double, ByVal dblY1 As Double, ByVal dblX2 As Double, ByVal dblY2 As Double, ByVal dbl高さ As Double, ByVal bln基準線 As Boolean)
        Select Case stu.byt種類
            Case 0
                ネジ線分出力(stu, dblX1, dblY1, dblX2, dblY2, stu.dbl左端X, stu.dbl右端X, -dbl高さ, dbl高さ, False, bln基準線)
            Case 1
                ネジ線分出力(stu, dblX1, dblY1, dblX2, dblY2, stu.dbl中央X, stu.dbl右端X, -dbl高さ, dbl高さ, False, bln基準線)
                ネジ線分出力(stu, dblX1, dblY1, dblX2, dblY2, stu.dbl中央X, stu.dbl右端X, -dbl高さ, dbl高さ, True, bln基準線)
            Case Else
                ネジ線分出力(stu, dblX1, dblY1, dblX2, dblY2, stu.dbl左端X, stu.dbl右端X, -dbl高さ, dbl高さ, False, bln基準線)
                ネジ線分出力(stu, dblX1, dblY1, dblX2, dblY2, stu.dbl左端X, stu.dbl右端X, -dbl高さ, dbl高さ, True, bln基準線)
        End Select
    End Sub

    ''' <summary>
    ''' The groove bottom arc of a profile: from x1 to x2 at height dblY, sagging 深さ into the
    ''' material (深さ向き -1 at the top silhouette, +1 at the bottom one).
    ''' </summary>
    Private Sub ネジ弧断面出力(ByRef stu As ネジ出力先, ByVal dblX1 As Double, ByVal dblX2 As Double, ByVal dblY As Double, ByVal dbl深さ As Double, ByVal dbl深さ向き As Double, ByVal dbl高さ As Double)
        Dim dbl半弦, dbl中X, dbl半径, dbl中心Y, dbl左角, dbl右角, dbl仮 As Double
        Dim bln鏡像 As Boolean

        If dblX2 < dblX1 Then
            dbl仮 = dblX1 : dblX1 = dblX2 : dblX2 = dbl仮
        End If
        dbl半弦 = (dblX2 - dblX1) * 0.5
        If dbl半弦 <= 0 Or dbl深さ <= 0 Then Exit Sub
        dbl中X = (dblX1 + dblX2) * 0.5
        dbl半径 = (dbl半弦 ^ 2 + dbl深さ ^ 2) / (2 * dbl深さ)
        dbl中心Y = dblY + dbl深さ向き * (dbl深さ - dbl半径)
        dbl左角 = Math.Atan2(dblY - dbl中心Y, dblX1 - dbl中X)
        dbl右角 = Math.Atan2(dblY - dbl中心Y, dblX2 - dbl中X)
        If dbl深さ向き > 0 Then
            dbl仮 = dbl左角 : dbl左角 = dbl右角 : dbl右角 = dbl仮
        End If
        For Each bln鏡像 In New Boolean() {False, True}
            If bln鏡像 And stu.byt種類 = 0 Then Exit For
            If stu.byt種類 = 1 Then
                ネジ円弧出力(stu, dbl中X, dbl中心Y, dbl半径, dbl左角, dbl右角, stu.dbl中央X, stu.dbl右端X, -dbl高さ, dbl高さ, bln鏡像, False)
            Else
                ネジ円弧出力(stu, dbl中X, dbl中心Y, dbl半径, dbl左角, dbl右角, stu.dbl左端X, stu.dbl右端X, -dbl高さ, dbl高さ, bln鏡像, False)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Notes a groove opening on a silhouette, with its mirror for 反転 and 交差.
    ''' </summary>
    Private Sub ネジ隙間追加(ByRef stu As ネジ出力先, ByVal lst隙間 As List(Of Double()), ByVal dblX1 As Double, ByVal dblX2 As Double)
        Dim dbl仮 As Double

        If dblX2 < dblX1 Then
            dbl仮 = dblX1 : dblX1 = dblX2 : dblX2 = dbl仮
        End If
        If stu.byt種類 = 1 And dblX1 < stu.dbl中央X Then dblX1 = stu.dbl中央X
        If dblX2 <= dblX1 Then Exit Sub
        lst隙間.Add(New Double() {dblX1, dblX2})
        If stu.byt種類 <> 0 Then
            lst隙間.Add(New Double() {2 * stu.dbl中央X - dblX2, 2 * stu.dbl中央X - dblX1})
        End If
    End Sub

    ''' <summary>
    ''' The silhouette at height dblY (local) from end to end, leaving out the groove openings.
    ''' </summary>
    Private Sub ネジ外形線出力(ByRef stu As ネジ出力先, ByVal lst隙間 As List(Of Double()), ByVal dblY As Double)
        Dim dbl現X As Double
        Dim dbl隙間() As Double

        lst隙間.Sort(Function(a As Double(), b As Double()) a(0).CompareTo(b(0)))
        dbl現X = stu.dbl左端X
        For Each dbl隙間 In lst隙間
            If dbl現X >= stu.dbl右端X Then Exit For
            If dbl隙間(0) > dbl現X Then
                ネジ線分送信(stu, dbl現X, dblY, Math.Min(dbl隙間(0), stu.dbl右端X), dblY, False, False)
            End If
            If dbl隙間(1) > dbl現X Then dbl現X = dbl隙間(1)
        Next
        If dbl現X < stu.dbl右端X Then
            ネジ線分送信(stu, dbl現X, dblY, stu.dbl右端X, dblY, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Clips a local line to 左X..右X and 下Y..上Y (Liang-Barsky) and sends what is left.
    ''' </summary>
    Private Sub ネジ線分出力(ByRef stu As ネジ出力先, ByVal dblX1 As Double, ByVal dblY1 As Double, ByVal dblX2 As Double, ByVal dblY2 As Double, ByVal dbl左X As Double, ByVal dbl右X As Double, ByVal dbl下Y As Double, ByVal dbl上Y As Double, ByVal bln鏡像 As Boolean, ByVal bln基準線 As Boolean)
        Dim dbl始 As Double = 0
        Dim dbl終 As Double = 1
        Dim dblDX, dblDY, dbl比 As Double
        Dim dblP(3), dblQ(3) As Double
        Dim i As Integer

        dblDX = dblX2 - dblX1
        dblDY = dblY2 - dblY1
        dblP(0) = -dblDX : dblQ(0) = dblX1 - dbl左X
        dblP(1) = dblDX : dblQ(1) = dbl右X - dblX1
        dblP(2) = -dblDY : dblQ(2) = dblY1 - dbl下Y
        dblP(3) = dblDY : dblQ(3) = dbl上Y - dblY1
        For i = 0 To 3
            If dblP(i) = 0 Then
                If dblQ(i) < 0 Then Exit Sub
            Else
                dbl比 = dblQ(i) / dblP(i)
                If dblP(i) < 0 Then
                    If dbl比 > dbl終 Then Exit Sub
                    If dbl比 > dbl始 Then dbl始 = dbl比
                Else
                    If dbl比 < dbl始 Then Exit Sub
                    If dbl比 < dbl終 Then dbl終 = dbl比
                End If
            End If
        Next
        ネジ線分送信(stu, dblX1 + dbl始 * dblDX, dblY1 + dbl始 * dblDY, dblX1 + dbl終 * dblDX, dblY1 + dbl終 * dblDY, bln鏡像, bln基準線)
    End Sub

    ''' <summary>
    ''' Sends a local line as _LINE (or as a reference line), in drawing coordinates.
    ''' </summary>
    Private Sub ネジ線分送信(ByRef stu As ネジ出力先, ByVal dblX1 As Double, ByVal dblY1 As Double, ByVal dblX2 As Double, ByVal dblY2 As Double, ByVal bln鏡像 As Boolean, ByVal bln基準線 As Boolean)
        Dim mstr送信 As String

        If bln鏡像 Then
            dblX1 = 2 * stu.dbl中央X - dblX1
            dblX2 = 2 * stu.dbl中央X - dblX2
        End If
        dblY1 = stu.dbl基準Y + stu.int向き * dblY1
        dblY2 = stu.dbl基準Y + stu.int向き * dblY2
        ' Nothing is left of a line shorter than the four decimals sent.
        If Math.Abs(dblX2 - dblX1) < 0.00005 And Math.Abs(dblY2 - dblY1) < 0.00005 Then Exit Sub
        If bln基準線 Then
            基準線出力(stu.ml, gcon基準線_直線, dblX1, dblY1, dblX2, dblY2, 0, 0)
        Else
            mstr送信 = "_LINE" & vbCr & dblX1.ToString("0.####") & "," & dblY1.ToString("0.####") & vbCr & dblX2.ToString("0.####") & "," & dblY2.ToString("0.####") & vbCr & vbCr
            MSG送信(stu.ml, mstr送信)
        End If
    End Sub

    ''' <summary>
    ''' Clips a local arc (counter-clockwise from 開始角 to 終了角, radians) to 左X..右X and 下Y..上Y
    ''' and sends the pieces left as _ARC C (or as reference arcs), in drawing coordinates.
    ''' </summary>
    Private Sub ネジ円弧出力(ByRef stu As ネジ出力先, ByVal dbl中心X As Double, ByVal dbl中心Y As Double, ByVal dbl半径 As Double, ByVal dbl開始角 As Double, ByVal dbl終了角 As Double, ByVal dbl左X As Double, ByVal dbl右X As Double, ByVal dbl下Y As Double, ByVal dbl上Y As Double, ByVal bln鏡像 As Boolean, ByVal bln基準線 As Boolean)
        Dim lst角 As New List(Of Double)
        Dim dbl比, dbl角, dbl中角, dbl許容, dbl片始 As Double
        Dim bln内, bln途中 As Boolean
        Dim i As Integer

        If dbl半径 <= 0 Then Exit Sub
        Do While dbl終了角 <= dbl開始角
            dbl終了角 = dbl終了角 + 2 * Math.PI
        Loop
        lst角.Add(dbl開始角)
        lst角.Add(dbl終了角)
        ' Where the circle meets the four sides of the box.
        For Each dbl比 In New Double() {(dbl左X - dbl中心X) / dbl半径, (dbl右X - dbl中心X) / dbl半径}
            If Math.Abs(dbl比) < 1 Then
                dbl角 = Math.Acos(dbl比)
                ネジ角追加(lst角, dbl角, dbl開始角, dbl終了角)
                ネジ角追加(lst角, -dbl角, dbl開始角, dbl終了角)
            End If
        Next
        For Each dbl比 In New Double() {(dbl下Y - dbl中心Y) / dbl半径, (dbl上Y - dbl中心Y) / dbl半径}
            If Math.Abs(dbl比) < 1 Then
                dbl角 = Math.Asin(dbl比)
                ネジ角追加(lst角, dbl角, dbl開始角, dbl終了角)
                ネジ角追加(lst角, Math.PI - dbl角, dbl開始角, dbl終了角)
            End If
        Next
        lst角.Sort()
        dbl許容 = 0.000000001 * (1 + dbl半径 + Math.Abs(dbl中心X) + Math.Abs(dbl中心Y))
        bln途中 = False
        For i = 0 To lst角.Count - 2
            dbl中角 = (lst角(i) + lst角(i + 1)) * 0.5
            bln内 = dbl中心X + dbl半径 * Math.Cos(dbl中角) >= dbl左X - dbl許容 _
                And dbl中心X + dbl半径 * Math.Cos(dbl中角) <= dbl右X + dbl許容 _
                And dbl中心Y + dbl半径 * Math.Sin(dbl中角) >= dbl下Y - dbl許容 _
                And dbl中心Y + dbl半径 * Math.Sin(dbl中角) <= dbl上Y + dbl許容
            If bln内 And Not bln途中 Then
                dbl片始 = lst角(i)
                bln途中 = True
            ElseIf Not bln内 And bln途中 Then
                ネジ円弧送信(stu, dbl中心X, dbl中心Y, dbl半径, dbl片始, lst角(i), bln鏡像, bln基準線)
                bln途中 = False
            End If
        Next
        If bln途中 Then
            ネジ円弧送信(stu, dbl中心X, dbl中心Y, dbl半径, dbl片始, lst角(lst角.Count - 1), bln鏡像, bln基準線)
        End If
    End Sub

    Private Sub ネジ角追加(ByVal lst角 As List(Of Double), ByVal dbl角 As Double, ByVal dbl開始角 As Double, ByVal dbl終了角 As Double)
        Do While dbl角 < dbl開始角
            dbl角 = dbl角 + 2 * Math.PI
        Loop
        Do While dbl角 >= dbl開始角 + 2 * Math.PI
            dbl角 = dbl角 - 2 * Math.PI
        Loop
        If dbl角 > dbl開始角 And dbl角 < dbl終了角 Then lst角.Add(dbl角)
    End Sub

    ''' <summary>
    ''' Sends a local arc in drawing coordinates. Mirroring or turning the frame over reverses the
    ''' sense of the arc, so its ends are then swapped to keep it counter-clockwise.
    ''' </summary>
    Private Sub ネジ円弧送信(ByRef stu As ネジ出力先, ByVal dbl中心X As Double, ByVal dbl中心Y As Double, ByVal dbl半径 As Double, ByVal dbl開始角 As Double, ByVal dbl終了角 As Double, ByVal bln鏡像 As Boolean, ByVal bln基準線 As Boolean)
        Dim dbl始X, dbl始Y, dbl終X, dbl終Y, dbl仮 As Double
        Dim mstr送信 As String

        dbl始X = dbl中心X + dbl半径 * Math.Cos(dbl開始角)
        dbl始Y = dbl中心Y + dbl半径 * Math.Sin(dbl開始角)
        dbl終X = dbl中心X + dbl半径 * Math.Cos(dbl終了角)
        dbl終Y = dbl中心Y + dbl半径 * Math.Sin(dbl終了角)
        If bln鏡像 Then
            dbl中心X = 2 * stu.dbl中央X - dbl中心X
            dbl始X = 2 * stu.dbl中央X - dbl始X
            dbl終X = 2 * stu.dbl中央X - dbl終X
        End If
        dbl中心Y = stu.dbl基準Y + stu.int向き * dbl中心Y
        dbl始Y = stu.dbl基準Y + stu.int向き * dbl始Y
        dbl終Y = stu.dbl基準Y + stu.int向き * dbl終Y
        If bln鏡像 Xor (stu.int向き < 0) Then
            dbl仮 = dbl始X : dbl始X = dbl終X : dbl終X = dbl仮
            dbl仮 = dbl始Y : dbl始Y = dbl終Y : dbl終Y = dbl仮
        End If
        If Math.Abs(dbl終X - dbl始X) < 0.00005 And Math.Abs(dbl終Y - dbl始Y) < 0.00005 Then Exit Sub
        If bln基準線 Then
            基準線出力(stu.ml, gcon基準線_円弧, dbl始X, dbl始Y, dbl終X, dbl終Y, dbl中心X, dbl中心Y)
        Else
            mstr送信 = "_ARC" & vbCr & "C" & vbCr & dbl中心X.ToString("0.####") & "," & dbl中心Y.ToString("0.####") & vbCr & dbl始X.ToString("0.####") & "," & dbl始Y.ToString("0.####") & vbCr & dbl終X.ToString("0.####") & "," & dbl終Y.ToString("0.####") & vbCr
            MSG送信(stu.ml, mstr送信)
        End If
    End Sub
#End Region

End Class

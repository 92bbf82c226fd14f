' Computes the weight, moment of inertia and a radius-weighted mass sum (returned as torque) for a
' roll together with its shafts and flanges, using dimensions read per figure number through
' OleDb. Each solid of revolution is cut into concentric rings whose radial step is gcon計算分割量. A
' ring's mass is added or subtracted; its mass times its mid radius squared goes into the inertia,
' and its mass times its mid radius into the torque. ロール計算 is the entry point: it runs the bas出力
' checks, calls 軸計算 and フランジ計算 for the attached parts and adds their results to its own. Every
' part then corrects its cylinders with 角処理計算, which integrates a corner's chamfer or radius
' profile row by row; the caller decides whether that result is added or subtracted. Between
' stages, pending input is pumped, and the shared bas共通変数.gblnキャンセル flag can end the run early
' with False.
Imports System.Data.OleDb

Module bas計算
    ' ==========================================================================================
    '   機能：　角処理部分の重量・慣性モーメント・トルク計算
    '   備考：　各データはｇ単位で出す
    ' ==========================================================================================
    Private Sub 角処理計算(ByVal byt角処理 As Byte, ByVal sng角処理の大きさ As Single, ByVal sng基準径 As Single, ByVal bln逆R面上向き As Boolean, ByVal sng内相対X As Single, ByVal sng内相対Y As Single, ByVal sng外相対X As Single, ByVal sng外相対Y As Single, ByVal sng中心相対X As Single, ByVal sng中心相対Y As Single, ByVal sng比重 As Single, ByRef dblバック重量 As Double, ByRef dblバック慣性モーメント As Double, ByRef dblバックトルク As Double)
        ' Integrates the cross-section of one corner treatment as horizontal rows. Y is the radial
        ' offset from sng基準径 and X the axial offset, both measured from the corner vertex at
        ' (0,0). The inner and outer points are where the treatment meets the two edges, and the
        ' centre point is the arc centre for R faces. Each row's X width becomes a ring of height
        ' gcon計算分割量 around the axis, and the rings are summed. The caller decides whether to add
        ' or subtract the three totals. A byt角処理 that matches none of the three handled kinds
        ' leaves all outputs at 0.
        Dim dbl内傾き As Double
        Dim dbl外傾き As Double
        Dim dbl傾き As Double
        Dim dbl切片 As Double
        Dim bln内側 As Boolean
        Dim bln外側 As Boolean
        Dim dbl重量 As Double
        Dim dblトルク合計 As Double
        Dim dbl慣性合計 As Double
        Dim dbl重量合計 As Double
        Dim int向き As Integer
        Dim sng外X As Single
        Dim sng内X As Single
        Dim sng最小Y As Single
        Dim sng最大Y As Single = 0
        Dim sng現在Y As Single
        Dim sng幅 As Single

        ' Both Y limits start at 0, so the row range always reaches the vertex row. The four tests
        ' below widen the range to the inner and outer points. For example, an outer Y of -0.002
        ' with an inner Y of 0 gives a range from -0.002 to 0.
        sng最小Y = 0
        dbl重量合計 = 0
        dbl慣性合計 = 0
        dblトルク合計 = 0

        '計算範囲（Y方向）を求める
        If sng最大Y < sng外相対Y Then
            sng最大Y = sng外相対Y
        End If
        If sng最大Y < sng内相対Y Then
            sng最大Y = sng内相対Y
        End If
        If sng最小Y > sng外相対Y Then
            sng最小Y = sng外相対Y
        End If
        If sng最小Y > sng内相対Y Then
            sng最小Y = sng内相対Y
        End If
        ' A reverse R is a circle around the vertex, so the range is pushed out to its radius on
        ' the side chosen by bln逆R面上向き. Upward raises the top to the size. Otherwise the bottom
        ' drops to minus the size, unless it already reaches that far.
        If byt角処理 = gcon角処理_逆R面 Then
            If bln逆R面上向き Then
                If sng最大Y < sng角処理の大きさ Then
                    sng最大Y = sng角処理の大きさ
                End If
            ElseIf Math.Abs(sng最小Y) < sng角処理の大きさ Then
                sng最小Y = -sng角処理の大きさ
            End If
        End If

        '外側と内側を結ぶ直線の傾きと切片
        If sng内相対Y <> sng外相対Y Then
            ' This is the line through the outer and inner points, used as the chamfer edge of a C
            ' face. When both points share a Y, the slope and intercept keep their default of 0.
            ' Example: inner (0.002, 0) and outer (0, -0.002) give slope 1 and intercept -0.002,
            ' so X = Y + 0.002.
            dbl傾き = (sng内相対Y - sng外相対Y) / (sng内相対X - sng外相対X)
            dbl切片 = sng外相対Y - dbl傾き * sng外相対X
        End If
        If sng外相対X <> 0 Then
            ' These are the slopes of the two straight edges that run from the vertex through the
            ' outer and inner points. They turn a row's Y back into an X on those edges.
            dbl外傾き = sng外相対Y / sng外相対X
        End If
        If sng内相対Y <> 0 Then
            dbl内傾き = sng内相対Y / sng内相対X
        End If

        ' Rows are walked from the top of the range downward.
        sng現在Y = sng最大Y
        Select Case byt角処理
            ' C face: each row runs from the edge through the vertex to the straight chamfer line.
            ' With the example points above and a step of 0.001, the rows at Y = -0.001 and Y =
            ' -0.002 get widths 0.001 and 0. The width is therefore taken at each row's lower
            ' edge.
            Case gcon角処理_C面
                'C面
                Do Until sng現在Y <= sng最小Y
                    ' Y is lowered before it is used, so every row covers Y to Y + gcon計算分割量, and
                    ' the top of the range is never a row's lower edge. The exit test drops a
                    ' final row that would fall below the bottom of the range.
                    sng現在Y = sng現在Y - gcon計算分割量
                    If sng現在Y < sng最小Y Then
                        Exit Do
                    End If
                    bln外側 = False
                    bln内側 = False
                    ' Outer boundary: when the row lies between the vertex and the outer point on
                    ' the same side of Y = 0, X is on the edge through the vertex and the row is
                    ' marked as outer. Otherwise X is on the chamfer line. A zero outer X means
                    ' that edge is vertical, so X stays 0.
                    If sng現在Y = 0 Then
                        sng外X = 0
                    ElseIf sng外相対Y > 0 And sng現在Y > 0 And sng現在Y <= sng外相対Y Or sng外相対Y < 0 And sng現在Y < 0 And sng現在Y >= sng外相対Y Then
                        If sng外相対X = 0 Then
                            sng外X = 0
                        Else
                            sng外X = sng現在Y / dbl外傾き
                        End If
                        bln外側 = True
                    Else
                        sng外X = (sng現在Y - dbl切片) / dbl傾き
                    End If
                    ' Inner boundary: on the vertex row it is 0 only when that row is one of the
                    ' range ends. Otherwise the edge through the inner point is used when the
                    ' inner point is off the Y = 0 line and the row is either not on the outer
                    ' edge or lies between the vertex and the inner point. In all other cases the
                    ' chamfer line is used.
                    If sng現在Y = 0 Then
                        If sng現在Y = sng最大Y Or sng現在Y = sng最小Y Then
                            sng内X = 0
                        Else
                            sng内X = (sng現在Y - dbl切片) / dbl傾き
                        End If
                    Else
                        If sng内相対Y = 0 Then
                            bln内側 = False
                        ElseIf Not bln外側 Then
                            bln内側 = True
                        ElseIf sng内相対Y > 0 And sng現在Y > 0 And sng現在Y <= sng内相対Y Or sng内相対Y < 0 And sng現在Y < 0 And sng現在Y >= sng内相対Y Then
                            bln内側 = True
                        End If
                        If bln内側 Then
                            sng内X = sng現在Y / dbl内傾き
                        Else
                            sng内X = (sng現在Y - dbl切片) / dbl傾き
                        End If
                    End If
                    ' The width is the absolute gap, so the order of the two boundaries does not
                    ' matter.
                    sng幅 = Math.Abs(sng内X - sng外X)
                    ' Mass of a ring whose radial extent is the row and whose axial length is the
                    ' width: π times the difference of the squared radii, times density, times
                    ' width. Example: sng基準径 0.05, Y -0.001 and a step of 0.001 give 0.05² -
                    ' 0.049² = 0.000099 before the π, density and width factors. Abs keeps the
                    ' ring area non-negative.
                    dbl重量 = Math.Abs((sng基準径 + sng現在Y + gcon計算分割量) ^ 2 - (sng基準径 + sng現在Y) ^ 2) * gconPi * sng比重 * sng幅
                    dbl重量合計 += dbl重量
                    ' Inertia uses the row's lower radius squared and torque uses the lower radius
                    ' itself, not the middle of the row as the cylinder loops in the other methods
                    ' do.
                    dbl慣性合計 += (sng基準径 + sng現在Y) ^ 2 * dbl重量
                    dblトルク合計 += (sng基準径 + sng現在Y) * dbl重量
                Loop
            ' R face: the boundary that is not a straight edge follows the arc around the given
            ' centre instead of a chamfer line. The rest of the row logic matches the C face.
            Case gcon角処理_R面
                'R面
                If sng中心相対Y > 0 And dbl内傾き > 0 Or sng中心相対Y < 0 And dbl内傾き < 0 Then
                    ' int向き picks which half of the circle X lies on: +1 when the centre and the
                    ' inner edge slope are on the same side of zero, otherwise -1. In the usual
                    ' outer-corner call the inner point has Y = 0, so the inner slope stays 0 and
                    ' int向き is -1.
                    int向き = 1
                Else
                    int向き = -1
                End If
                Do Until sng現在Y <= sng最小Y
                    sng現在Y = sng現在Y - gcon計算分割量
                    If sng現在Y < sng最小Y Then
                        Exit Do
                    End If
                    bln外側 = False
                    bln内側 = False
                    If sng現在Y = 0 Then
                        sng外X = 0
                    ElseIf sng外相対Y > 0 And sng現在Y > 0 And sng現在Y <= sng外相対Y Or sng外相対Y < 0 And sng現在Y < 0 And sng現在Y >= sng外相対Y Then
                        If sng外相対X = 0 Then
                            sng外X = 0
                        Else
                            sng外X = sng現在Y / dbl外傾き
                        End If
                        bln外側 = True
                    Else
                        ' Arc X for this row. Example: size 0.002, centre (0.002, -0.002), int向き
                        ' -1 and Y -0.001 give X = 0.002 - √(0.000004 - 0.000001) ≈ 0.000268. That
                        ' becomes the row width against an outer X of 0.
                        sng外X = sng中心相対X + int向き * Math.Sqrt(sng角処理の大きさ ^ 2 - (sng現在Y - sng中心相対Y) ^ 2)
                    End If
                    ' The inner boundary follows the same rules as in the C face, with the arc
                    ' taking the place of the chamfer line.
                    If sng現在Y = 0 Then
                        If sng現在Y = sng最大Y Or sng現在Y = sng最小Y Then
                            sng内X = 0
                        Else
                            sng内X = sng中心相対X + int向き * Math.Sqrt(sng角処理の大きさ ^ 2 - (sng現在Y - sng中心相対Y) ^ 2)
                        End If
                    Else
                        If sng内相対Y = 0 Then
                            bln内側 = False
                        ElseIf Not bln外側 Then
                            bln内側 = True
                        ElseIf sng内相対Y > 0 And sng現在Y > 0 And sng現在Y <= sng内相対Y Or sng内相対Y < 0 And sng現在Y < 0 And sng現在Y >= sng内相対Y Then
                            bln内側 = True
                        End If
                        If bln内側 Then
                            sng内X = sng現在Y / dbl内傾き
                        Else
                            sng内X = sng中心相対X + int向き * Math.Sqrt(sng角処理の大きさ ^ 2 - (sng現在Y - sng中心相対Y) ^ 2)
                        End If
                    End If
                    sng幅 = Math.Abs(sng内X - sng外X)
                    ' When both boundaries are straight edges through the vertex and the row
                    ' crosses the circle's band around its centre, the circle's chord at this row
                    ' is taken out of the width. The chord is twice the half-chord computed here.
                    If bln外側 And bln内側 AndAlso (sng中心相対Y > 0 And sng現在Y > sng中心相対Y - sng角処理の大きさ Or sng中心相対Y < 0 And sng現在Y < sng中心相対Y + sng角処理の大きさ) Then
                        sng外X = Math.Sqrt(sng角処理の大きさ ^ 2 - (sng現在Y - sng中心相対Y) ^ 2)
                        sng幅 -= sng外X * 2
                    End If
                    dbl重量 = Math.Abs((sng基準径 + sng現在Y + gcon計算分割量) ^ 2 - (sng基準径 + sng現在Y) ^ 2) * gconPi * sng比重 * sng幅
                    dbl重量合計 += dbl重量
                    dbl慣性合計 += (sng基準径 + sng現在Y) ^ 2 * dbl重量
                    dblトルク合計 += (sng基準径 + sng現在Y) * dbl重量
                Loop
            ' Reverse R: the two boundaries are the left and right halves of a circle of radius
            ' sng角処理の大きさ centred on the vertex, unless a straight edge applies to the row first.
            Case gcon角処理_逆R面
                '逆R面
                Do Until sng現在Y <= sng最小Y
                    sng現在Y = sng現在Y - gcon計算分割量
                    If sng現在Y < sng最小Y Then
                        Exit Do
                    End If
                    bln外側 = False
                    bln内側 = False
                    If sng現在Y = 0 Then
                        sng外X = 0
                    ElseIf sng外相対Y > 0 And sng現在Y > 0 And sng現在Y <= sng外相対Y Or sng外相対Y < 0 And sng現在Y < 0 And sng現在Y >= sng外相対Y Then
                        If sng外相対X = 0 Then
                            sng外X = 0
                        Else
                            sng外X = sng現在Y / dbl外傾き
                        End If
                        bln外側 = True
                    Else
                        sng外X = -Math.Sqrt(sng角処理の大きさ ^ 2 - sng現在Y ^ 2)
                    End If
                    ' On the vertex row, the inner X is the circle's right half unless that row is
                    ' an end of the range.
                    If sng現在Y = 0 Then
                        If sng現在Y = sng最大Y Or sng現在Y = sng最小Y Then
                            sng内X = 0
                        Else
                            sng内X = Math.Sqrt(sng角処理の大きさ ^ 2 - sng現在Y ^ 2)
                        End If
                    Else
                        If sng内相対Y = 0 Then
                            bln内側 = False
                        ElseIf Not bln外側 Then
                            bln内側 = True
                        ElseIf sng内相対Y > 0 And sng現在Y > 0 And sng現在Y <= sng内相対Y Or sng内相対Y < 0 And sng現在Y < 0 And sng現在Y >= sng内相対Y Then
                            bln内側 = True
                        End If
                        If bln内側 Then
                            sng内X = sng現在Y / dbl内傾き
                        Else
                            sng内X = Math.Sqrt(sng角処理の大きさ ^ 2 - sng現在Y ^ 2)
                        End If
                    End If
                    sng幅 = Math.Abs(sng内X - sng外X)
                    dbl重量 = Math.Abs((sng基準径 + sng現在Y + gcon計算分割量) ^ 2 - (sng基準径 + sng現在Y) ^ 2) * gconPi * sng比重 * sng幅
                    dbl重量合計 += dbl重量
                    dbl慣性合計 += (sng基準径 + sng現在Y) ^ 2 * dbl重量
                    dblトルク合計 += (sng基準径 + sng現在Y) * dbl重量
                Loop
        End Select

        ' The totals are written only here, so each call fully replaces the ByRef outputs. A kind
        ' that none of the cases match returns zeros.
        dblバック重量 = dbl重量合計
        dblバック慣性モーメント = dbl慣性合計
        dblバックトルク = dblトルク合計
    End Sub

    ' ==========================================================================================
    '   機能：　開先ロールの重量・慣性モーメント・トルク計算
    ' 　戻り：　成功したか否か
    '   備考：　引数lng図形番号には計算する図形番号を設定すること
    '           各データはｇ単位で出す
    ' ==========================================================================================
    Public Function ロール計算(ByVal lng図形番号 As Long, ByVal stuロールチェック As bas共通変数.ロールチェック用, ByRef dblバック重量 As Double, ByRef dblバック慣性モーメント As Double, ByRef dblバックトルク As Double) As Boolean

        'OleDb関係の変数宣言
        Dim conn As New OleDbConnection()                '// Connection オブジェクト
        ' Entry point for one roll. It reads the roll row and adds shafts and flanges through 軸計算
        ' and フランジ計算. It then builds the body as an outer cylinder from which groove bores, corner
        ' corrections and snap grooves are taken off or added, and rubber layers are kept
        ' separately. It returns True only after every stage completes. An empty table, a failed
        ' check, a failed sub-calculation or a cancel gives False and leaves the ByRef outputs
        ' unwritten. Besides its outputs, it sets bas共通変数.gdblゴム重量 and gdbl芯金重量.
        Dim rst1 As OleDbDataAdapter                     '①ロールテーブル
        Dim rst2 As OleDbDataAdapter                     '②ロールスナップテーブル
        Dim data1 As New DataSet
        Dim rstTM_ロール As DataView = New DataView()    '// DataSet にフィルタリングされたレコードをコピーして設定する
        Dim dvwロールスナップ As DataView = New DataView
        Dim dr As DataRowView

        'その他の変数宣言
        Dim rstTM_ロール_Tableint外径 As Single          '// TM_ロールのint外径
        Dim rstTM_ロール_Tableint内径 As Single          '// TM_ロールのint内径
        Dim rstTM_ロール_Tablebln基準点1 As Boolean      '// TM_ロールのbln基準点1
        Dim rstTM_ロール_Tablebln本体内部 As Boolean     '// TM_ロールのbln本体内部
        Dim rstTM_ロール_Tableint長さ As Single          '// TM_ロールのint長さ
        Dim rstTM_ロール_Tablebytゴム巻 As Byte          '// TM_ロールのbytゴム巻
        Dim rstTM_ロール_Tableint巻径 As Single          '// TM_ロールのint巻径
        Dim rstTM_ロール_Tableint巻長さ As Single        '// TM_ロールのint巻長さ
        Dim rstTM_ロール_Tableint下巻径 As Single        '// TM_ロールのint下巻径
        Dim rstTM_ロール_Tablebln左開先使用 As Boolean   '// TM_ロールのbln左開先使用
        Dim rstTM_ロール_Tableint左開先径 As Single      '// TM_ロールのint左開先径
        Dim rstTM_ロール_Tableint左開先長さ As Single    '// TM_ロールのint左開先長さ
        Dim rstTM_ロール_Tablebyt左開先奥角処理 As Byte  '// TM_ロールのbyt左開先奥角処理
        Dim rstTM_ロール_Tableint左開先奥角の大きさ As Single    '// TM_ロールのint左開先奥角の大きさ
        Dim rstTM_ロール_Tablebln左二段目開先使用 As Boolean     '// TM_ロールのbln左二段目開先使用
        Dim rstTM_ロール_Tableint左二段目開先径 As Single        '// TM_ロールのint左二段目開先径
        Dim rstTM_ロール_Tableint左二段目開先長さ As Single      '// TM_ロールのint左二段目開先長さ
        Dim rstTM_ロール_Tablebyt左二段目開先手前角処理 As Byte  '// TM_ロールのbyt左二段目開先手前角処理
        Dim rstTM_ロール_Tableint左二段目開先手前角の大きさ As Single    '// TM_ロールのint左二段目開先手前角の大きさ
        Dim rstTM_ロール_Tablebyt左二段目開先奥角処理 As Byte            '// TM_ロールのbyt左二段目開先奥角処理
        Dim rstTM_ロール_Tableint左二段目開先奥角の大きさ As Single      '// TM_ロールのint左二段目開先奥角の大きさ
        Dim rstTM_ロール_Tablebyt中央左角処理 As Byte    '// TM_ロールのbyt中央左角処理
        Dim rstTM_ロール_Tableint中央左角の大きさ As Single      '// TM_ロールのint中央左角の大きさ
        Dim rstTM_ロール_Tablebln右開先使用 As Boolean   '// TM_ロールのbln右開先使用
        Dim rstTM_ロール_Tableint右開先径 As Single      '// TM_ロールのint右開先径
        Dim rstTM_ロール_Tableint右開先長さ As Single    '// TM_ロールのint右開先長さ
        Dim rstTM_ロール_Tablebyt右開先奥角処理 As Byte  '// TM_ロールのbyt右開先奥角処理
        Dim rstTM_ロール_Tableint右開先奥角の大きさ As Single    '// TM_ロールのint右開先奥角の大きさ
        Dim rstTM_ロール_Tablebln右二段目開先使用 As Boolean     '// TM_ロールのbln右二段目開先使用
        Dim rstTM_ロール_Tableint右二段目開先径 As Single        '// TM_ロールのint右二段目開先径
        Dim rstTM_ロール_Tableint右二段目開先長さ As Single      '// TM_ロールのint右二段目開先長さ
        Dim rstTM_ロール_Tablebyt右二段目開先手前角処理 As Byte  '// TM_ロールのbyt右二段目開先手前角処理
        Dim rstTM_ロール_Tableint右二段目開先手前角の大きさ As Single    '// TM_ロールのint右二段目開先手前角の大きさ
        Dim rstTM_ロール_Tablebyt右二段目開先奥角処理 As Byte            '// TM_ロールのbyt右二段目開先奥角処理
        Dim rstTM_ロール_Tableint右二段目開先奥角の大きさ As Single      '// TM_ロールのint右二段目開先奥角の大きさ
        Dim rstTM_ロール_Tablebyt中央右角処理 As Byte    '// TM_ロールのbyt中央右角処理
        Dim rstTM_ロール_Tableint中央右角の大きさ As Single      '// TM_ロールのint中央右角の大きさ
        Dim rstTM_ロール_Tablebyt左外角処理 As Byte              '// TM_ロールのbyt左外角処理
        Dim rstTM_ロール_Tableint左外角の大きさ As Single                '// TM_ロールのint左外角の大きさ
        Dim rstTM_ロール_Tablebyt左内角処理 As Byte              '// TM_ロールのbyt左内角処理
        Dim rstTM_ロール_Tableint左内角の大きさ As Single                '// TM_ロールのint左内角の大きさ
        Dim rstTM_ロール_Tablebyt右外角処理 As Byte              '// TM_ロールのbyt右外角処理
        Dim rstTM_ロール_Tableint右外角の大きさ As Single                '// TM_ロールのint右外角の大きさ
        Dim rstTM_ロール_Tablebyt右内角処理 As Byte              '// TM_ロールのbyt右内角処理
        Dim rstTM_ロール_Tableint右内角の大きさ As Single                '// TM_ロールのint右内角の大きさ
        Dim rstTM_ロール_Tablebytゴム巻左角処理 As Byte          '// TM_ロールのbytゴム巻左角処理
        Dim rstTM_ロール_Tableintゴム巻左角の大きさ As Single            '// TM_ロールのintゴム巻左角の大きさ
        Dim rstTM_ロール_Tablebytゴム巻右角処理 As Byte          '// TM_ロールのbytゴム巻右角処理
        Dim rstTM_ロール_Tableintゴム巻右角の大きさ As Single            '// TM_ロールのintゴム巻右角の大きさ
        Dim rstTM_ロール_Tablebyt材質番号 As Byte
        Dim rstTM_ロール_Tableint比重 As Single
        Dim rstTM_ロール_Tablebytゴム材質番号 As Byte
        Dim rstTM_ロール_Tableintゴム比重 As Single
        Dim rstTM_ロール_Tablebytゴム下巻材質番号 As Byte
        Dim rstTM_ロール_Tableintゴム下巻比重 As Single
        Dim rstTM_ロール_Tablebln軸形状 As Boolean
        Dim rstTM_ロール_Tablelng左フランジ番号 As Long
        Dim rstTM_ロール_Tablelng右フランジ番号 As Long
        Dim rstTM_ロール_Tablelng左軸番号 As Long
        Dim rstTM_ロール_Tablelng右軸番号 As Long
        ' Index over the snap rows.
        Dim intループ As Long
        ' Radial thickness of the current ring. It is set to gcon計算分割量 at the start of each ring
        ' loop and is cut down to the remaining gap on the last ring.
        Dim sng何分の一 As Single
        ' Holds the ring's mid radius, (diameter - radial step) / 2, which weights the inertia and
        ' torque sums.
        Dim sng厚さ As Single
        ' Outer and inner diameters of the current ring; the inner one becomes the next ring's
        ' outer one.
        Dim sng現在径 As Single
        Dim sng次径 As Single
        ' The diameter the rubber rings stop at, or the base diameter an inner corner sits on.
        Dim sng基準径 As Single
        ' Arc centre passed to 角処理計算, relative to the corner vertex; it is 0,0 for kinds other
        ' than R.
        Dim sng円弧中心相対X As Single
        Dim sng円弧中心相対Y As Single
        ' The diameter a snap groove is cut from, chosen by the row's 基準位置.
        Dim sngスナップ基準径 As Single
        Dim sngスナップ径 As Single
        Dim sngスナップ長さ As Single
        Dim sngスナップ値1 As Single
        Dim sngスナップ値2 As Single
        Dim sngスナップ値3 As Single
        Dim sngスナップ値4 As Single
        Dim sngスナップ値5 As Single
        Dim sngスナップ値6 As Single
        Dim bln検索結果 As Boolean
        Dim blnエラーシャフト As Boolean
        ' Success flag returned by each check and sub-calculation.
        Dim bln一時保管 As Boolean
        ' Outputs of the latest sub-calculation or subtracted feature, held until they are folded
        ' into the totals.
        Dim 一時保管_重量 As Double
        Dim 一時保管_慣性モーメント As Double
        Dim 一時保管_トルク As Double
        ' Mass of one ring in the current loop.
        Dim dblロール段差重量 As Double
        ' Body totals. Grooves are subtracted before the outer cylinder is added, so these can be
        ' negative for a while.
        Dim dblロール重量 As Double
        Dim dblロール慣性モーメント As Double
        Dim dblロールトルク As Double
        ' Rubber layer totals, kept apart so the rubber weight can be published on its own.
        Dim dblロールゴム重量 As Double
        Dim dblゴム慣性モーメント As Double
        Dim dblゴムトルク As Double
        ' Sum of the shaft and flange results.
        Dim dbl付属重量 As Double
        Dim dbl付属慣性モーメント As Double
        Dim dbl付属トルク As Double
        ' Per-side check data passed to bas出力 and then to 軸計算 or フランジ計算. The 下 variants hold the
        ' right side.
        Dim stu当たり情報_軸 As bas共通変数.軸チェック用
        Dim stu当たり情報_軸下 As bas共通変数.軸チェック用
        Dim stu当たり情報_フランジ As bas共通変数.フランジチェック用
        Dim stu当たり情報_フランジ下 As bas共通変数.フランジチェック用

        ' Passed as the left shaft's blnシャフト flag; it is set below only for a roll that has an
        ' inner body but no shaft shape.
        blnエラーシャフト = False

        '// TM_ロール からのレコードセット作成
        '// 1)ConnectionオブジェクトのConnectionStringプロパティに接続文字列を設定する
        conn.ConnectionString = bas共通変数.gstr接続文字列    '// 接続文字列の設定

        '// 2)Connection オブジェクトを使って SQL文でDataAdapterオブジェクトへ値を設定する
        rst1 = New OleDbDataAdapter("SELECT * FROM TM_ロール WHERE 図形番号 = " & CStr(lng図形番号) & ";", conn)

        '// 3)DataAdapterオブジェクトの Fill メソッドで DataSetオブジェクトへ格納する
        rst1.Fill(data1, "TM_ロール")

        '// 4)DataSetオブジェクトのテーブルを DataView オブジェクトへ設定する
        rstTM_ロール.Table = data1.Tables("TM_ロール")

        '■レコードチェック
        If rstTM_ロール.Count = 0 Then
            'レコードが無い場合は異常メッセージを表示し終了
            Result = MsgBox("ロールテーブルに異常があります", vbCritical, "異常終了")

            ロール計算 = False
            ' Leaving here writes none of the ByRef outputs.
            Exit Function

        End If

        'TM_ロールから各データを取り出す
        dr = rstTM_ロール(0)

        ' Only the first matching row is used; any further rows for the same figure number are
        ' ignored.
        rstTM_ロール_Tablebln基準点1 = dr.Item("基準点1")              '// TM_ロールのbln基準点1
        rstTM_ロール_Tablebln本体内部 = dr.Item("本体内部")            '// TM_ロールのbln本体内部
        rstTM_ロール_Tablebln軸形状 = dr.Item("軸形状")                '// TM_ロールのbln軸形状
        ' Lengths and diameters are scaled by 0.001 as they are read, so all geometry below uses
        ' the scaled values. For example, 外径 120 becomes 0.12.
        rstTM_ロール_Tableint外径 = dr.Item("外径") * 0.001               '// TM_ロールのint外径
        rstTM_ロール_Tableint内径 = dr.Item("内径") * 0.001               '// TM_ロールのint内径
        rstTM_ロール_Tableint長さ = dr.Item("長さ") * 0.001               '// TM_ロールのint長さ
        rstTM_ロール_Tablebytゴム巻 = dr.Item("ゴム巻")            '// TM_ロールのbytゴム巻
        rstTM_ロール_Tableint巻径 = dr.Item("ゴム巻径") * 0.001           '// TM_ロールのint巻径
        rstTM_ロール_Tableint下巻径 = dr.Item("ゴム下巻径") * 0.001       '// TM_ロールのint下巻径
        rstTM_ロール_Tableint巻長さ = dr.Item("ゴム巻長さ") * 0.001       '// TM_ロールのint巻長さ

        rstTM_ロール_Tablebln左開先使用 = dr.Item("左開先使用")        '// TM_ロールのbln左開先使用
        rstTM_ロール_Tableint左開先径 = dr.Item("左開先径") * 0.001       '// TM_ロールのint左開先径
        rstTM_ロール_Tableint左開先長さ = dr.Item("左開先長さ") * 0.001   '// TM_ロールのint左開先長さ
        rstTM_ロール_Tablebyt左開先奥角処理 = dr.Item("左開先奥角処理")   '// TM_ロールのbyt左開先奥角処理
        rstTM_ロール_Tableint左開先奥角の大きさ = dr.Item("左開先奥角の大きさ") * 0.001 '// TM_ロールのint左開先奥角の大きさ

        rstTM_ロール_Tablebln左二段目開先使用 = dr.Item("左二段目開先使用")     '// TM_ロールのbln左二段目開先使用
        rstTM_ロール_Tableint左二段目開先径 = dr.Item("左二段目開先径") * 0.001            '// TM_ロールのint左二段目開先径
        rstTM_ロール_Tableint左二段目開先長さ = dr.Item("左二段目開先長さ") * 0.001        '// TM_ロールのint左二段目開先長さ
        rstTM_ロール_Tablebyt左二段目開先手前角処理 = dr.Item("左二段目開先手前角処理") '// TM_ロールのbyt左二段目開先手前角処理
        rstTM_ロール_Tableint左二段目開先手前角の大きさ = dr.Item("左二段目開先手前角の大きさ") * 0.001 '// TM_ロールのint左二段目開先手前角の大きさ
        rstTM_ロール_Tablebyt左二段目開先奥角処理 = dr.Item("左二段目開先奥角処理") '// TM_ロールのbyt左二段目開先奥角処理
        rstTM_ロール_Tableint左二段目開先奥角の大きさ = dr.Item("左二段目開先奥角の大きさ") * 0.001      '// TM_ロールのint左二段目開先奥角の大きさ

        rstTM_ロール_Tablebyt中央左角処理 = dr.Item("中央左角処理")            '// TM_ロールのbyt中央左角処理
        rstTM_ロール_Tableint中央左角の大きさ = dr.Item("中央左角の大きさ") * 0.001 '// TM_ロールのint中央左角の大きさ
        rstTM_ロール_Tablebln右開先使用 = dr.Item("右開先使用")                     '// TM_ロールのbln右開先使用
        rstTM_ロール_Tableint右開先径 = dr.Item("右開先径") * 0.001                 '// TM_ロールのint右開先径
        rstTM_ロール_Tableint右開先長さ = dr.Item("右開先長さ") * 0.001          '// TM_ロールのint右開先長さ
        rstTM_ロール_Tablebyt右開先奥角処理 = dr.Item("右開先奥角処理")          '// TM_ロールのbyt右開先奥角処理
        rstTM_ロール_Tableint右開先奥角の大きさ = dr.Item("右開先奥角の大きさ") * 0.001 '// TM_ロールのint右開先奥角の大きさ
        rstTM_ロール_Tablebln右二段目開先使用 = dr.Item("右二段目開先使用")     '// TM_ロールのbln右二段目開先使用
        rstTM_ロール_Tableint右二段目開先径 = dr.Item("右二段目開先径") * 0.001     '// TM_ロールのint右二段目開先径
        rstTM_ロール_Tableint右二段目開先長さ = dr.Item("右二段目開先長さ") * 0.001      '// TM_ロールのint右二段目開先長さ
        rstTM_ロール_Tablebyt右二段目開先手前角処理 = dr.Item("右二段目開先手前角処理") '// TM_ロールのbyt右二段目開先手前角処理
        rstTM_ロール_Tableint右二段目開先手前角の大きさ = dr.Item("右二段目開先手前角の大きさ") * 0.001     '// TM_ロールのint右二段目開先手前角の大きさ
        rstTM_ロール_Tablebyt右二段目開先奥角処理 = dr.Item("右二段目開先奥角処理")             '// TM_ロールのbyt右二段目開先奥角処理
        rstTM_ロール_Tableint右二段目開先奥角の大きさ = dr.Item("右二段目開先奥角の大きさ") * 0.001               '// TM_ロールのint右二段目開先奥角の大きさ
        rstTM_ロール_Tablebyt中央右角処理 = dr.Item("中央右角処理")   '// TM_ロールのbyt中央右角処理
        rstTM_ロール_Tableint中央右角の大きさ = dr.Item("中央右角の大きさ") * 0.001                 '// TM_ロールのint中央右角の大きさ

        rstTM_ロール_Tablebyt左外角処理 = dr.Item("左外角処理")     '// TM_ロールのbyt左外角処理
        rstTM_ロール_Tableint左外角の大きさ = dr.Item("左外角の大きさ") * 0.001                 '// TM_ロールのint左外角の大きさ
        rstTM_ロール_Tablebyt左内角処理 = dr.Item("左内角処理")     '// TM_ロールのbyt左内角処理
        rstTM_ロール_Tableint左内角の大きさ = dr.Item("左内角の大きさ") * 0.001                 '// TM_ロールのint左内角の大きさ
        rstTM_ロール_Tablebyt右外角処理 = dr.Item("右外角処理")     '// TM_ロールのbyt右外角処理
        rstTM_ロール_Tableint右外角の大きさ = dr.Item("右外角の大きさ") * 0.001                 '// TM_ロールのint右外角の大きさ
        rstTM_ロール_Tablebyt右内角処理 = dr.Item("右内角処理")     '// TM_ロールのbyt右内角処理
        rstTM_ロール_Tableint右内角の大きさ = dr.Item("右内角の大きさ") * 0.001                 '// TM_ロールのint右内角の大きさ

        rstTM_ロール_Tablebytゴム巻左角処理 = dr.Item("ゴム巻左角処理")   '// TM_ロールのbytゴム巻左角処理
        rstTM_ロール_Tableintゴム巻左角の大きさ = dr.Item("ゴム巻左角の大きさ") * 0.001                  '// TM_ロールのintゴム巻左角の大きさ
        rstTM_ロール_Tablebytゴム巻右角処理 = dr.Item("ゴム巻右角処理")            '// TM_ロールのbytゴム巻右角処理
        rstTM_ロール_Tableintゴム巻右角の大きさ = dr.Item("ゴム巻右角の大きさ") * 0.001 '// TM_ロールのintゴム巻右角の大きさ

        rstTM_ロール_Tablebyt材質番号 = dr.Item("材質番号")
        ' Densities are multiplied by 1000; the ring masses below are the scaled volumes times
        ' these values.
        rstTM_ロール_Tableint比重 = dr.Item("比重") * 1000
        rstTM_ロール_Tablebytゴム材質番号 = dr.Item("ゴム材質番号")
        rstTM_ロール_Tableintゴム比重 = dr.Item("ゴム比重") * 1000
        rstTM_ロール_Tablebytゴム下巻材質番号 = dr.Item("ゴム下巻材質番号")
        rstTM_ロール_Tableintゴム下巻比重 = dr.Item("ゴム下巻比重") * 1000
        rstTM_ロール_Tablelng左フランジ番号 = dr.Item("左フランジ番号")
        rstTM_ロール_Tablelng右フランジ番号 = dr.Item("右フランジ番号")
        rstTM_ロール_Tablelng左軸番号 = dr.Item("左軸番号")
        rstTM_ロール_Tablelng右軸番号 = dr.Item("右軸番号")
        ' Both shaft check records are reset before any of their fields are filled for the left
        ' and right shafts.
        stu当たり情報_軸.Initialize()
        stu当たり情報_軸下.Initialize()

        '//-------------------------------------------------------------------------------//
        'もし一つでも無効な項目が見つかったら全て無効にする
        '//-------------------------------------------------------------------------------//
        If basWinAPI.GetInputState() <> 0 Then
            ' Queued window input gets a chance to run before the cancel flag is read. The same
            ' pairing is repeated between the later stages.
            Application.DoEvents()
        End If
        If bas共通変数.gblnキャンセル = True Then
            ' Leaving here without assigning the function value returns False, and the ByRef
            ' outputs keep whatever the caller passed in.
            Exit Function
        End If

        ' With an inner body, a roll without shaft shape marks the left shaft as a through shaft.
        ' That makes 軸計算 skip its orientation and one-piece overrides.
        If rstTM_ロール_Tablebln本体内部 = True Then
            If rstTM_ロール_Tablebln軸形状 = False Then
                '一体品
                blnエラーシャフト = True
            End If
        Else
            ' A roll with no inner body is treated as one piece with its shafts. Its grooves,
            ' groove and inner corners, and flanges are switched off so the later stages skip
            ' them.
            rstTM_ロール_Tablebln左開先使用 = False
            rstTM_ロール_Tablebln右開先使用 = False
            rstTM_ロール_Tablebyt左開先奥角処理 = gcon角処理_無し
            rstTM_ロール_Tablebyt右開先奥角処理 = gcon角処理_無し
            rstTM_ロール_Tablebyt中央左角処理 = gcon角処理_無し
            rstTM_ロール_Tablebyt中央右角処理 = gcon角処理_無し
            rstTM_ロール_Tablebyt左内角処理 = gcon角処理_無し
            rstTM_ロール_Tablebyt右内角処理 = gcon角処理_無し
            rstTM_ロール_Tablelng左フランジ番号 = 0
            rstTM_ロール_Tablelng右フランジ番号 = 0
        End If

        ' Each corner's kind and size are made to agree: a zero size clears the kind, and a
        ' cleared kind zeroes the size. Later stages can then test the kind alone.
        If rstTM_ロール_Tableint左開先奥角の大きさ = 0 Then
            rstTM_ロール_Tablebyt左開先奥角処理 = gcon角処理_無し
        ElseIf rstTM_ロール_Tablebyt左開先奥角処理 = gcon角処理_無し Then
            rstTM_ロール_Tableint左開先奥角の大きさ = 0
        End If
        If rstTM_ロール_Tableint左二段目開先手前角の大きさ = 0 Then
            rstTM_ロール_Tablebyt左二段目開先手前角処理 = gcon角処理_無し
        ElseIf rstTM_ロール_Tablebyt左二段目開先手前角処理 = gcon角処理_無し Then
            rstTM_ロール_Tableint左二段目開先手前角の大きさ = 0
        End If
        If rstTM_ロール_Tableint左二段目開先奥角の大きさ = 0 Then
            rstTM_ロール_Tablebyt左二段目開先奥角処理 = gcon角処理_無し
        ElseIf rstTM_ロール_Tablebyt左二段目開先奥角処理 = gcon角処理_無し Then
            rstTM_ロール_Tableint左二段目開先奥角の大きさ = 0
        End If
        If rstTM_ロール_Tableint中央左角の大きさ = 0 Then
            rstTM_ロール_Tablebyt中央左角処理 = gcon角処理_無し
        ElseIf rstTM_ロール_Tablebyt中央左角処理 = gcon角処理_無し Then
            rstTM_ロール_Tableint中央左角の大きさ = 0
        End If
        If rstTM_ロール_Tableint右開先奥角の大きさ = 0 Then
            rstTM_ロール_Tablebyt右開先奥角処理 = gcon角処理_無し
        ElseIf rstTM_ロール_Tablebyt右開先奥角処理 = gcon角処理_無し Then
            rstTM_ロール_Tableint右開先奥角の大きさ = 0
        End If
        If rstTM_ロール_Tableint右二段目開先手前角の大きさ = 0 Then
            rstTM_ロール_Tablebyt右二段目開先手前角処理 = gcon角処理_無し
        ElseIf rstTM_ロール_Tablebyt右二段目開先手前角処理 = gcon角処理_無し Then
            rstTM_ロール_Tableint右二段目開先手前角の大きさ = 0
        End If
        If rstTM_ロール_Tableint右二段目開先奥角の大きさ = 0 Then
            rstTM_ロール_Tablebyt右二段目開先奥角処理 = gcon角処理_無し
        ElseIf rstTM_ロール_Tablebyt右二段目開先奥角処理 = gcon角処理_無し Then
            rstTM_ロール_Tableint右二段目開先奥角の大きさ = 0
        End If
        If rstTM_ロール_Tableint中央右角の大きさ = 0 Then
            rstTM_ロール_Tablebyt中央右角処理 = gcon角処理_無し
        ElseIf rstTM_ロール_Tablebyt中央右角処理 = gcon角処理_無し Then
            rstTM_ロール_Tableint中央右角の大きさ = 0
        End If
        If rstTM_ロール_Tableint左外角の大きさ = 0 Then
            rstTM_ロール_Tablebyt左外角処理 = gcon角処理_無し
        ElseIf rstTM_ロール_Tablebyt左外角処理 = gcon角処理_無し Then
            rstTM_ロール_Tableint左外角の大きさ = 0
        End If
        If rstTM_ロール_Tableint左内角の大きさ = 0 Then
            rstTM_ロール_Tablebyt左内角処理 = gcon角処理_無し
        ElseIf rstTM_ロール_Tablebyt左内角処理 = gcon角処理_無し Then
            rstTM_ロール_Tableint左内角の大きさ = 0
        End If
        If rstTM_ロール_Tableint右外角の大きさ = 0 Then
            rstTM_ロール_Tablebyt右外角処理 = gcon角処理_無し
        ElseIf rstTM_ロール_Tablebyt右外角処理 = gcon角処理_無し Then
            rstTM_ロール_Tableint右外角の大きさ = 0
        End If
        If rstTM_ロール_Tableint右内角の大きさ = 0 Then
            rstTM_ロール_Tablebyt右内角処理 = gcon角処理_無し
        ElseIf rstTM_ロール_Tablebyt右内角処理 = gcon角処理_無し Then
            rstTM_ロール_Tableint右内角の大きさ = 0
        End If
        If rstTM_ロール_Tableintゴム巻左角の大きさ = 0 Then
            rstTM_ロール_Tablebytゴム巻左角処理 = gcon角処理_無し
        ElseIf rstTM_ロール_Tablebytゴム巻左角処理 = gcon角処理_無し Then
            rstTM_ロール_Tableintゴム巻左角の大きさ = 0
        End If
        If rstTM_ロール_Tableintゴム巻右角の大きさ = 0 Then
            rstTM_ロール_Tablebytゴム巻右角処理 = gcon角処理_無し
        ElseIf rstTM_ロール_Tablebytゴム巻右角処理 = gcon角処理_無し Then
            rstTM_ロール_Tableintゴム巻右角の大きさ = 0
        End If

        ' All nine accumulators start at 0; each later stage only adds to or subtracts from them.
        dbl付属重量 = 0
        dbl付属慣性モーメント = 0
        dbl付属トルク = 0
        dblロール重量 = 0
        dblロール慣性モーメント = 0
        dblロールトルク = 0
        dblロールゴム重量 = 0
        dblゴム慣性モーメント = 0
        dblゴムトルク = 0

        '//-------------------------------------------------------------------------------//
        '左軸の計算
        '//-------------------------------------------------------------------------------//
        If rstTM_ロール_Tablelng左軸番号 > 0 Then
            ' The left shaft is checked against the roll's outer and inner diameters and the left
            ' groove, and is then weighed.
            stu当たり情報_軸.sngロール外径 = rstTM_ロール_Tableint外径
            stu当たり情報_軸.sngロール内径 = rstTM_ロール_Tableint内径
            stu当たり情報_軸.blnロール開先使用 = rstTM_ロール_Tablebln左開先使用
            stu当たり情報_軸.sngロール開先径 = rstTM_ロール_Tableint左開先径
            stu当たり情報_軸.sngロール開先長さ = rstTM_ロール_Tableint左開先長さ
            stu当たり情報_軸.strエラー場所 = stuロールチェック.strエラー場所
            stu当たり情報_軸.strエラー付加 = "左"
            stu当たり情報_軸.bln付属出力 = True
            stu当たり情報_軸.blnシャフト = blnエラーシャフト

            ' ハメ is used only when the left side has no flange and the roll has an inner body.
            If rstTM_ロール_Tablelng左フランジ番号 = 0 And rstTM_ロール_Tablebln本体内部 = True Then
                stu当たり情報_軸.blnハメ使用 = True      'ハメ使用
            Else
                stu当たり情報_軸.blnハメ使用 = False
            End If

            ' bln一体成型 is the inverse of 本体内部. In 軸計算 it switches off the bore, substitutes the
            ' density passed in, and stops the segment walk at lng当たり位置.
            If rstTM_ロール_Tablebln本体内部 = False Then
                stu当たり情報_軸.bln一体成型 = True
            Else
                stu当たり情報_軸.bln一体成型 = False
            End If

            ' bas出力.軸チェック receives the record as filled above and must succeed before the shaft is
            ' weighed. A failure, or a cancel during the check, aborts the whole roll with False.
            bln一時保管 = bas出力.軸チェック(rstTM_ロール_Tablelng左軸番号, stu当たり情報_軸)
            If bln一時保管 = False Or bas共通変数.gblnキャンセル = True Then
                ロール計算 = False
                Exit Function
            End If

            If rstTM_ロール_Tablebln本体内部 = True Then
                ' Density 0 is passed when the roll has an inner body. 軸計算 only uses this value
                ' when bln一体成型 is True, which happens in the other branch, where the roll's own
                ' density is passed.
                bln一時保管 = 軸計算(rstTM_ロール_Tablelng左軸番号, stu当たり情報_軸, 0, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
            Else
                bln一時保管 = 軸計算(rstTM_ロール_Tablelng左軸番号, stu当たり情報_軸, rstTM_ロール_Tableint比重, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
            End If

            If bln一時保管 = False Or bas共通変数.gblnキャンセル = True Then
                ロール計算 = False
                Exit Function
            End If

            ' Shaft results go to the accessory totals, not the body totals. They therefore stay
            ' out of the rubber figure but are included in gdbl芯金重量.
            dbl付属重量 += 一時保管_重量
            dbl付属慣性モーメント += 一時保管_慣性モーメント
            dbl付属トルク += 一時保管_トルク

        End If
        If basWinAPI.GetInputState() <> 0 Then
            Application.DoEvents()
        End If
        If bas共通変数.gblnキャンセル = True Then
            Exit Function
        End If

        '//-------------------------------------------------------------------------------//
        '左フランジの計算
        '//-------------------------------------------------------------------------------//
        If rstTM_ロール_Tablelng左フランジ番号 > 0 Then
            ' The left flange is checked and then weighed with the left groove data. bln付属寸法出力 is
            ' False for both flanges.
            stu当たり情報_フランジ.sngロール外径 = rstTM_ロール_Tableint外径
            stu当たり情報_フランジ.sngロール内径 = rstTM_ロール_Tableint内径
            stu当たり情報_フランジ.blnロール開先使用 = rstTM_ロール_Tablebln左開先使用
            stu当たり情報_フランジ.sngロール開先径 = rstTM_ロール_Tableint左開先径
            stu当たり情報_フランジ.sngロール開先長さ = rstTM_ロール_Tableint左開先長さ
            stu当たり情報_フランジ.strエラー場所 = stuロールチェック.strエラー場所
            stu当たり情報_フランジ.strエラー付加 = "左"
            stu当たり情報_フランジ.bln付属出力 = True
            stu当たり情報_フランジ.bln付属寸法出力 = False

            bln一時保管 = bas出力.フランジチェック(rstTM_ロール_Tablelng左フランジ番号, stu当たり情報_フランジ)
            If bln一時保管 = False Or bas共通変数.gblnキャンセル = True Then
                ロール計算 = False
                Exit Function
            End If

            bln一時保管 = フランジ計算(rstTM_ロール_Tablelng左フランジ番号, stu当たり情報_フランジ, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
            If bln一時保管 = False Or bas共通変数.gblnキャンセル = True Then
                ロール計算 = False
                Exit Function
            End If

            dbl付属重量 += 一時保管_重量
            dbl付属慣性モーメント += 一時保管_慣性モーメント
            dbl付属トルク += 一時保管_トルク

        End If
        If basWinAPI.GetInputState() <> 0 Then
            Application.DoEvents()
        End If
        If bas共通変数.gblnキャンセル = True Then
            Exit Function
        End If

        '//-------------------------------------------------------------------------------//
        '右軸の計算
        '//-------------------------------------------------------------------------------//
        If rstTM_ロール_Tablelng右軸番号 > 0 Then
            ' The right shaft mirrors the left, using the right groove data, but its blnシャフト is
            ' always False.
            stu当たり情報_軸下.sngロール外径 = rstTM_ロール_Tableint外径
            stu当たり情報_軸下.sngロール内径 = rstTM_ロール_Tableint内径
            stu当たり情報_軸下.blnロール開先使用 = rstTM_ロール_Tablebln右開先使用
            stu当たり情報_軸下.sngロール開先径 = rstTM_ロール_Tableint右開先径
            stu当たり情報_軸下.sngロール開先長さ = rstTM_ロール_Tableint右開先長さ
            stu当たり情報_軸下.strエラー場所 = stuロールチェック.strエラー場所
            stu当たり情報_軸下.strエラー付加 = "右"
            stu当たり情報_軸下.bln付属出力 = True
            stu当たり情報_軸下.blnシャフト = False
            '↑始めからシャフトは考慮しない

            If rstTM_ロール_Tablelng右フランジ番号 = 0 And rstTM_ロール_Tablebln本体内部 = True Then
                stu当たり情報_軸下.blnハメ使用 = True     'ハメ使用
            Else
                stu当たり情報_軸下.blnハメ使用 = False
            End If

            If rstTM_ロール_Tablebln本体内部 = False Then
                stu当たり情報_軸下.bln一体成型 = True
            Else
                stu当たり情報_軸下.bln一体成型 = False
            End If

            bln一時保管 = bas出力.軸チェック(rstTM_ロール_Tablelng右軸番号, stu当たり情報_軸下)
            If bln一時保管 = False Or bas共通変数.gblnキャンセル = True Then
                ロール計算 = False
                Exit Function
            End If

            If rstTM_ロール_Tablebln本体内部 = True Then
                bln一時保管 = 軸計算(rstTM_ロール_Tablelng右軸番号, stu当たり情報_軸下, 0, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
            Else
                bln一時保管 = 軸計算(rstTM_ロール_Tablelng右軸番号, stu当たり情報_軸下, rstTM_ロール_Tableint比重, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
            End If

            If bln一時保管 = False Or bas共通変数.gblnキャンセル = True Then
                ロール計算 = False
                Exit Function
            End If

            dbl付属重量 += 一時保管_重量
            dbl付属慣性モーメント += 一時保管_慣性モーメント
            dbl付属トルク += 一時保管_トルク
        End If

        If basWinAPI.GetInputState() <> 0 Then
            Application.DoEvents()
        End If
        If bas共通変数.gblnキャンセル = True Then
            Exit Function
        End If

        '//-------------------------------------------------------------------------------//
        '右フランジの計算
        '//-------------------------------------------------------------------------------//
        If rstTM_ロール_Tablelng右フランジ番号 > 0 Then
            stu当たり情報_フランジ下.sngロール外径 = rstTM_ロール_Tableint外径
            stu当たり情報_フランジ下.sngロール内径 = rstTM_ロール_Tableint内径
            stu当たり情報_フランジ下.blnロール開先使用 = rstTM_ロール_Tablebln右開先使用
            stu当たり情報_フランジ下.sngロール開先径 = rstTM_ロール_Tableint右開先径
            stu当たり情報_フランジ下.sngロール開先長さ = rstTM_ロール_Tableint右開先長さ
            stu当たり情報_フランジ下.strエラー場所 = stuロールチェック.strエラー場所
            stu当たり情報_フランジ下.strエラー付加 = "右"
            stu当たり情報_フランジ下.bln付属出力 = True
            stu当たり情報_フランジ下.bln付属寸法出力 = False

            bln一時保管 = bas出力.フランジチェック(rstTM_ロール_Tablelng右フランジ番号, stu当たり情報_フランジ下)
            If bln一時保管 = False Or bas共通変数.gblnキャンセル = True Then
                ロール計算 = False
                Exit Function
            End If

            bln一時保管 = フランジ計算(rstTM_ロール_Tablelng右フランジ番号, stu当たり情報_フランジ下, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
            If bln一時保管 = False Or bas共通変数.gblnキャンセル = True Then
                ロール計算 = False
                Exit Function
            End If

            dbl付属重量 += 一時保管_重量
            dbl付属慣性モーメント += 一時保管_慣性モーメント
            dbl付属トルク += 一時保管_トルク

        End If
        If basWinAPI.GetInputState() <> 0 Then
            Application.DoEvents()
        End If
        If bas共通変数.gblnキャンセル = True Then
            Exit Function
        End If

        '//-------------------------------------------------------------------------------//
        '左開先の計算（空洞部分を差し引く）
        '//-------------------------------------------------------------------------------//
        If rstTM_ロール_Tablebln左開先使用 = True Then
            一時保管_重量 = 0
            一時保管_慣性モーメント = 0
            一時保管_トルク = 0
            ' Groove bore: rings run from the groove diameter down to the inner diameter over the
            ' groove length and are later subtracted from the body. Example with a step of 0.001:
            ' groove 0.05 and inner 0.045 give rings 0.05→0.048 and 0.048→0.046. The last ring,
            ' 0.046→0.045, has its radial step cut to 0.0005.
            sng何分の一 = gcon計算分割量
            sng現在径 = rstTM_ロール_Tableint左開先径
            Do Until sng現在径 <= rstTM_ロール_Tableint内径
                ' The next diameter drops by two radial steps. If that overshoots the inner
                ' diameter, the step becomes the remaining radial gap and the next diameter is
                ' clamped, so the rings end exactly at the inner diameter.
                sng次径 = sng現在径 - sng何分の一 * 2
                If sng次径 < rstTM_ロール_Tableint内径 Then
                    sng何分の一 = gcon計算分割量 - (rstTM_ロール_Tableint内径 - sng次径) * 0.5
                    sng次径 = rstTM_ロール_Tableint内径
                End If
                ' Mid radius of the ring: for 0.05→0.048 it is (0.05 - 0.001) / 2 = 0.0245.
                sng厚さ = (sng現在径 - sng何分の一) * 0.5
                ' Ring weight = π (R² - r²) × density × length, with gconPi used for π.
                dblロール段差重量 = ((sng現在径 * 0.5) ^ 2 - (sng次径 * 0.5) ^ 2) * gconPi * rstTM_ロール_Tableint比重 * rstTM_ロール_Tableint左開先長さ
                一時保管_慣性モーメント += sng厚さ ^ 2 * dblロール段差重量
                一時保管_トルク += sng厚さ * dblロール段差重量
                sng現在径 = sng次径
            Loop
            一時保管_重量 = ((rstTM_ロール_Tableint左開先径 * 0.5) ^ 2 - (rstTM_ロール_Tableint内径 * 0.5) ^ 2) * gconPi * rstTM_ロール_Tableint比重 * rstTM_ロール_Tableint左開先長さ
            ' The groove is removed from the body totals, which stay negative until the outer
            ' cylinder is added.
            dblロール重量 -= 一時保管_重量
            dblロール慣性モーメント -= 一時保管_慣性モーメント
            dblロールトルク -= 一時保管_トルク

            '左二段目開先
            If rstTM_ロール_Tablebln左二段目開先使用 = True Then
                一時保管_重量 = 0
                一時保管_慣性モーメント = 0
                一時保管_トルク = 0
                ' Second-stage groove: the same subtraction from its own diameter down to the
                ' inner diameter over its own length. It is only considered when the first left
                ' groove is used.
                sng何分の一 = gcon計算分割量
                sng現在径 = rstTM_ロール_Tableint左二段目開先径
                Do Until sng現在径 <= rstTM_ロール_Tableint内径
                    sng次径 = sng現在径 - sng何分の一 * 2
                    If sng次径 < rstTM_ロール_Tableint内径 Then
                        sng何分の一 = gcon計算分割量 - (rstTM_ロール_Tableint内径 - sng次径) * 0.5
                        sng次径 = rstTM_ロール_Tableint内径
                    End If
                    sng厚さ = (sng現在径 - sng何分の一) * 0.5
                    dblロール段差重量 = ((sng現在径 * 0.5) ^ 2 - (sng次径 * 0.5) ^ 2) * gconPi * rstTM_ロール_Tableint比重 * rstTM_ロール_Tableint左二段目開先長さ
                    一時保管_慣性モーメント += sng厚さ ^ 2 * dblロール段差重量
                    一時保管_トルク += sng厚さ * dblロール段差重量
                    sng現在径 = sng次径
                Loop
                一時保管_重量 = ((rstTM_ロール_Tableint左二段目開先径 * 0.5) ^ 2 - (rstTM_ロール_Tableint内径 * 0.5) ^ 2) * gconPi * rstTM_ロール_Tableint比重 * rstTM_ロール_Tableint左二段目開先長さ
                dblロール重量 -= 一時保管_重量
                dblロール慣性モーメント -= 一時保管_慣性モーメント
                dblロールトルク -= 一時保管_トルク
            End If
        End If

        '//-------------------------------------------------------------------------------//
        '右開先の計算（空洞部分を差し引く）
        '//-------------------------------------------------------------------------------//
        If rstTM_ロール_Tablebln右開先使用 = True Then
            一時保管_重量 = 0
            一時保管_慣性モーメント = 0
            一時保管_トルク = 0
            ' The right groove and its second stage repeat the left-side subtraction with the
            ' right dimensions.
            sng何分の一 = gcon計算分割量
            sng現在径 = rstTM_ロール_Tableint右開先径
            Do Until sng現在径 <= rstTM_ロール_Tableint内径
                sng次径 = sng現在径 - sng何分の一 * 2
                If sng次径 < rstTM_ロール_Tableint内径 Then
                    sng何分の一 = gcon計算分割量 - (rstTM_ロール_Tableint内径 - sng次径) * 0.5
                    sng次径 = rstTM_ロール_Tableint内径
                End If
                sng厚さ = (sng現在径 - sng何分の一) * 0.5
                dblロール段差重量 = ((sng現在径 * 0.5) ^ 2 - (sng次径 * 0.5) ^ 2) * gconPi * rstTM_ロール_Tableint比重 * rstTM_ロール_Tableint右開先長さ
                一時保管_慣性モーメント += sng厚さ ^ 2 * dblロール段差重量
                一時保管_トルク += sng厚さ * dblロール段差重量
                sng現在径 = sng次径
            Loop
            一時保管_重量 = ((rstTM_ロール_Tableint右開先径 * 0.5) ^ 2 - (rstTM_ロール_Tableint内径 * 0.5) ^ 2) * gconPi * rstTM_ロール_Tableint比重 * rstTM_ロール_Tableint右開先長さ
            dblロール重量 -= 一時保管_重量
            dblロール慣性モーメント -= 一時保管_慣性モーメント
            dblロールトルク -= 一時保管_トルク

            '右二段目開先
            If rstTM_ロール_Tablebln右二段目開先使用 = True Then
                一時保管_重量 = 0
                一時保管_慣性モーメント = 0
                一時保管_トルク = 0
                sng何分の一 = gcon計算分割量
                sng現在径 = rstTM_ロール_Tableint右二段目開先径
                Do Until sng現在径 <= rstTM_ロール_Tableint内径
                    sng次径 = sng現在径 - sng何分の一 * 2
                    If sng次径 < rstTM_ロール_Tableint内径 Then
                        sng何分の一 = gcon計算分割量 - (rstTM_ロール_Tableint内径 - sng次径) * 0.5
                        sng次径 = rstTM_ロール_Tableint内径
                    End If
                    sng厚さ = (sng現在径 - sng何分の一) * 0.5
                    dblロール段差重量 = ((sng現在径 * 0.5) ^ 2 - (sng次径 * 0.5) ^ 2) * gconPi * rstTM_ロール_Tableint比重 * rstTM_ロール_Tableint右二段目開先長さ
                    一時保管_慣性モーメント += sng厚さ ^ 2 * dblロール段差重量
                    一時保管_トルク += sng厚さ * dblロール段差重量
                    sng現在径 = sng次径
                Loop
                一時保管_重量 = ((rstTM_ロール_Tableint右二段目開先径 * 0.5) ^ 2 - (rstTM_ロール_Tableint内径 * 0.5) ^ 2) * gconPi * rstTM_ロール_Tableint比重 * rstTM_ロール_Tableint右二段目開先長さ
                dblロール重量 -= 一時保管_重量
                dblロール慣性モーメント -= 一時保管_慣性モーメント
                dblロールトルク -= 一時保管_トルク
            End If
        End If

        '//-------------------------------------------------------------------------------//
        '  外径の計算
        '//-------------------------------------------------------------------------------//
        '一体成型の場合は内径なし
        If rstTM_ロール_Tablebln本体内部 = False Then
            ' After the grooves, a roll with no inner body is treated as solid. This zeroed inner
            ' diameter also becomes the snap base for rows based on the inner diameter.
            rstTM_ロール_Tableint内径 = 0
        End If
        ' Body cylinder from the outer to the inner diameter over the full length, added to the
        ' totals the grooves were already subtracted from.
        sng何分の一 = gcon計算分割量
        sng現在径 = rstTM_ロール_Tableint外径
        Do Until sng現在径 <= rstTM_ロール_Tableint内径
            sng次径 = sng現在径 - sng何分の一 * 2
            If sng次径 < rstTM_ロール_Tableint内径 Then
                sng何分の一 = gcon計算分割量 - (rstTM_ロール_Tableint内径 - sng次径) * 0.5
                sng次径 = rstTM_ロール_Tableint内径
            End If
            sng厚さ = (sng現在径 - sng何分の一) * 0.5
            dblロール段差重量 = ((sng現在径 * 0.5) ^ 2 - (sng次径 * 0.5) ^ 2) * gconPi * rstTM_ロール_Tableint比重 * rstTM_ロール_Tableint長さ
            dblロール慣性モーメント += sng厚さ ^ 2 * dblロール段差重量
            dblロールトルク += sng厚さ * dblロール段差重量
            sng現在径 = sng次径
        Loop
        ' The body weight is the exact annulus over the full length.
        dblロール重量 += ((rstTM_ロール_Tableint外径 * 0.5) ^ 2 - (rstTM_ロール_Tableint内径 * 0.5) ^ 2) * gconPi * rstTM_ロール_Tableint比重 * rstTM_ロール_Tableint長さ

        '//-------------------------------------------------------------------------------//
        'ゴム巻部分の計算
        '//-------------------------------------------------------------------------------//
        If rstTM_ロール_Tablebytゴム巻 <> 0 Then
            'bytゴム巻によってデータ計算の元にする径を変える
            If rstTM_ロール_Tablebytゴム巻 = 2 Then
                'ゴム下巻
                sng基準径 = rstTM_ロール_Tableint下巻径
            Else
                'ゴム片巻
                sng基準径 = rstTM_ロール_Tableint外径
            End If
            ' Rubber rings run from the wrap diameter down to sng基準径 over the wrap length, using
            ' the rubber density. Type 2 stops at the under-wrap diameter; any other non-zero type
            ' stops at the roll's outer diameter.
            sng何分の一 = gcon計算分割量
            sng現在径 = rstTM_ロール_Tableint巻径
            Do Until sng現在径 <= sng基準径
                sng次径 = sng現在径 - sng何分の一 * 2
                If sng次径 < sng基準径 Then
                    sng何分の一 = gcon計算分割量 - (sng基準径 - sng次径) * 0.5
                    sng次径 = sng基準径
                End If
                sng厚さ = (sng現在径 - sng何分の一) * 0.5
                dblロール段差重量 = ((sng現在径 * 0.5) ^ 2 - (sng次径 * 0.5) ^ 2) * gconPi * rstTM_ロール_Tableintゴム比重 * rstTM_ロール_Tableint巻長さ
                dblゴム慣性モーメント += sng厚さ ^ 2 * dblロール段差重量
                dblゴムトルク += sng厚さ * dblロール段差重量
                sng現在径 = sng次径
            Loop
            ' The rubber weight is the exact annulus between the wrap diameter and the base
            ' diameter.
            dblロールゴム重量 += ((rstTM_ロール_Tableint巻径 * 0.5) ^ 2 - (sng基準径 * 0.5) ^ 2) * gconPi * rstTM_ロール_Tableintゴム比重 * rstTM_ロール_Tableint巻長さ

            '下巻部分の計算
            If rstTM_ロール_Tablebytゴム巻 = 2 Then
                ' Type 2 adds an under-wrap layer from the under-wrap diameter down to the outer
                ' diameter. It uses its own density but the same wrap length.
                sng何分の一 = gcon計算分割量
                sng現在径 = rstTM_ロール_Tableint下巻径
                Do Until sng現在径 <= rstTM_ロール_Tableint外径
                    sng次径 = sng現在径 - sng何分の一 * 2
                    If sng次径 < rstTM_ロール_Tableint外径 Then
                        sng何分の一 = gcon計算分割量 - (rstTM_ロール_Tableint外径 - sng次径) * 0.5
                        sng次径 = rstTM_ロール_Tableint外径
                    End If
                    sng厚さ = (sng現在径 - sng何分の一) * 0.5
                    dblロール段差重量 = ((sng現在径 * 0.5) ^ 2 - (sng次径 * 0.5) ^ 2) * gconPi * rstTM_ロール_Tableintゴム下巻比重 * rstTM_ロール_Tableint巻長さ
                    dblゴム慣性モーメント += sng厚さ ^ 2 * dblロール段差重量
                    dblゴムトルク += sng厚さ * dblロール段差重量
                    sng現在径 = sng次径
                Loop
                dblロールゴム重量 += ((rstTM_ロール_Tableint下巻径 * 0.5) ^ 2 - (rstTM_ロール_Tableint外径 * 0.5) ^ 2) * gconPi * rstTM_ロール_Tableintゴム下巻比重 * rstTM_ロール_Tableint巻長さ
            End If
        End If

        ' A cancel here skips the corners and snaps, and the function returns False.
        If basWinAPI.GetInputState() <> 0 Then
            Application.DoEvents()
        End If
        If bas共通変数.gblnキャンセル = True Then
            Exit Function
        End If

        '//-------------------------------------------------------------------------------//
        '角処理の計算
        '//-------------------------------------------------------------------------------//
        '左外角
        If rstTM_ロール_Tablebyt左外角処理 > 0 Then
            ' Outer corners remove material at the outer radius. The vertex is the corner of the
            ' outer cylinder, the inner point lies one size along X, and the outer point one size
            ' down in Y. An R face gets its arc centre at (size, -size).
            If rstTM_ロール_Tablebyt左外角処理 = gcon角処理_R面 Then
                sng円弧中心相対X = rstTM_ロール_Tableint左外角の大きさ
                sng円弧中心相対Y = -rstTM_ロール_Tableint左外角の大きさ
            Else
                sng円弧中心相対X = 0
                sng円弧中心相対Y = 0
            End If
            角処理計算(rstTM_ロール_Tablebyt左外角処理, rstTM_ロール_Tableint左外角の大きさ, rstTM_ロール_Tableint外径 * 0.5, False, rstTM_ロール_Tableint左外角の大きさ, 0, 0, -rstTM_ロール_Tableint左外角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_ロール_Tableint比重, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
            ' The corner result is subtracted from the body totals.
            dblロール重量 -= 一時保管_重量
            dblロール慣性モーメント -= 一時保管_慣性モーメント
            dblロールトルク -= 一時保管_トルク
        End If
        '右外角
        If rstTM_ロール_Tablebyt右外角処理 > 0 Then
            ' The right outer corner passes the same relative points as the left, so equal
            ' settings on both sides remove equal amounts.
            If rstTM_ロール_Tablebyt右外角処理 = gcon角処理_R面 Then
                sng円弧中心相対X = rstTM_ロール_Tableint右外角の大きさ
                sng円弧中心相対Y = -rstTM_ロール_Tableint右外角の大きさ
            Else
                sng円弧中心相対X = 0
                sng円弧中心相対Y = 0
            End If
            角処理計算(rstTM_ロール_Tablebyt右外角処理, rstTM_ロール_Tableint右外角の大きさ, rstTM_ロール_Tableint外径 * 0.5, False, rstTM_ロール_Tableint右外角の大きさ, 0, 0, -rstTM_ロール_Tableint右外角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_ロール_Tableint比重, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
            dblロール重量 -= 一時保管_重量
            dblロール慣性モーメント -= 一時保管_慣性モーメント
            dblロールトルク -= 一時保管_トルク
        End If
        'ゴム巻の角
        If rstTM_ロール_Tablebytゴム巻 <> 0 Then
            ' Rubber corners take material from the rubber totals at the wrap radius, use the
            ' rubber density, and are only considered when the roll has rubber.
            If rstTM_ロール_Tablebytゴム巻左角処理 > 0 Then
                If rstTM_ロール_Tablebytゴム巻左角処理 = gcon角処理_R面 Then
                    sng円弧中心相対X = rstTM_ロール_Tableintゴム巻左角の大きさ
                    sng円弧中心相対Y = -rstTM_ロール_Tableintゴム巻左角の大きさ
                Else
                    sng円弧中心相対X = 0
                    sng円弧中心相対Y = 0
                End If
                角処理計算(rstTM_ロール_Tablebytゴム巻左角処理, rstTM_ロール_Tableintゴム巻左角の大きさ, rstTM_ロール_Tableint巻径 * 0.5, False, rstTM_ロール_Tableintゴム巻左角の大きさ, 0, 0, -rstTM_ロール_Tableintゴム巻左角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_ロール_Tableintゴム比重, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
                dblロールゴム重量 -= 一時保管_重量
                dblゴム慣性モーメント -= 一時保管_慣性モーメント
                dblゴムトルク -= 一時保管_トルク
            End If
            If rstTM_ロール_Tablebytゴム巻右角処理 > 0 Then
                If rstTM_ロール_Tablebytゴム巻右角処理 = gcon角処理_R面 Then
                    sng円弧中心相対X = rstTM_ロール_Tableintゴム巻右角の大きさ
                    sng円弧中心相対Y = -rstTM_ロール_Tableintゴム巻右角の大きさ
                Else
                    sng円弧中心相対X = 0
                    sng円弧中心相対Y = 0
                End If
                角処理計算(rstTM_ロール_Tablebytゴム巻右角処理, rstTM_ロール_Tableintゴム巻右角の大きさ, rstTM_ロール_Tableint巻径 * 0.5, False, rstTM_ロール_Tableintゴム巻右角の大きさ, 0, 0, -rstTM_ロール_Tableintゴム巻右角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_ロール_Tableintゴム比重, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
                dblロールゴム重量 -= 一時保管_重量
                dblゴム慣性モーメント -= 一時保管_慣性モーメント
                dblゴムトルク -= 一時保管_トルク
            End If
        End If
        '本体内部の角
        If rstTM_ロール_Tablebln本体内部 = True Then
            '左内角
            If rstTM_ロール_Tablebyt左内角処理 > 0 Then
                ' Inner corners sit on the bore. The outer point lies one size up in Y, the row
                ' range is marked upward, and an R face gets its centre at (size, size). The
                ' result is subtracted from the body.
                If rstTM_ロール_Tablebyt左内角処理 = gcon角処理_R面 Then
                    sng円弧中心相対X = rstTM_ロール_Tableint左内角の大きさ
                    sng円弧中心相対Y = rstTM_ロール_Tableint左内角の大きさ
                Else
                    sng円弧中心相対X = 0
                    sng円弧中心相対Y = 0
                End If
                ' The corner sits on the left groove diameter when that groove exists, and on the
                ' inner diameter otherwise.
                If rstTM_ロール_Tablebln左開先使用 = True Then
                    sng基準径 = rstTM_ロール_Tableint左開先径
                Else
                    sng基準径 = rstTM_ロール_Tableint内径
                End If
                角処理計算(rstTM_ロール_Tablebyt左内角処理, rstTM_ロール_Tableint左内角の大きさ, sng基準径 * 0.5, True, rstTM_ロール_Tableint左内角の大きさ, 0, 0, rstTM_ロール_Tableint左内角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_ロール_Tableint比重, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
                dblロール重量 -= 一時保管_重量
                dblロール慣性モーメント -= 一時保管_慣性モーメント
                dblロールトルク -= 一時保管_トルク
            End If
            '右内角
            If rstTM_ロール_Tablebyt右内角処理 > 0 Then
                If rstTM_ロール_Tablebyt右内角処理 = gcon角処理_R面 Then
                    sng円弧中心相対X = rstTM_ロール_Tableint右内角の大きさ
                    sng円弧中心相対Y = rstTM_ロール_Tableint右内角の大きさ
                Else
                    sng円弧中心相対X = 0
                    sng円弧中心相対Y = 0
                End If
                If rstTM_ロール_Tablebln右開先使用 = True Then
                    sng基準径 = rstTM_ロール_Tableint右開先径
                Else
                    sng基準径 = rstTM_ロール_Tableint内径
                End If
                角処理計算(rstTM_ロール_Tablebyt右内角処理, rstTM_ロール_Tableint右内角の大きさ, sng基準径 * 0.5, True, rstTM_ロール_Tableint右内角の大きさ, 0, 0, rstTM_ロール_Tableint右内角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_ロール_Tableint比重, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
                dblロール重量 -= 一時保管_重量
                dblロール慣性モーメント -= 一時保管_慣性モーメント
                dblロールトルク -= 一時保管_トルク
            End If
            '左開先の角
            If rstTM_ロール_Tablebln左開先使用 = True Then
                ' Left groove far corner: its inner point is at minus the size on X. When the
                ' first groove diameter exceeds the second-stage diameter, it is computed upward
                ' with its outer point at minus the size and added to the body. Otherwise it is
                ' computed downward with its outer point at plus the size and subtracted. The
                ' second-stage diameter is compared even when that stage is off.
                If rstTM_ロール_Tablebyt左開先奥角処理 > 0 Then
                    If rstTM_ロール_Tablebyt左開先奥角処理 = gcon角処理_R面 Then
                        sng円弧中心相対X = -rstTM_ロール_Tableint左開先奥角の大きさ
                        ' The Y of the R centre follows the same diameter comparison as the
                        ' add-or-subtract choice below.
                        If rstTM_ロール_Tableint左開先径 > rstTM_ロール_Tableint左二段目開先径 Then
                            sng円弧中心相対Y = -rstTM_ロール_Tableint左開先奥角の大きさ
                        Else
                            sng円弧中心相対Y = rstTM_ロール_Tableint左開先奥角の大きさ
                        End If
                    Else
                        sng円弧中心相対X = 0
                        sng円弧中心相対Y = 0
                    End If
                    If rstTM_ロール_Tableint左開先径 > rstTM_ロール_Tableint左二段目開先径 Then
                        角処理計算(rstTM_ロール_Tablebyt左開先奥角処理, rstTM_ロール_Tableint左開先奥角の大きさ, rstTM_ロール_Tableint左開先径 * 0.5, True, -rstTM_ロール_Tableint左開先奥角の大きさ, 0, 0, -rstTM_ロール_Tableint左開先奥角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_ロール_Tableint比重, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
                        dblロール重量 += 一時保管_重量
                        dblロール慣性モーメント += 一時保管_慣性モーメント
                        dblロールトルク += 一時保管_トルク
                    Else
                        角処理計算(rstTM_ロール_Tablebyt左開先奥角処理, rstTM_ロール_Tableint左開先奥角の大きさ, rstTM_ロール_Tableint左開先径 * 0.5, False, -rstTM_ロール_Tableint左開先奥角の大きさ, 0, 0, rstTM_ロール_Tableint左開先奥角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_ロール_Tableint比重, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
                        dblロール重量 -= 一時保管_重量
                        dblロール慣性モーメント -= 一時保管_慣性モーメント
                        dblロールトルク -= 一時保管_トルク
                    End If
                End If
                If rstTM_ロール_Tablebln左二段目開先使用 = True Then
                    ' The second-stage near corner uses the opposite rule. It is subtracted when
                    ' the first groove is wider, and otherwise computed upward with its outer
                    ' point at minus the size and added back.
                    If rstTM_ロール_Tablebyt左二段目開先手前角処理 > 0 Then
                        If rstTM_ロール_Tablebyt左二段目開先手前角処理 = gcon角処理_R面 Then
                            sng円弧中心相対X = rstTM_ロール_Tableint左二段目開先手前角の大きさ
                            If rstTM_ロール_Tableint左開先径 > rstTM_ロール_Tableint左二段目開先径 Then
                                sng円弧中心相対Y = rstTM_ロール_Tableint左二段目開先手前角の大きさ
                            Else
                                sng円弧中心相対Y = -rstTM_ロール_Tableint左二段目開先手前角の大きさ
                            End If
                        Else
                            sng円弧中心相対X = 0
                            sng円弧中心相対Y = 0
                        End If
                        If rstTM_ロール_Tableint左開先径 > rstTM_ロール_Tableint左二段目開先径 Then
                            角処理計算(rstTM_ロール_Tablebyt左二段目開先手前角処理, rstTM_ロール_Tableint左二段目開先手前角の大きさ, rstTM_ロール_Tableint左二段目開先径 * 0.5, False, rstTM_ロール_Tableint左二段目開先手前角の大きさ, 0, 0, rstTM_ロール_Tableint左二段目開先手前角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_ロール_Tableint比重, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
                            dblロール重量 -= 一時保管_重量
                            dblロール慣性モーメント -= 一時保管_慣性モーメント
                            dblロールトルク -= 一時保管_トルク
                        Else
                            角処理計算(rstTM_ロール_Tablebyt左二段目開先手前角処理, rstTM_ロール_Tableint左二段目開先手前角の大きさ, rstTM_ロール_Tableint左二段目開先径 * 0.5, True, rstTM_ロール_Tableint左二段目開先手前角の大きさ, 0, 0, -rstTM_ロール_Tableint左二段目開先手前角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_ロール_Tableint比重, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
                            dblロール重量 += 一時保管_重量
                            dblロール慣性モーメント += 一時保管_慣性モーメント
                            dblロールトルク += 一時保管_トルク
                        End If
                    End If
                    ' The second-stage far corner is always computed upward, with inner point
                    ' (-size, 0), outer point (0, -size) and R centre (-size, -size), and is
                    ' always added.
                    If rstTM_ロール_Tablebyt左二段目開先奥角処理 > 0 Then
                        If rstTM_ロール_Tablebyt左二段目開先奥角処理 = gcon角処理_R面 Then
                            sng円弧中心相対X = -rstTM_ロール_Tableint左二段目開先奥角の大きさ
                            sng円弧中心相対Y = -rstTM_ロール_Tableint左二段目開先奥角の大きさ
                        Else
                            sng円弧中心相対X = 0
                            sng円弧中心相対Y = 0
                        End If
                        角処理計算(rstTM_ロール_Tablebyt左二段目開先奥角処理, rstTM_ロール_Tableint左二段目開先奥角の大きさ, rstTM_ロール_Tableint左二段目開先径 * 0.5, True, -rstTM_ロール_Tableint左二段目開先奥角の大きさ, 0, 0, -rstTM_ロール_Tableint左二段目開先奥角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_ロール_Tableint比重, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
                        dblロール重量 += 一時保管_重量
                        dblロール慣性モーメント += 一時保管_慣性モーメント
                        dblロールトルク += 一時保管_トルク
                    End If
                End If
                ' The centre-left corner sits on the inner diameter with inner point (size, 0) and
                ' outer point (0, size), and is subtracted. It sits inside the left groove block,
                ' so it is skipped when the left groove is off.
                If rstTM_ロール_Tablebyt中央左角処理 > 0 Then
                    If rstTM_ロール_Tablebyt中央左角処理 = gcon角処理_R面 Then
                        sng円弧中心相対X = rstTM_ロール_Tableint中央左角の大きさ
                        sng円弧中心相対Y = rstTM_ロール_Tableint中央左角の大きさ
                    Else
                        sng円弧中心相対X = 0
                        sng円弧中心相対Y = 0
                    End If
                    角処理計算(rstTM_ロール_Tablebyt中央左角処理, rstTM_ロール_Tableint中央左角の大きさ, rstTM_ロール_Tableint内径 * 0.5, False, rstTM_ロール_Tableint中央左角の大きさ, 0, 0, rstTM_ロール_Tableint中央左角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_ロール_Tableint比重, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
                    dblロール重量 -= 一時保管_重量
                    dblロール慣性モーメント -= 一時保管_慣性モーメント
                    dblロールトルク -= 一時保管_トルク
                End If
            End If
            '右開先の角
            If rstTM_ロール_Tablebln右開先使用 = True Then
                ' The right groove corners follow the left rules with the X signs flipped. The
                ' add-or-subtract choice uses the same comparison between the first and
                ' second-stage diameters.
                If rstTM_ロール_Tablebyt右開先奥角処理 > 0 Then
                    If rstTM_ロール_Tablebyt右開先奥角処理 = gcon角処理_R面 Then
                        sng円弧中心相対X = rstTM_ロール_Tableint右開先奥角の大きさ
                        If rstTM_ロール_Tableint右開先径 > rstTM_ロール_Tableint右二段目開先径 Then
                            sng円弧中心相対Y = -rstTM_ロール_Tableint右開先奥角の大きさ
                        Else
                            sng円弧中心相対Y = rstTM_ロール_Tableint右開先奥角の大きさ
                        End If
                    Else
                        sng円弧中心相対X = 0
                        sng円弧中心相対Y = 0
                    End If
                    If rstTM_ロール_Tableint右開先径 > rstTM_ロール_Tableint右二段目開先径 Then
                        角処理計算(rstTM_ロール_Tablebyt右開先奥角処理, rstTM_ロール_Tableint右開先奥角の大きさ, rstTM_ロール_Tableint右開先径 * 0.5, True, rstTM_ロール_Tableint右開先奥角の大きさ, 0, 0, -rstTM_ロール_Tableint右開先奥角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_ロール_Tableint比重, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
                        dblロール重量 += 一時保管_重量
                        dblロール慣性モーメント += 一時保管_慣性モーメント
                        dblロールトルク += 一時保管_トルク
                    Else
                        角処理計算(rstTM_ロール_Tablebyt右開先奥角処理, rstTM_ロール_Tableint右開先奥角の大きさ, rstTM_ロール_Tableint右開先径 * 0.5, False, rstTM_ロール_Tableint右開先奥角の大きさ, 0, 0, rstTM_ロール_Tableint右開先奥角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_ロール_Tableint比重, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
                        dblロール重量 -= 一時保管_重量
                        dblロール慣性モーメント -= 一時保管_慣性モーメント
                        dblロールトルク -= 一時保管_トルク
                    End If
                End If
                If rstTM_ロール_Tablebln右二段目開先使用 = True Then
                    If rstTM_ロール_Tablebyt右二段目開先手前角処理 > 0 Then
                        If rstTM_ロール_Tablebyt右二段目開先手前角処理 = gcon角処理_R面 Then
                            sng円弧中心相対X = -rstTM_ロール_Tableint右二段目開先手前角の大きさ
                            If rstTM_ロール_Tableint右開先径 > rstTM_ロール_Tableint右二段目開先径 Then
                                sng円弧中心相対Y = rstTM_ロール_Tableint右二段目開先手前角の大きさ
                            Else
                                sng円弧中心相対Y = -rstTM_ロール_Tableint右二段目開先手前角の大きさ
                            End If
                        Else
                            sng円弧中心相対X = 0
                            sng円弧中心相対Y = 0
                        End If
                        If rstTM_ロール_Tableint右開先径 > rstTM_ロール_Tableint右二段目開先径 Then
                            角処理計算(rstTM_ロール_Tablebyt右二段目開先手前角処理, rstTM_ロール_Tableint右二段目開先手前角の大きさ, rstTM_ロール_Tableint右二段目開先径 * 0.5, False, -rstTM_ロール_Tableint右二段目開先手前角の大きさ, 0, 0, rstTM_ロール_Tableint右二段目開先手前角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_ロール_Tableint比重, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
                            dblロール重量 -= 一時保管_重量
                            dblロール慣性モーメント -= 一時保管_慣性モーメント
                            dblロールトルク -= 一時保管_トルク
                        Else
                            角処理計算(rstTM_ロール_Tablebyt右二段目開先手前角処理, rstTM_ロール_Tableint右二段目開先手前角の大きさ, rstTM_ロール_Tableint右二段目開先径 * 0.5, True, -rstTM_ロール_Tableint右二段目開先手前角の大きさ, 0, 0, -rstTM_ロール_Tableint右二段目開先手前角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_ロール_Tableint比重, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
                            dblロール重量 += 一時保管_重量
                            dblロール慣性モーメント += 一時保管_慣性モーメント
                            dblロールトルク += 一時保管_トルク
                        End If
                    End If
                    If rstTM_ロール_Tablebyt右二段目開先奥角処理 > 0 Then
                        If rstTM_ロール_Tablebyt右二段目開先奥角処理 = gcon角処理_R面 Then
                            sng円弧中心相対X = rstTM_ロール_Tableint右二段目開先奥角の大きさ
                            sng円弧中心相対Y = -rstTM_ロール_Tableint右二段目開先奥角の大きさ
                        Else
                            sng円弧中心相対X = 0
                            sng円弧中心相対Y = 0
                        End If
                        角処理計算(rstTM_ロール_Tablebyt右二段目開先奥角処理, rstTM_ロール_Tableint右二段目開先奥角の大きさ, rstTM_ロール_Tableint右二段目開先径 * 0.5, True, rstTM_ロール_Tableint右二段目開先奥角の大きさ, 0, 0, -rstTM_ロール_Tableint右二段目開先奥角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_ロール_Tableint比重, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
                        dblロール重量 += 一時保管_重量
                        dblロール慣性モーメント += 一時保管_慣性モーメント
                        dblロールトルク += 一時保管_トルク
                    End If
                End If
                ' The centre-right corner mirrors the centre-left one with negative X values and
                ' is likewise subtracted.
                If rstTM_ロール_Tablebyt中央右角処理 > 0 Then
                    If rstTM_ロール_Tablebyt中央右角処理 = gcon角処理_R面 Then
                        sng円弧中心相対X = -rstTM_ロール_Tableint中央右角の大きさ
                        sng円弧中心相対Y = rstTM_ロール_Tableint中央右角の大きさ
                    Else
                        sng円弧中心相対X = 0
                        sng円弧中心相対Y = 0
                    End If
                    角処理計算(rstTM_ロール_Tablebyt中央右角処理, rstTM_ロール_Tableint中央右角の大きさ, rstTM_ロール_Tableint内径 * 0.5, False, -rstTM_ロール_Tableint中央右角の大きさ, 0, 0, rstTM_ロール_Tableint中央右角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_ロール_Tableint比重, 一時保管_重量, 一時保管_慣性モーメント, 一時保管_トルク)
                    dblロール重量 -= 一時保管_重量
                    dblロール慣性モーメント -= 一時保管_慣性モーメント
                    dblロールトルク -= 一時保管_トルク
                End If
            End If
        End If

        '//-------------------------------------------------------------------------------//
        'スナップ
        '//-------------------------------------------------------------------------------//
        rst2 = New OleDbDataAdapter("SELECT * FROM TM_ロールスナップ WHERE 図形番号 = " & CStr(lng図形番号) & ";", conn)
        ' Snap grooves are read after all other geometry; the same DataSet now holds both tables.
        rst2.Fill(data1, "TM_ロールスナップ")
        dvwロールスナップ.Table = data1.Tables("TM_ロールスナップ")
        ' The original inner diameter is saved because the loop overwrites rstTM_ロール_Tableint内径
        ' with each row's base diameter. Rows based on the inner diameter must still see the first
        ' value.
        Dim sngスナップ元内径 As Single = rstTM_ロール_Tableint内径
        For intループ = 0 To dvwロールスナップ.Count - 1
            ' 基準位置 selects the surface the groove is cut into. Any value other than the four
            ' listed falls to the right second-stage groove diameter.
            Select Case dvwロールスナップ(CInt(intループ))("基準位置")
                Case gconスナップパイプ_内径
                    sngスナップ基準径 = sngスナップ元内径
                Case gconスナップパイプ_左開先
                    sngスナップ基準径 = rstTM_ロール_Tableint左開先径
                Case gconスナップパイプ_左二段目
                    sngスナップ基準径 = rstTM_ロール_Tableint左二段目開先径
                Case gconスナップパイプ_右開先
                    sngスナップ基準径 = rstTM_ロール_Tableint右開先径
                Case Else
                    sngスナップ基準径 = rstTM_ロール_Tableint右二段目開先径
            End Select
            ' Only the diameter and length from the search outputs are used here.
            bln検索結果 = bas共通処理.穴用スナップ検索(sngスナップ基準径, sngスナップ径, sngスナップ値1, sngスナップ値2, sngスナップ長さ, sngスナップ値3, sngスナップ値4, sngスナップ値5, sngスナップ値6)
            sngスナップ径 = sngスナップ径 * 0.001
            sngスナップ長さ = sngスナップ長さ * 0.001
            sng現在径 = sngスナップ径
            ' Ring bounds for this row run from the snap diameter down to the base diameter.
            rstTM_ロール_Tableint内径 = sngスナップ基準径
            sng何分の一 = gcon計算分割量
            Do Until sng現在径 <= rstTM_ロール_Tableint内径
                sng次径 = sng現在径 - sng何分の一 * 2
                If sng次径 < rstTM_ロール_Tableint内径 Then
                    sng何分の一 = gcon計算分割量 - (rstTM_ロール_Tableint内径 - sng次径) * 0.5
                    sng次径 = rstTM_ロール_Tableint内径
                End If
                sng厚さ = (sng現在径 - sng何分の一) * 0.5
                dblロール段差重量 = ((sng現在径 * 0.5) ^ 2 - (sng次径 * 0.5) ^ 2) * gconPi * rstTM_ロール_Tableint比重 * sngスナップ長さ
                dblロール慣性モーメント -= sng厚さ ^ 2 * dblロール段差重量
                dblロールトルク -= sng厚さ * dblロール段差重量
                sng現在径 = sng次径
            Loop
            ' The weight removed is the exact annulus between the snap and base diameters over the
            ' snap length.
            dblロール重量 -= ((sngスナップ径 * 0.5) ^ 2 - (sngスナップ基準径 * 0.5) ^ 2) * gconPi * rstTM_ロール_Tableint比重 * sngスナップ長さ
        Next

        '結果設定
        dblバック重量 = dbl付属重量 + dblロール重量 + dblロールゴム重量
        ' Each output is the accessory total plus the body total plus the rubber total.
        dblバック慣性モーメント = dbl付属慣性モーメント + dblロール慣性モーメント + dblゴム慣性モーメント
        dblバックトルク = dbl付属トルク + dblロールトルク + dblゴムトルク
        ' The rubber weight is published separately. The core weight is the total minus the
        ' rubber, so it includes the shafts and flanges.
        bas共通変数.gdblゴム重量 = dblロールゴム重量
        bas共通変数.gdbl芯金重量 = dblバック重量 - bas共通変数.gdblゴム重量

        ロール計算 = True

    End Function

    ' ==========================================================================================
    '   機能：　開先軸の重量・慣性モーメント・トルク計算
    ' 　戻り：　成功したか否か
    '   備考：　引数lng図形番号には計算する図形番号を設定すること
    '           各データはｇ単位で出す
    ' ==========================================================================================
    Public Function 軸計算(ByVal lng図形番号 As Long, ByVal stu軸チェック As bas共通変数.軸チェック用, ByVal sng一体比重 As Single, ByRef dblバック重量 As Double, ByRef dblバック慣性モーメント As Double, ByRef dblバックトルク As Double) As Boolean
        '処理方法
        '軸径ごとの重量から先端穴・中繰り・ドリル先端・キー溝・ナット下キー溝・Dカット・スナップ穴を差し引く

        'OleDb関係の変数宣言
        Dim conn1 As New OleDbConnection()                    '// Connection オブジェクト
        ' Weighs one shaft. Solid segments come from the TP_軸径 or TP_軸径右 table, and each is
        ' weighed as a cone plus a cylinder with tip and root corners. The tip hole, bore, drill
        ' point, key grooves, nut underside keys, D cuts and snap grooves are then removed.
        ' stu軸チェック supplies the overall length, side and one-piece settings, and sng一体比重 replaces
        ' the shaft's own density for one-piece shafts. It returns True after the last stage;
        ' empty tables or a cancel return False.
        Dim rst1 As OleDbDataAdapter                      '①軸テーブル
        Dim rst2 As OleDbDataAdapter                      '②軸Dカットテーブル
        Dim rst3 As OleDbDataAdapter                      '③軸スナップテーブル
        Dim rst4 As OleDbDataAdapter                      '④軸キーテーブル
        Dim rst5 As OleDbDataAdapter                      '⑤軸径テーブル
        Dim rst6 As OleDbDataAdapter                      '⑥軸ナット下ネジテーブル
        Dim data1 As New DataSet
        Dim rstTM_軸 As DataView = New DataView() '// DataSet にフィルタリングされたレコードをコピーして設定する
        Dim rstTM_軸Dカット As DataView
        Dim rstTM_軸キー As DataView
        Dim rstTM_スナップ As DataView
        Dim rstTM_軸ナット下ネジ As DataView
        Dim dr軸径テーブル軸 As DataView = New DataView()
        Dim dr As DataRowView
        ' 追加軸 is the segment being weighed, 追加軸_先 the one before it and 追加軸_後 the one after. The
        ' neighbours decide whether its corners add or remove material.
        Dim 追加軸 As bas出力.追加軸データ
        Dim 追加軸_先 As bas出力.追加軸データ
        Dim 追加軸_後 As bas出力.追加軸データ

        Dim rstTM_軸_Tableint先端穴径 As Single       '// TM_軸のint先端穴径
        Dim rstTM_軸_Tableint先端穴長さ As Single     '// TM_軸のint先端穴長さ
        Dim rstTM_軸_Tablebyt先端穴先角処理 As Byte   '// TM_軸のbyt先端穴先角処理
        Dim rstTM_軸_Tableint先端穴先角の大きさ As Single     '// TM_軸のint先端穴先角の大きさ
        Dim rstTM_軸_Tablebyt先端穴奥角処理 As Byte   '// TM_軸のbyt先端穴奥角処理
        Dim rstTM_軸_Tableint先端穴奥角の大きさ As Single     '// TM_軸のint先端穴奥角の大きさ
        Dim rstTM_軸_Tablebln先端穴使用 As Boolean
        Dim rstTM_軸_Tablebln中繰り使用 As Boolean
        Dim rstTM_軸_Tableint中繰り径 As Single
        Dim rstTM_軸_Tableint中繰り長さ As Single
        Dim rstTM_軸_Tablebyt中繰り先角処理 As Byte
        Dim rstTM_軸_Tableint中繰り先角の大きさ As Single
        Dim rstTM_軸_Tablebyt中繰り奥角処理 As Byte
        Dim rstTM_軸_Tableint中繰り奥角の大きさ As Single
        Dim rstTM_軸_Tablebytドリル先端 As Boolean      '// TM_軸のbytドリル先端
        Dim rstTM_軸_Tableintドリル深さ As Single       '// TM_軸のintドリル深さ
        Dim rstTM_軸_Tablebyt軸の向き As Boolean
        Dim rstTM_軸_Tablebyt材質番号 As Byte
        Dim rstTM_軸_Tableint比重 As Single
        Dim sngDカット底幅 As Single
        Dim sngDカット長さ As Single
        Dim sngキー距離 As Single
        Dim sngキー長さ As Single
        Dim sngキー深さ As Single
        Dim sngキー幅 As Single
        Dim sngナットキー長さ As Single
        Dim sngナットキー深さ As Single
        Dim sngナットキー幅 As Single
        Dim sng延長長さ As Single
        Dim sngドリル径 As Single
        Dim sngドリル先径 As Single
        Dim sngドリル差 As Single
        Dim sngテーパー長さ As Single
        ' Set when the drill point is cut short by the shaft's far end and so is computed with a
        ' flat tip.
        Dim blnシャフト軸 As Boolean
        ' Passed to 角処理計算 as the upward flag; it also decides whether the corner result is added
        ' or subtracted.
        Dim bln角処理方法 As Boolean
        Dim bln検索結果 As Boolean
        Dim str使用テーブル名 As String
        Dim intループ As Long
        Dim intループ2 As Long
        Dim sng何分の一 As Single
        Dim sng現在径 As Single
        Dim sng次径 As Single
        Dim sng内側径 As Single
        Dim sng最小径 As Single
        Dim sng基準径 As Single
        Dim sng厚さ As Single
        Dim sng長さ As Single
        Dim sngテーパー As Single
        ' Axial span of a key groove, measured from the start of the first segment.
        Dim sng開始位置 As Single
        Dim sng終了位置 As Single
        Dim sng位置 As Single
        ' Axial position where a taper's radius equals the current ring's outer radius.
        Dim sng交差位置 As Single
        Dim sngスナップ径 As Single
        Dim sngスナップ長さ As Single
        Dim sngスナップ値1 As Single
        Dim sngスナップ値2 As Single
        Dim sngスナップ値3 As Single
        Dim sngスナップ値4 As Single
        Dim sngスナップ値5 As Single
        Dim sngスナップ値6 As Single
        Dim dbl軸重量 As Double
        Dim dbl軸慣性モーメント As Double
        Dim dbl軸トルク As Double
        Dim dbl段差重量 As Double
        Dim dbl一時慣性モーメント As Double
        Dim dbl一時トルク As Double
        Dim dblテーパー As Double
        Dim dblテーパー2 As Double
        Dim dbl円周 As Double
        Dim dbl高さ As Double
        Dim dbl角度 As Double
        Dim dbl断面積 As Double

        rstTM_軸Dカット = New DataView()
        rstTM_軸ナット下ネジ = New DataView()
        rstTM_軸キー = New DataView()
        rstTM_スナップ = New DataView()

        conn1.ConnectionString = bas共通変数.gstr接続文字列    '// 接続文字列の設定

        '// 2)Connection オブジェクトを使って SQL文でDataAdapterオブジェクトへ値を設定する
        rst1 = New OleDbDataAdapter("SELECT * FROM TM_軸 WHERE 図形番号 = " & CStr(lng図形番号) & ";", conn1)

        '// 3)DataAdapterオブジェクトの Fill メソッドで DataSetオブジェクトへ格納する
        rst1.Fill(data1, "TM_軸")

        '// 4)DataSetオブジェクトのテーブルを DataView オブジェクトへ設定する
        rstTM_軸.Table = data1.Tables("TM_軸")

        '■レコードチェック
        If rstTM_軸.Count = 0 Then
            'レコードが無い場合は異常メッセージを表示し終了
            Result = MsgBox("軸テーブルに異常があります", vbCritical, "異常終了")
            軸計算 = False
            Exit Function
        End If

        ' Only the first row for the figure number is used.
        dr = rstTM_軸(0)

        rstTM_軸_Tablebyt軸の向き = dr.Item("軸の向き")                       '// TM_軸のbyt軸の向き
        rstTM_軸_Tablebln先端穴使用 = dr.Item("先端穴使用")                   '// TM_軸のbln先端穴使用
        rstTM_軸_Tableint先端穴径 = dr.Item("先端穴径") * 0.001                   '// TM_軸のint先端穴径
        rstTM_軸_Tableint先端穴長さ = dr.Item("先端穴長さ") * 0.001               '// TM_軸のint先端穴長さ
        rstTM_軸_Tablebyt先端穴先角処理 = dr.Item("先端穴先角処理")           '// TM_軸のbyt先端穴先角処理
        rstTM_軸_Tableint先端穴先角の大きさ = dr.Item("先端穴先角の大きさ") * 0.001 '// TM_軸のint先端穴先角の大きさ
        rstTM_軸_Tablebyt先端穴奥角処理 = dr.Item("先端穴奥角処理") '// TM_軸のbyt先端穴奥角処理
        rstTM_軸_Tableint先端穴奥角の大きさ = dr.Item("先端穴奥角の大きさ") * 0.001         '// TM_軸のint先端穴奥角の大きさ
        rstTM_軸_Tablebln中繰り使用 = dr.Item("中繰り使用")
        rstTM_軸_Tableint中繰り径 = dr.Item("中繰り径") * 0.001
        rstTM_軸_Tableint中繰り長さ = dr.Item("中繰り長さ") * 0.001
        rstTM_軸_Tablebyt中繰り先角処理 = dr.Item("中繰り先角処理")
        rstTM_軸_Tableint中繰り先角の大きさ = dr.Item("中繰り先角の大きさ") * 0.001
        rstTM_軸_Tablebyt中繰り奥角処理 = dr.Item("中繰り奥角処理")
        rstTM_軸_Tableint中繰り奥角の大きさ = dr.Item("中繰り奥角の大きさ") * 0.001
        ' The stored value is scaled like a length but assigned to a Boolean, so any non-zero
        ' value means a drill point.
        rstTM_軸_Tablebytドリル先端 = dr.Item("ドリル先端") * 0.001             'if-OFF, else-ON
        rstTM_軸_Tableintドリル深さ = dr.Item("ドリル深さ") * 0.001             'intドリル深さ
        rstTM_軸_Tablebyt材質番号 = dr.Item("材質番号")
        rstTM_軸_Tableint比重 = dr.Item("比重") * 1000

        ' Drill point diameter derived from its depth: depth / 0.577 is the radius. Example: a
        ' depth of 0.00577 gives a diameter of 0.02.
        sngドリル径 = rstTM_軸_Tableintドリル深さ / 0.577 * 2               'ドリル先端の径
        blnシャフト軸 = False
        sngドリル先径 = 0

        If basWinAPI.GetInputState() <> 0 Then
            Application.DoEvents()
        End If
        If bas共通変数.gblnキャンセル = True Then
            Exit Function
        End If

        ' The orientation and one-piece overrides apply only when the shaft is not marked as a
        ' through shaft.
        If stu軸チェック.blnシャフト = False Then
            If stu軸チェック.bln付属出力 = True Then
                '軸の向き
                If stu軸チェック.bln左軸 = True Then
                    ' When the caller asks for accessory output, the side flag in the record
                    ' replaces the stored orientation. Left gives False, which selects TP_軸径.
                    rstTM_軸_Tablebyt軸の向き = False
                Else
                    rstTM_軸_Tablebyt軸の向き = True
                End If
            End If

            ' A one-piece shaft has no bore and uses the density passed in by the caller.
            If stu軸チェック.bln一体成型 = True Then
                rstTM_軸_Tablebln中繰り使用 = False
                rstTM_軸_Tableint比重 = sng一体比重
            End If
        End If
        ' A zero diameter or zero length switches the feature off, regardless of its stored flag.
        If rstTM_軸_Tableint中繰り径 = 0 Or rstTM_軸_Tableint中繰り長さ = 0 Then
            rstTM_軸_Tablebln中繰り使用 = False
        End If
        If rstTM_軸_Tableint先端穴径 = 0 Or rstTM_軸_Tableint先端穴長さ = 0 Then
            rstTM_軸_Tablebln先端穴使用 = False
        End If

        If rstTM_軸_Tablebln中繰り使用 = True Then
            ' Bore and hole lengths are cut back so that together they fit within sng全長, with the
            ' bore clamped first. Example: 全長 0.1, bore 0.08 and hole 0.03 leave the hole at 0.02.
            If rstTM_軸_Tableint中繰り長さ > stu軸チェック.sng全長 Then
                '全長が中繰り長さより短い
                rstTM_軸_Tableint中繰り長さ = stu軸チェック.sng全長
            End If

            If rstTM_軸_Tablebln先端穴使用 = True Then
                If rstTM_軸_Tableint先端穴長さ + rstTM_軸_Tableint中繰り長さ > stu軸チェック.sng全長 Then
                    rstTM_軸_Tableint先端穴長さ = stu軸チェック.sng全長 - rstTM_軸_Tableint中繰り長さ
                End If
            End If

            If rstTM_軸_Tablebytドリル先端 = True Then
                ' A bore that spans the whole length leaves no room for a drill point.
                If rstTM_軸_Tableint中繰り長さ = stu軸チェック.sng全長 Then
                    rstTM_軸_Tablebytドリル先端 = False
                Else
                    ' The drill point is never wider than the bore. Its depth is recomputed from
                    ' the clamped diameter with the same 0.577 ratio.
                    If sngドリル径 > rstTM_軸_Tableint中繰り径 Then
                        sngドリル径 = rstTM_軸_Tableint中繰り径
                        rstTM_軸_Tableintドリル深さ = rstTM_軸_Tableint中繰り径 * 0.5 * 0.577
                    End If

                    If rstTM_軸_Tablebln先端穴使用 = True Then
                        ' If the hole, bore and drill depth together pass the end, blnシャフト軸 is set
                        ' and the point is cut short.
                        If rstTM_軸_Tableint先端穴長さ + rstTM_軸_Tableint中繰り長さ + rstTM_軸_Tableintドリル深さ > stu軸チェック.sng全長 Then
                            blnシャフト軸 = True
                            ' When the hole and bore already fill the length and the hole is at
                            ' least as wide as the drill, nothing is left for the point.
                            If rstTM_軸_Tableint先端穴長さ + rstTM_軸_Tableint中繰り長さ = stu軸チェック.sng全長 And rstTM_軸_Tableint先端穴径 >= sngドリル径 Then
                                rstTM_軸_Tablebytドリル先端 = False
                            Else
                                ' Otherwise the taper from the drill diameter down to the hole
                                ' diameter has length sngテーパー長さ. Example: drill 0.02 and hole 0.01
                                ' give a radial difference of 0.005 and a taper length of
                                ' 0.002885. If the taper does not fit, the hole is shortened to
                                ' make room and the point ends at the hole diameter. If it fits,
                                ' the point keeps the leftover depth and its tip diameter follows
                                ' from that depth.
                                sngドリル差 = (sngドリル径 - rstTM_軸_Tableint先端穴径) * 0.5
                                sngテーパー長さ = sngドリル差 * 0.577
                                If rstTM_軸_Tableint先端穴長さ + rstTM_軸_Tableint中繰り長さ + sngテーパー長さ >= stu軸チェック.sng全長 Then
                                    rstTM_軸_Tableintドリル深さ = sngテーパー長さ
                                    sngドリル先径 = rstTM_軸_Tableint先端穴径
                                    rstTM_軸_Tableint先端穴長さ = stu軸チェック.sng全長 - rstTM_軸_Tableint中繰り長さ - sngテーパー長さ
                                Else
                                    rstTM_軸_Tableintドリル深さ = stu軸チェック.sng全長 - rstTM_軸_Tableint先端穴長さ - rstTM_軸_Tableint中繰り長さ
                                    sngドリル先径 = sngドリル径 - rstTM_軸_Tableintドリル深さ / 0.577 * 2
                                End If
                            End If
                        End If
                    Else
                        ' Without a tip hole, the point takes the length left after the bore and
                        ' ends at the diameter reached at that depth.
                        If rstTM_軸_Tableint中繰り長さ + rstTM_軸_Tableintドリル深さ > stu軸チェック.sng全長 Then
                            blnシャフト軸 = True
                            rstTM_軸_Tableintドリル深さ = stu軸チェック.sng全長 - rstTM_軸_Tableint中繰り長さ
                            sngドリル先径 = sngドリル径 - rstTM_軸_Tableintドリル深さ / 0.577 * 2
                        End If
                    End If
                End If
            End If
        Else
            If rstTM_軸_Tablebln先端穴使用 = True Then
                If rstTM_軸_Tableint先端穴長さ > stu軸チェック.sng全長 Then
                    '全長が先端穴長さより短い
                    rstTM_軸_Tableint先端穴長さ = stu軸チェック.sng全長
                End If
            End If
        End If

        ' Corners with zero size are switched off. Unlike in the roll, kinds are not checked
        ' against sizes here.
        If rstTM_軸_Tableint先端穴先角の大きさ = 0 Then rstTM_軸_Tablebyt先端穴先角処理 = gcon角処理_無し
        If rstTM_軸_Tableint先端穴奥角の大きさ = 0 Then rstTM_軸_Tablebyt先端穴奥角処理 = gcon角処理_無し
        If rstTM_軸_Tableint中繰り先角の大きさ = 0 Then rstTM_軸_Tablebyt中繰り先角処理 = gcon角処理_無し
        If rstTM_軸_Tableint中繰り奥角の大きさ = 0 Then rstTM_軸_Tablebyt中繰り奥角処理 = gcon角処理_無し

        '軸の向きから軸径テーブルを選択し使用
        If rstTM_軸_Tablebyt軸の向き = False Then
            str使用テーブル名 = "TP_軸径"    '左側は左軸
        Else
            str使用テーブル名 = "TP_軸径右"
        End If
        ' The segment table is read whole, without a figure number filter, and is walked in 番号
        ' order.
        rst5 = New OleDbDataAdapter("SELECT * FROM " & str使用テーブル名 & ";", conn1)
        rst5.Fill(data1, str使用テーブル名)
        dr軸径テーブル軸.Table = data1.Tables(str使用テーブル名)

        dr軸径テーブル軸.Sort = "番号"

        ' With no segments there is nothing to weigh; the message uses the caller's error location
        ' as its title.
        If dr軸径テーブル軸.Count = 0 Then
            Result = MsgBox("出力項目がありません", vbInformation, stu軸チェック.strエラー場所)
            軸計算 = False
            Exit Function
        End If

        '先端側の追加軸情報の初期化
        追加軸_先.lng番号 = 0
        追加軸_先.sng先端側径 = 0
        追加軸_先.sng根元側径 = 0
        追加軸_先.sng長さ = 0
        追加軸_先.byt先端角処理 = gcon角処理_無し
        追加軸_先.sng先端角の大きさ = 0
        追加軸_先.byt根元角処理 = gcon角処理_無し
        追加軸_先.sng根元角の大きさ = 0
        追加軸_先.sng先端外相対X = 0
        追加軸_先.sng先端外相対Y = 0
        追加軸_先.sng先端内相対X = 0
        追加軸_先.sng先端内相対Y = 0
        追加軸_先.sng先端中心相対X = 0
        追加軸_先.sng先端中心相対Y = 0
        追加軸_先.bln先端侵食 = False
        追加軸_先.sng根元外相対X = 0
        追加軸_先.sng根元外相対Y = 0
        追加軸_先.sng根元内相対X = 0
        追加軸_先.sng根元内相対Y = 0
        追加軸_先.sng根元中心相対X = 0
        追加軸_先.sng根元中心相対Y = 0
        追加軸_先.bln根元侵食 = False

        '現在の軸径の値を入れる
        dr = dr軸径テーブル軸(0)
        追加軸.lng番号 = dr.Item("番号")
        追加軸.sng先端側径 = (dr.Item("先端側径") * 2) * 0.001
        追加軸.sng根元側径 = (dr.Item("根元側径") * 2) * 0.001
        追加軸.sng長さ = dr.Item("長さ") * 0.001
        追加軸.byt先端角処理 = dr.Item("先端角処理")
        追加軸.sng先端角の大きさ = dr.Item("先端角の大きさ") * 0.001
        追加軸.byt根元角処理 = dr.Item("根元角処理")
        追加軸.sng根元角の大きさ = dr.Item("根元角の大きさ") * 0.001
        追加軸.sng先端外相対X = dr.Item("先端外相対X") * 0.001
        追加軸.sng先端外相対Y = dr.Item("先端外相対Y") * 0.001
        追加軸.sng先端内相対X = dr.Item("先端内相対X") * 0.001
        追加軸.sng先端内相対Y = dr.Item("先端内相対Y") * 0.001
        追加軸.sng先端中心相対X = dr.Item("先端中心相対X") * 0.001
        追加軸.sng先端中心相対Y = dr.Item("先端中心相対Y") * 0.001
        追加軸.bln先端侵食 = dr.Item("先端侵食")
        追加軸.sng根元外相対X = dr.Item("根元外相対X") * 0.001
        追加軸.sng根元外相対Y = dr.Item("根元外相対Y") * 0.001
        追加軸.sng根元内相対X = dr.Item("根元内相対X") * 0.001
        追加軸.sng根元内相対Y = dr.Item("根元内相対Y") * 0.001
        追加軸.sng根元中心相対X = dr.Item("根元中心相対X") * 0.001
        追加軸.sng根元中心相対Y = dr.Item("根元中心相対Y") * 0.001
        追加軸.bln根元侵食 = dr.Item("根元侵食")

        '根元側の軸径の値を入れる
        intループ2 = 1
        ' The segment after the first is row 1, or an all-zero record when there is only one row.
        ' Because the neighbour diameters are zero, the first segment's tip corner and the last
        ' segment's root corner are always subtracted.
        If intループ2 > dr軸径テーブル軸.Count - 1 Then
            追加軸_後.lng番号 = 0
            追加軸_後.sng先端側径 = 0
            追加軸_後.sng根元側径 = 0
            追加軸_後.sng長さ = 0
            追加軸_後.byt先端角処理 = gcon角処理_無し
            追加軸_後.sng先端角の大きさ = 0
            追加軸_後.byt根元角処理 = gcon角処理_無し
            追加軸_後.sng根元角の大きさ = 0
            追加軸_後.sng先端外相対X = 0
            追加軸_後.sng先端外相対Y = 0
            追加軸_後.sng先端内相対X = 0
            追加軸_後.sng先端内相対Y = 0
            追加軸_後.sng先端中心相対X = 0
            追加軸_後.sng先端中心相対Y = 0
            追加軸_後.bln先端侵食 = False
            追加軸_後.sng根元外相対X = 0
            追加軸_後.sng根元外相対Y = 0
            追加軸_後.sng根元内相対X = 0
            追加軸_後.sng根元内相対Y = 0
            追加軸_後.sng根元中心相対X = 0
            追加軸_後.sng根元中心相対Y = 0
            追加軸_後.bln根元侵食 = False
        Else
            dr = dr軸径テーブル軸(CInt(intループ2))
            追加軸_後.lng番号 = dr.Item("番号")
            追加軸_後.sng先端側径 = (dr.Item("先端側径") * 2) * 0.001
            追加軸_後.sng根元側径 = (dr.Item("根元側径") * 2) * 0.001
            追加軸_後.sng長さ = dr.Item("長さ") * 0.001
            追加軸_後.byt先端角処理 = dr.Item("先端角処理")
            追加軸_後.sng先端角の大きさ = dr.Item("先端角の大きさ") * 0.001
            追加軸_後.byt根元角処理 = dr.Item("根元角処理")
            追加軸_後.sng根元角の大きさ = dr.Item("根元角の大きさ") * 0.001
            追加軸_後.sng先端外相対X = dr.Item("先端外相対X") * 0.001
            追加軸_後.sng先端外相対Y = dr.Item("先端外相対Y") * 0.001
            追加軸_後.sng先端内相対X = dr.Item("先端内相対X") * 0.001
            追加軸_後.sng先端内相対Y = dr.Item("先端内相対Y") * 0.001
            追加軸_後.sng先端中心相対X = dr.Item("先端中心相対X") * 0.001
            追加軸_後.sng先端中心相対Y = dr.Item("先端中心相対Y") * 0.001
            追加軸_後.bln先端侵食 = dr.Item("先端侵食")
            追加軸_後.sng根元外相対X = dr.Item("根元外相対X") * 0.001
            追加軸_後.sng根元外相対Y = dr.Item("根元外相対Y") * 0.001
            追加軸_後.sng根元内相対X = dr.Item("根元内相対X") * 0.001
            追加軸_後.sng根元内相対Y = dr.Item("根元内相対Y") * 0.001
            追加軸_後.sng根元中心相対X = dr.Item("根元中心相対X") * 0.001
            追加軸_後.sng根元中心相対Y = dr.Item("根元中心相対Y") * 0.001
            追加軸_後.bln根元侵食 = dr.Item("根元侵食")
        End If

        dbl軸重量 = 0
        dbl軸慣性モーメント = 0
        dbl軸トルク = 0

        '//-------------------------------------------------------------------------------//
        '軸径ごとの計算
        '//-------------------------------------------------------------------------------//
        Do
            ' For a one-piece shaft, only segments numbered below lng当たり位置 are weighed; the walk
            ' stops at the first segment at or above it.
            If stu軸チェック.bln一体成型 And 追加軸.lng番号 >= stu軸チェック.lng当たり位置 Then
                Exit Do
            End If

            ' sng最小径 is the smaller end diameter. A taper is computed first as rings from the
            ' larger end down to the smaller one; then a cylinder of the smaller diameter is added
            ' over the full length.
            sng最小径 = 追加軸.sng先端側径
            sng現在径 = 追加軸.sng根元側径
            sng内側径 = 追加軸.sng先端側径
            If 追加軸.sng先端側径 <> 追加軸.sng根元側径 Then
                If 追加軸.sng先端側径 > 追加軸.sng根元側径 Then
                    sng最小径 = 追加軸.sng根元側径
                    sng現在径 = 追加軸.sng先端側径
                    sng内側径 = 追加軸.sng根元側径
                End If

                'テーパー部分の計算
                sng基準径 = sng現在径
                sng何分の一 = gcon計算分割量
                ' Radial change per unit length. Example: ends of 0.02 and 0.016 over a length of
                ' 0.1 give 0.02. With a step of 0.001, the first ring (0.02→0.018, mid radius
                ' 0.0095) spans (0.01 - 0.0095) / 0.02 = 0.025 of the length.
                sngテーパー = (sng現在径 - sng内側径) * 0.5 / 追加軸.sng長さ
                Do Until sng現在径 <= sng内側径
                    sng次径 = sng現在径 - sng何分の一 * 2
                    If sng次径 < sng内側径 Then
                        sng何分の一 = gcon計算分割量 - (sng内側径 - sng次径) * 0.5
                        sng次径 = sng内側径
                    End If
                    sng厚さ = (sng現在径 - sng何分の一) * 0.5
                    ' Each taper ring exists only over the length where the cone reaches at least
                    ' its mid radius, so rings near the smaller diameter are longest. Unlike the
                    ' cylinder, the ring masses also go into the weight.
                    sng長さ = (sng基準径 * 0.5 - sng厚さ) / sngテーパー
                    dbl段差重量 = ((sng現在径 * 0.5) ^ 2 - (sng次径 * 0.5) ^ 2) * gconPi * rstTM_軸_Tableint比重 * sng長さ
                    dbl軸重量 += dbl段差重量
                    dbl軸慣性モーメント += sng厚さ ^ 2 * dbl段差重量
                    dbl軸トルク += sng厚さ * dbl段差重量
                    sng現在径 = sng次径
                Loop
            End If

            '円筒部分の計算
            sng何分の一 = gcon計算分割量
            ' Cylinder core from the smaller diameter down to the axis. Its weight is added in
            ' closed form below; only inertia and torque use the rings.
            sng現在径 = sng最小径
            sng内側径 = 0
            Do Until sng現在径 <= sng内側径
                sng次径 = sng現在径 - sng何分の一 * 2
                If sng次径 < sng内側径 Then
                    sng何分の一 = gcon計算分割量 - (sng内側径 - sng次径) * 0.5
                    sng次径 = sng内側径
                End If
                sng厚さ = (sng現在径 - sng何分の一) * 0.5
                dbl段差重量 = ((sng現在径 * 0.5) ^ 2 - (sng次径 * 0.5) ^ 2) * gconPi * rstTM_軸_Tableint比重 * 追加軸.sng長さ
                dbl軸慣性モーメント += sng厚さ ^ 2 * dbl段差重量
                dbl軸トルク += sng厚さ * dbl段差重量
                sng現在径 = sng次径
            Loop
            dbl軸重量 += (sng最小径 * 0.5) ^ 2 * gconPi * rstTM_軸_Tableint比重 * 追加軸.sng長さ

            '先端角の計算
            If 追加軸.byt先端角処理 > 0 Then
                ' The tip corner direction comes from the preceding segment. When the diameters
                ' meet flush, the tapers decide. A straight segment after one that narrows toward
                ' it adds. A taper after a straight segment adds when it widens toward its root.
                ' Two tapers add when this one's slope is at least the preceding one's. A step
                ' down from a larger preceding root adds, and a step up subtracts.
                If 追加軸.sng先端側径 = 追加軸_先.sng根元側径 Then
                    If 追加軸.sng先端側径 = 追加軸.sng根元側径 Then
                        If 追加軸_先.sng先端側径 > 追加軸_先.sng根元側径 Then
                            bln角処理方法 = True
                        Else
                            bln角処理方法 = False
                        End If
                    ElseIf 追加軸_先.sng先端側径 = 追加軸_先.sng根元側径 Then
                        If 追加軸.sng先端側径 > 追加軸.sng根元側径 Then
                            bln角処理方法 = False
                        Else
                            bln角処理方法 = True
                        End If
                    Else
                        dblテーパー = (追加軸_先.sng根元側径 - 追加軸_先.sng先端側径) / 追加軸_先.sng長さ
                        dblテーパー2 = (追加軸.sng根元側径 - 追加軸.sng先端側径) / 追加軸.sng長さ
                        If dblテーパー > dblテーパー2 Then
                            bln角処理方法 = False
                        Else
                            bln角処理方法 = True
                        End If
                    End If
                ElseIf 追加軸.sng先端側径 < 追加軸_先.sng根元側径 Then
                    bln角処理方法 = True
                Else
                    bln角処理方法 = False
                End If

                角処理計算(追加軸.byt先端角処理, 追加軸.sng先端角の大きさ, 追加軸.sng先端側径 * 0.5, bln角処理方法, 追加軸.sng先端内相対X, 追加軸.sng先端内相対Y, 追加軸.sng先端外相対X, 追加軸.sng先端外相対Y, 追加軸.sng先端中心相対X, 追加軸.sng先端中心相対Y, rstTM_軸_Tableint比重, dbl段差重量, dbl一時慣性モーメント, dbl一時トルク)

                ' The same flag that set the row direction decides whether the corner result is
                ' added or subtracted.
                If bln角処理方法 = True Then
                    dbl軸重量 += dbl段差重量
                    dbl軸慣性モーメント += dbl一時慣性モーメント
                    dbl軸トルク += dbl一時トルク
                Else
                    dbl軸重量 -= dbl段差重量
                    dbl軸慣性モーメント -= dbl一時慣性モーメント
                    dbl軸トルク -= dbl一時トルク
                End If
            End If

            '根元角の計算
            If 追加軸.byt根元角処理 > 0 Then
                ' The root corner mirrors the tip logic against the following segment. Its X
                ' coordinates are negated in the call, so the profile faces the other way.
                If 追加軸.sng根元側径 = 追加軸_後.sng先端側径 Then
                    If 追加軸.sng先端側径 = 追加軸.sng根元側径 Then
                        If 追加軸_後.sng先端側径 < 追加軸_後.sng根元側径 Then
                            bln角処理方法 = True
                        Else
                            bln角処理方法 = False
                        End If
                    ElseIf 追加軸_後.sng先端側径 = 追加軸_後.sng根元側径 Then
                        If 追加軸.sng先端側径 < 追加軸.sng根元側径 Then
                            bln角処理方法 = False
                        Else
                            bln角処理方法 = True
                        End If
                    Else
                        dblテーパー = (追加軸_後.sng根元側径 - 追加軸_後.sng先端側径) / 追加軸_後.sng長さ
                        dblテーパー2 = (追加軸.sng根元側径 - 追加軸.sng先端側径) / 追加軸.sng長さ
                        If dblテーパー < dblテーパー2 Then
                            bln角処理方法 = False
                        Else
                            bln角処理方法 = True
                        End If
                    End If
                ElseIf 追加軸.sng根元側径 < 追加軸_後.sng先端側径 Then
                    bln角処理方法 = True
                Else
                    bln角処理方法 = False
                End If

                角処理計算(追加軸.byt根元角処理, 追加軸.sng根元角の大きさ, 追加軸.sng根元側径 * 0.5, bln角処理方法, -追加軸.sng根元内相対X, 追加軸.sng根元内相対Y, -追加軸.sng根元外相対X, 追加軸.sng根元外相対Y, -追加軸.sng根元中心相対X, 追加軸.sng根元中心相対Y, rstTM_軸_Tableint比重, dbl段差重量, dbl一時慣性モーメント, dbl一時トルク)

                ' As with the tip corner, the flag that set the direction also picks the sign.
                If bln角処理方法 = True Then
                    dbl軸重量 += dbl段差重量
                    dbl軸慣性モーメント += dbl一時慣性モーメント
                    dbl軸トルク += dbl一時トルク
                Else
                    dbl軸重量 -= dbl段差重量
                    dbl軸慣性モーメント -= dbl一時慣性モーメント
                    dbl軸トルク -= dbl一時トルク
                End If
            End If

            ' The walk ends after the segment that had no successor row. Otherwise the current
            ' segment becomes the previous one and the successor becomes the current one.
            If intループ2 > dr軸径テーブル軸.Count - 1 Then
                Exit Do
            End If

            '次の軸径へ移る
            追加軸_先.lng番号 = 追加軸.lng番号
            追加軸_先.sng先端側径 = 追加軸.sng先端側径
            追加軸_先.sng根元側径 = 追加軸.sng根元側径
            追加軸_先.sng長さ = 追加軸.sng長さ
            追加軸_先.byt先端角処理 = 追加軸.byt先端角処理
            追加軸_先.sng先端角の大きさ = 追加軸.sng先端角の大きさ
            追加軸_先.byt根元角処理 = 追加軸.byt根元角処理
            追加軸_先.sng根元角の大きさ = 追加軸.sng根元角の大きさ
            追加軸_先.sng先端外相対X = 追加軸.sng先端外相対X
            追加軸_先.sng先端外相対Y = 追加軸.sng先端外相対Y
            追加軸_先.sng先端内相対X = 追加軸.sng先端内相対X
            追加軸_先.sng先端内相対Y = 追加軸.sng先端内相対Y
            追加軸_先.sng先端中心相対X = 追加軸.sng先端中心相対X
            追加軸_先.sng先端中心相対Y = 追加軸.sng先端中心相対Y
            追加軸_先.bln先端侵食 = 追加軸.bln先端侵食
            追加軸_先.sng根元外相対X = 追加軸.sng根元外相対X
            追加軸_先.sng根元外相対Y = 追加軸.sng根元外相対Y
            追加軸_先.sng根元内相対X = 追加軸.sng根元内相対X
            追加軸_先.sng根元内相対Y = 追加軸.sng根元内相対Y
            追加軸_先.sng根元中心相対X = 追加軸.sng根元中心相対X
            追加軸_先.sng根元中心相対Y = 追加軸.sng根元中心相対Y
            追加軸_先.bln根元侵食 = 追加軸.bln根元侵食
            追加軸.lng番号 = 追加軸_後.lng番号
            追加軸.sng先端側径 = 追加軸_後.sng先端側径
            追加軸.sng根元側径 = 追加軸_後.sng根元側径
            追加軸.sng長さ = 追加軸_後.sng長さ
            追加軸.byt先端角処理 = 追加軸_後.byt先端角処理
            追加軸.sng先端角の大きさ = 追加軸_後.sng先端角の大きさ
            追加軸.byt根元角処理 = 追加軸_後.byt根元角処理
            追加軸.sng根元角の大きさ = 追加軸_後.sng根元角の大きさ
            追加軸.sng先端外相対X = 追加軸_後.sng先端外相対X
            追加軸.sng先端外相対Y = 追加軸_後.sng先端外相対Y
            追加軸.sng先端内相対X = 追加軸_後.sng先端内相対X
            追加軸.sng先端内相対Y = 追加軸_後.sng先端内相対Y
            追加軸.sng先端中心相対X = 追加軸_後.sng先端中心相対X
            追加軸.sng先端中心相対Y = 追加軸_後.sng先端中心相対Y
            追加軸.bln先端侵食 = 追加軸_後.bln先端侵食
            追加軸.sng根元外相対X = 追加軸_後.sng根元外相対X
            追加軸.sng根元外相対Y = 追加軸_後.sng根元外相対Y
            追加軸.sng根元内相対X = 追加軸_後.sng根元内相対X
            追加軸.sng根元内相対Y = 追加軸_後.sng根元内相対Y
            追加軸.sng根元中心相対X = 追加軸_後.sng根元中心相対X
            追加軸.sng根元中心相対Y = 追加軸_後.sng根元中心相対Y
            追加軸.bln根元侵食 = 追加軸_後.bln根元侵食
            ' The new successor is the next row, or all zeros past the last row.
            intループ2 = intループ2 + 1
            If intループ2 > dr軸径テーブル軸.Count - 1 Then
                追加軸_後.lng番号 = 0
                追加軸_後.sng先端側径 = 0
                追加軸_後.sng根元側径 = 0
                追加軸_後.sng長さ = 0
                追加軸_後.byt先端角処理 = gcon角処理_無し
                追加軸_後.sng先端角の大きさ = 0
                追加軸_後.byt根元角処理 = gcon角処理_無し
                追加軸_後.sng根元角の大きさ = 0
                追加軸_後.sng先端外相対X = 0
                追加軸_後.sng先端外相対Y = 0
                追加軸_後.sng先端内相対X = 0
                追加軸_後.sng先端内相対Y = 0
                追加軸_後.sng先端中心相対X = 0
                追加軸_後.sng先端中心相対Y = 0
                追加軸_後.bln先端侵食 = False
                追加軸_後.sng根元外相対X = 0
                追加軸_後.sng根元外相対Y = 0
                追加軸_後.sng根元内相対X = 0
                追加軸_後.sng根元内相対Y = 0
                追加軸_後.sng根元中心相対X = 0
                追加軸_後.sng根元中心相対Y = 0
                追加軸_後.bln根元侵食 = False
            Else
                dr = dr軸径テーブル軸(CInt(intループ2))
                追加軸_後.lng番号 = dr.Item("番号")
                追加軸_後.sng先端側径 = (dr.Item("先端側径") * 2) * 0.001
                追加軸_後.sng根元側径 = (dr.Item("根元側径") * 2) * 0.001
                追加軸_後.sng長さ = dr.Item("長さ") * 0.001
                追加軸_後.byt先端角処理 = dr.Item("先端角処理")
                追加軸_後.sng先端角の大きさ = dr.Item("先端角の大きさ") * 0.001
                追加軸_後.byt根元角処理 = dr.Item("根元角処理")
                追加軸_後.sng根元角の大きさ = dr.Item("根元角の大きさ") * 0.001
                追加軸_後.sng先端外相対X = dr.Item("先端外相対X") * 0.001
                追加軸_後.sng先端外相対Y = dr.Item("先端外相対Y") * 0.001
                追加軸_後.sng先端内相対X = dr.Item("先端内相対X") * 0.001
                追加軸_後.sng先端内相対Y = dr.Item("先端内相対Y") * 0.001
                追加軸_後.sng先端中心相対X = dr.Item("先端中心相対X") * 0.001
                追加軸_後.sng先端中心相対Y = dr.Item("先端中心相対Y") * 0.001
                追加軸_後.bln先端侵食 = dr.Item("先端侵食")
                追加軸_後.sng根元外相対X = dr.Item("根元外相対X") * 0.001
                追加軸_後.sng根元外相対Y = dr.Item("根元外相対Y") * 0.001
                追加軸_後.sng根元内相対X = dr.Item("根元内相対X") * 0.001
                追加軸_後.sng根元内相対Y = dr.Item("根元内相対Y") * 0.001
                追加軸_後.sng根元中心相対X = dr.Item("根元中心相対X") * 0.001
                追加軸_後.sng根元中心相対Y = dr.Item("根元中心相対Y") * 0.001
                追加軸_後.bln根元侵食 = dr.Item("根元侵食")
            End If

            ' A cancel between segments returns False without writing any output.
            If basWinAPI.GetInputState() <> 0 Then
                Application.DoEvents()
            End If
            If bas共通変数.gblnキャンセル = True Then
                Exit Function
            End If
        Loop

        '//-------------------------------------------------------------------------------//
        '先端穴の計算
        '//-------------------------------------------------------------------------------//
        If rstTM_軸_Tablebln先端穴使用 = True Then
            ' Tip hole: a solid cylinder of the hole diameter is removed over the hole's length,
            ' which may have been shortened above.
            sng何分の一 = gcon計算分割量
            sng現在径 = rstTM_軸_Tableint先端穴径
            sng内側径 = 0
            Do Until sng現在径 <= sng内側径
                sng次径 = sng現在径 - sng何分の一 * 2
                If sng次径 < sng内側径 Then
                    sng何分の一 = gcon計算分割量 - (sng内側径 - sng次径) * 0.5
                    sng次径 = sng内側径
                End If
                sng厚さ = (sng現在径 - sng何分の一) * 0.5
                dbl段差重量 = ((sng現在径 * 0.5) ^ 2 - (sng次径 * 0.5) ^ 2) * gconPi * rstTM_軸_Tableint比重 * rstTM_軸_Tableint先端穴長さ
                dbl軸慣性モーメント -= sng厚さ ^ 2 * dbl段差重量
                dbl軸トルク -= sng厚さ * dbl段差重量
                sng現在径 = sng次径
            Loop
            dbl軸重量 -= (rstTM_軸_Tableint先端穴径 * 0.5) ^ 2 * gconPi * rstTM_軸_Tableint比重 * rstTM_軸_Tableint先端穴長さ
            ' The hole's near corner is removed as an upward corner at the hole radius, with its R
            ' centre at (size, size).
            If rstTM_軸_Tablebyt先端穴先角処理 > 0 Then
                角処理計算(rstTM_軸_Tablebyt先端穴先角処理, rstTM_軸_Tableint先端穴先角の大きさ, rstTM_軸_Tableint先端穴径 * 0.5, True, rstTM_軸_Tableint先端穴先角の大きさ, 0, 0, rstTM_軸_Tableint先端穴先角の大きさ, rstTM_軸_Tableint先端穴先角の大きさ, rstTM_軸_Tableint先端穴先角の大きさ, rstTM_軸_Tableint比重, dbl段差重量, dbl一時慣性モーメント, dbl一時トルク)
                dbl軸重量 -= dbl段差重量
                dbl軸慣性モーメント -= dbl一時慣性モーメント
                dbl軸トルク -= dbl一時トルク
            End If
            ' The far corner is normally computed downward and added back. When a wider bore meets
            ' the hole and together they fill the whole length, it is instead removed as an upward
            ' corner.
            If rstTM_軸_Tablebyt先端穴奥角処理 > 0 Then
                bln角処理方法 = True
                If rstTM_軸_Tablebln中繰り使用 AndAlso rstTM_軸_Tableint先端穴長さ + rstTM_軸_Tableint中繰り長さ = stu軸チェック.sng全長 AndAlso rstTM_軸_Tableint中繰り径 > rstTM_軸_Tableint先端穴径 Then
                    bln角処理方法 = False
                End If
                If bln角処理方法 = True Then
                    角処理計算(rstTM_軸_Tablebyt先端穴奥角処理, rstTM_軸_Tableint先端穴奥角の大きさ, rstTM_軸_Tableint先端穴径 * 0.5, False, rstTM_軸_Tableint先端穴奥角の大きさ, 0, 0, -rstTM_軸_Tableint先端穴奥角の大きさ, rstTM_軸_Tableint先端穴奥角の大きさ, -rstTM_軸_Tableint先端穴奥角の大きさ, rstTM_軸_Tableint比重, dbl段差重量, dbl一時慣性モーメント, dbl一時トルク)
                    dbl軸重量 += dbl段差重量
                    dbl軸慣性モーメント += dbl一時慣性モーメント
                    dbl軸トルク += dbl一時トルク
                Else
                    角処理計算(rstTM_軸_Tablebyt先端穴奥角処理, rstTM_軸_Tableint先端穴奥角の大きさ, rstTM_軸_Tableint先端穴径 * 0.5, True, rstTM_軸_Tableint先端穴奥角の大きさ, 0, 0, rstTM_軸_Tableint先端穴奥角の大きさ, rstTM_軸_Tableint先端穴奥角の大きさ, rstTM_軸_Tableint先端穴奥角の大きさ, rstTM_軸_Tableint比重, dbl段差重量, dbl一時慣性モーメント, dbl一時トルク)
                    dbl軸重量 -= dbl段差重量
                    dbl軸慣性モーメント -= dbl一時慣性モーメント
                    dbl軸トルク -= dbl一時トルク
                End If
            End If
        End If

        '//-------------------------------------------------------------------------------//
        '中繰りの計算
        '//-------------------------------------------------------------------------------//
        If rstTM_軸_Tablebln中繰り使用 = True Then
            ' Bore: the same cylinder subtraction with the bore diameter and length.
            sng何分の一 = gcon計算分割量
            sng現在径 = rstTM_軸_Tableint中繰り径
            sng内側径 = 0
            Do Until sng現在径 <= sng内側径
                sng次径 = sng現在径 - sng何分の一 * 2
                If sng次径 < sng内側径 Then
                    sng何分の一 = gcon計算分割量 - (sng内側径 - sng次径) * 0.5
                    sng次径 = sng内側径
                End If
                sng厚さ = (sng現在径 - sng何分の一) * 0.5
                dbl段差重量 = ((sng現在径 * 0.5) ^ 2 - (sng次径 * 0.5) ^ 2) * gconPi * rstTM_軸_Tableint比重 * rstTM_軸_Tableint中繰り長さ
                dbl軸慣性モーメント -= sng厚さ ^ 2 * dbl段差重量
                dbl軸トルク -= sng厚さ * dbl段差重量
                sng現在径 = sng次径
            Loop
            dbl軸重量 -= (rstTM_軸_Tableint中繰り径 * 0.5) ^ 2 * gconPi * rstTM_軸_Tableint比重 * rstTM_軸_Tableint中繰り長さ
            If rstTM_軸_Tablebyt中繰り先角処理 > 0 Then
                角処理計算(rstTM_軸_Tablebyt中繰り先角処理, rstTM_軸_Tableint中繰り先角の大きさ, rstTM_軸_Tableint中繰り径 * 0.5, True, rstTM_軸_Tableint中繰り先角の大きさ, 0, 0, rstTM_軸_Tableint中繰り先角の大きさ, rstTM_軸_Tableint中繰り先角の大きさ, rstTM_軸_Tableint中繰り先角の大きさ, rstTM_軸_Tableint比重, dbl段差重量, dbl一時慣性モーメント, dbl一時トルク)
                dbl軸重量 -= dbl段差重量
                dbl軸慣性モーメント -= dbl一時慣性モーメント
                dbl軸トルク -= dbl一時トルク
            End If
            If rstTM_軸_Tablebyt中繰り奥角処理 > 0 Then
                bln角処理方法 = True
                ' The bore's far corner switches to removal when a wider tip hole meets it and
                ' together they fill the whole length.
                If rstTM_軸_Tablebln先端穴使用 AndAlso rstTM_軸_Tableint先端穴長さ + rstTM_軸_Tableint中繰り長さ = stu軸チェック.sng全長 AndAlso rstTM_軸_Tableint中繰り径 < rstTM_軸_Tableint先端穴径 Then
                    bln角処理方法 = False
                End If
                If bln角処理方法 = True Then
                    角処理計算(rstTM_軸_Tablebyt中繰り奥角処理, rstTM_軸_Tableint中繰り奥角の大きさ, rstTM_軸_Tableint中繰り径 * 0.5, False, rstTM_軸_Tableint中繰り奥角の大きさ, 0, 0, -rstTM_軸_Tableint中繰り奥角の大きさ, rstTM_軸_Tableint中繰り奥角の大きさ, -rstTM_軸_Tableint中繰り奥角の大きさ, rstTM_軸_Tableint比重, dbl段差重量, dbl一時慣性モーメント, dbl一時トルク)
                    dbl軸重量 += dbl段差重量
                    dbl軸慣性モーメント += dbl一時慣性モーメント
                    dbl軸トルク += dbl一時トルク
                Else
                    角処理計算(rstTM_軸_Tablebyt中繰り奥角処理, rstTM_軸_Tableint中繰り奥角の大きさ, rstTM_軸_Tableint中繰り径 * 0.5, True, rstTM_軸_Tableint中繰り奥角の大きさ, 0, 0, rstTM_軸_Tableint中繰り奥角の大きさ, rstTM_軸_Tableint中繰り奥角の大きさ, rstTM_軸_Tableint中繰り奥角の大きさ, rstTM_軸_Tableint比重, dbl段差重量, dbl一時慣性モーメント, dbl一時トルク)
                    dbl軸重量 -= dbl段差重量
                    dbl軸慣性モーメント -= dbl一時慣性モーメント
                    dbl軸トルク -= dbl一時トルク
                End If
            End If

            'ドリル先端の計算
            If rstTM_軸_Tablebytドリル先端 = True Then
                ' Drill point, handled only inside the bore block. For a cut-short point, a
                ' cylinder of the tip diameter over the drill depth is removed first, and the cone
                ' then runs only from the drill diameter down to that tip diameter. Otherwise the
                ' cone runs down to the axis.
                sng内側径 = 0
                If blnシャフト軸 = True Then
                    '貫通している部分
                    sng何分の一 = gcon計算分割量
                    sng現在径 = sngドリル先径
                    Do Until sng現在径 <= sng内側径
                        sng次径 = sng現在径 - sng何分の一 * 2
                        If sng次径 < sng内側径 Then
                            sng何分の一 = gcon計算分割量 - (sng内側径 - sng次径) * 0.5
                            sng次径 = sng内側径
                        End If
                        sng厚さ = (sng現在径 - sng何分の一) * 0.5
                        dbl段差重量 = ((sng現在径 * 0.5) ^ 2 - (sng次径 * 0.5) ^ 2) * gconPi * rstTM_軸_Tableint比重 * rstTM_軸_Tableintドリル深さ
                        dbl軸慣性モーメント -= sng厚さ ^ 2 * dbl段差重量
                        dbl軸トルク -= sng厚さ * dbl段差重量
                        sng現在径 = sng次径
                    Loop
                    dbl軸重量 -= (sngドリル先径 * 0.5) ^ 2 * gconPi * rstTM_軸_Tableint比重 * rstTM_軸_Tableintドリル深さ
                    sng内側径 = sngドリル先径
                End If
                '円錐部分
                sng現在径 = sngドリル径
                sng何分の一 = gcon計算分割量
                ' Cone rings use the same length rule as the segment tapers: a ring near the drill
                ' diameter is short, and a ring near the tip spans nearly the full depth. Each
                ' ring's mass is subtracted from the weight.
                sngテーパー = (sng現在径 - sng内側径) * 0.5 / rstTM_軸_Tableintドリル深さ
                Do Until sng現在径 <= sng内側径
                    sng次径 = sng現在径 - sng何分の一 * 2
                    If sng次径 < sng内側径 Then
                        sng何分の一 = gcon計算分割量 - (sng内側径 - sng次径) * 0.5
                        sng次径 = sng内側径
                    End If
                    sng厚さ = (sng現在径 - sng何分の一) * 0.5
                    sng長さ = (sngドリル径 * 0.5 - sng厚さ) / sngテーパー
                    dbl段差重量 = ((sng現在径 * 0.5) ^ 2 - (sng次径 * 0.5) ^ 2) * gconPi * rstTM_軸_Tableint比重 * sng長さ
                    dbl軸重量 -= dbl段差重量
                    dbl軸慣性モーメント -= sng厚さ ^ 2 * dbl段差重量
                    dbl軸トルク -= sng厚さ * dbl段差重量
                    sng現在径 = sng次径
                Loop
            End If
        End If

        '//-------------------------------------------------------------------------------//
        'キー溝の計算
        '//-------------------------------------------------------------------------------//
        rst4 = New OleDbDataAdapter("SELECT * FROM TM_軸キー WHERE 図形番号 = " & CStr(lng図形番号) & ";", conn1)
        ' Key grooves for this figure, in 番号 order.
        rst4.Fill(data1, "TM_軸キー")
        rstTM_軸キー.Table = data1.Tables("TM_軸キー")
        rstTM_軸キー.Sort = "番号"
        For intループ = 0 To rstTM_軸キー.Count - 1
            sngキー距離 = rstTM_軸キー(CInt(intループ))("距離") * 0.001
            sngキー長さ = rstTM_軸キー(CInt(intループ))("長さ") * 0.001
            sngキー深さ = rstTM_軸キー(CInt(intループ))("深さ") * 0.001
            sngキー幅 = rstTM_軸キー(CInt(intループ))("幅") * 0.001
            ' The key's segment is found by matching 軸径番号, and sng開始位置 ends up as the summed
            ' length of all segments before it.
            sng開始位置 = 0
            For intループ2 = 0 To dr軸径テーブル軸.Count - 1
                If dr軸径テーブル軸(CInt(intループ2))("番号") = rstTM_軸キー(CInt(intループ))("軸径番号") Then
                    Exit For
                End If
                sng開始位置 = sng開始位置 + dr軸径テーブル軸(CInt(intループ2))("長さ") * 0.001
            Next
            ' The groove depth is measured from that segment's tip diameter; the table values are
            ' doubled and scaled into diameters.
            sng基準径 = dr軸径テーブル軸(CInt(intループ2))("先端側径") * 2 * 0.001
            ' 基準方向 True measures from the segment's start, shifted by 距離 when 基準側円弧 is set. False
            ' measures back from the segment's end. Example: a segment at 0.05 of length 0.04 with
            ' key 0.02 and distance 0.005 gives 0.055 to 0.075 when True, and 0.065 to 0.085 when
            ' False.
            If rstTM_軸キー(CInt(intループ))("基準方向") = True Then
                If rstTM_軸キー(CInt(intループ))("基準側円弧") = True Then
                    sng開始位置 += sngキー距離
                End If
                sng終了位置 = sng開始位置 + sngキー長さ
            Else
                sng終了位置 = sng開始位置 + dr軸径テーブル軸(CInt(intループ2))("長さ") * 0.001
                If rstTM_軸キー(CInt(intループ))("基準側円弧") = True Then
                    sng終了位置 -= sngキー距離
                End If
                sng開始位置 = sng終了位置 - sngキー長さ
            End If
            ' Segments are walked again from the first, so a key span that crosses segment
            ' boundaries is cut from every segment it overlaps.
            intループ2 = 0
            sng位置 = 0
            Do Until sng位置 >= sng終了位置
                ' Only segments that end after the key start take part, and the walk stops once a
                ' segment starts at or past the key end.
                If sng開始位置 < sng位置 + dr軸径テーブル軸(CInt(intループ2))("長さ") * 0.001 Then
                    ' Rings start at the larger end diameter of the segment and go down to the
                    ' groove bottom, which is the base diameter minus twice the depth.
                    If dr軸径テーブル軸(CInt(intループ2))("先端側径") >= dr軸径テーブル軸(CInt(intループ2))("根元側径") Then
                        sng現在径 = dr軸径テーブル軸(CInt(intループ2))("先端側径") * 2 * 0.001
                    Else
                        sng現在径 = dr軸径テーブル軸(CInt(intループ2))("根元側径") * 2 * 0.001
                    End If
                    If dr軸径テーブル軸(CInt(intループ2))("先端側径") <> dr軸径テーブル軸(CInt(intループ2))("根元側径") Then
                        ' The slope is computed from raw table values; both are in the same unit,
                        ' so the ratio needs no scaling.
                        sngテーパー = (dr軸径テーブル軸(CInt(intループ2))("根元側径") - dr軸径テーブル軸(CInt(intループ2))("先端側径")) / dr軸径テーブル軸(CInt(intループ2))("長さ")
                    End If
                    sng内側径 = sng基準径 - sngキー深さ * 2
                    sng何分の一 = gcon計算分割量
                    Do Until sng現在径 <= sng内側径
                        sng次径 = sng現在径 - sng何分の一 * 2
                        If sng次径 < sng内側径 Then
                            sng何分の一 = gcon計算分割量 - (sng内側径 - sng次径) * 0.5
                            sng次径 = sng内側径
                        End If
                        sng厚さ = (sng現在径 - sng何分の一) * 0.5
                        ' The ring length is the segment length clipped to the key span at both
                        ' ends. Example: segment 0.05–0.09 and key 0.065–0.085 give 0.04 - 0.015 -
                        ' 0.005 = 0.02.
                        sng長さ = dr軸径テーブル軸(CInt(intループ2))("長さ") * 0.001
                        If sng位置 < sng開始位置 Then
                            sng長さ -= Math.Abs(sng位置 - sng開始位置)
                        End If
                        If sng終了位置 < sng位置 + dr軸径テーブル軸(CInt(intループ2))("長さ") * 0.001 Then
                            sng長さ = sng長さ - Math.Abs(sng位置 + dr軸径テーブル軸(CInt(intループ2))("長さ") * 0.001 - sng終了位置)
                        End If
                        ' On a taper, a ring above either end diameter is split where the cone's
                        ' radius equals the ring radius. If that crossing lies inside the key
                        ' span, the stretch from the key start is taken off when the tip is
                        ' larger, and the stretch to the key end otherwise. A crossing before the
                        ' span zeroes the ring for a taper that shrinks toward the root. Any other
                        ' crossing zeroes the ring for a taper that grows toward the root.
                        If dr軸径テーブル軸(CInt(intループ2))("先端側径") <> dr軸径テーブル軸(CInt(intループ2))("根元側径") And (sng現在径 > dr軸径テーブル軸(CInt(intループ2))("先端側径") * 2 * 0.001 Or sng現在径 > dr軸径テーブル軸(CInt(intループ2))("根元側径") * 2 * 0.001) Then
                            sng交差位置 = sng位置 + (sng現在径 * 0.5 - dr軸径テーブル軸(CInt(intループ2))("先端側径") * 0.001) / sngテーパー
                            If sng開始位置 < sng交差位置 And sng交差位置 < sng終了位置 Then
                                If dr軸径テーブル軸(CInt(intループ2))("先端側径") > dr軸径テーブル軸(CInt(intループ2))("根元側径") Then
                                    sng長さ -= Math.Abs(sng開始位置 - sng交差位置)
                                Else
                                    sng長さ -= Math.Abs(sng交差位置 - sng終了位置)
                                End If
                            ElseIf sng開始位置 > sng交差位置 Then
                                If dr軸径テーブル軸(CInt(intループ2))("先端側径") > dr軸径テーブル軸(CInt(intループ2))("根元側径") Then
                                    sng長さ = 0
                                End If
                            ElseIf dr軸径テーブル軸(CInt(intループ2))("先端側径") < dr軸径テーブル軸(CInt(intループ2))("根元側径") Then
                                sng長さ = 0
                            End If
                        End If
                        If sng長さ > 0 Then
                            ' The removed piece is a slab of clipped length × key width × this
                            ' ring's radial step, placed at the ring's mid radius. Rings with no
                            ' length left are skipped.
                            dbl段差重量 = sng長さ * sngキー幅 * sng何分の一 * rstTM_軸_Tableint比重
                            dbl軸重量 -= dbl段差重量
                            dbl軸慣性モーメント -= sng厚さ ^ 2 * dbl段差重量
                            dbl軸トルク -= sng厚さ * dbl段差重量
                        End If
                        sng現在径 = sng次径
                    Loop
                End If
                sng位置 = sng位置 + dr軸径テーブル軸(CInt(intループ2))("長さ") * 0.001
                intループ2 = intループ2 + 1
            Loop
        Next

        '//-------------------------------------------------------------------------------//
        'ナット下ネジのキー溝の計算
        '//-------------------------------------------------------------------------------//
        rst6 = New OleDbDataAdapter("SELECT * FROM TM_軸ナット下ネジ WHERE 図形番号 = " & CStr(lng図形番号) & ";", conn1)
        ' Nut underside keys use the same walk as the key grooves, but only for rows with
        ' ワッシャ下キー使用 set.
        rst6.Fill(data1, "TM_軸ナット下ネジ")
        rstTM_軸ナット下ネジ.Table = data1.Tables("TM_軸ナット下ネジ")
        rstTM_軸ナット下ネジ.Sort = "番号"
        For intループ = 0 To rstTM_軸ナット下ネジ.Count - 1
            If rstTM_軸ナット下ネジ(CInt(intループ))("ワッシャ下キー使用") = True Then
                sngナットキー長さ = rstTM_軸ナット下ネジ(CInt(intループ))("キー長さ") * 0.001
                sngナットキー深さ = rstTM_軸ナット下ネジ(CInt(intループ))("キー深さ") * 0.001
                sngナットキー幅 = rstTM_軸ナット下ネジ(CInt(intループ))("キー幅") * 0.001
                sng延長長さ = rstTM_軸ナット下ネジ(CInt(intループ))("延長長さ") * 0.001
                sng開始位置 = 0
                For intループ2 = 0 To dr軸径テーブル軸.Count - 1
                    If dr軸径テーブル軸(CInt(intループ2))("番号") = rstTM_軸ナット下ネジ(CInt(intループ))("軸径番号") Then
                        Exit For
                    End If
                    sng開始位置 = sng開始位置 + dr軸径テーブル軸(CInt(intループ2))("長さ") * 0.001
                Next
                sng基準径 = dr軸径テーブル軸(CInt(intループ2))("先端側径") * 2 * 0.001
                ' With 基準方向 True, the key runs from the segment start and an extension moves the
                ' start back. Otherwise it ends at the segment end and an extension pushes the end
                ' forward. No 距離 offset applies here.
                If rstTM_軸ナット下ネジ(CInt(intループ))("基準方向") = True Then
                    sng終了位置 = sng開始位置 + sngナットキー長さ
                    If rstTM_軸ナット下ネジ(CInt(intループ))("キー延長") = True Then
                        sng開始位置 -= sng延長長さ
                    End If
                Else
                    sng終了位置 = sng開始位置 + dr軸径テーブル軸(CInt(intループ2))("長さ") * 0.001
                    sng開始位置 = sng終了位置 - sngナットキー長さ
                    If rstTM_軸ナット下ネジ(CInt(intループ))("キー延長") = True Then
                        sng終了位置 += sng延長長さ
                    End If
                End If
                intループ2 = 0
                sng位置 = 0
                Do Until sng位置 >= sng終了位置
                    If sng開始位置 < sng位置 + dr軸径テーブル軸(CInt(intループ2))("長さ") * 0.001 Then
                        If dr軸径テーブル軸(CInt(intループ2))("先端側径") >= dr軸径テーブル軸(CInt(intループ2))("根元側径") Then
                            sng現在径 = dr軸径テーブル軸(CInt(intループ2))("先端側径") * 2 * 0.001
                        Else
                            sng現在径 = dr軸径テーブル軸(CInt(intループ2))("根元側径") * 2 * 0.001
                        End If
                        If dr軸径テーブル軸(CInt(intループ2))("先端側径") <> dr軸径テーブル軸(CInt(intループ2))("根元側径") Then
                            sngテーパー = (dr軸径テーブル軸(CInt(intループ2))("根元側径") - dr軸径テーブル軸(CInt(intループ2))("先端側径")) / dr軸径テーブル軸(CInt(intループ2))("長さ")
                        End If
                        sng内側径 = sng基準径 - sngナットキー深さ * 2
                        sng何分の一 = gcon計算分割量
                        Do Until sng現在径 <= sng内側径
                            sng次径 = sng現在径 - sng何分の一 * 2
                            If sng次径 < sng内側径 Then
                                sng何分の一 = gcon計算分割量 - (sng内側径 - sng次径) * 0.5
                                sng次径 = sng内側径
                            End If
                            sng厚さ = (sng現在径 - sng何分の一) * 0.5
                            sng長さ = dr軸径テーブル軸(CInt(intループ2))("長さ") * 0.001
                            If sng位置 < sng開始位置 Then
                                sng長さ -= Math.Abs(sng位置 - sng開始位置)
                            End If
                            If sng終了位置 < sng位置 + dr軸径テーブル軸(CInt(intループ2))("長さ") * 0.001 Then
                                sng長さ = sng長さ - Math.Abs(sng位置 + dr軸径テーブル軸(CInt(intループ2))("長さ") * 0.001 - sng終了位置)
                            End If
                            If dr軸径テーブル軸(CInt(intループ2))("先端側径") <> dr軸径テーブル軸(CInt(intループ2))("根元側径") And (sng現在径 > dr軸径テーブル軸(CInt(intループ2))("先端側径") * 2 * 0.001 Or sng現在径 > dr軸径テーブル軸(CInt(intループ2))("根元側径") * 2 * 0.001) Then
                                sng交差位置 = sng位置 + (sng現在径 * 0.5 - dr軸径テーブル軸(CInt(intループ2))("先端側径") * 0.001) / sngテーパー
                                If sng開始位置 < sng交差位置 And sng交差位置 < sng終了位置 Then
                                    If dr軸径テーブル軸(CInt(intループ2))("先端側径") > dr軸径テーブル軸(CInt(intループ2))("根元側径") Then
                                        sng長さ -= Math.Abs(sng開始位置 - sng交差位置)
                                    Else
                                        sng長さ -= Math.Abs(sng交差位置 - sng終了位置)
                                    End If
                                ElseIf sng開始位置 > sng交差位置 Then
                                    If dr軸径テーブル軸(CInt(intループ2))("先端側径") > dr軸径テーブル軸(CInt(intループ2))("根元側径") Then
                                        sng長さ = 0
                                    End If
                                ElseIf dr軸径テーブル軸(CInt(intループ2))("先端側径") < dr軸径テーブル軸(CInt(intループ2))("根元側径") Then
                                    sng長さ = 0
                                End If
                            End If
                            If sng長さ > 0 Then
                                dbl段差重量 = sng長さ * sngナットキー幅 * sng何分の一 * rstTM_軸_Tableint比重
                                dbl軸重量 -= dbl段差重量
                                dbl軸慣性モーメント -= sng厚さ ^ 2 * dbl段差重量
                                dbl軸トルク -= sng厚さ * dbl段差重量
                            End If
                            sng現在径 = sng次径
                        Loop
                    End If
                    sng位置 = sng位置 + dr軸径テーブル軸(CInt(intループ2))("長さ") * 0.001
                    intループ2 = intループ2 + 1
                Loop
            End If
        Next

        '//-------------------------------------------------------------------------------//
        'Dカットの計算
        '//-------------------------------------------------------------------------------//
        rst2 = New OleDbDataAdapter("SELECT * FROM TM_軸Dカット WHERE 図形番号 = " & CStr(lng図形番号) & ";", conn1)
        ' D cuts: for each row, part of every ring from the segment's tip diameter down to the
        ' bottom width is removed over the cut length.
        rst2.Fill(data1, "TM_軸Dカット")
        rstTM_軸Dカット.Table = data1.Tables("TM_軸Dカット")
        For intループ = 0 To rstTM_軸Dカット.Count - 1
            sngDカット底幅 = rstTM_軸Dカット(CInt(intループ))("底幅") * 0.001
            sngDカット長さ = rstTM_軸Dカット(CInt(intループ))("長さ") * 0.001
            For intループ2 = 0 To dr軸径テーブル軸.Count - 1
                If dr軸径テーブル軸(CInt(intループ2))("番号") = rstTM_軸Dカット(CInt(intループ))("軸径番号") Then
                    Exit For
                End If
            Next
            sng現在径 = dr軸径テーブル軸(CInt(intループ2))("先端側径") * 2 * 0.001
            sng内側径 = sngDカット底幅
            sng何分の一 = gcon計算分割量
            Do Until sng現在径 <= sng内側径
                sng次径 = sng現在径 - sng何分の一 * 2
                If sng次径 < sng内側径 Then
                    sng何分の一 = gcon計算分割量 - (sng内側径 - sng次径) * 0.5
                    sng次径 = sng内側径
                End If
                sng厚さ = (sng現在径 - sng何分の一) * 0.5
                ' Only part of each ring counts. The circumference, π × diameter, is scaled by the
                ' doubled angle from bas共通処理.角度算出 divided by 6.283186; the angle is found from the
                ' half-chord height at this diameter.
                dbl円周 = sng現在径 * gconPi
                dbl高さ = Math.Sqrt(Math.Abs((sng現在径 * 0.5) ^ 2 - (sngDカット底幅 * 0.5) ^ 2))
                dbl角度 = bas共通処理.角度算出(dbl高さ, sngDカット底幅 * 0.5, 0, 0) * 2
                dbl円周 *= dbl角度 / 6.283186
                dbl段差重量 = dbl円周 * sngDカット長さ * sng何分の一 * rstTM_軸_Tableint比重
                dbl軸慣性モーメント -= sng厚さ ^ 2 * dbl段差重量
                dbl軸トルク -= sng厚さ * dbl段差重量
                sng現在径 = sng次径
            Loop
            ' The weight is computed separately from a cross-section area. It is the sector area
            ' of the segment radius for the same kind of doubled angle, minus height × half the
            ' bottom width, then doubled, times the cut length and density.
            dbl断面積 = (dr軸径テーブル軸(CInt(intループ2))("先端側径") * 0.001) ^ 2 * gconPi
            dbl高さ = Math.Sqrt(Math.Abs((dr軸径テーブル軸(CInt(intループ2))("先端側径") * 0.001) ^ 2 - (sngDカット底幅 * 0.5) ^ 2))
            dbl角度 = bas共通処理.角度算出(dbl高さ, sngDカット底幅 * 0.5, 0, 0) * 2
            dbl断面積 *= dbl角度 / 6.283186
            dbl断面積 -= dbl高さ * (sngDカット底幅 * 0.5)
            dbl断面積 *= 2
            dbl段差重量 = dbl断面積 * sngDカット長さ
            dbl軸重量 -= dbl段差重量 * rstTM_軸_Tableint比重
        Next

        '//-------------------------------------------------------------------------------//
        'スナップの計算
        '//-------------------------------------------------------------------------------//
        rst3 = New OleDbDataAdapter("SELECT * FROM TM_軸スナップ WHERE 図形番号 = " & CStr(lng図形番号) & ";", conn1)
        ' Shaft snap grooves: 軸用スナップ検索 gets the segment's stored tip value as it is, and returns
        ' the groove diameter and length. The ring from the segment diameter down to the groove
        ' diameter is removed.
        rst3.Fill(data1, "TM_軸スナップ")
        rstTM_スナップ.Table = data1.Tables("TM_軸スナップ")
        For intループ = 0 To rstTM_スナップ.Count - 1
            For intループ2 = 0 To dr軸径テーブル軸.Count - 1
                If dr軸径テーブル軸(CInt(intループ2))("番号") = rstTM_スナップ(CInt(intループ))("軸径番号") Then
                    Exit For
                End If
            Next
            bln検索結果 = bas共通処理.軸用スナップ検索(dr軸径テーブル軸(CInt(intループ2))("先端側径"), sngスナップ径, sngスナップ値1, sngスナップ値2, sngスナップ長さ, sngスナップ値3, sngスナップ値4, sngスナップ値5, sngスナップ値6)
            sngスナップ径 = sngスナップ径 * 0.001
            sngスナップ長さ = sngスナップ長さ * 0.001
            sng現在径 = dr軸径テーブル軸(CInt(intループ2))("先端側径") * 2 * 0.001
            sng内側径 = sngスナップ径
            sng何分の一 = gcon計算分割量
            Do Until sng現在径 <= sng内側径
                sng次径 = sng現在径 - sng何分の一 * 2
                If sng次径 < sng内側径 Then
                    sng何分の一 = gcon計算分割量 - (sng内側径 - sng次径) * 0.5
                    sng次径 = sng内側径
                End If
                sng厚さ = (sng現在径 - sng何分の一) * 0.5
                dbl段差重量 = ((sng現在径 * 0.5) ^ 2 - (sng次径 * 0.5) ^ 2) * gconPi * rstTM_軸_Tableint比重 * sngスナップ長さ
                dbl軸慣性モーメント -= sng厚さ ^ 2 * dbl段差重量
                dbl軸トルク -= sng厚さ * dbl段差重量
                sng現在径 = sng次径
            Loop
            ' The weight removed is the exact annulus between the segment radius (stored value ×
            ' 0.001) and the groove radius, over the groove length.
            dbl軸重量 = dbl軸重量 - ((dr軸径テーブル軸(CInt(intループ2))("先端側径") * 0.001) ^ 2 - (sngスナップ径 * 0.5) ^ 2) * gconPi * rstTM_軸_Tableint比重 * sngスナップ長さ
        Next

        ' The outputs are written only when every stage has finished.
        dblバック重量 = dbl軸重量
        dblバック慣性モーメント = dbl軸慣性モーメント
        dblバックトルク = dbl軸トルク
        軸計算 = True

    End Function

    ' ==========================================================================================
    '   機能：　フランジの重量・慣性モーメント・トルク計算
    ' 　戻り：　成功したか否か
    '   備考：　引数lng図形番号には計算する図形番号を設定すること
    '           各データはｇ単位で出す
    ' ==========================================================================================
    Public Function フランジ計算(ByVal lng図形番号 As Long, ByVal stuフランジチェック As bas共通変数.フランジチェック用, ByRef dblバック重量 As Double, ByRef dblバック慣性モーメント As Double, ByRef dblバックトルク As Double) As Boolean

        'OleDb関係の変数宣言
        Dim conn As New OleDbConnection()                '// Connection オブジェクト
        ' Weighs one flange: an optional hub (鍔) disk plus the body disk, minus the first-stage
        ' bore, an optional second-stage bore, an optional counterbore with its taper, then corner
        ' corrections and snap grooves. The first- and second-stage bore lengths and the left
        ' outer corner's diameter come from stuフランジチェック rather than the table, so that record must
        ' carry them. It returns True only after the snap stage; an empty table or a cancel
        ' returns False.
        Dim rst1 As OleDbDataAdapter                     '①フランジテーブル
        Dim rst2 As OleDbDataAdapter                     '②フランジスナップテーブル
        Dim data1 As New DataSet
        Dim rstTM_フランジ As DataView = New DataView()
        Dim dvwフランジスナップ As DataView
        Dim dr As DataRowView

        Dim rstTM_フランジ_Tablebln基準点1 As Boolean
        Dim rstTM_フランジ_Tableint外径 As Single
        Dim rstTM_フランジ_Tableint内径 As Single
        Dim rstTM_フランジ_Tableint全長 As Single
        Dim rstTM_フランジ_Tablebln鍔使用 As Boolean
        Dim rstTM_フランジ_Tableint鍔径 As Single
        Dim rstTM_フランジ_Tableint鍔長さ As Single
        Dim rstTM_フランジ_Tablebln二段内径使用 As Boolean
        Dim rstTM_フランジ_Tableint二段目内径 As Single
        Dim rstTM_フランジ_Tableint一段目長さ As Single
        Dim rstTM_フランジ_Tablebln中繰り使用 As Boolean
        Dim rstTM_フランジ_Tableint中繰り径 As Single
        Dim rstTM_フランジ_Tableint中繰り長さ As Single
        Dim rstTM_フランジ_Tablebln前段から斜め As Boolean
        Dim rstTM_フランジ_Tablebyt材質番号 As Byte
        Dim rstTM_フランジ_Tableint比重 As Single
        Dim rstTM_フランジ_Tablebyt左外角処理 As Byte
        Dim rstTM_フランジ_Tableint左外角の大きさ As Single
        Dim rstTM_フランジ_Tablebyt鍔右外角処理 As Byte
        Dim rstTM_フランジ_Tableint鍔右外角の大きさ As Single
        Dim rstTM_フランジ_Tablebyt鍔右内角処理 As Byte
        Dim rstTM_フランジ_Tableint鍔右内角の大きさ As Single
        Dim rstTM_フランジ_Tablebyt右外角処理 As Byte
        Dim rstTM_フランジ_Tableint右外角の大きさ As Single
        Dim rstTM_フランジ_Tablebyt左内角処理 As Byte
        Dim rstTM_フランジ_Tableint左内角の大きさ As Single
        Dim rstTM_フランジ_Tablebyt一段目奥角処理 As Byte
        Dim rstTM_フランジ_Tableint一段目奥角の大きさ As Single
        Dim rstTM_フランジ_Tablebyt二段目左角処理 As Byte
        Dim rstTM_フランジ_Tableint二段目左角の大きさ As Single
        Dim rstTM_フランジ_Tablebyt二段目右角処理 As Byte
        Dim rstTM_フランジ_Tableint二段目右角の大きさ As Single
        Dim rstTM_フランジ_Tablebyt中繰り奥角処理 As Byte
        Dim rstTM_フランジ_Tableint中繰り奥角の大きさ As Single
        Dim rstTM_フランジ_Tablebyt右内角処理 As Byte
        Dim rstTM_フランジ_Tableint右内角の大きさ As Single
        Dim bln一段目奥角上向き As Boolean
        Dim bln二段目右角上向き As Boolean
        Dim bln二段目左角上向き As Boolean
        Dim bln中繰り奥角上向き As Boolean
        Dim blnテーパー方向 As Boolean
        Dim bln検索結果 As Boolean
        Dim intループ As Long
        Dim sng何分の一 As Single
        Dim sng現在径 As Single
        Dim sng次径 As Single
        Dim sng内側径 As Single
        Dim sng作業値 As Single
        Dim sng長さ As Single
        Dim sngテーパー As Single
        Dim sng大径 As Single
        Dim sng小径 As Single
        Dim sng奥内径 As Single
        Dim sngスナップ基準径 As Single
        Dim sng円弧中心相対X As Single
        Dim sng円弧中心相対Y As Single
        Dim sng内相対X As Single
        Dim sng内相対Y As Single
        Dim sng外相対X As Single
        Dim sng外相対Y As Single
        Dim sngスナップ径 As Single
        Dim sngスナップ長さ As Single
        Dim sngスナップ値1 As Single
        Dim sngスナップ値2 As Single
        Dim sngスナップ値3 As Single
        Dim sngスナップ値4 As Single
        Dim sngスナップ値5 As Single
        Dim sngスナップ値6 As Single
        Dim dbl段差重量 As Double
        Dim dbl重量合計 As Double
        Dim dbl慣性合計 As Double
        Dim dblトルク合計 As Double
        Dim dbl一時重量 As Double
        Dim dbl一時慣性モーメント As Double
        Dim dbl一時トルク As Double
        Dim stu角処理 As bas出力.角処理用
        Dim stu角処理結果 As bas出力.角処理結果
        Dim stu角処理結果2 As bas出力.角処理結果

        ' Snap rows are read into this view at the end of the method.
        dvwフランジスナップ = New DataView()
        conn.ConnectionString = bas共通変数.gstr接続文字列    '// 接続文字列の設定
        rst1 = New OleDbDataAdapter("SELECT * FROM TM_フランジ WHERE 図形番号 = " & CStr(lng図形番号) & ";", conn)
        rst1.Fill(data1, "TM_フランジ")
        rstTM_フランジ.Table = data1.Tables("TM_フランジ")

        '■レコードチェック
        If rstTM_フランジ.Count = 0 Then
            'レコードが無い場合は異常メッセージを表示し終了
            Result = MsgBox("フランジテーブルに異常があります", vbCritical, "異常終了")
            フランジ計算 = False
            Exit Function
        End If

        ' Only the first row for the figure number is used.
        dr = rstTM_フランジ(0)
        rstTM_フランジ_Tablebln基準点1 = dr.Item("基準点1")
        rstTM_フランジ_Tableint外径 = dr.Item("外径") * 0.001
        rstTM_フランジ_Tableint内径 = dr.Item("内径") * 0.001
        rstTM_フランジ_Tableint全長 = dr.Item("全長") * 0.001
        rstTM_フランジ_Tablebln鍔使用 = dr.Item("鍔使用")
        rstTM_フランジ_Tableint鍔径 = dr.Item("鍔径") * 0.001
        rstTM_フランジ_Tableint鍔長さ = dr.Item("鍔長さ") * 0.001
        rstTM_フランジ_Tablebln二段内径使用 = dr.Item("二段内径使用")
        rstTM_フランジ_Tableint二段目内径 = dr.Item("二段目内径") * 0.001
        rstTM_フランジ_Tableint一段目長さ = dr.Item("一段目長さ") * 0.001
        rstTM_フランジ_Tablebln中繰り使用 = dr.Item("中繰り使用")
        rstTM_フランジ_Tableint中繰り径 = dr.Item("中繰り径") * 0.001
        rstTM_フランジ_Tableint中繰り長さ = dr.Item("中繰り長さ") * 0.001
        rstTM_フランジ_Tablebln前段から斜め = dr.Item("前段から斜め")
        rstTM_フランジ_Tablebyt材質番号 = dr.Item("材質番号")
        ' Densities are multiplied by 1000, matching the roll and shaft code.
        rstTM_フランジ_Tableint比重 = dr.Item("比重") * 1000
        rstTM_フランジ_Tablebyt左外角処理 = dr.Item("左外角処理")
        rstTM_フランジ_Tableint左外角の大きさ = dr.Item("左外角の大きさ") * 0.001
        rstTM_フランジ_Tablebyt鍔右外角処理 = dr.Item("鍔右外角処理")
        rstTM_フランジ_Tableint鍔右外角の大きさ = dr.Item("鍔右外角の大きさ") * 0.001
        rstTM_フランジ_Tablebyt鍔右内角処理 = dr.Item("鍔右内角処理")
        rstTM_フランジ_Tableint鍔右内角の大きさ = dr.Item("鍔右内角の大きさ") * 0.001
        rstTM_フランジ_Tablebyt右外角処理 = dr.Item("右外角処理")
        rstTM_フランジ_Tableint右外角の大きさ = dr.Item("右外角の大きさ") * 0.001
        rstTM_フランジ_Tablebyt左内角処理 = dr.Item("左内角処理")
        rstTM_フランジ_Tableint左内角の大きさ = dr.Item("左内角の大きさ") * 0.001
        rstTM_フランジ_Tablebyt一段目奥角処理 = dr.Item("一段目奥角処理")
        rstTM_フランジ_Tableint一段目奥角の大きさ = dr.Item("一段目奥角の大きさ") * 0.001
        rstTM_フランジ_Tablebyt二段目左角処理 = dr.Item("二段目左角処理")
        rstTM_フランジ_Tableint二段目左角の大きさ = dr.Item("二段目左角の大きさ") * 0.001
        rstTM_フランジ_Tablebyt二段目右角処理 = dr.Item("二段目右角処理")
        rstTM_フランジ_Tableint二段目右角の大きさ = dr.Item("二段目右角の大きさ") * 0.001
        rstTM_フランジ_Tablebyt中繰り奥角処理 = dr.Item("中繰り奥角処理")
        rstTM_フランジ_Tableint中繰り奥角の大きさ = dr.Item("中繰り奥角の大きさ") * 0.001
        rstTM_フランジ_Tablebyt右内角処理 = dr.Item("右内角処理")
        rstTM_フランジ_Tableint右内角の大きさ = dr.Item("右内角の大きさ") * 0.001

        If basWinAPI.GetInputState() <> 0 Then
            Application.DoEvents()
        End If
        If bas共通変数.gblnキャンセル = True Then
            Exit Function
        End If

        '無効な角処理を外す
        If rstTM_フランジ_Tableint左外角の大きさ = 0 Then
            ' Zero-size corners, and corners of features that are absent, are switched off before
            ' any direction is worked out.
            rstTM_フランジ_Tablebyt左外角処理 = gcon角処理_無し
        End If
        If rstTM_フランジ_Tableint鍔右外角の大きさ = 0 Or Not rstTM_フランジ_Tablebln鍔使用 Then
            rstTM_フランジ_Tablebyt鍔右外角処理 = gcon角処理_無し
        End If
        If rstTM_フランジ_Tableint鍔右内角の大きさ = 0 Or Not rstTM_フランジ_Tablebln鍔使用 Then
            rstTM_フランジ_Tablebyt鍔右内角処理 = gcon角処理_無し
        End If
        If rstTM_フランジ_Tableint右外角の大きさ = 0 Then
            rstTM_フランジ_Tablebyt右外角処理 = gcon角処理_無し
        End If
        If rstTM_フランジ_Tableint左内角の大きさ = 0 Then
            rstTM_フランジ_Tablebyt左内角処理 = gcon角処理_無し
        End If
        If rstTM_フランジ_Tableint右内角の大きさ = 0 Then
            rstTM_フランジ_Tablebyt右内角処理 = gcon角処理_無し
        End If
        ' A flange without an inner diameter has no left inner corner.
        If rstTM_フランジ_Tableint内径 = 0 Then
            rstTM_フランジ_Tablebyt左内角処理 = gcon角処理_無し
        End If
        ' sng奥内径 is the diameter at the far end of the counterbore. It is the second-stage inner
        ' diameter when a counterbore of non-zero diameter and a second stage both exist, and the
        ' first inner diameter otherwise.
        sng奥内径 = rstTM_フランジ_Tableint内径
        ' The right inner corner needs a non-zero diameter to sit on: the counterbore's when one
        ' is used, else the second stage's, else the first inner diameter. A zero counterbore
        ' diameter also cancels its taper.
        If rstTM_フランジ_Tablebln中繰り使用 Then
            If rstTM_フランジ_Tableint中繰り径 = 0 Then
                rstTM_フランジ_Tablebyt右内角処理 = gcon角処理_無し
                rstTM_フランジ_Tablebln前段から斜め = False
            ElseIf rstTM_フランジ_Tablebln二段内径使用 Then
                sng奥内径 = rstTM_フランジ_Tableint二段目内径
            End If
        ElseIf rstTM_フランジ_Tablebln二段内径使用 Then
            If rstTM_フランジ_Tableint二段目内径 = 0 Then
                rstTM_フランジ_Tablebyt右内角処理 = gcon角処理_無し
            End If
        ElseIf rstTM_フランジ_Tableint内径 = 0 Then
            rstTM_フランジ_Tablebyt右内角処理 = gcon角処理_無し
        End If
        ' The counterbore far corner is dropped when it has no size, when there is no counterbore,
        ' or when the counterbore is tapered.
        If rstTM_フランジ_Tableint中繰り奥角の大きさ = 0 Or Not rstTM_フランジ_Tablebln中繰り使用 Or rstTM_フランジ_Tablebln前段から斜め Then
            rstTM_フランジ_Tablebyt中繰り奥角処理 = gcon角処理_無し
        End If
        ' VB's And binds tighter than Or, so this reads: size 0, or neither a counterbore nor a
        ' second stage.
        If rstTM_フランジ_Tableint一段目奥角の大きさ = 0 Or Not rstTM_フランジ_Tablebln中繰り使用 And Not rstTM_フランジ_Tablebln二段内径使用 Then
            rstTM_フランジ_Tablebyt一段目奥角処理 = gcon角処理_無し
        End If
        If rstTM_フランジ_Tableint二段目左角の大きさ = 0 Or Not rstTM_フランジ_Tablebln二段内径使用 Or rstTM_フランジ_Tableint二段目内径 = 0 Then
            rstTM_フランジ_Tablebyt二段目左角処理 = gcon角処理_無し
        End If
        ' The second-stage right corner needs both a counterbore and a second stage with a
        ' non-zero diameter.
        If rstTM_フランジ_Tableint二段目右角の大きさ = 0 Or Not rstTM_フランジ_Tablebln中繰り使用 Or Not rstTM_フランジ_Tablebln二段内径使用 Or rstTM_フランジ_Tableint二段目内径 = 0 Then
            rstTM_フランジ_Tablebyt二段目右角処理 = gcon角処理_無し
        End If

        '角処理の向き
        bln一段目奥角上向き = False
        ' Each corner points upward when the neighbouring diameter is larger than the one it sits
        ' on. Upward corners are later added and the others subtracted. Example: inner 0.03 with a
        ' second stage of 0.04 makes the first-stage far corner upward.
        bln中繰り奥角上向き = False
        bln二段目左角上向き = False
        bln二段目右角上向き = False
        If rstTM_フランジ_Tablebyt一段目奥角処理 > 0 Then
            If rstTM_フランジ_Tablebln二段内径使用 Then
                If rstTM_フランジ_Tableint二段目内径 > rstTM_フランジ_Tableint内径 Then
                    bln一段目奥角上向き = True
                End If
            ElseIf rstTM_フランジ_Tableint中繰り径 > rstTM_フランジ_Tableint内径 Then
                bln一段目奥角上向き = True
            End If
        End If
        If rstTM_フランジ_Tablebyt中繰り奥角処理 > 0 Then
            If rstTM_フランジ_Tablebln二段内径使用 Then
                If rstTM_フランジ_Tableint二段目内径 > rstTM_フランジ_Tableint中繰り径 Then
                    bln中繰り奥角上向き = True
                End If
            ElseIf rstTM_フランジ_Tableint内径 > rstTM_フランジ_Tableint中繰り径 Then
                bln中繰り奥角上向き = True
            End If
        End If
        If rstTM_フランジ_Tablebyt二段目左角処理 > 0 AndAlso rstTM_フランジ_Tableint二段目内径 < rstTM_フランジ_Tableint内径 Then
            bln二段目左角上向き = True
        End If
        If rstTM_フランジ_Tablebyt二段目右角処理 > 0 AndAlso rstTM_フランジ_Tableint二段目内径 < rstTM_フランジ_Tableint中繰り径 Then
            bln二段目右角上向き = True
        End If

        ' Flange totals start at 0; every stage below adds to or subtracts from them.
        dbl重量合計 = 0
        dbl慣性合計 = 0
        dblトルク合計 = 0
        ' The body length is the full length, unless a hub takes its share.
        sng長さ = rstTM_フランジ_Tableint全長

        '鍔部分の計算
        If rstTM_フランジ_Tablebln鍔使用 Then
            ' Hub: a solid disk of the hub diameter over the hub length, starting from the axis;
            ' the bores below remove the middle.
            sng何分の一 = gcon計算分割量
            sng現在径 = rstTM_フランジ_Tableint鍔径
            Do Until sng現在径 <= 0
                sng次径 = sng現在径 - sng何分の一 * 2
                If sng次径 < 0 Then
                    sng何分の一 = gcon計算分割量 - sng次径 * 0.5
                    sng次径 = 0
                End If
                sng作業値 = (sng現在径 - sng何分の一) * 0.5
                dbl段差重量 = ((sng現在径 * 0.5) ^ 2 - (sng次径 * 0.5) ^ 2) * gconPi * rstTM_フランジ_Tableint比重 * rstTM_フランジ_Tableint鍔長さ
                dbl慣性合計 += sng作業値 ^ 2 * dbl段差重量
                dblトルク合計 += sng作業値 * dbl段差重量
                sng現在径 = sng次径
            Loop
            dbl重量合計 += (rstTM_フランジ_Tableint鍔径 * 0.5) ^ 2 * gconPi * rstTM_フランジ_Tableint比重 * rstTM_フランジ_Tableint鍔長さ
            sng長さ = rstTM_フランジ_Tableint全長 - rstTM_フランジ_Tableint鍔長さ
        End If

        '外径部分の計算
        sng何分の一 = gcon計算分割量
        ' Body disk of the outer diameter over sng長さ, also solid down to the axis.
        sng現在径 = rstTM_フランジ_Tableint外径
        Do Until sng現在径 <= 0
            sng次径 = sng現在径 - sng何分の一 * 2
            If sng次径 < 0 Then
                sng何分の一 = gcon計算分割量 - sng次径 * 0.5
                sng次径 = 0
            End If
            sng作業値 = (sng現在径 - sng何分の一) * 0.5
            dbl段差重量 = ((sng現在径 * 0.5) ^ 2 - (sng次径 * 0.5) ^ 2) * gconPi * rstTM_フランジ_Tableint比重 * sng長さ
            dbl慣性合計 += sng作業値 ^ 2 * dbl段差重量
            dblトルク合計 += sng作業値 * dbl段差重量
            sng現在径 = sng次径
        Loop
        dbl重量合計 += (rstTM_フランジ_Tableint外径 * 0.5) ^ 2 * gconPi * rstTM_フランジ_Tableint比重 * sng長さ

        '内径部分を差し引く
        If rstTM_フランジ_Tableint内径 > 0 Then
            ' The first-stage bore is removed over stuフランジチェック.sng開先幅, not over a table length.
            sng何分の一 = gcon計算分割量
            sng現在径 = rstTM_フランジ_Tableint内径
            Do Until sng現在径 <= 0
                sng次径 = sng現在径 - sng何分の一 * 2
                If sng次径 < 0 Then
                    sng何分の一 = gcon計算分割量 - sng次径 * 0.5
                    sng次径 = 0
                End If
                sng作業値 = (sng現在径 - sng何分の一) * 0.5
                dbl段差重量 = ((sng現在径 * 0.5) ^ 2 - (sng次径 * 0.5) ^ 2) * gconPi * rstTM_フランジ_Tableint比重 * (stuフランジチェック.sng開先幅 * 0.001)
                dbl慣性合計 -= sng作業値 ^ 2 * dbl段差重量
                dblトルク合計 -= sng作業値 * dbl段差重量
                sng現在径 = sng次径
            Loop
            dbl重量合計 -= (rstTM_フランジ_Tableint内径 * 0.5) ^ 2 * gconPi * rstTM_フランジ_Tableint比重 * (stuフランジチェック.sng開先幅 * 0.001)
        End If

        '二段目内径部分を差し引く
        If rstTM_フランジ_Tablebln二段内径使用 Then
            ' The second-stage bore is removed over stuフランジチェック.sng2段目幅.
            sng何分の一 = gcon計算分割量
            sng現在径 = rstTM_フランジ_Tableint二段目内径
            Do Until sng現在径 <= 0
                sng次径 = sng現在径 - sng何分の一 * 2
                If sng次径 < 0 Then
                    sng何分の一 = gcon計算分割量 - sng次径 * 0.5
                    sng次径 = 0
                End If
                sng作業値 = (sng現在径 - sng何分の一) * 0.5
                dbl段差重量 = ((sng現在径 * 0.5) ^ 2 - (sng次径 * 0.5) ^ 2) * gconPi * rstTM_フランジ_Tableint比重 * (stuフランジチェック.sng2段目幅 * 0.001)
                dbl慣性合計 -= sng作業値 ^ 2 * dbl段差重量
                dblトルク合計 -= sng作業値 * dbl段差重量
                sng現在径 = sng次径
            Loop
            dbl重量合計 -= (rstTM_フランジ_Tableint二段目内径 * 0.5) ^ 2 * gconPi * rstTM_フランジ_Tableint比重 * (stuフランジチェック.sng2段目幅 * 0.001)
        End If

        '中繰り部分を差し引く
        If rstTM_フランジ_Tablebln中繰り使用 Then
            ' The counterbore cylinder is removed over the table's counterbore length.
            sng何分の一 = gcon計算分割量
            sng現在径 = rstTM_フランジ_Tableint中繰り径
            Do Until sng現在径 <= 0
                sng次径 = sng現在径 - sng何分の一 * 2
                If sng次径 < 0 Then
                    sng何分の一 = gcon計算分割量 - sng次径 * 0.5
                    sng次径 = 0
                End If
                sng作業値 = (sng現在径 - sng何分の一) * 0.5
                dbl段差重量 = ((sng現在径 * 0.5) ^ 2 - (sng次径 * 0.5) ^ 2) * gconPi * rstTM_フランジ_Tableint比重 * rstTM_フランジ_Tableint中繰り長さ
                dbl慣性合計 -= sng作業値 ^ 2 * dbl段差重量
                dblトルク合計 -= sng作業値 * dbl段差重量
                sng現在径 = sng次径
            Loop
            dbl重量合計 -= (rstTM_フランジ_Tableint中繰り径 * 0.5) ^ 2 * gconPi * rstTM_フランジ_Tableint比重 * rstTM_フランジ_Tableint中繰り長さ

            '前段から斜めの場合のテーパー部分
            If rstTM_フランジ_Tablebln前段から斜め Then
                ' When tapered from the previous stage, the counterbore is joined to sng奥内径 by a
                ' cone over its length. Rings run from the larger of the two diameters down to the
                ' smaller, and blnテーパー方向 is True when the counterbore is the larger one.
                If sng奥内径 < rstTM_フランジ_Tableint中繰り径 Then
                    sng大径 = rstTM_フランジ_Tableint中繰り径
                    sng小径 = sng奥内径
                    blnテーパー方向 = True
                Else
                    sng大径 = sng奥内径
                    sng小径 = rstTM_フランジ_Tableint中繰り径
                    blnテーパー方向 = False
                End If
                sng現在径 = sng大径
                sng内側径 = sng小径
                sng何分の一 = gcon計算分割量
                sngテーパー = (sng現在径 - sng内側径) * 0.5 / rstTM_フランジ_Tableint中繰り長さ
                Do Until sng現在径 <= sng内側径
                    sng次径 = sng現在径 - sng何分の一 * 2
                    If sng次径 < sng内側径 Then
                        sng何分の一 = gcon計算分割量 - (sng内側径 - sng次径) * 0.5
                        sng次径 = sng内側径
                    End If
                    sng作業値 = (sng現在径 - sng何分の一) * 0.5
                    ' Each ring's length is how far the cone stays at or above the ring's mid
                    ' radius, measured from the larger end. When the counterbore is larger, the
                    ' complementary length is used and the ring is added back; otherwise the ring
                    ' is removed. Example: diameters 0.04 and 0.03 over 0.01 give a slope of 0.5.
                    ' A ring at mid radius 0.0195 gets (0.02 - 0.0195) / 0.5 = 0.001, or 0.009
                    ' when the counterbore is larger.
                    sng長さ = (sng大径 * 0.5 - sng作業値) / sngテーパー
                    If blnテーパー方向 Then
                        sng長さ = rstTM_フランジ_Tableint中繰り長さ - sng長さ
                    End If
                    dbl段差重量 = ((sng現在径 * 0.5) ^ 2 - (sng次径 * 0.5) ^ 2) * gconPi * rstTM_フランジ_Tableint比重 * sng長さ
                    If blnテーパー方向 Then
                        dbl重量合計 += dbl段差重量
                        dbl慣性合計 += sng作業値 ^ 2 * dbl段差重量
                        dblトルク合計 += sng作業値 * dbl段差重量
                    Else
                        dbl重量合計 -= dbl段差重量
                        dbl慣性合計 -= sng作業値 ^ 2 * dbl段差重量
                        dblトルク合計 -= sng作業値 * dbl段差重量
                    End If
                    sng現在径 = sng次径
                Loop
            End If
        End If

        ' A cancel here skips the corners and snaps, and the function returns False.
        If basWinAPI.GetInputState() <> 0 Then
            Application.DoEvents()
        End If
        If bas共通変数.gblnキャンセル = True Then
            Exit Function
        End If

        '//-------------------------------------------------------------------------------//
        '角処理の計算
        '//-------------------------------------------------------------------------------//
        '左外角
        If rstTM_フランジ_Tablebyt左外角処理 > 0 Then
            ' The left outer corner sits on half of stuフランジチェック.sng最大径, scaled by 0.001, rather
            ' than on the flange's own outer diameter; the right outer corner uses the outer
            ' diameter.
            If rstTM_フランジ_Tablebyt左外角処理 = gcon角処理_R面 Then
                sng円弧中心相対X = rstTM_フランジ_Tableint左外角の大きさ
                sng円弧中心相対Y = -rstTM_フランジ_Tableint左外角の大きさ
            Else
                sng円弧中心相対X = 0
                sng円弧中心相対Y = 0
            End If
            角処理計算(rstTM_フランジ_Tablebyt左外角処理, rstTM_フランジ_Tableint左外角の大きさ, stuフランジチェック.sng最大径 * 0.5 * 0.001, False, rstTM_フランジ_Tableint左外角の大きさ, 0, 0, -rstTM_フランジ_Tableint左外角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_フランジ_Tableint比重, dbl一時重量, dbl一時慣性モーメント, dbl一時トルク)
            dbl重量合計 -= dbl一時重量
            dbl慣性合計 -= dbl一時慣性モーメント
            dblトルク合計 -= dbl一時トルク
        End If
        '右外角
        If rstTM_フランジ_Tablebyt右外角処理 > 0 Then
            If rstTM_フランジ_Tablebyt右外角処理 = gcon角処理_R面 Then
                sng円弧中心相対X = rstTM_フランジ_Tableint右外角の大きさ
                sng円弧中心相対Y = -rstTM_フランジ_Tableint右外角の大きさ
            Else
                sng円弧中心相対X = 0
                sng円弧中心相対Y = 0
            End If
            角処理計算(rstTM_フランジ_Tablebyt右外角処理, rstTM_フランジ_Tableint右外角の大きさ, rstTM_フランジ_Tableint外径 * 0.5, False, rstTM_フランジ_Tableint右外角の大きさ, 0, 0, -rstTM_フランジ_Tableint右外角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_フランジ_Tableint比重, dbl一時重量, dbl一時慣性モーメント, dbl一時トルク)
            dbl重量合計 -= dbl一時重量
            dbl慣性合計 -= dbl一時慣性モーメント
            dblトルク合計 -= dbl一時トルク
        End If
        '左内角
        If rstTM_フランジ_Tablebyt左内角処理 > 0 And rstTM_フランジ_Tableint内径 > 0 Then
            ' The left inner corner is removed as an upward corner at the inner radius.
            If rstTM_フランジ_Tablebyt左内角処理 = gcon角処理_R面 Then
                sng円弧中心相対X = rstTM_フランジ_Tableint左内角の大きさ
                sng円弧中心相対Y = rstTM_フランジ_Tableint左内角の大きさ
            Else
                sng円弧中心相対X = 0
                sng円弧中心相対Y = 0
            End If
            角処理計算(rstTM_フランジ_Tablebyt左内角処理, rstTM_フランジ_Tableint左内角の大きさ, rstTM_フランジ_Tableint内径 * 0.5, True, rstTM_フランジ_Tableint左内角の大きさ, 0, 0, rstTM_フランジ_Tableint左内角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_フランジ_Tableint比重, dbl一時重量, dbl一時慣性モーメント, dbl一時トルク)
            dbl重量合計 -= dbl一時重量
            dbl慣性合計 -= dbl一時慣性モーメント
            dblトルク合計 -= dbl一時トルク
        End If
        '右内角
        If rstTM_フランジ_Tablebyt右内角処理 > 0 Then
            ' By default, the right inner corner has inner point (size, 0) and outer point (0,
            ' size). It sits on the counterbore, second-stage or first inner diameter, whichever
            ' the flags select.
            sng内相対X = rstTM_フランジ_Tableint右内角の大きさ
            sng内相対Y = 0
            sng外相対X = 0
            sng外相対Y = rstTM_フランジ_Tableint右内角の大きさ
            If rstTM_フランジ_Tablebyt右内角処理 = gcon角処理_R面 Then
                sng円弧中心相対X = rstTM_フランジ_Tableint右内角の大きさ
                sng円弧中心相対Y = rstTM_フランジ_Tableint右内角の大きさ
            Else
                sng円弧中心相対X = 0
                sng円弧中心相対Y = 0
            End If
            If rstTM_フランジ_Tablebln中繰り使用 Then
                If rstTM_フランジ_Tableint中繰り径 > 0 Then
                    sng作業値 = rstTM_フランジ_Tableint中繰り径
                    If rstTM_フランジ_Tablebln前段から斜め Then
                        ' With a tapered counterbore, the corner's points come from bas出力.角処理. It
                        ' is given a previous point at the counterbore's start on sng奥内径, the
                        ' vertex at X 0 on the same radius, and a next point at X 0 on the outer
                        ' radius.
                        stu角処理.byt角処理 = rstTM_フランジ_Tablebyt右内角処理
                        stu角処理.sng大きさ = rstTM_フランジ_Tableint右内角の大きさ
                        stu角処理.sng前X = -rstTM_フランジ_Tableint中繰り長さ
                        stu角処理.sng前Y = sng奥内径 * 0.5
                        stu角処理.sng現X = 0
                        stu角処理.sng現Y = sng奥内径 * 0.5
                        stu角処理.sng後X = 0
                        stu角処理.sng後Y = rstTM_フランジ_Tableint外径 * 0.5
                        bas出力.角処理(stu角処理, stu角処理結果2)
                        sng内相対X = stu角処理結果2.sng前相対X
                        sng内相対Y = stu角処理結果2.sng前相対Y
                        sng外相対X = stu角処理結果2.sng後相対X
                        sng外相対Y = stu角処理結果2.sng後相対Y
                        sng円弧中心相対X = stu角処理結果2.sng円弧中心相対X
                        sng円弧中心相対Y = stu角処理結果2.sng円弧中心相対Y
                    End If
                End If
            ElseIf rstTM_フランジ_Tablebln二段内径使用 Then
                ' With no counterbore, the corner sits on the second stage when that stage is
                ' used.
                If rstTM_フランジ_Tableint二段目内径 > 0 Then
                    sng作業値 = rstTM_フランジ_Tableint二段目内径
                End If
            ElseIf rstTM_フランジ_Tableint内径 > 0 Then
                sng作業値 = rstTM_フランジ_Tableint内径
            End If
            角処理計算(rstTM_フランジ_Tablebyt右内角処理, rstTM_フランジ_Tableint右内角の大きさ, sng作業値 * 0.5, True, sng内相対X, sng内相対Y, sng外相対X, sng外相対Y, sng円弧中心相対X, sng円弧中心相対Y, rstTM_フランジ_Tableint比重, dbl一時重量, dbl一時慣性モーメント, dbl一時トルク)
            ' The right inner corner is always subtracted.
            dbl重量合計 -= dbl一時重量
            dbl慣性合計 -= dbl一時慣性モーメント
            dblトルク合計 -= dbl一時トルク
        End If
        '一段目奥角
        If rstTM_フランジ_Tablebyt一段目奥角処理 > 0 Then
            ' First-stage far corner: inner point (size, 0), outer point and R centre Y at plus or
            ' minus the size by direction. It is added when upward and removed otherwise.
            sng内相対X = rstTM_フランジ_Tableint一段目奥角の大きさ
            sng内相対Y = 0
            sng外相対X = 0
            sng円弧中心相対X = 0
            sng円弧中心相対Y = 0
            If bln一段目奥角上向き Then
                sng外相対Y = rstTM_フランジ_Tableint一段目奥角の大きさ
            Else
                sng外相対Y = -rstTM_フランジ_Tableint一段目奥角の大きさ
            End If
            If rstTM_フランジ_Tablebyt一段目奥角処理 = gcon角処理_R面 Then
                sng円弧中心相対X = rstTM_フランジ_Tableint一段目奥角の大きさ
                If bln一段目奥角上向き Then
                    sng円弧中心相対Y = rstTM_フランジ_Tableint一段目奥角の大きさ
                Else
                    sng円弧中心相対Y = -rstTM_フランジ_Tableint一段目奥角の大きさ
                End If
            End If
            ' Without a second stage but with a taper, bas出力.角処理 supplies the points. It is given
            ' the first-stage width, the inner radius, and the counterbore's end at its length and
            ' radius.
            If Not rstTM_フランジ_Tablebln二段内径使用 And rstTM_フランジ_Tablebln前段から斜め Then
                stu角処理.byt角処理 = rstTM_フランジ_Tablebyt一段目奥角処理
                stu角処理.sng大きさ = rstTM_フランジ_Tableint一段目奥角の大きさ
                stu角処理.sng前X = -(stuフランジチェック.sng開先幅 * 0.001)
                stu角処理.sng前Y = rstTM_フランジ_Tableint内径 * 0.5
                stu角処理.sng現X = 0
                stu角処理.sng現Y = rstTM_フランジ_Tableint内径 * 0.5
                stu角処理.sng後X = rstTM_フランジ_Tableint中繰り長さ
                stu角処理.sng後Y = rstTM_フランジ_Tableint中繰り径 * 0.5
                bas出力.角処理(stu角処理, stu角処理結果)
                sng内相対X = stu角処理結果.sng前相対X
                sng内相対Y = stu角処理結果.sng前相対Y
                sng外相対X = stu角処理結果.sng後相対X
                sng外相対Y = stu角処理結果.sng後相対Y
                sng円弧中心相対X = stu角処理結果.sng円弧中心相対X
                sng円弧中心相対Y = stu角処理結果.sng円弧中心相対Y
            End If
            角処理計算(rstTM_フランジ_Tablebyt一段目奥角処理, rstTM_フランジ_Tableint一段目奥角の大きさ, rstTM_フランジ_Tableint内径 * 0.5, bln一段目奥角上向き, sng内相対X, sng内相対Y, sng外相対X, sng外相対Y, sng円弧中心相対X, sng円弧中心相対Y, rstTM_フランジ_Tableint比重, dbl一時重量, dbl一時慣性モーメント, dbl一時トルク)
            If bln一段目奥角上向き Then
                dbl重量合計 += dbl一時重量
                dbl慣性合計 += dbl一時慣性モーメント
                dblトルク合計 += dbl一時トルク
            Else
                dbl重量合計 -= dbl一時重量
                dbl慣性合計 -= dbl一時慣性モーメント
                dblトルク合計 -= dbl一時トルク
            End If
        End If
        '二段目左角
        If rstTM_フランジ_Tablebyt二段目左角処理 > 0 Then
            ' Second-stage left corner: the signed size in sng作業値 becomes the outer point's Y.
            If bln二段目左角上向き Then
                sng作業値 = rstTM_フランジ_Tableint二段目左角の大きさ
            Else
                sng作業値 = -rstTM_フランジ_Tableint二段目左角の大きさ
            End If
            If rstTM_フランジ_Tablebyt二段目左角処理 = gcon角処理_R面 Then
                sng円弧中心相対X = rstTM_フランジ_Tableint二段目左角の大きさ
                If bln二段目左角上向き Then
                    sng円弧中心相対Y = rstTM_フランジ_Tableint二段目左角の大きさ
                Else
                    sng円弧中心相対Y = -rstTM_フランジ_Tableint二段目左角の大きさ
                End If
            Else
                sng円弧中心相対X = 0
                sng円弧中心相対Y = 0
            End If
            角処理計算(rstTM_フランジ_Tablebyt二段目左角処理, rstTM_フランジ_Tableint二段目左角の大きさ, rstTM_フランジ_Tableint二段目内径 * 0.5, bln二段目左角上向き, rstTM_フランジ_Tableint二段目左角の大きさ, 0, 0, sng作業値, sng円弧中心相対X, sng円弧中心相対Y, rstTM_フランジ_Tableint比重, dbl一時重量, dbl一時慣性モーメント, dbl一時トルク)
            If bln二段目左角上向き Then
                dbl重量合計 += dbl一時重量
                dbl慣性合計 += dbl一時慣性モーメント
                dblトルク合計 += dbl一時トルク
            Else
                dbl重量合計 -= dbl一時重量
                dbl慣性合計 -= dbl一時慣性モーメント
                dblトルク合計 -= dbl一時トルク
            End If
        End If
        '二段目右角
        If rstTM_フランジ_Tablebyt二段目右角処理 > 0 Then
            ' Second-stage right corner. When the counterbore is tapered, bas出力.角処理 supplies the
            ' points from the second-stage width and the counterbore's end.
            sng内相対X = rstTM_フランジ_Tableint二段目右角の大きさ
            sng内相対Y = 0
            sng外相対X = 0
            sng円弧中心相対X = 0
            sng円弧中心相対Y = 0
            If bln二段目右角上向き Then
                sng外相対Y = rstTM_フランジ_Tableint二段目右角の大きさ
            Else
                sng外相対Y = -rstTM_フランジ_Tableint二段目右角の大きさ
            End If
            If rstTM_フランジ_Tablebyt二段目右角処理 = gcon角処理_R面 Then
                sng円弧中心相対X = rstTM_フランジ_Tableint二段目右角の大きさ
                If bln二段目右角上向き Then
                    sng円弧中心相対Y = rstTM_フランジ_Tableint二段目右角の大きさ
                Else
                    sng円弧中心相対Y = -rstTM_フランジ_Tableint二段目右角の大きさ
                End If
            End If
            If rstTM_フランジ_Tablebln中繰り使用 And rstTM_フランジ_Tablebln前段から斜め Then
                stu角処理.byt角処理 = rstTM_フランジ_Tablebyt二段目右角処理
                stu角処理.sng大きさ = rstTM_フランジ_Tableint二段目右角の大きさ
                stu角処理.sng前X = -(stuフランジチェック.sng2段目幅 * 0.001)
                stu角処理.sng前Y = rstTM_フランジ_Tableint二段目内径 * 0.5
                stu角処理.sng現X = 0
                stu角処理.sng現Y = rstTM_フランジ_Tableint二段目内径 * 0.5
                stu角処理.sng後X = rstTM_フランジ_Tableint中繰り長さ
                stu角処理.sng後Y = rstTM_フランジ_Tableint中繰り径 * 0.5
                bas出力.角処理(stu角処理, stu角処理結果)
                sng内相対X = stu角処理結果.sng前相対X
                sng内相対Y = stu角処理結果.sng前相対Y
                sng外相対X = stu角処理結果.sng後相対X
                sng外相対Y = stu角処理結果.sng後相対Y
                sng円弧中心相対X = stu角処理結果.sng円弧中心相対X
                sng円弧中心相対Y = stu角処理結果.sng円弧中心相対Y
            End If
            角処理計算(rstTM_フランジ_Tablebyt二段目右角処理, rstTM_フランジ_Tableint二段目右角の大きさ, rstTM_フランジ_Tableint二段目内径 * 0.5, bln二段目右角上向き, sng内相対X, sng内相対Y, sng外相対X, sng外相対Y, sng円弧中心相対X, sng円弧中心相対Y, rstTM_フランジ_Tableint比重, dbl一時重量, dbl一時慣性モーメント, dbl一時トルク)
            If bln二段目右角上向き Then
                dbl重量合計 += dbl一時重量
                dbl慣性合計 += dbl一時慣性モーメント
                dblトルク合計 += dbl一時トルク
            Else
                dbl重量合計 -= dbl一時重量
                dbl慣性合計 -= dbl一時慣性モーメント
                dblトルク合計 -= dbl一時トルク
            End If
        End If
        '中繰り奥角
        If rstTM_フランジ_Tablebyt中繰り奥角処理 > 0 Then
            ' The counterbore far corner sits at the counterbore radius and follows the same
            ' pattern as the second-stage left corner.
            If bln中繰り奥角上向き Then
                sng作業値 = rstTM_フランジ_Tableint中繰り奥角の大きさ
            Else
                sng作業値 = -rstTM_フランジ_Tableint中繰り奥角の大きさ
            End If
            If rstTM_フランジ_Tablebyt中繰り奥角処理 = gcon角処理_R面 Then
                sng円弧中心相対X = rstTM_フランジ_Tableint中繰り奥角の大きさ
                If bln中繰り奥角上向き Then
                    sng円弧中心相対Y = rstTM_フランジ_Tableint中繰り奥角の大きさ
                Else
                    sng円弧中心相対Y = -rstTM_フランジ_Tableint中繰り奥角の大きさ
                End If
            Else
                sng円弧中心相対X = 0
                sng円弧中心相対Y = 0
            End If
            角処理計算(rstTM_フランジ_Tablebyt中繰り奥角処理, rstTM_フランジ_Tableint中繰り奥角の大きさ, rstTM_フランジ_Tableint中繰り径 * 0.5, bln中繰り奥角上向き, rstTM_フランジ_Tableint中繰り奥角の大きさ, 0, 0, sng作業値, sng円弧中心相対X, sng円弧中心相対Y, rstTM_フランジ_Tableint比重, dbl一時重量, dbl一時慣性モーメント, dbl一時トルク)
            If bln中繰り奥角上向き Then
                dbl重量合計 += dbl一時重量
                dbl慣性合計 += dbl一時慣性モーメント
                dblトルク合計 += dbl一時トルク
            Else
                dbl重量合計 -= dbl一時重量
                dbl慣性合計 -= dbl一時慣性モーメント
                dblトルク合計 -= dbl一時トルク
            End If
        End If
        '鍔右外角
        If rstTM_フランジ_Tablebyt鍔右外角処理 > 0 Then
            ' The hub's right outer corner is removed at the hub radius.
            If rstTM_フランジ_Tablebyt鍔右外角処理 = gcon角処理_R面 Then
                sng円弧中心相対X = rstTM_フランジ_Tableint鍔右外角の大きさ
                sng円弧中心相対Y = -rstTM_フランジ_Tableint鍔右外角の大きさ
            Else
                sng円弧中心相対X = 0
                sng円弧中心相対Y = 0
            End If
            角処理計算(rstTM_フランジ_Tablebyt鍔右外角処理, rstTM_フランジ_Tableint鍔右外角の大きさ, rstTM_フランジ_Tableint鍔径 * 0.5, False, rstTM_フランジ_Tableint鍔右外角の大きさ, 0, 0, -rstTM_フランジ_Tableint鍔右外角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_フランジ_Tableint比重, dbl一時重量, dbl一時慣性モーメント, dbl一時トルク)
            dbl重量合計 -= dbl一時重量
            dbl慣性合計 -= dbl一時慣性モーメント
            dblトルク合計 -= dbl一時トルク
        End If
        '鍔右内角
        If rstTM_フランジ_Tablebyt鍔右内角処理 > 0 Then
            ' The hub's right inner corner sits on the body's outer radius; it is computed upward
            ' and added.
            If rstTM_フランジ_Tablebyt鍔右内角処理 = gcon角処理_R面 Then
                sng円弧中心相対X = rstTM_フランジ_Tableint鍔右内角の大きさ
                sng円弧中心相対Y = rstTM_フランジ_Tableint鍔右内角の大きさ
            Else
                sng円弧中心相対X = 0
                sng円弧中心相対Y = 0
            End If
            角処理計算(rstTM_フランジ_Tablebyt鍔右内角処理, rstTM_フランジ_Tableint鍔右内角の大きさ, rstTM_フランジ_Tableint外径 * 0.5, True, rstTM_フランジ_Tableint鍔右内角の大きさ, 0, 0, rstTM_フランジ_Tableint鍔右内角の大きさ, sng円弧中心相対X, sng円弧中心相対Y, rstTM_フランジ_Tableint比重, dbl一時重量, dbl一時慣性モーメント, dbl一時トルク)
            dbl重量合計 += dbl一時重量
            dbl慣性合計 += dbl一時慣性モーメント
            dblトルク合計 += dbl一時トルク
        End If

        '//-------------------------------------------------------------------------------//
        'スナップ
        '//-------------------------------------------------------------------------------//
        rst2 = New OleDbDataAdapter("SELECT * FROM TM_フランジスナップ WHERE 図形番号 = " & CStr(lng図形番号) & ";", conn)
        ' Flange snap grooves work as in ロール計算. The first inner diameter is saved first because
        ' the loop overwrites it.
        rst2.Fill(data1, "TM_フランジスナップ")
        dvwフランジスナップ.Table = data1.Tables("TM_フランジスナップ")
        Dim sngスナップ元内径 As Single = rstTM_フランジ_Tableint内径
        For intループ = 0 To dvwフランジスナップ.Count - 1
            Select Case dvwフランジスナップ(CInt(intループ))("基準位置")
                ' 1段目 uses the saved first inner diameter, 2段目 the second-stage diameter, and any
                ' other value the counterbore diameter.
                Case gconスナップフランジ_1段目
                    sngスナップ基準径 = sngスナップ元内径
                Case gconスナップフランジ_2段目
                    sngスナップ基準径 = rstTM_フランジ_Tableint二段目内径
                Case Else
                    sngスナップ基準径 = rstTM_フランジ_Tableint中繰り径
            End Select
            bln検索結果 = bas共通処理.穴用スナップ検索(sngスナップ基準径, sngスナップ径, sngスナップ値1, sngスナップ値2, sngスナップ長さ, sngスナップ値3, sngスナップ値4, sngスナップ値5, sngスナップ値6)
            sngスナップ径 = sngスナップ径 * 0.001
            sngスナップ長さ = sngスナップ長さ * 0.001
            sng現在径 = sngスナップ径
            ' Ring bounds for this row run from the snap diameter down to its base diameter.
            rstTM_フランジ_Tableint内径 = sngスナップ基準径
            sng何分の一 = gcon計算分割量
            Do Until sng現在径 <= rstTM_フランジ_Tableint内径
                sng次径 = sng現在径 - sng何分の一 * 2
                If sng次径 < rstTM_フランジ_Tableint内径 Then
                    sng何分の一 = gcon計算分割量 - (rstTM_フランジ_Tableint内径 - sng次径) * 0.5
                    sng次径 = rstTM_フランジ_Tableint内径
                End If
                sng作業値 = (sng現在径 - sng何分の一) * 0.5
                dbl段差重量 = ((sng現在径 * 0.5) ^ 2 - (sng次径 * 0.5) ^ 2) * gconPi * rstTM_フランジ_Tableint比重 * sngスナップ長さ
                dbl慣性合計 -= sng作業値 ^ 2 * dbl段差重量
                dblトルク合計 -= sng作業値 * dbl段差重量
                sng現在径 = sng次径
            Loop
            dbl重量合計 -= ((sngスナップ径 * 0.5) ^ 2 - (sngスナップ基準径 * 0.5) ^ 2) * gconPi * rstTM_フランジ_Tableint比重 * sngスナップ長さ
        Next

        ' The outputs are written only when every stage has finished.
        dblバック重量 = dbl重量合計
        dblバック慣性モーメント = dbl慣性合計
        dblバックトルク = dblトルク合計
        フランジ計算 = True

    End Function

End Module

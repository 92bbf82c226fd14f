' Gathers shared lookup and geometry helpers: fixed dimension tables for a hole-type snap groove
' keyed by a base diameter, the angle of a point around a centre, choosing one hole angle inside a
' quadrant for evenly spaced holes, thread pitch by size index, a row count from a database table,
' and two searches over a global bearing table. The routines do not call each other; they read
' module-level globals such as gcon計算誤差許容範囲, gconPi, gstr接続文字列, gstuベアリング and gbytベアリング数. The two
' bearing searches read gstuベアリング and gbytベアリング数, so those must be filled before either is called,
' and the candidate search rewrites gstu適合ベアリング and gint適合ベアリング数.
Option Strict Off
Option Explicit On

Imports C1.Win.C1TrueDBGrid
Imports System.Data.OleDb
Partial Module bas共通処理

    '------------------------------------------------------------------------------
    '　機能：スナップストッパー検索
    '　引数：float sng基準径              - 基準となる直径
    '　返値：成功   True      
    '        失敗    False
    '-------------------------------------------------------------------------------
    Public Function 穴用スナップ検索(ByVal sng基準径 As Single, ByRef sngバック溝底径 As Single, ByRef sngバック溝底径_上数値 As Single, ByRef sngバック溝底径_下数値 As Single, ByRef sngバック溝幅 As Single, ByRef sngバック溝幅_上数値 As Single, ByRef sngバック溝幅_下数値 As Single, ByRef sngバックスナップ径 As Single, ByRef sngバックスナップ幅 As Single) As Boolean

        ' Each table result goes into a local first and is copied to the ByRef outputs only at the
        ' end, so a rejected size leaves the caller's variables exactly as they were.
        Dim My底径_上数値 As Single
        Dim My底径_下数値 As Single
        Dim My溝幅 As Single
        Dim My溝幅_上数値 As Single
        Dim My溝幅_下数値 As Single
        Dim My溝底径 As Single
        Dim My先端面取り幅 As Single
        Dim My径 As Single

        ' Only the listed whole sizes pass; a Single such as 6.5 or 23 matches no Case and returns
        ' False before any output is written.
        Select Case sng基準径
            Case 6, 7, 8, 9, 10, 11, 12, 13, 14, 15 _
                , 16, 17, 18, 19, 20, 21, 22, 24, 25, 26 _
                , 28, 30, 32, 34, 35, 36, 37, 38, 40, 42 _
                , 45, 47, 48, 50, 52, 55, 56, 58, 60, 62 _
                , 63, 65, 68, 70, 72, 75, 78, 80, 82, 85 _
                , 88, 90, 92, 95, 98, 100, 102, 105, 108, 110 _
                , 112, 115, 120, 125, 130, 135, 140, 145, 150, 155 _
                , 160, 165, 170, 175, 180, 185, 190, 195, 200, 210 _
                , 220, 230, 240, 250, 260, 270, 280, 290, 300
            Case Else
                Return False
        End Select

        'バック溝底径（単位mm）
        Select Case sng基準径
            ' The groove bottom diameter is the base plus a step that grows with the size band,
            ' and "8 To 11" style ranges are inclusive; for example 20 falls in 18 To 22, giving
            ' 21.0.
            Case 6
                My溝底径 = sng基準径 + 0.25
            Case 7
                My溝底径 = sng基準径 + 0.3
            Case 8 To 11
                My溝底径 = sng基準径 + 0.4
            Case 12
                My溝底径 = sng基準径 + 0.5
            Case 13, 14
                My溝底径 = sng基準径 + 0.6
            Case 15
                My溝底径 = sng基準径 + 0.7
            Case 16, 17
                My溝底径 = sng基準径 + 0.8
            Case 18 To 22
                My溝底径 = sng基準径 + 1.0
            Case 24 To 26
                My溝底径 = sng基準径 + 1.2
            Case 28, 30
                My溝底径 = sng基準径 + 1.4
            Case 32, 34
                My溝底径 = sng基準径 + 1.7
            Case 35 To 38
                My溝底径 = sng基準径 + 2.0
            Case 39
                My溝底径 = sng基準径 + 2.2
            Case 40 To 48
                My溝底径 = sng基準径 + 2.5
            Case 50 To 78
                My溝底径 = sng基準径 + 3.0
            Case 80 To 100
                My溝底径 = sng基準径 + 3.5
            Case 102 To 145
                My溝底径 = sng基準径 + 4.0
            Case 150 To 200
                My溝底径 = sng基準径 + 5.0
            Case 210 To 250
                My溝底径 = sng基準径 + 6.0
            Case 260 To 300
                My溝底径 = sng基準径 + 8.0
        End Select
        'バック溝底径_上数値（単位mm）
        Select Case sng基準径
            ' Upper tolerance of the groove bottom diameter by band; the matching lower tolerance
            ' is fixed at 0 just below, so the allowed zone is one-sided upward.
            Case 6
                My底径_上数値 = 0.04
            Case 7 To 9
                My底径_上数値 = 0.06
            Case 10 To 17
                My底径_上数値 = 0.11
            Case 18 To 28
                My底径_上数値 = 0.21
            Case 30 To 47
                My底径_上数値 = 0.25
            Case 48 To 75
                My底径_上数値 = 0.3
            Case 78 To 100
                My底径_上数値 = 0.35
            Case 102 To 115
                My底径_上数値 = 0.54
            Case 120 To 175
                My底径_上数値 = 0.63
            Case 180 To 240
                My底径_上数値 = 0.72
            Case 250 To 300
                My底径_上数値 = 0.81
        End Select
        'バック溝底径_下数値（単位mm）
        My底径_下数値 = 0
        'バック溝幅数値（単位mm）
        Select Case sng基準径
            ' Groove width by band; for example 30 falls in 24 To 32, giving 1.35, with an upper
            ' tolerance from the next table and a lower tolerance of 0.
            Case 6 To 8
                My溝幅 = 0.5
            Case 9
                My溝幅 = 0.7
            Case 10 To 22
                My溝幅 = 1.15
            Case 24 To 32
                My溝幅 = 1.35
            Case 34 To 38
                My溝幅 = 1.65
            Case 39 To 48
                My溝幅 = 1.9
            Case 50 To 63
                My溝幅 = 2.2
            Case 65 To 82
                My溝幅 = 2.7
            Case 85 To 100
                My溝幅 = 3.2
            Case 102 To 200
                My溝幅 = 4.2
            Case 210 To 300
                My溝幅 = 5.2
        End Select
        'バック溝幅_上数値（単位mm）
        Select Case sng基準径
            ' Upper tolerance of the groove width; the bands here are coarser than the width
            ' table, so several width bands share one tolerance.
            Case 6 To 9
                My溝幅_上数値 = 0.1
            Case 10 To 82
                My溝幅_上数値 = 0.14
            Case 85 To 125
                My溝幅_上数値 = 0.18
            Case 130 To 200
                My溝幅_上数値 = 0.2
            Case 210 To 300
                My溝幅_上数値 = 0.25
        End Select
        'バック溝幅_下数値（単位mm）
        My溝幅_下数値 = 0
        'スナップ径（単位mm）
        Select Case sng基準径
            ' My径 is not returned directly; it is subtracted twice from the groove bottom diameter
            ' further down to form the snap diameter.
            Case 6
                My径 = 1.6
            Case 7, 8
                My径 = 1.7
            Case 9
                My径 = 2.2
            Case 10
                My径 = 2.8
            Case 11
                My径 = 3
            Case 12, 13
                My径 = 3.1
            Case 14, 15
                My径 = 3.6
            Case 16
                My径 = 3.7
            Case 17
                My径 = 3.8
            Case 18 To 20
                My径 = 4
            Case 21, 22
                My径 = 4.1
            Case 24
                My径 = 4.3
            Case 25
                My径 = 4.4
            Case 26, 28
                My径 = 4.6
            Case 30
                My径 = 4.7
            Case 32 To 37
                My径 = 5.2
            Case 38
                My径 = 5.3
            Case 39
                My径 = 5.4
            Case 40
                My径 = 5.7
            Case 42
                My径 = 5.8
            Case 45
                My径 = 5.9
            Case 46
                My径 = 5.7
            Case 47
                My径 = 6.1
            Case 48
                My径 = 6.2
            Case 50 To 55
                My径 = 6.5
            Case 56
                My径 = 6.6
            Case 58, 60
                My径 = 6.8
            Case 62, 63
                My径 = 6.9
            Case 65
                My径 = 7
            Case 68 To 72
                My径 = 7.4
            Case 75
                My径 = 7.8
            Case 78 To 85
                My径 = 8
            Case 88
                My径 = 8.2
            Case 90, 92
                My径 = 8.3
            Case 95
                My径 = 8.5
            Case 98
                My径 = 8.7
            Case 100
                My径 = 8.8
            Case 102
                My径 = 9
            Case 105
                My径 = 9.1
            Case 108
                My径 = 9.5
            Case 110 To 115
                My径 = 10.2
            Case 120 To 130
                My径 = 10.7
            Case 135 To 145
                My径 = 11
            Case 150, 155
                My径 = 11.8
            Case 160
                My径 = 12.5
            Case 165
                My径 = 12.7
            Case 170
                My径 = 12
            Case 175
                My径 = 12.5
            Case 180
                My径 = 13
            Case 185 To 195
                My径 = 13.5
            Case 200 To 250
                My径 = 14
            Case 260 To 300
                My径 = 16
        End Select
        'スナップ幅（単位mm）
        Select Case sng基準径
            ' My先端面取り幅 is returned as the snap width; its band boundaries match the groove width
            ' table, and for each band its value is below the groove width (e.g. 1.0 against
            ' 1.15).
            Case 6 To 8
                My先端面取り幅 = 0.4
            Case 9
                My先端面取り幅 = 0.6
            Case 10 To 22
                My先端面取り幅 = 1.0
            Case 24 To 32
                My先端面取り幅 = 1.2
            Case 34 To 38
                My先端面取り幅 = 1.5
            Case 39 To 48
                My先端面取り幅 = 1.75
            Case 50 To 63
                My先端面取り幅 = 2.0
            Case 65 To 82
                My先端面取り幅 = 2.5
            Case 85 To 100
                My先端面取り幅 = 3.0
            Case 102 To 200
                My先端面取り幅 = 4.0
            Case 210 To 300
                My先端面取り幅 = 5.0
        End Select

        sngバック溝底径 = My溝底径
        sngバック溝底径_上数値 = My底径_上数値
        sngバック溝底径_下数値 = My底径_下数値
        sngバック溝幅 = My溝幅
        sngバック溝幅_上数値 = My溝幅_上数値
        sngバック溝幅_下数値 = My溝幅_下数値
        ' The snap diameter is derived, not looked up: for base 20, 21.0 - 4 * 2 = 13.0, give or
        ' take Single rounding.
        sngバックスナップ径 = My溝底径 - My径 * 2
        sngバックスナップ幅 = My先端面取り幅

        ' True is reached only for sizes that passed the list at the top, so every output has been
        ' assigned by then.
        Return True

    End Function
    '------------------------------------------------------------------------------
    '　機能：２点の座標を指定して、その角度を算出する。
    '　引数：dblRX       －   対象の座標ｘ
    '        dblRZ       －   対象の座標ｚ
    '        dblR中心X   －   基準の座標ｘ
    '        dblR中心Z   －   基準の座標ｚ
    '　返値：角度
    '-------------------------------------------------------------------------------
    Public Function 角度算出(ByVal dblRX As Double, ByVal dblRZ As Double, ByVal dblR中心X As Double, ByVal dblR中心Z As Double) As Double

        ' The result is in radians from 0 up to 2π, measured from the +Z direction toward +X
        ' around the centre point.
        Dim RAD As Double
        ' 単位:radian

        If Math.Abs(dblRX - dblR中心X) <= gcon計算誤差許容範囲 Then
            ' When X is within tolerance of the centre the point lies straight along Z: 0 above
            ' the centre, gconPi otherwise, so a point that coincides with the centre yields
            ' gconPi.
            If dblRZ > dblR中心Z Then
                RAD = 0
            Else
                RAD = gconPi
            End If
        ElseIf Math.Abs(dblRZ - dblR中心Z) <= gcon計算誤差許容範囲 Then
            ' When Z is within tolerance the division in the general branch would be by near zero,
            ' so the ±X directions are set directly as about π/2 and 3π/2.
            If dblRX > dblR中心X Then
                RAD = 1.5707965
            Else
                RAD = 4.7123895
            End If
        Else
            'ラジアン
            RAD = Math.Atan((dblRX - dblR中心X) / (dblRZ - dblR中心Z))

            ' And binds tighter than Or, so this reads (dx>0 and dz<0) or (dx<0 and dz<0): any
            ' point below the centre gets π added, because Atan of dx/dz only spans -π/2 to π/2.
            ' Example: point (1,-1) about (0,0) gives Atan(-1) = -π/4, then 3π/4.
            If dblRX > dblR中心X And dblRZ < dblR中心Z Or _
               dblRX < dblR中心X And dblRZ < dblR中心Z Then
                RAD = gconPi + RAD
            ElseIf dblRX < dblR中心X And dblRZ > dblR中心Z Then
                ' Points left of and above the centre give a negative Atan; adding about 2π moves
                ' them into the last quarter, e.g. (-1,1) gives 7π/4.
                RAD = 6.283186 + RAD
            End If
        End If

        角度算出 = RAD

    End Function
    '------------------------------------------------------------------------------
    '　機能：象限と穴数、開始角度を指定してその象限角度範囲内で最大の角度を取得する。
    '　引数：byt穴数            －　穴数
    '        sng開始角度        －　開始角度
    '        byt象限            －　象限
    '        sng取得角度        －　取得出来た場合取得角度が入る
    '　返値：成功  True
    '        失敗  False    取得角度がなかった場合
    '-------------------------------------------------------------------------------
    Public Function 象限指定角度取得(ByVal byt穴数 As Byte, ByVal sng開始角度 As Single, ByVal byt象限 As Byte, ByRef sng取得角度 As Single) As Boolean

        ' Holes sit at sng開始角度 + 360*i/byt穴数 degrees. Quadrant 1 keeps the largest angle in
        ' (0,90), 2 the smallest in (90,180), 3 the largest in (180,270), and any other value the
        ' smallest in (270,360), so the hole kept is the one nearest 90 or 270.
        Dim i As Byte
        Dim sng分割角度 As Single
        Dim sng角度 As Single
        Dim b90Flag As Boolean
        Dim b180Flag As Boolean
        Dim b成功Flag As Boolean

        sng角度 = 0
        b成功Flag = False
        b90Flag = False
        b180Flag = False
        i = 0

        ' The seed is the edge that any valid angle beats under that quadrant's larger/smaller
        ' rule; it is also what comes back if nothing is found.
        Select Case byt象限
            Case 1
                sng角度 = 0
            Case 2, 3
                sng角度 = 180
            Case Else
                sng角度 = 360
        End Select

        ' With byt穴数 = 0 the loop never runs and the function returns False with the seed angle.
        Do While i < byt穴数
            sng分割角度 = 360 * i / byt穴数
            sng分割角度 = sng分割角度 + sng開始角度
            ' A single subtraction is enough only when sng開始角度 is in 0 to under 360; a negative
            ' start stays negative and matches no quadrant.
            If sng分割角度 >= 360 Then
                sng分割角度 = sng分割角度 - 360
            End If
            Select Case byt象限
                Case 1
                    ' Bounds are strict, so holes exactly on an axis are left to the flags below.
                    ' Example: 6 holes from 30 give 30, 90, 150, 210, 270, 330; quadrant 1 picks
                    ' 30, quadrant 2 picks 150.
                    If (sng分割角度 > 0 And sng分割角度 < 90) And _
                        sng分割角度 > sng角度 Then
                        sng角度 = sng分割角度
                        b成功Flag = True
                    End If
                Case 2
                    If (sng分割角度 > 90 And sng分割角度 < 180) And _
                        sng分割角度 < sng角度 Then
                        sng角度 = sng分割角度
                        b成功Flag = True
                    End If
                Case 3
                    If (sng分割角度 > 180 And sng分割角度 < 270) And _
                        sng分割角度 > sng角度 Then
                        sng角度 = sng分割角度
                        b成功Flag = True
                    End If
                Case Else
                    If (sng分割角度 > 270 And sng分割角度 < 360) And _
                        sng分割角度 < sng角度 Then
                        sng角度 = sng分割角度
                        b成功Flag = True
                    End If
            End Select
            ' Records a hole exactly on 90 (quadrants 1, 2) or 270 (others); the equality holds
            ' when the division is exact, as with 4 holes from 0.
            Select Case byt象限
                Case 1, 2
                    If sng分割角度 = 90 Then
                        b90Flag = True
                    End If
                Case Else
                    If sng分割角度 = 270 Then
                        b90Flag = True
                    End If
            End Select

            ' Records a hole exactly on 0 (quadrants 1 and 4) or 180 (2 and 3), used only as the
            ' last fallback.
            Select Case byt象限
                Case 1, 4
                    If sng分割角度 = 0 Then
                        b180Flag = True
                    End If
                Case Else
                    If sng分割角度 = 180 Then
                        b180Flag = True
                    End If
            End Select

            i = i + 1
        Loop
        ' Priority: an angle strictly inside the quadrant wins, then the 90/270 axis, then the
        ' 0/180 axis. With 4 holes from 0, quadrant 1 has nothing inside and returns 90.
        If b成功Flag = False Then
            If b90Flag = True Then
                Select Case byt象限
                    Case 1, 2
                        sng角度 = 90
                    Case Else
                        sng角度 = 270
                End Select
                b成功Flag = True
            ElseIf b180Flag = True Then
                Select Case byt象限
                    Case 1, 4
                        sng角度 = 0
                    Case Else
                        sng角度 = 180
                End Select
                b成功Flag = True
            End If
        End If

        ' The output is written even on failure, so a False result hands back the seed 0, 180 or
        ' 360.
        sng取得角度 = sng角度

        Return b成功Flag

    End Function
    '------------------------------------------------------------------------------
    '　機能：ピッチ出力
    '　引数：byt基準サイズ  －    編集.clsより得ている形状のピッチ部分の中から
    '                                サイズに一致する呼び径の数値を返す                                                                  　
    '        bln並目ネジ    －    True  並目  False  細目
    '        bytピッチ選択  －    メニューのコンボボックスより（ピッチ 1,1/2 , 1/3）
    '　返値：成功  ピッチの呼び径の数値
    '-------------------------------------------------------------------------------
    Public Function ピッチ出力(ByVal byt基準サイズ As Byte, ByVal bln並目ネジ As Boolean, ByVal bytピッチ選択 As Byte) As Single

        ' Element 0 is the first pitch and byt数 counts the valid entries; coarse threads have one
        ' pitch per size index, fine threads up to four listed from largest down. A size index
        ' with no Case leaves element 0 at the zero ReDim gives it.
        Dim arr目用() As Single
        Dim byt数 As Byte


        ReDim arr目用(4)
        byt数 = 1

        If bln並目ネジ Then
            Select Case byt基準サイズ
                Case 0
                    arr目用(0) = 0.4
                Case 1
                    arr目用(0) = 0.5
                Case 2
                    arr目用(0) = 0.7
                Case 3
                    arr目用(0) = 0.8
                Case 4
                    arr目用(0) = 1.0
                Case 5
                    arr目用(0) = 1.25
                Case 6
                    arr目用(0) = 1.5
                Case 7
                    arr目用(0) = 1.75
                Case 8, 9
                    arr目用(0) = 2.0
                Case 10 To 12
                    arr目用(0) = 2.5
                Case 13, 14
                    arr目用(0) = 3.0
                Case 15, 16
                    arr目用(0) = 3.5
                Case 17
                    arr目用(0) = 4.0
            End Select
        Else
            Select Case byt基準サイズ
                Case 0
                    arr目用(0) = 0.25
                Case 1
                    arr目用(0) = 0.35
                Case 2, 3
                    arr目用(0) = 0.5
                Case 4
                    arr目用(0) = 0.75
                Case 5
                    arr目用(0) = 1.0
                    arr目用(1) = 0.75
                    byt数 = 2
                Case 6
                    arr目用(0) = 1.25
                    arr目用(1) = 1.0
                    arr目用(2) = 0.75
                    byt数 = 3
                Case 7
                    arr目用(0) = 1.5
                    arr目用(1) = 1.25
                    arr目用(2) = 1.0
                    byt数 = 3
                Case 8, 9
                    arr目用(0) = 1.5
                    arr目用(1) = 1.0
                    byt数 = 2
                Case 10 To 14
                    arr目用(0) = 2.0
                    arr目用(1) = 1.5
                    arr目用(2) = 1.0
                    byt数 = 3
                Case 15
                    arr目用(0) = 3.0
                    arr目用(1) = 2.0
                    arr目用(2) = 1.5
                    arr目用(3) = 1.0
                    byt数 = 4
                Case 16, 17
                    arr目用(0) = 3.0
                    arr目用(1) = 2.0
                    arr目用(2) = 1.5
                    byt数 = 3
            End Select
        End If
        ' With a single option the caller's pitch choice is ignored.
        If byt数 = 1 Then      ' 選択肢は１個しかない
            ピッチ出力 = arr目用(0)
            Exit Function
        End If
        ' A choice beyond the available entries falls back to the first; for fine size 6, choice 1
        ' gives 1.0 and choice 5 gives 1.25. The reset acts on the ByVal copy only.
        If bytピッチ選択 >= byt数 Then
            bytピッチ選択 = 0
        End If
        ピッチ出力 = arr目用(bytピッチ選択)

    End Function
    '------------------------------------------------------------------------------
    '　機能：軸付属カウント
    '　引数：      
    '　返値：　軸付属数               
    '-------------------------------------------------------------------------------
    Public Function 軸付属カウント(ByVal strテーブル名 As String, ByVal lng図形番号 As Long) As Byte

        ' Counts the rows of the named table whose 図形番号 equals the given number; Fill opens and
        ' closes the connection itself, so no explicit Open or Close is needed.
        Dim myConnection As New OleDbConnection                     'oledb 変数　接続処理用
        Dim myTable As New DataSet                                  'データを保持する
        Dim myData As New DataView                                  'データの参照　テープルの参照を行う
        Dim myAdapter As OleDbDataAdapter                           'oledb 接続変数

        myConnection.ConnectionString = gstr接続文字列
        ' Both values go straight into the SQL text, so strテーブル名 must name an existing table; the
        ' DataSet table is stored under that same name so the next line can find it.
        myAdapter = New OleDbDataAdapter("SELECT * FROM " & strテーブル名 & " WHERE 図形番号 = " & lng図形番号 & ";", myConnection)
        myAdapter.Fill(myTable, strテーブル名)
        ' The DataView has no filter, so Count equals the number of fetched rows; CByte raises an
        ' overflow above 255.
        myData.Table = myTable.Tables(strテーブル名)
        軸付属カウント = CByte(myData.Count)

    End Function
    '------------------------------------------------------------------------------
    '　機能：  ベアリング候補検索
    '　引数：　 bln外径基準        - True 外径を基準とする　False 内径を基準とする
    '            sng基準径            - 外径または内径を指定
    '    返値：     なし
    '-------------------------------------------------------------------------------
    Public Sub ベアリング候補検索(ByVal bln外径基準 As Boolean, ByVal sng基準径 As Single)


        Dim i As Byte
        Dim j As Byte                       'インデックス・カウンター
        Dim s種類別数 As Byte               '種類別のデータ数
        Dim flg一致 As Boolean              '一致フラグ

        ' The count is reset and the candidate array refilled from index 0; entries past the new
        ' count keep whatever an earlier search left there.
        gint適合ベアリング数 = 0
        For i = 0 To 15
            s種類別数 = gbytベアリング数(i)
            ' Visits indices 0 through gbytベアリング数(i) inclusive for each of the 16 types; matching
            ' here uses exact Single equality, unlike the tolerance used in ベアリング検索.
            For j = 0 To s種類別数
                flg一致 = False
                If bln外径基準 Then
                    If gstuベアリング(i, j).sng外径 = sng基準径 Then
                        flg一致 = True
                    End If
                Else
                    If gstuベアリング(i, j).sng内径 = sng基準径 Then
                        flg一致 = True
                    End If
                End If
                If flg一致 Then             'フラグがTrueならばセット
                    ' Copies each matching entry's fields into the next free slot, keeping table
                    ' order: type first, then index.
                    With gstu適合ベアリング(gint適合ベアリング数)
                        .str呼び = gstuベアリング(i, j).str呼び
                        .sng外径 = gstuベアリング(i, j).sng外径
                        .sng内径 = gstuベアリング(i, j).sng内径
                        .sng長さ = gstuベアリング(i, j).sng長さ
                        .sng重量 = gstuベアリング(i, j).sng重量
                    End With
                    gint適合ベアリング数 = gint適合ベアリング数 + 1
                End If
            Next j
        Next i
    End Sub
    '------------------------------------------------------------------------------
    '　機能：　ベアリング検索
    '　引数：　bln外径基準        － True 外径を基準とする　False 内径を基準とする
    '            sng基準径            - 外径または内径を指定
    '            sng基準長さ          - 長さを指定
    '        strバック呼び        － 呼び径（ｘｘｘｘｘＺｚｚｚｚｚ）が入る
    '        sngバック反対径        － 消される側の反対径が入る
    '    返値：　成功  True         
    '            失敗  False　　　　　
    '-------------------------------------------------------------------------------    
    Public Function ベアリング検索(ByVal bln外径基準 As Boolean, ByVal sng基準径 As Single, ByVal sng基準長さ As Single, ByRef strバック呼び As String, ByRef sngバック反対径 As Single) As Boolean

        ' Returns only the first entry, in type then index order, whose chosen diameter and length
        ' both fall within gcon計算誤差許容範囲.
        Dim i As Byte                       'インデックス・カウンター
        Dim bln見つかった As Boolean
        Dim j As Byte                       'インデックス・カウンター

        bln見つかった = False
        For i = 0 To 15
            For j = 0 To gbytベアリング数(i)
                If bln外径基準 Then
                    If Math.Abs(gstuベアリング(i, j).sng外径 - sng基準径) <= gcon計算誤差許容範囲 And
                       Math.Abs(gstuベアリング(i, j).sng長さ - sng基準長さ) <= gcon計算誤差許容範囲 Then
                        bln見つかった = True
                    End If
                Else
                    If Math.Abs(gstuベアリング(i, j).sng内径 - sng基準径) <= gcon計算誤差許容範囲 And
                       Math.Abs(gstuベアリング(i, j).sng長さ - sng基準長さ) <= gcon計算誤差許容範囲 Then
                        bln見つかった = True
                    End If
                End If
                ' Leaving both loops right away keeps i and j on the match; letting Next run would
                ' step them past it before they are read below.
                If bln見つかった Then Exit For
            Next j
            If bln見つかった Then Exit For
        Next i

        If bln見つかった Then                                       '見つかった場合     
            ' The opposite diameter is returned: the inner one when searching by outer diameter,
            ' and the reverse. On False neither ByRef output is touched.
            strバック呼び = gstuベアリング(i, j).str呼び            '呼び径を返す
            If bln外径基準 Then                                     '外径基準の場合 
                sngバック反対径 = gstuベアリング(i, j).sng内径      '内径セット
            Else
                sngバック反対径 = gstuベアリング(i, j).sng外径      '外径セット
            End If
            Return True                                             'TRUE返値
        Else
            Return False
        End If
    End Function
End Module

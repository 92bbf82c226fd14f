' Draws the side view of one shaft by building command text and passing each piece to MSG送信 for
' the window LthWnd. It uses the figure's settings from TM_軸, its segments from TP_軸径 or TP_軸径右,
' and its grooves and holes from TM_軸スナップ and TM_軸穴. Bore, tip-hole and drill sizes are first
' clamped to the total length. Then come the centre line, break lines, snap-ring grooves, the
' outline segment by segment, the tip hole, the far-end bore, the holes and their merged base
' lines. Break positions and the shortened-view width found early steer every later stage, and the
' cancel flag is polled between stages.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Partial Module bas出力

    ''' <summary>
    ''' Returns True only when every stage completes; an empty TM_軸 or segment table, or a cancel,
    ''' leaves it False. LthWnd is only passed on to MSG送信 and the other output routines. sng基準X and
    ''' sng基準Y are the reference point the shaft is placed from. stu軸チェック supplies the total length,
    ''' shortened-view range, break-line sizes, groove positions and section radii.
    ''' </summary>
    Public Function 軸出力_側面(ByVal LthWnd As Long, ByVal sng基準X As Single, ByVal sng基準Y As Single, ByVal lng図形番号 As Long, ByVal stu軸チェック As 軸チェック用) As Boolean
        Dim adpデータ As OleDbDataAdapter
        Dim adp軸 As OleDbDataAdapter
        Dim adp軸径 As OleDbDataAdapter
        Dim Connection As New OleDb.OleDbConnection
        Dim DataSet As New System.Data.DataSet
        Dim dvデータ As New DataView
        Dim dv軸 As New DataView
        Dim dv軸径 As New DataView
        Dim drvデータ As DataRowView
        Dim bln逆側断面 As Boolean
        Dim blnドリル先端 As Boolean
        Dim bln中径 As Boolean
        Dim bln中繰り使用 As Boolean
        Dim bln先端穴使用 As Boolean
        Dim bln軸の向き As Boolean
        Dim bln出力 As Boolean
        Dim bln補助線出力 As Boolean
        Dim bln基準線使用 As Boolean
        Dim bln寸法使用 As Boolean
        Dim bln断面使用 As Boolean
        Dim bln先端側断面 As Boolean
        Dim bln短縮表示 As Boolean
        Dim bln基準線出力 As Boolean
        Dim bln結果 As Boolean
        Dim bytLOOP As Byte
        Dim byt比較 As Byte
        Dim byt中先角種類 As Byte
        Dim byt中奥角種類 As Byte
        Dim byt先先角種類 As Byte
        Dim byt先奥角種類 As Byte
        Dim byt穴数 As Byte
        Dim str出力データ As String
        Dim strLINE As String
        Dim str軸径テーブル As String
        Dim strベアリング名 As String
        Dim dbl傾き As Double
        Dim int逆向き As Integer
        Dim int向き As Integer
        Dim lngLOOP As Long
        Dim lng軸径 As Long
        Dim sng逆側断面位置 As Single
        Dim sng逆端面距離 As Single
        Dim sngスナップ端X As Single
        Dim sngスナップリング幅 As Single
        Dim sngスナップリング径 As Single
        Dim sng次長さ As Single
        Dim sng軸径開始X As Single
        Dim sngドリル径 As Single
        Dim sngドリル深さ As Single
        Dim sng中径 As Single
        Dim sngベアリング径 As Single
        Dim sng中先角の大きさ As Single
        Dim sng中奥角の大きさ As Single
        Dim sng中繰り径 As Single
        Dim sng中繰り長さ As Single
        Dim sng余分長さ As Single
        Dim sng先先角の大きさ As Single
        Dim sng先奥角の大きさ As Single
        Dim sng先端穴径 As Single
        Dim sng先端穴長さ As Single
        Dim sng開始基準X As Single
        Dim sng基準中心Y As Single
        Dim sng前根元側上辺Y As Single
        Dim sng前根元側下辺Y As Single
        Dim sng先端側径 As Single
        Dim sng先端側断面位置 As Single
        Dim sng座標X1 As Single
        Dim sng座標Y1 As Single
        Dim sng座標X2 As Single
        Dim sng座標Y2 As Single
        Dim sng縦線上Y As Single
        Dim sng縦線下Y As Single
        Dim sngスナップ溝X As Single
        Dim sngスナップラインX As Single
        Dim sngスナップ溝幅 As Single
        Dim sngスナップ値1 As Single
        Dim sngスナップ値2 As Single
        Dim sngスナップ値3 As Single
        Dim sngスナップ値4 As Single
        Dim sngスナップ溝径 As Single
        Dim sng短縮幅 As Single
        Dim sng累計長さ As Single
        Dim sng終点X As Single
        Dim sng根元側上辺Y As Single
        Dim sng根元側下辺Y As Single
        Dim sngハメ外長 As Single
        Dim sng円弧中心X As Single
        Dim sng円弧中心上Y As Single
        Dim sng円弧中心下Y As Single
        Dim sng角終X As Single
        Dim sng角終上Y As Single
        Dim sng角終下Y As Single
        Dim sng角始X As Single
        Dim sng角始上Y As Single
        Dim sng角始下Y As Single
        Dim sng中央位置X As Single
        Dim sng始点X As Single
        Dim sng先端側上辺Y As Single
        Dim sng先端側下辺Y As Single
        Dim uf穴 As bas共通変数.ネジ穴出力
        Dim uf前軸径 As 追加軸データ
        Dim uf次軸径 As 追加軸データ
        Dim uf軸径 As 追加軸データ
        ' One slot per hole 番号, 1 to 10 (slot 0 stays unused).
        Dim uf基準線(10) As 穴基準線
        Dim uf比較基準線 As 穴基準線
        '軸側面の作図
        For bytLOOP = 0 To 10
            ' Every slot starts as already drawn on both sides, with zero PCD and distance. The
            ' base-line pass at the end draws only a side whose flag is False, so a slot adds
            ' nothing unless its flags are cleared during the hole pass.
            uf基準線(bytLOOP).bln向き = True
            uf基準線(bytLOOP).sngPCD = 0
            uf基準線(bytLOOP).sng開始X = 0
            uf基準線(bytLOOP).sng距離 = 0
            uf基準線(bytLOOP).bln上出力済み = True
            uf基準線(bytLOOP).bln下出力済み = True
        Next
        ' Prefix reused for every straight line. Each point that follows ends with vbCr, and the
        ' extra vbCr after the second point closes the command so the next string starts a fresh
        ' one.
        strLINE = "_LINE" & vbCr
        Connection.ConnectionString = gstr接続文字列
        '軸テーブル接続
        adp軸 = New OleDbDataAdapter("SELECT * FROM TM_軸 WHERE 図形番号 = " & lng図形番号 & ";", Connection)
        adp軸.Fill(DataSet, "TM_軸")
        dv軸.Table = DataSet.Tables("TM_軸")
        ' Without a TM_軸 row there are no shaft settings to draw from. The user is told, and the
        ' function ends with False before anything is sent.
        If dv軸.Count = 0 Then
            Result = MsgBox("軸テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            軸出力_側面 = False
            GoTo HEED
        End If
        ' Only the first matching row is used. These values are defaults that the 付属出力 block below
        ' may replace.
        drvデータ = dv軸(0)
        bln軸の向き = drvデータ("軸の向き")
        bln基準線使用 = drvデータ("基準線使用")
        sng余分長さ = drvデータ("余分長さ")
        bln寸法使用 = drvデータ("寸法使用")
        bln先端穴使用 = drvデータ("先端穴使用")
        sng先端穴径 = drvデータ("先端穴径")
        sng先端穴長さ = drvデータ("先端穴長さ")
        byt先先角種類 = drvデータ("先端穴先角処理")
        sng先先角の大きさ = drvデータ("先端穴先角の大きさ")
        byt先奥角種類 = drvデータ("先端穴奥角処理")
        sng先奥角の大きさ = drvデータ("先端穴奥角の大きさ")
        bln中繰り使用 = drvデータ("中繰り使用")
        sng中繰り径 = drvデータ("中繰り径")
        sng中繰り長さ = drvデータ("中繰り長さ")
        byt中先角種類 = drvデータ("中繰り先角処理")
        sng中先角の大きさ = drvデータ("中繰り先角の大きさ")
        byt中奥角種類 = drvデータ("中繰り奥角処理")
        sng中奥角の大きさ = drvデータ("中繰り奥角の大きさ")
        blnドリル先端 = drvデータ("ドリル先端")
        sngドリル深さ = drvデータ("ドリル深さ")
        ' Drill diameter is derived from the depth as depth / 0.577 * 2, so a depth of 5.77 gives
        ' a diameter of 20. The inverse, diameter * 0.5 * 0.577, is used below whenever the depth
        ' must be recomputed from a diameter.
        sngドリル径 = sngドリル深さ / 0.577 * 2
        bln中径 = False
        sng中径 = 0
        ' Pumping messages only when input is pending lets a cancel click set gblnキャンセル without
        ' slowing the drawing when nothing is queued. The same check recurs between later stages.
        If basWinAPI.GetInputState() <> 0 Then Application.DoEvents()
        If gblnキャンセル Then
            軸出力_側面 = False
            GoTo HEED
        End If
        ' bln基準線使用 draws the shaft's own centre line, while bln基準線出力 is the flag handed to ネジ穴出力.
        ' Both start equal and differ only when 付属出力 overrides them.
        bln基準線出力 = bln基準線使用
        sng短縮幅 = 0
        bln短縮表示 = False
        ' In 付属出力 mode the figure's own dimension, centre-line and extra-length settings are
        ' replaced by those in stu軸チェック. The shaft's own centre line is suppressed, and the
        ' direction comes from bln左軸 instead of the table.
        If stu軸チェック.bln付属出力 Then
            bln寸法使用 = stu軸チェック.bln付属寸法出力
            bln基準線使用 = False
            sng余分長さ = stu軸チェック.sng付属基準線余分長さ
            bln基準線出力 = stu軸チェック.bln付属基準線出力
            sngハメ外長 = stu軸チェック.sngハメ外長
            ' sngハメ外長 positions the tip-side break line later. Without ハメ使用 it is capped at the
            ' flange distance, so 30 with a flange at 25 becomes 25. With ハメ使用 and ゴム巻位置 2, the
            ' collar length is subtracted instead. Outside 付属出力 it stays 0, which keeps the
            ' tip-side break off.
            If Not stu軸チェック.blnハメ使用 Then
                If stu軸チェック.sngハメ外長 > stu軸チェック.sngフランジまでの距離 Then
                    sngハメ外長 = stu軸チェック.sngフランジまでの距離
                End If
            ElseIf stu軸チェック.bytゴム巻位置 = 2 Then
                sngハメ外長 = sngハメ外長 - stu軸チェック.sng鍔長さ
            End If
            ' The far-end break distance is never less than the reverse flange distance: a face
            ' distance of 12 with the flange at 18 is raised to 18.
            sng逆端面距離 = stu軸チェック.sngシャフト逆端面距離
            If sng逆端面距離 < stu軸チェック.sngシャフト逆フランジまでの距離 Then
                sng逆端面距離 = stu軸チェック.sngシャフト逆フランジまでの距離
            End If
            ' Width cut out of the middle of a shortened view; a range of 40 to 120 gives 80.
            ' Features drawn past the range are pulled back by this amount.
            If stu軸チェック.bln短縮表示 Then
                sng短縮幅 = stu軸チェック.sng短縮表示終了 - stu軸チェック.sng短縮表示開始
            End If
            bln短縮表示 = stu軸チェック.bln短縮表示
            If stu軸チェック.bln左軸 Then
                bln軸の向き = False
            Else
                bln軸の向き = True
            End If
        End If
        ' int向き multiplies every axial distance. A True direction draws from sng開始基準X toward
        ' smaller X, and False toward larger X.
        If bln軸の向き Then
            int向き = -1
        Else
            int向き = 1
        End If
        ' A one-piece moulded part gets no far-end bore, so every 中繰り step below is skipped.
        If stu軸チェック.bln一体成型 Then
            bln中繰り使用 = False
        End If
        ' A tip hole can be no longer than the shaft.
        If bln先端穴使用 AndAlso sng先端穴長さ > stu軸チェック.sng全長 Then
            sng先端穴長さ = stu軸チェック.sng全長
        End If
        ' A zero depth would give a zero drill diameter, so no drill cone is drawn.
        If sngドリル深さ = 0 Then
            blnドリル先端 = False
        End If
        ' The bore, tip hole and drill cone share the shaft length. These clamps keep their sum
        ' within 全長, either by shortening the tip hole or by cutting the cone flat at diameter
        ' sng中径 where they would overlap.
        If bln中繰り使用 Then
            If sng中繰り長さ >= stu軸チェック.sng全長 Then '中繰り長さが軸の全長以上なら
                ' A bore at least as long as the shaft runs right through it, leaving no room for
                ' a tip hole.
                sng中繰り長さ = stu軸チェック.sng全長
                bln先端穴使用 = False
            End If
            ' The tip hole gets what is left: 全長 100 and a bore of 60 cap the tip hole at 40.
            If bln先端穴使用 AndAlso sng先端穴長さ + sng中繰り長さ > stu軸チェック.sng全長 Then
                sng先端穴長さ = stu軸チェック.sng全長 - sng中繰り長さ
            End If
            If blnドリル先端 Then
                ' With the bore running through the shaft there is no bottom to put a cone on.
                If sng中繰り長さ = stu軸チェック.sng全長 Then
                    blnドリル先端 = False
                Else
                    If sngドリル径 > sng中繰り径 Then 'ドリル径が中繰り径を越える場合、中繰り径を限度にする
                        sngドリル径 = sng中繰り径
                        ' The cone cannot be wider than the bore whose bottom it sits at. A bore
                        ' of 16 gives a diameter of 16 and a depth of 16 * 0.5 * 0.577 = 4.616.
                        sngドリル深さ = sng中繰り径 * 0.5 * 0.577
                    End If
                    If bln先端穴使用 Then
                        ' When tip hole, bore and cone together exceed 全長, the cone runs into the
                        ' tip hole and is cut flat (bln中径). Take 全長 100, a bore 60 long of
                        ' diameter 16, a cone depth of 4.616 and a tip hole 38 long: 38 + 60 +
                        ' 4.616 = 102.6, which is over 100.
                        If sng先端穴長さ + sng中繰り長さ + sngドリル深さ > stu軸チェック.sng全長 Then
                            bln中径 = True
                            ' If the tip hole already reaches the bore and is at least as wide as
                            ' the drill, the cone would vanish inside it, so none is drawn.
                            If sng先端穴長さ + sng中繰り長さ = stu軸チェック.sng全長 And sng先端穴径 >= sngドリル径 Then
                                blnドリル先端 = False
                            Else
                                ' Depth at which the cone narrows to the tip-hole diameter. With a
                                ' drill of 16 and a tip hole of 6, (16 - 6) * 0.5 = 5, and 5 *
                                ' 0.577 = 2.885.
                                sng座標Y1 = (sngドリル径 - sng先端穴径) * 0.5
                                sng座標X1 = sng座標Y1 * 0.577
                                ' If that depth does not fit (98 + 2.885 >= 100), the cone keeps
                                ' it and ends flat at the tip-hole diameter. The tip hole is then
                                ' shortened to 100 - 60 - 2.885 = 37.115 so the two meet.
                                If sng先端穴長さ + sng中繰り長さ + sng座標X1 >= stu軸チェック.sng全長 Then
                                    sngドリル深さ = sng座標X1
                                    sng中径 = sng先端穴径
                                    sng先端穴長さ = stu軸チェック.sng全長 - sng中繰り長さ - sng座標X1
                                Else
                                    ' Otherwise the cone takes the remaining length and ends flat
                                    ' where it reaches the tip hole. With a tip hole of 13, X1 =
                                    ' 0.8655 fits, so the depth is 100 - 38 - 60 = 2 and 中径 = 16 -
                                    ' 2 / 0.577 * 2, about 9.07.
                                    sngドリル深さ = stu軸チェック.sng全長 - sng先端穴長さ - sng中繰り長さ
                                    sng中径 = sngドリル径 - sngドリル深さ / 0.577 * 2
                                End If
                            End If
                        End If
                    ElseIf sng中繰り長さ + sngドリル深さ > stu軸チェック.sng全長 Then
                        ' Without a tip hole the cone is cut flat at the far face instead: a bore
                        ' 97 long on 全長 100 leaves a depth of 3 and 中径 = 16 - 3 / 0.577 * 2, about
                        ' 5.6.
                        bln中径 = True
                        sngドリル深さ = stu軸チェック.sng全長 - sng中繰り長さ
                        sng中径 = sngドリル径 - sngドリル深さ / 0.577 * 2
                    End If
                End If
            End If
        End If
        ' A zero corner size means no corner treatment, so the type is reset. Later code tests
        ' only the type, not the size.
        If sng先先角の大きさ = 0 Then
            byt先先角種類 = 0
        End If
        If sng先奥角の大きさ = 0 Then
            byt先奥角種類 = 0
        End If
        If sng中先角の大きさ = 0 Then
            byt中先角種類 = 0
        End If
        If sng中奥角の大きさ = 0 Then
            byt中奥角種類 = 0
        End If
        sng開始基準X = sng基準X
        ' Outside 付属出力, the view is offset along the axis by the side-view reference width, in the
        ' draw direction.
        If stu軸チェック.bln付属出力 = False Then
            sng開始基準X = sng開始基準X + int向き * stu軸チェック.sng側面基準までの幅
        End If
        ' sng中央位置X is the drawn midpoint handed to ネジ穴出力 and ネジ線出力. 全長 200 with a shortened width
        ' of 80 gives 100 - 40 = 60 from the start, which is the middle of the shortened drawing.
        sng中央位置X = stu軸チェック.sng全長 * 0.5
        If bln短縮表示 Then
            sng中央位置X = sng中央位置X - sng短縮幅 * 0.5
        End If
        sng中央位置X = sng開始基準X + int向き * sng中央位置X
        sng基準中心Y = sng基準Y
        ' Selects the outline layer and its linetype scale before anything is drawn. The tip-hole
        ' and bore sections switch to the inner-line layer and back.
        If gstuオプション.bln図形線レイヤー使用 Then
            str出力データ = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
            MSG送信(LthWnd, str出力データ)
            str出力データ = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
            MSG送信(LthWnd, str出力データ)
        End If
        ' Centre line running from 余分長さ before the start to 余分長さ past the full length.
        If bln基準線使用 Then
            sng始点X = sng開始基準X - int向き * sng余分長さ
            sng終点X = sng開始基準X + int向き * (stu軸チェック.sng全長 + sng余分長さ)
            基準線出力(LthWnd, gcon基準線_直線, sng始点X, sng基準中心Y, sng終点X, sng基準中心Y, 0, 0)
        End If
        '軸径テーブル接続
        If Not bln軸の向き Then
            ' Each direction has its own segment table. Both are read ordered by 番号, so row order
            ' is segment order from the start outward.
            str軸径テーブル = "TP_軸径"
        Else
            str軸径テーブル = "TP_軸径右"
        End If
        adp軸径 = New OleDbDataAdapter("SELECT * FROM " & str軸径テーブル & " ORDER BY 番号;", Connection)
        adp軸径.Fill(DataSet, str軸径テーブル)
        dv軸径.Table = DataSet.Tables(str軸径テーブル)
        ' No segment rows means nothing to draw. The message is titled with the caller's error
        ' location.
        If dv軸径.Count = 0 Then
            Result = MsgBox("出力項目がありません", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
            軸出力_側面 = False
            GoTo HEED
        End If
        bln断面使用 = False
        bln先端側断面 = False
        sng先端側断面位置 = 0
        bln逆側断面 = False
        sng逆側断面位置 = 0
        ' Break lines are used only in 付属出力, for non-moulded parts whose fitted length ends before
        ' the last segment begins. With 全長 150 and a last segment of 40, any ハメ外長 up to 110
        ' qualifies.
        If stu軸チェック.bln付属出力 AndAlso (Not stu軸チェック.bln一体成型 And sngハメ外長 <= stu軸チェック.sng全長 - dv軸径(dv軸径.Count - 1)("長さ")) Then
            bln断面使用 = True
        End If
        '先端側の断面線
        If bln断面使用 And sngハメ外長 > 0 Then
            ' Finds the segment containing the fitted length by accumulating lengths; sng累計長さ
            ' stops at that segment's start. The break goes 断面線幅 before the fitted length, but
            ' never in the first segment. With lengths 20, 50, 30, ハメ外長 73 and width 4, the third
            ' segment (starting at 70) is found and the break sits at 69.
            sng累計長さ = 0
            For lngLOOP = 0 To dv軸径.Count - 1
                If sng累計長さ + dv軸径(lngLOOP)("長さ") >= sngハメ外長 Then
                    If dv軸径(lngLOOP)("番号") > 1 And sng累計長さ < stu軸チェック.sng全長 Then
                        bln先端側断面 = True
                        sng先端側断面位置 = sngハメ外長 - stu軸チェック.sng断面線幅
                    End If
                    Exit For
                End If
                sng累計長さ = sng累計長さ + dv軸径(lngLOOP)("長さ")
            Next
            If bln先端側断面 Then
                ' A break less than two widths inside its segment moves back to the end of the
                ' nearest earlier segment at least two widths long. In the example 73 - 70 = 3 <
                ' 8, so the 50 segment starting at 20 is tried and the break moves to 20 + 50 - 4
                ' = 66. The segment with 番号 1 is never tried; reaching it leaves no break.
                If sngハメ外長 - sng累計長さ < stu軸チェック.sng断面線幅 * 2 Then
                    bln先端側断面 = False
                    lngLOOP = lngLOOP - 1
                    Do While dv軸径(lngLOOP)("番号") <> 1
                        sng累計長さ = sng累計長さ - dv軸径(lngLOOP)("長さ")
                        If dv軸径(lngLOOP)("長さ") >= stu軸チェック.sng断面線幅 * 2 Then
                            bln先端側断面 = True
                            sng先端側断面位置 = sng累計長さ + dv軸径(lngLOOP)("長さ") - stu軸チェック.sng断面線幅
                            Exit Do
                        End If
                        lngLOOP = lngLOOP - 1
                    Loop
                End If
                If bln先端側断面 Then
                    ' Radius of the segment at the break: constant for a straight segment,
                    ' otherwise interpolated from its tip-side value.
                    If dv軸径(lngLOOP)("先端側径") = dv軸径(lngLOOP)("根元側径") Then
                        sng座標Y1 = dv軸径(lngLOOP)("先端側径")
                    Else
                        ' A tip radius of 10, a root radius of 14 and a length of 40 give a slope
                        ' of 0.1. Twenty past the segment start, the radius is therefore 12.
                        dbl傾き = (dv軸径(lngLOOP)("根元側径") - dv軸径(lngLOOP)("先端側径")) / dv軸径(lngLOOP)("長さ")
                        sng座標X1 = sng先端側断面位置 - sng累計長さ
                        sng座標Y1 = dbl傾き * sng座標X1 + dv軸径(lngLOOP)("先端側径")
                    End If
                    ' The break curve overhangs the outline by 断面線余分, and its inner points sit at
                    ' a third of that height. The four points alternate between half a width
                    ' either side of the break, giving an S-shaped spline across the whole
                    ' section.
                    sng座標Y1 = sng座標Y1 + stu軸チェック.sng断面線余分
                    sng座標Y2 = sng座標Y1 / 3
                    sng座標X1 = sng開始基準X + int向き * sng先端側断面位置
                    sng座標X2 = sng座標X1 - stu軸チェック.sng断面線幅 * 0.5
                    sng座標X1 = sng座標X1 + stu軸チェック.sng断面線幅 * 0.5
                    str出力データ = "_spline" & vbCr & sng座標X1.ToString("0.####") & "," & (sng基準中心Y + sng座標Y1).ToString("0.####") & vbCr & _
                        sng座標X2.ToString("0.####") & "," & (sng基準中心Y + sng座標Y2).ToString("0.####") & vbCr & _
                        sng座標X1.ToString("0.####") & "," & (sng基準中心Y - sng座標Y2).ToString("0.####") & vbCr & _
                        sng座標X2.ToString("0.####") & "," & (sng基準中心Y - sng座標Y1).ToString("0.####") & vbCr & vbCr & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                End If
            End If
        End If
        '逆側の断面線
        If bln断面使用 And stu軸チェック.blnシャフト And stu軸チェック.sng全長 > sng逆端面距離 Then
            ' Mirror of the tip-side search, run from the far end. sng累計長さ starts at 全長 and drops
            ' by each segment until one starts at or before sng逆端面距離. The break goes 断面線幅 past
            ' that distance, never in the first or last segment.
            sng累計長さ = stu軸チェック.sng全長
            For lngLOOP = dv軸径.Count - 1 To 0 Step -1
                If sng累計長さ - dv軸径(lngLOOP)("長さ") <= sng逆端面距離 Then
                    If dv軸径(lngLOOP)("番号") > 1 And sng累計長さ < stu軸チェック.sng全長 Then
                        bln逆側断面 = True
                        sng逆側断面位置 = sng逆端面距離 + stu軸チェック.sng断面線幅
                    End If
                    Exit For
                End If
                sng累計長さ = sng累計長さ - dv軸径(lngLOOP)("長さ")
            Next
            If bln逆側断面 Then
                ' A break too close to its segment's end moves forward to the start of the nearest
                ' later segment at least two widths long. The search stops without testing the
                ' segment whose 番号 equals lng軸径数.
                If sng累計長さ - sng逆端面距離 < stu軸チェック.sng断面線幅 * 2 Then
                    bln逆側断面 = False
                    lngLOOP = lngLOOP + 1
                    Do While dv軸径(lngLOOP)("番号") <> stu軸チェック.lng軸径数
                        sng累計長さ = sng累計長さ + dv軸径(lngLOOP)("長さ")
                        If dv軸径(lngLOOP)("長さ") >= stu軸チェック.sng断面線幅 * 2 Then
                            bln逆側断面 = True
                            sng逆側断面位置 = sng累計長さ - dv軸径(lngLOOP)("長さ") + stu軸チェック.sng断面線幅
                            Exit Do
                        End If
                        lngLOOP = lngLOOP + 1
                    Loop
                End If
                If bln逆側断面 Then
                    If dv軸径(lngLOOP)("先端側径") = dv軸径(lngLOOP)("根元側径") Then
                        sng座標Y1 = dv軸径(lngLOOP)("先端側径")
                    Else
                        dbl傾き = (dv軸径(lngLOOP)("根元側径") - dv軸径(lngLOOP)("先端側径")) / dv軸径(lngLOOP)("長さ")
                        sng座標X1 = sng逆側断面位置 - sng累計長さ
                        sng座標Y1 = dbl傾き * sng座標X1 + dv軸径(lngLOOP)("先端側径")
                    End If
                    sng座標Y1 = sng座標Y1 + stu軸チェック.sng断面線余分
                    sng座標Y2 = sng座標Y1 / 3
                    sng座標X1 = sng開始基準X + int向き * sng逆側断面位置
                    ' The far-end break lies past the shortened range, so it is pulled back by the
                    ' cut-out width.
                    If bln短縮表示 Then
                        sng座標X1 = sng座標X1 - sng短縮幅
                    End If
                    sng座標X2 = sng座標X1 - stu軸チェック.sng断面線幅 * 0.5
                    sng座標X1 = sng座標X1 + stu軸チェック.sng断面線幅 * 0.5
                    str出力データ = "_spline" & vbCr & sng座標X1.ToString("0.####") & "," & (sng基準中心Y + sng座標Y1).ToString("0.####") & vbCr & _
                        sng座標X2.ToString("0.####") & "," & (sng基準中心Y + sng座標Y2).ToString("0.####") & vbCr & _
                        sng座標X1.ToString("0.####") & "," & (sng基準中心Y - sng座標Y2).ToString("0.####") & vbCr & _
                        sng座標X2.ToString("0.####") & "," & (sng基準中心Y - sng座標Y1).ToString("0.####") & vbCr & vbCr & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                End If
            End If
        End If
        'スナップ　スナップテーブルを呼ぶ
        adpデータ = New OleDbDataAdapter("SELECT * FROM TM_軸スナップ WHERE 図形番号 = " & lng図形番号 & " ORDER BY 番号;", Connection)
        adpデータ.Fill(DataSet, "TM_軸スナップ")
        dvデータ.Table = DataSet.Tables("TM_軸スナップ")
        ' Each groove row names its segment by 軸径番号. Summing the lengths of the rows before it
        ' gives that segment's distance from the start in sng次長さ, and lng軸径 is left on the
        ' matching row.
        For lngLOOP = 0 To dvデータ.Count - 1
            drvデータ = dvデータ(lngLOOP)
            sng次長さ = 0
            For lng軸径 = 0 To dv軸径.Count - 1
                If dv軸径(lng軸径)("番号") = drvデータ("軸径番号") Then Exit For
                sng次長さ = sng次長さ + dv軸径(lng軸径)("長さ")
            Next
            sng軸径開始X = sng開始基準X + int向き * sng次長さ
            sng先端側径 = dv軸径(lng軸径)("先端側径")
            ' The segment table holds half-heights measured from the centre, so the lookup is
            ' given twice the tip-side value. The groove and ring sizes drawn below are the
            ' variables passed to it.
            bln結果 = 軸用スナップ検索(sng先端側径 * 2, sngスナップ溝径, sngスナップ値1, sngスナップ値2, sngスナップ溝幅, sngスナップ値3, sngスナップ値4, sngスナップリング径, sngスナップリング幅)
            ' 基準方向 True measures 距離 from the segment's start; the ring line sits there, and the
            ' groove and ring extend back toward the start. A segment start of 30, 距離 12 and
            ' groove width 1.2 put the line at 42, the groove from 40.8 to 42, and sng次長さ at 40.8.
            If drvデータ("基準方向") = True Then
                sng次長さ = sng次長さ + drvデータ("距離") - sngスナップ溝幅
                sngスナップラインX = sng軸径開始X + int向き * drvデータ("距離")
                sngスナップ溝X = sngスナップラインX - int向き * sngスナップ溝幅
                sngスナップ端X = sngスナップラインX - int向き * sngスナップリング幅
            Else
                ' Otherwise 距離 is measured back from the segment's root end, and sng軸径開始X moves to
                ' that end. The groove and ring extend toward the root end. A segment from 30 to
                ' 80 with 距離 12 puts the line at 68 and sng次長さ at 68.
                sng次長さ = sng次長さ + dv軸径(lng軸径)("長さ") - drvデータ("距離")
                sng軸径開始X = sng軸径開始X + int向き * dv軸径(lng軸径)("長さ")
                sngスナップラインX = sng軸径開始X - int向き * drvデータ("距離")
                sngスナップ溝X = sngスナップラインX + int向き * sngスナップ溝幅
                sngスナップ端X = sngスナップラインX + int向き * sngスナップリング幅
            End If
            ' Grooves whose ring edge lies past the middle of the full length are drawn after the
            ' shortened range, so they shift back by its width. Math.Abs makes the test work in
            ' either direction.
            If bln短縮表示 And Math.Abs(sngスナップ端X - sng開始基準X) > stu軸チェック.sng全長 * 0.5 Then
                sngスナップラインX = sngスナップラインX - sng短縮幅
                sngスナップ溝X = sngスナップ溝X - sng短縮幅
                sng軸径開始X = sng軸径開始X - sng短縮幅
                sngスナップ端X = sngスナップ端X - sng短縮幅
            End If
            bln出力 = False
            ' With break lines in use and the groove lying between them, each groove side runs
            ' only from the surface to the groove bottom on each half. Otherwise each side is one
            ' line straight across the shaft.
            If bln断面使用 AndAlso (Not bln先端側断面 Or bln先端側断面 And sng次長さ > sng先端側断面位置) Then
                bln出力 = True
                If bln逆側断面 And sng次長さ >= sng逆側断面位置 Then
                    bln出力 = False
                End If
            End If
            If bln出力 Then
                str出力データ = strLINE & sngスナップラインX.ToString("0.####") & "," & (sng基準中心Y + sng先端側径).ToString("0.####") & vbCr & _
                    sngスナップラインX.ToString("0.####") & "," & (sng基準中心Y + sngスナップ溝径 * 0.5).ToString("0.####") & vbCr & vbCr
                MSG送信(LthWnd, str出力データ)
                str出力データ = strLINE & sngスナップラインX.ToString("0.####") & "," & (sng基準中心Y - sng先端側径).ToString("0.####") & vbCr & _
                    sngスナップラインX.ToString("0.####") & "," & (sng基準中心Y - sngスナップ溝径 * 0.5).ToString("0.####") & vbCr & vbCr
                MSG送信(LthWnd, str出力データ)
                str出力データ = strLINE & sngスナップ溝X.ToString("0.####") & "," & (sng基準中心Y + sng先端側径).ToString("0.####") & vbCr & _
                    sngスナップ溝X.ToString("0.####") & "," & (sng基準中心Y + sngスナップ溝径 * 0.5).ToString("0.####") & vbCr & vbCr
                MSG送信(LthWnd, str出力データ)
                str出力データ = strLINE & sngスナップ溝X.ToString("0.####") & "," & (sng基準中心Y - sng先端側径).ToString("0.####") & vbCr & _
                    sngスナップ溝X.ToString("0.####") & "," & (sng基準中心Y - sngスナップ溝径 * 0.5).ToString("0.####") & vbCr & vbCr
                MSG送信(LthWnd, str出力データ)
            Else
                str出力データ = strLINE & sngスナップラインX.ToString("0.####") & "," & (sng基準中心Y + sng先端側径).ToString("0.####") & vbCr & _
                    sngスナップラインX.ToString("0.####") & "," & (sng基準中心Y - sng先端側径).ToString("0.####") & vbCr & vbCr
                MSG送信(LthWnd, str出力データ)
                str出力データ = strLINE & sngスナップ溝X.ToString("0.####") & "," & (sng基準中心Y + sng先端側径).ToString("0.####") & vbCr & _
                    sngスナップ溝X.ToString("0.####") & "," & (sng基準中心Y - sng先端側径).ToString("0.####") & vbCr & vbCr
                MSG送信(LthWnd, str出力データ)
            End If
            ' Groove bottom lines on both halves, drawn in either case.
            str出力データ = strLINE & sngスナップラインX.ToString("0.####") & "," & (sng基準中心Y + sngスナップ溝径 * 0.5).ToString("0.####") & vbCr & _
                sngスナップ溝X.ToString("0.####") & "," & (sng基準中心Y + sngスナップ溝径 * 0.5).ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, str出力データ)
            str出力データ = strLINE & sngスナップラインX.ToString("0.####") & "," & (sng基準中心Y - sngスナップ溝径 * 0.5).ToString("0.####") & vbCr & _
                sngスナップ溝X.ToString("0.####") & "," & (sng基準中心Y - sngスナップ溝径 * 0.5).ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, str出力データ)
            ' When a ring is fitted, it is outlined as a rectangle on each half. The rectangle
            ' lies between the groove diameter and the ring diameter and spans from the ring line
            ' to sngスナップ端X.
            If drvデータ("スナップリング使用") = True Then
                str出力データ = strLINE & sngスナップラインX.ToString("0.####") & "," & (sng基準中心Y + sngスナップリング径 * 0.5).ToString("0.####") & vbCr & _
                    sngスナップラインX.ToString("0.####") & "," & (sng基準中心Y + sngスナップ溝径 * 0.5).ToString("0.####") & vbCr & vbCr
                MSG送信(LthWnd, str出力データ)
                str出力データ = strLINE & sngスナップラインX.ToString("0.####") & "," & (sng基準中心Y - sngスナップリング径 * 0.5).ToString("0.####") & vbCr & _
                    sngスナップラインX.ToString("0.####") & "," & (sng基準中心Y - sngスナップ溝径 * 0.5).ToString("0.####") & vbCr & vbCr
                MSG送信(LthWnd, str出力データ)
                str出力データ = strLINE & sngスナップ端X.ToString("0.####") & "," & (sng基準中心Y + sngスナップリング径 * 0.5).ToString("0.####") & vbCr & _
                    sngスナップ端X.ToString("0.####") & "," & (sng基準中心Y + sngスナップ溝径 * 0.5).ToString("0.####") & vbCr & vbCr
                MSG送信(LthWnd, str出力データ)
                str出力データ = strLINE & sngスナップ端X.ToString("0.####") & "," & (sng基準中心Y - sngスナップリング径 * 0.5).ToString("0.####") & vbCr & _
                    sngスナップ端X.ToString("0.####") & "," & (sng基準中心Y - sngスナップ溝径 * 0.5).ToString("0.####") & vbCr & vbCr
                MSG送信(LthWnd, str出力データ)
                str出力データ = strLINE & sngスナップラインX.ToString("0.####") & "," & (sng基準中心Y + sngスナップリング径 * 0.5).ToString("0.####") & vbCr & _
                    sngスナップ端X.ToString("0.####") & "," & (sng基準中心Y + sngスナップリング径 * 0.5).ToString("0.####") & vbCr & vbCr
                MSG送信(LthWnd, str出力データ)
                str出力データ = strLINE & sngスナップラインX.ToString("0.####") & "," & (sng基準中心Y - sngスナップリング径 * 0.5).ToString("0.####") & vbCr & _
                    sngスナップ端X.ToString("0.####") & "," & (sng基準中心Y - sngスナップリング径 * 0.5).ToString("0.####") & vbCr & vbCr
                MSG送信(LthWnd, str出力データ)
                str出力データ = strLINE & sngスナップラインX.ToString("0.####") & "," & (sng基準中心Y + sngスナップ溝径 * 0.5).ToString("0.####") & vbCr & _
                    sngスナップ端X.ToString("0.####") & "," & (sng基準中心Y + sngスナップ溝径 * 0.5).ToString("0.####") & vbCr & vbCr
                MSG送信(LthWnd, str出力データ)
                str出力データ = strLINE & sngスナップラインX.ToString("0.####") & "," & (sng基準中心Y - sngスナップ溝径 * 0.5).ToString("0.####") & vbCr & _
                    sngスナップ端X.ToString("0.####") & "," & (sng基準中心Y - sngスナップ溝径 * 0.5).ToString("0.####") & vbCr & vbCr
                MSG送信(LthWnd, str出力データ)
                ' When a bearing is fitted as well, its width is the space left between the
                ' segment end and the ring (距離 - ring width), and ベアリング検索 is given the full shaft
                ' diameter. The block runs from sng軸径開始X to the ring edge, between the shaft
                ' surface and sngベアリング径.
                If drvデータ("ベアリング使用") = True Then
                    strベアリング名 = ""
                    bln結果 = ベアリング検索(False, sng先端側径 * 2, drvデータ("距離") - sngスナップリング幅, strベアリング名, sngベアリング径)
                    str出力データ = strLINE & sng軸径開始X.ToString("0.####") & "," & (sng基準中心Y + sngベアリング径 * 0.5).ToString("0.####") & vbCr & _
                        sng軸径開始X.ToString("0.####") & "," & (sng基準中心Y + sng先端側径).ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                    str出力データ = strLINE & sng軸径開始X.ToString("0.####") & "," & (sng基準中心Y - sngベアリング径 * 0.5).ToString("0.####") & vbCr & _
                        sng軸径開始X.ToString("0.####") & "," & (sng基準中心Y - sng先端側径).ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                    str出力データ = strLINE & sngスナップ端X.ToString("0.####") & "," & (sng基準中心Y + sngベアリング径 * 0.5).ToString("0.####") & vbCr & _
                        sngスナップ端X.ToString("0.####") & "," & (sng基準中心Y + sng先端側径).ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                    str出力データ = strLINE & sngスナップ端X.ToString("0.####") & "," & (sng基準中心Y - sngベアリング径 * 0.5).ToString("0.####") & vbCr & _
                        sngスナップ端X.ToString("0.####") & "," & (sng基準中心Y - sng先端側径).ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                    str出力データ = strLINE & sng軸径開始X.ToString("0.####") & "," & (sng基準中心Y + sngベアリング径 * 0.5).ToString("0.####") & vbCr & _
                        sngスナップ端X.ToString("0.####") & "," & (sng基準中心Y + sngベアリング径 * 0.5).ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                    str出力データ = strLINE & sng軸径開始X.ToString("0.####") & "," & (sng基準中心Y - sngベアリング径 * 0.5).ToString("0.####") & vbCr & _
                        sngスナップ端X.ToString("0.####") & "," & (sng基準中心Y - sngベアリング径 * 0.5).ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                    str出力データ = strLINE & sng軸径開始X.ToString("0.####") & "," & (sng基準中心Y + sng先端側径).ToString("0.####") & vbCr & _
                        sngスナップ端X.ToString("0.####") & "," & (sng基準中心Y + sng先端側径).ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                    str出力データ = strLINE & sng軸径開始X.ToString("0.####") & "," & (sng基準中心Y - sng先端側径).ToString("0.####") & vbCr & _
                        sngスナップ端X.ToString("0.####") & "," & (sng基準中心Y - sng先端側径).ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                    ' The last four lines join opposite corners of each bearing block, marking it
                    ' with a cross.
                    str出力データ = strLINE & sng軸径開始X.ToString("0.####") & "," & (sng基準中心Y + sngベアリング径 * 0.5).ToString("0.####") & vbCr & _
                        sngスナップ端X.ToString("0.####") & "," & (sng基準中心Y + sng先端側径).ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                    str出力データ = strLINE & sng軸径開始X.ToString("0.####") & "," & (sng基準中心Y - sngベアリング径 * 0.5).ToString("0.####") & vbCr & _
                        sngスナップ端X.ToString("0.####") & "," & (sng基準中心Y - sng先端側径).ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                    str出力データ = strLINE & sng軸径開始X.ToString("0.####") & "," & (sng基準中心Y + sng先端側径).ToString("0.####") & vbCr & _
                        sngスナップ端X.ToString("0.####") & "," & (sng基準中心Y + sngベアリング径 * 0.5).ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                    str出力データ = strLINE & sng軸径開始X.ToString("0.####") & "," & (sng基準中心Y - sng先端側径).ToString("0.####") & vbCr & _
                        sngスナップ端X.ToString("0.####") & "," & (sng基準中心Y - sngベアリング径 * 0.5).ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                End If
            End If
        Next 'スナップループここまで
        '軸径データセット
        uf前軸径.lng番号 = 0
        ' Three records slide along the segments. uf前軸径 is the one before (zeroed for the first,
        ' so it has no corners), uf軸径 is the one being drawn, and uf次軸径 is the next (zeroed after
        ' the last). The boundary and root-corner tests compare against them.
        uf前軸径.sng先端側径 = 0
        uf前軸径.sng根元側径 = 0
        uf前軸径.sng長さ = 0
        uf前軸径.byt先端角処理 = gcon角処理_無し
        uf前軸径.sng先端角の大きさ = 0
        uf前軸径.byt根元角処理 = gcon角処理_無し
        uf前軸径.sng根元角の大きさ = 0
        uf前軸径.byt先端円弧向き = 0
        uf前軸径.sng先端外相対X = 0
        uf前軸径.sng先端外相対Y = 0
        uf前軸径.sng先端内相対X = 0
        uf前軸径.sng先端内相対Y = 0
        uf前軸径.sng先端中心相対X = 0
        uf前軸径.sng先端中心相対Y = 0
        uf前軸径.sng先端縦線相対Y = 0
        uf前軸径.bln先端侵食 = False
        uf前軸径.byt根元円弧向き = 0
        uf前軸径.sng根元外相対X = 0
        uf前軸径.sng根元外相対Y = 0
        uf前軸径.sng根元内相対X = 0
        uf前軸径.sng根元内相対Y = 0
        uf前軸径.sng根元中心相対X = 0
        uf前軸径.sng根元中心相対Y = 0
        uf前軸径.sng根元縦線相対Y = 0
        uf前軸径.bln根元侵食 = False
        drvデータ = dv軸径(0)
        uf軸径.lng番号 = drvデータ("番号")
        uf軸径.sng先端側径 = drvデータ("先端側径")
        uf軸径.sng根元側径 = drvデータ("根元側径")
        uf軸径.sng長さ = drvデータ("長さ")
        uf軸径.byt先端角処理 = drvデータ("先端角処理")
        uf軸径.sng先端角の大きさ = drvデータ("先端角の大きさ")
        uf軸径.byt根元角処理 = drvデータ("根元角処理")
        uf軸径.sng根元角の大きさ = drvデータ("根元角の大きさ")
        uf軸径.byt先端円弧向き = drvデータ("先端円弧向き")
        uf軸径.sng先端外相対X = drvデータ("先端外相対X")
        uf軸径.sng先端外相対Y = drvデータ("先端外相対Y")
        uf軸径.sng先端内相対X = drvデータ("先端内相対X")
        uf軸径.sng先端内相対Y = drvデータ("先端内相対Y")
        uf軸径.sng先端中心相対X = drvデータ("先端中心相対X")
        uf軸径.sng先端中心相対Y = drvデータ("先端中心相対Y")
        uf軸径.sng先端縦線相対Y = drvデータ("先端縦線相対Y")
        uf軸径.bln先端侵食 = drvデータ("先端侵食")
        uf軸径.byt根元円弧向き = drvデータ("根元円弧向き")
        uf軸径.sng根元外相対X = drvデータ("根元外相対X")
        uf軸径.sng根元外相対Y = drvデータ("根元外相対Y")
        uf軸径.sng根元内相対X = drvデータ("根元内相対X")
        uf軸径.sng根元内相対Y = drvデータ("根元内相対Y")
        uf軸径.sng根元中心相対X = drvデータ("根元中心相対X")
        uf軸径.sng根元中心相対Y = drvデータ("根元中心相対Y")
        uf軸径.sng根元縦線相対Y = drvデータ("根元縦線相対Y")
        uf軸径.bln根元侵食 = drvデータ("根元侵食")
        ' A single segment has no next one, so the zero record makes its root diameter differ from
        ' the next one's.
        If dv軸径.Count = 1 Then
            uf次軸径.lng番号 = 0
            uf次軸径.sng先端側径 = 0
            uf次軸径.sng根元側径 = 0
            uf次軸径.sng長さ = 0
            uf次軸径.byt先端角処理 = gcon角処理_無し
            uf次軸径.sng先端角の大きさ = 0
            uf次軸径.byt根元角処理 = gcon角処理_無し
            uf次軸径.sng根元角の大きさ = 0
            uf次軸径.byt先端円弧向き = 0
            uf次軸径.sng先端外相対X = 0
            uf次軸径.sng先端外相対Y = 0
            uf次軸径.sng先端内相対X = 0
            uf次軸径.sng先端内相対Y = 0
            uf次軸径.sng先端中心相対X = 0
            uf次軸径.sng先端中心相対Y = 0
            uf次軸径.sng先端縦線相対Y = 0
            uf次軸径.bln先端侵食 = False
            uf次軸径.byt根元円弧向き = 0
            uf次軸径.sng根元外相対X = 0
            uf次軸径.sng根元外相対Y = 0
            uf次軸径.sng根元内相対X = 0
            uf次軸径.sng根元内相対Y = 0
            uf次軸径.sng根元中心相対X = 0
            uf次軸径.sng根元中心相対Y = 0
            uf次軸径.sng根元縦線相対Y = 0
            uf次軸径.bln根元侵食 = False
        Else
            drvデータ = dv軸径(1)
            uf次軸径.lng番号 = drvデータ("番号")
            uf次軸径.sng先端側径 = drvデータ("先端側径")
            uf次軸径.sng根元側径 = drvデータ("根元側径")
            uf次軸径.sng長さ = drvデータ("長さ")
            uf次軸径.byt先端角処理 = drvデータ("先端角処理")
            uf次軸径.sng先端角の大きさ = drvデータ("先端角の大きさ")
            uf次軸径.byt根元角処理 = drvデータ("根元角処理")
            uf次軸径.sng根元角の大きさ = drvデータ("根元角の大きさ")
            uf次軸径.byt先端円弧向き = drvデータ("先端円弧向き")
            uf次軸径.sng先端外相対X = drvデータ("先端外相対X")
            uf次軸径.sng先端外相対Y = drvデータ("先端外相対Y")
            uf次軸径.sng先端内相対X = drvデータ("先端内相対X")
            uf次軸径.sng先端内相対Y = drvデータ("先端内相対Y")
            uf次軸径.sng先端中心相対X = drvデータ("先端中心相対X")
            uf次軸径.sng先端中心相対Y = drvデータ("先端中心相対Y")
            uf次軸径.sng先端縦線相対Y = drvデータ("先端縦線相対Y")
            uf次軸径.bln先端侵食 = drvデータ("先端侵食")
            uf次軸径.byt根元円弧向き = drvデータ("根元円弧向き")
            uf次軸径.sng根元外相対X = drvデータ("根元外相対X")
            uf次軸径.sng根元外相対Y = drvデータ("根元外相対Y")
            uf次軸径.sng根元内相対X = drvデータ("根元内相対X")
            uf次軸径.sng根元内相対Y = drvデータ("根元内相対Y")
            uf次軸径.sng根元中心相対X = drvデータ("根元中心相対X")
            uf次軸径.sng根元中心相対Y = drvデータ("根元中心相対Y")
            uf次軸径.sng根元縦線相対Y = drvデータ("根元縦線相対Y")
            uf次軸径.bln根元侵食 = drvデータ("根元侵食")
        End If
        ' lng軸径 indexes the row loaded into uf次軸径 on the next step. sng累計長さ is the distance of the
        ' current segment's start from the shaft start.
        sng始点X = sng開始基準X
        sng累計長さ = 0
        lng軸径 = 1
        Do
            ' Heights are the centre plus or minus the table radii. Outer, inner and centre
            ' offsets move the corner points outward on the upper half and are mirrored on the
            ' lower.
            sng終点X = sng始点X + int向き * uf軸径.sng長さ
            sng先端側上辺Y = sng基準中心Y + uf軸径.sng先端側径
            sng先端側下辺Y = sng基準中心Y - uf軸径.sng先端側径
            sng根元側上辺Y = sng基準中心Y + uf軸径.sng根元側径
            sng根元側下辺Y = sng基準中心Y - uf軸径.sng根元側径
            ' The straight outline is drawn only if the tip and root inner corner offsets leave
            ' some length between them. The root offset is taken as an absolute value here, but
            ' added with its sign when the points are placed.
            If uf軸径.sng先端内相対X + Math.Abs(uf軸径.sng根元内相対X) < uf軸径.sng長さ Then
                sng角始上Y = sng先端側上辺Y + uf軸径.sng先端内相対Y
                sng角始下Y = sng先端側下辺Y - uf軸径.sng先端内相対Y
                sng角終上Y = sng根元側上辺Y + uf軸径.sng根元内相対Y
                sng角終下Y = sng根元側下辺Y - uf軸径.sng根元内相対Y
                sng角始X = sng始点X + int向き * uf軸径.sng先端内相対X
                sng角終X = sng終点X + int向き * uf軸径.sng根元内相対X
                bln出力 = False
                ' A groove on the segment splits the outline into two pieces with a gap for the
                ' groove. For a tip-side groove with 距離 12 and width 1.2, the first piece stops at
                ' 10.8 from the segment start. For a root-side groove with 距離 10, it stops 10
                ' before the end. When both flags are set, only the tip-side gap is made.
                If stu軸チェック.bln先端側スナップリング溝有り(uf軸径.lng番号) Or stu軸チェック.bln根元側スナップリング溝有り(uf軸径.lng番号) Then
                    bln出力 = True
                    If stu軸チェック.bln先端側スナップリング溝有り(uf軸径.lng番号) Then
                        sng角終X = sng始点X + int向き * (stu軸チェック.sng先端側スナップ距離(uf軸径.lng番号) - stu軸チェック.sng先端側スナップ溝幅(uf軸径.lng番号))
                    Else
                        sng角終X = sng終点X - int向き * stu軸チェック.sng根元側スナップ距離(uf軸径.lng番号)
                    End If
                ElseIf bln短縮表示 And sng累計長さ < stu軸チェック.sng短縮表示開始 And sng累計長さ + uf軸径.sng長さ > stu軸チェック.sng短縮表示終了 Then
                    ' A segment spanning the whole shortened range ends 短縮幅 earlier. Its first
                    ' piece stops half 余分長さ before the range start: with the range starting at 40
                    ' and 余分長さ 6, that is 37 from the start.
                    sng終点X = sng終点X - int向き * sng短縮幅
                    sng角終X = sng開始基準X + int向き * (stu軸チェック.sng短縮表示開始 - sng余分長さ * 0.5)
                    bln出力 = True
                Else
                    sng角終X = sng終点X + int向き * uf軸径.sng根元内相対X
                End If
                ' Equal ends would mean a zero-length piece, so it is skipped.
                If sng角始X <> sng角終X Then
                    '外形線
                    str出力データ = strLINE & sng角始X.ToString("0.####") & "," & sng角始上Y.ToString("0.####") & vbCr & _
                        sng角終X.ToString("0.####") & "," & sng角終上Y.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                    str出力データ = strLINE & sng角始X.ToString("0.####") & "," & sng角始下Y.ToString("0.####") & vbCr & _
                        sng角終X.ToString("0.####") & "," & sng角終下Y.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                End If
                ' The second piece after the gap always ends at the root inner corner. On shafts
                ' in the shortened case it resumes 余分長さ after the first piece (43 in the example).
                ' For a tip groove it resumes at the ring line (12). Otherwise it resumes 距離 -
                ' width before the end (8.8 for 距離 10 and width 1.2).
                If bln出力 Then
                    bln出力 = False
                    If stu軸チェック.blnシャフト And stu軸チェック.bln短縮表示 And sng累計長さ < stu軸チェック.sng短縮表示開始 And sng累計長さ + uf軸径.sng長さ > stu軸チェック.sng短縮表示終了 Then
                        sng角始X = sng角終X + int向き * sng余分長さ
                    ElseIf stu軸チェック.bln先端側スナップリング溝有り(uf軸径.lng番号) Then
                        sng角始X = sng始点X + int向き * stu軸チェック.sng先端側スナップ距離(uf軸径.lng番号)
                    Else
                        sng角始X = sng終点X - int向き * (stu軸チェック.sng根元側スナップ距離(uf軸径.lng番号) - stu軸チェック.sng根元側スナップ溝幅(uf軸径.lng番号))
                    End If
                    sng角終X = sng終点X + int向き * uf軸径.sng根元内相対X
                    If sng角始X <> sng角終X Then
                        str出力データ = strLINE & sng角始X.ToString("0.####") & "," & sng角始上Y.ToString("0.####") & vbCr & _
                            sng角終X.ToString("0.####") & "," & sng角終上Y.ToString("0.####") & vbCr & vbCr
                        MSG送信(LthWnd, str出力データ)
                        str出力データ = strLINE & sng角始X.ToString("0.####") & "," & sng角始下Y.ToString("0.####") & vbCr & _
                            sng角終X.ToString("0.####") & "," & sng角終下Y.ToString("0.####") & vbCr & vbCr
                        MSG送信(LthWnd, str出力データ)
                    End If
                End If
            End If
            '軸径の境目の縦線
            bln出力 = False
            ' Every boundary after the first gets a vertical line. Between the break lines it is
            ' drawn as two short steps from this segment's tip surface to the previous root
            ' surface. Elsewhere it is one line across the whole shaft.
            If bln断面使用 And uf軸径.lng番号 > 1 AndAlso (Not bln先端側断面 Or bln先端側断面 And sng累計長さ > sng先端側断面位置) Then
                bln出力 = True
                If bln逆側断面 And sng累計長さ >= sng逆側断面位置 Then
                    bln出力 = False
                End If
            End If
            If bln出力 Then
                str出力データ = strLINE & sng始点X.ToString("0.####") & "," & (sng先端側上辺Y + uf軸径.sng先端外相対Y).ToString("0.####") & vbCr & _
                    sng始点X.ToString("0.####") & "," & (sng前根元側上辺Y + uf前軸径.sng根元外相対Y).ToString("0.####") & vbCr & vbCr
                MSG送信(LthWnd, str出力データ)
                str出力データ = strLINE & sng始点X.ToString("0.####") & "," & (sng先端側下辺Y - uf軸径.sng先端外相対Y).ToString("0.####") & vbCr & _
                    sng始点X.ToString("0.####") & "," & (sng前根元側下辺Y - uf前軸径.sng根元外相対Y).ToString("0.####") & vbCr & vbCr
                MSG送信(LthWnd, str出力データ)
            Else
                ' For a full-height line, the end points come from the corner treatment or from
                ' the larger side. With equal diameters, an R面 on either side uses its 縦線 offset,
                ' a non-zero treatment on this tip uses its outer point, and one only on the
                ' previous root uses its inner point. With different diameters, the larger side's
                ' outer offset is used.
                sng座標X1 = sng始点X
                If uf軸径.sng先端側径 = uf前軸径.sng根元側径 And (uf軸径.byt先端角処理 <> gcon角処理_無し Or uf前軸径.byt根元角処理 <> gcon角処理_無し) Then
                    If uf軸径.byt先端角処理 = gcon角処理_R面 Or uf前軸径.byt根元角処理 = gcon角処理_R面 Then
                        If uf軸径.byt先端角処理 = gcon角処理_R面 Then
                            sng縦線上Y = sng先端側上辺Y + uf軸径.sng先端縦線相対Y
                            sng縦線下Y = sng先端側下辺Y - uf軸径.sng先端縦線相対Y
                        Else
                            sng縦線上Y = sng先端側上辺Y + uf前軸径.sng根元縦線相対Y
                            sng縦線下Y = sng先端側下辺Y - uf前軸径.sng根元縦線相対Y
                        End If
                    ElseIf uf軸径.byt先端角処理 > 0 Then
                        sng縦線上Y = sng先端側上辺Y + uf軸径.sng先端外相対Y
                        sng縦線下Y = sng先端側下辺Y - uf軸径.sng先端外相対Y
                        sng座標X1 = sng始点X + int向き * uf軸径.sng先端外相対X
                    Else
                        sng縦線上Y = sng先端側上辺Y + uf前軸径.sng根元内相対Y
                        sng縦線下Y = sng先端側下辺Y - uf前軸径.sng根元内相対Y
                        sng座標X1 = sng始点X + int向き * uf前軸径.sng根元内相対X
                    End If
                ElseIf uf軸径.sng先端側径 >= uf前軸径.sng根元側径 Then
                    sng縦線上Y = sng先端側上辺Y + uf軸径.sng先端外相対Y
                    sng縦線下Y = sng先端側下辺Y - uf軸径.sng先端外相対Y
                Else
                    sng縦線上Y = sng前根元側上辺Y + uf前軸径.sng根元外相対Y
                    sng縦線下Y = sng前根元側下辺Y - uf前軸径.sng根元外相対Y
                End If
                ' A non-zero 横断半径 at index 番号 - 1 leaves a gap of that half-height around the
                ' centre. With 3, the line stops at centre + 3 and at centre - 3.
                If stu軸チェック.sng横断半径(uf軸径.lng番号 - 1) = 0 Then
                    str出力データ = strLINE & sng座標X1.ToString("0.####") & "," & sng縦線上Y.ToString("0.####") & vbCr & _
                        sng座標X1.ToString("0.####") & "," & sng縦線下Y.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                Else
                    sng座標Y1 = sng基準中心Y + stu軸チェック.sng横断半径(uf軸径.lng番号 - 1)
                    sng座標Y2 = sng基準中心Y - stu軸チェック.sng横断半径(uf軸径.lng番号 - 1)
                    str出力データ = strLINE & sng座標X1.ToString("0.####") & "," & sng縦線上Y.ToString("0.####") & vbCr & _
                        sng座標X1.ToString("0.####") & "," & sng座標Y1.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                    str出力データ = strLINE & sng座標X1.ToString("0.####") & "," & sng縦線下Y.ToString("0.####") & vbCr & _
                        sng座標X1.ToString("0.####") & "," & sng座標Y2.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                End If
                ' And binds tighter than Or here. A second vertical line goes at the inner edge of
                ' the corner when the diameters match and either side has C面 or 逆R面. It also goes
                ' there when the diameters differ, this tip has C面 or 逆R面, and its size reaches
                ' sng角処理縦線閾値.
                If uf軸径.sng先端側径 = uf前軸径.sng根元側径 And (uf軸径.byt先端角処理 = gcon角処理_C面 Or uf軸径.byt先端角処理 = gcon角処理_逆R面 Or uf前軸径.byt根元角処理 = gcon角処理_C面 Or uf前軸径.byt根元角処理 = gcon角処理_逆R面) Or uf軸径.sng先端側径 <> uf前軸径.sng根元側径 And (uf軸径.byt先端角処理 = gcon角処理_C面 Or uf軸径.byt先端角処理 = gcon角処理_逆R面) And uf軸径.sng先端角の大きさ >= gstuオプション.sng角処理縦線閾値 Then
                    If uf軸径.byt先端角処理 > 0 Then
                        sng縦線上Y = sng先端側上辺Y + uf軸径.sng先端内相対Y
                        sng縦線下Y = sng先端側下辺Y - uf軸径.sng先端内相対Y
                        sng座標X1 = sng始点X + int向き * uf軸径.sng先端内相対X
                    Else
                        sng縦線上Y = sng先端側上辺Y + uf前軸径.sng根元外相対Y
                        sng縦線下Y = sng先端側下辺Y - uf前軸径.sng根元外相対Y
                        sng座標X1 = sng始点X + int向き * uf前軸径.sng根元外相対X
                    End If
                    If stu軸チェック.sng横断半径(uf軸径.lng番号 - 1) = 0 Then
                        str出力データ = strLINE & sng座標X1.ToString("0.####") & "," & sng縦線上Y.ToString("0.####") & vbCr & _
                            sng座標X1.ToString("0.####") & "," & sng縦線下Y.ToString("0.####") & vbCr & vbCr
                        MSG送信(LthWnd, str出力データ)
                    Else
                        sng座標Y1 = sng基準中心Y + stu軸チェック.sng横断半径(uf軸径.lng番号 - 1)
                        sng座標Y2 = sng基準中心Y - stu軸チェック.sng横断半径(uf軸径.lng番号 - 1)
                        str出力データ = strLINE & sng座標X1.ToString("0.####") & "," & sng縦線上Y.ToString("0.####") & vbCr & _
                            sng座標X1.ToString("0.####") & "," & sng座標Y1.ToString("0.####") & vbCr & vbCr
                        MSG送信(LthWnd, str出力データ)
                        str出力データ = strLINE & sng座標X1.ToString("0.####") & "," & sng縦線下Y.ToString("0.####") & vbCr & _
                            sng座標X1.ToString("0.####") & "," & sng座標Y2.ToString("0.####") & vbCr & vbCr
                        MSG送信(LthWnd, str出力データ)
                    End If
                End If
            End If
            '先端側の角処理
            If uf軸径.byt先端角処理 > 0 Then
                ' Tip corner runs from its outer point on the boundary to its inner point on the
                ' outline, mirrored for the lower half.
                sng角始X = sng始点X + int向き * uf軸径.sng先端外相対X
                sng角始上Y = sng先端側上辺Y + uf軸径.sng先端外相対Y
                sng角始下Y = sng先端側下辺Y - uf軸径.sng先端外相対Y
                sng角終X = sng始点X + int向き * uf軸径.sng先端内相対X
                sng角終上Y = sng先端側上辺Y + uf軸径.sng先端内相対Y
                sng角終下Y = sng先端側下辺Y - uf軸径.sng先端内相対Y
                Select Case uf軸径.byt先端角処理
                    Case gcon角処理_C面
                        str出力データ = strLINE & sng角始X.ToString("0.####") & "," & sng角始上Y.ToString("0.####") & vbCr & _
                            sng角終X.ToString("0.####") & "," & sng角終上Y.ToString("0.####") & vbCr & vbCr
                        MSG送信(LthWnd, str出力データ)
                        str出力データ = strLINE & sng角始X.ToString("0.####") & "," & sng角始下Y.ToString("0.####") & vbCr & _
                            sng角終X.ToString("0.####") & "," & sng角終下Y.ToString("0.####") & vbCr & vbCr
                        MSG送信(LthWnd, str出力データ)
                    Case gcon角処理_R面, gcon角処理_逆R面
                        sng円弧中心X = sng始点X + int向き * uf軸径.sng先端中心相対X
                        sng円弧中心上Y = sng先端側上辺Y + uf軸径.sng先端中心相対Y
                        sng円弧中心下Y = sng先端側下辺Y - uf軸径.sng先端中心相対Y
                        ' Each arc is given by its centre, a first point and a second point, and
                        ' the point order decides which of the two arcs through them is drawn. The
                        ' order flips with the shaft direction and with 先端円弧向き 2 or 3. The lower
                        ' arc uses the opposite condition because it is the mirror image.
                        If Not bln軸の向き And uf軸径.byt先端円弧向き = 3 Or bln軸の向き And uf軸径.byt先端円弧向き = 2 Then
                            sng座標X1 = sng角始X
                            sng座標Y1 = sng角始上Y
                            sng座標X2 = sng角終X
                            sng座標Y2 = sng角終上Y
                        Else
                            sng座標X1 = sng角終X
                            sng座標Y1 = sng角終上Y
                            sng座標X2 = sng角始X
                            sng座標Y2 = sng角始上Y
                        End If
                        str出力データ = "_ARC" & vbCr & "C" & vbCr & sng円弧中心X.ToString("0.####") & "," & sng円弧中心上Y.ToString("0.####") & vbCr & _
                            sng座標X1.ToString("0.####") & "," & sng座標Y1.ToString("0.####") & vbCr & _
                            sng座標X2.ToString("0.####") & "," & sng座標Y2.ToString("0.####") & vbCr
                        MSG送信(LthWnd, str出力データ)
                        If Not bln軸の向き And uf軸径.byt先端円弧向き = 2 Or bln軸の向き And uf軸径.byt先端円弧向き = 3 Then
                            sng座標X1 = sng角始X
                            sng座標Y1 = sng角始下Y
                            sng座標X2 = sng角終X
                            sng座標Y2 = sng角終下Y
                        Else
                            sng座標X1 = sng角終X
                            sng座標Y1 = sng角終下Y
                            sng座標X2 = sng角始X
                            sng座標Y2 = sng角始下Y
                        End If
                        str出力データ = "_ARC" & vbCr & "C" & vbCr & sng円弧中心X.ToString("0.####") & "," & sng円弧中心下Y.ToString("0.####") & vbCr & _
                            sng座標X1.ToString("0.####") & "," & sng座標Y1.ToString("0.####") & vbCr & _
                            sng座標X2.ToString("0.####") & "," & sng座標Y2.ToString("0.####") & vbCr
                        MSG送信(LthWnd, str出力データ)
                End Select
            End If
            '根元側の角処理
            If uf軸径.byt根元角処理 > 0 Then
                ' Root corner runs the other way, from the inner point on the outline to the outer
                ' point at the end. It uses the same ordering rule, driven by 根元円弧向き.
                sng角始X = sng終点X + int向き * uf軸径.sng根元内相対X
                sng角始上Y = sng根元側上辺Y + uf軸径.sng根元内相対Y
                sng角始下Y = sng根元側下辺Y - uf軸径.sng根元内相対Y
                sng角終X = sng終点X + int向き * uf軸径.sng根元外相対X
                sng角終上Y = sng根元側上辺Y + uf軸径.sng根元外相対Y
                sng角終下Y = sng根元側下辺Y - uf軸径.sng根元外相対Y
                Select Case uf軸径.byt根元角処理
                    Case gcon角処理_C面
                        str出力データ = strLINE & sng角始X.ToString("0.####") & "," & sng角始上Y.ToString("0.####") & vbCr & _
                            sng角終X.ToString("0.####") & "," & sng角終上Y.ToString("0.####") & vbCr & vbCr
                        MSG送信(LthWnd, str出力データ)
                        str出力データ = strLINE & sng角始X.ToString("0.####") & "," & sng角始下Y.ToString("0.####") & vbCr & _
                            sng角終X.ToString("0.####") & "," & sng角終下Y.ToString("0.####") & vbCr & vbCr
                        MSG送信(LthWnd, str出力データ)
                    Case gcon角処理_R面, gcon角処理_逆R面
                        sng円弧中心X = sng終点X + int向き * uf軸径.sng根元中心相対X
                        sng円弧中心上Y = sng根元側上辺Y + uf軸径.sng根元中心相対Y
                        sng円弧中心下Y = sng根元側下辺Y - uf軸径.sng根元中心相対Y
                        If Not bln軸の向き And uf軸径.byt根元円弧向き = 3 Or bln軸の向き And uf軸径.byt根元円弧向き = 2 Then
                            sng座標X1 = sng角始X
                            sng座標Y1 = sng角始上Y
                            sng座標X2 = sng角終X
                            sng座標Y2 = sng角終上Y
                        Else
                            sng座標X1 = sng角終X
                            sng座標Y1 = sng角終上Y
                            sng座標X2 = sng角始X
                            sng座標Y2 = sng角始上Y
                        End If
                        str出力データ = "_ARC" & vbCr & "C" & vbCr & sng円弧中心X.ToString("0.####") & "," & sng円弧中心上Y.ToString("0.####") & vbCr & _
                            sng座標X1.ToString("0.####") & "," & sng座標Y1.ToString("0.####") & vbCr & _
                            sng座標X2.ToString("0.####") & "," & sng座標Y2.ToString("0.####") & vbCr
                        MSG送信(LthWnd, str出力データ)
                        If Not bln軸の向き And uf軸径.byt根元円弧向き = 2 Or bln軸の向き And uf軸径.byt根元円弧向き = 3 Then
                            sng座標X1 = sng角始X
                            sng座標Y1 = sng角始下Y
                            sng座標X2 = sng角終X
                            sng座標Y2 = sng角終下Y
                        Else
                            sng座標X1 = sng角終X
                            sng座標Y1 = sng角終下Y
                            sng座標X2 = sng角始X
                            sng座標Y2 = sng角始下Y
                        End If
                        str出力データ = "_ARC" & vbCr & "C" & vbCr & sng円弧中心X.ToString("0.####") & "," & sng円弧中心下Y.ToString("0.####") & vbCr & _
                            sng座標X1.ToString("0.####") & "," & sng座標Y1.ToString("0.####") & vbCr & _
                            sng座標X2.ToString("0.####") & "," & sng座標Y2.ToString("0.####") & vbCr
                        MSG送信(LthWnd, str出力データ)
                End Select
                ' Vertical line at the inner edge of a large C面 or 逆R面 root corner, drawn where
                ' the next segment starts at a different diameter. After the last segment, the
                ' zero next record makes any such corner qualify.
                If uf軸径.sng根元側径 <> uf次軸径.sng先端側径 And (uf軸径.byt根元角処理 = gcon角処理_C面 Or uf軸径.byt根元角処理 = gcon角処理_逆R面) And uf軸径.sng根元角の大きさ >= gstuオプション.sng角処理縦線閾値 Then
                    sng縦線上Y = sng根元側上辺Y + uf軸径.sng根元内相対Y
                    sng縦線下Y = sng根元側下辺Y - uf軸径.sng根元内相対Y
                    sng座標X1 = sng終点X + int向き * uf軸径.sng根元内相対X
                    If stu軸チェック.sng横断半径(uf軸径.lng番号 - 1) = 0 Then
                        str出力データ = strLINE & sng座標X1.ToString("0.####") & "," & sng縦線上Y.ToString("0.####") & vbCr & _
                            sng座標X1.ToString("0.####") & "," & sng縦線下Y.ToString("0.####") & vbCr & vbCr
                        MSG送信(LthWnd, str出力データ)
                    Else
                        sng座標Y1 = sng基準中心Y + stu軸チェック.sng横断半径(uf軸径.lng番号 - 1)
                        sng座標Y2 = sng基準中心Y - stu軸チェック.sng横断半径(uf軸径.lng番号 - 1)
                        str出力データ = strLINE & sng座標X1.ToString("0.####") & "," & sng縦線上Y.ToString("0.####") & vbCr & _
                            sng座標X1.ToString("0.####") & "," & sng座標Y1.ToString("0.####") & vbCr & vbCr
                        MSG送信(LthWnd, str出力データ)
                        str出力データ = strLINE & sng座標X1.ToString("0.####") & "," & sng縦線下Y.ToString("0.####") & vbCr & _
                            sng座標X1.ToString("0.####") & "," & sng座標Y2.ToString("0.####") & vbCr & vbCr
                        MSG送信(LthWnd, str出力データ)
                    End If
                End If
            End If
            ' Stops with the last segment still in uf軸径 and sng終点X on its end, which the end face
            ' below needs. With 3 rows, the loop draws rows 0, 1 and 2 and exits when lng軸径
            ' reaches 3. With 1 row, it exits after the first pass.
            If lng軸径 > dv軸径.Count - 1 Then Exit Do
            ' Shifts the window: current becomes previous, next becomes current, and the following
            ' row (or zeros past the end) becomes next.
            sng始点X = sng終点X
            sng累計長さ = sng累計長さ + uf軸径.sng長さ
            sng前根元側上辺Y = sng根元側上辺Y
            sng前根元側下辺Y = sng根元側下辺Y
            uf前軸径.lng番号 = uf軸径.lng番号
            uf前軸径.sng先端側径 = uf軸径.sng先端側径
            uf前軸径.sng根元側径 = uf軸径.sng根元側径
            uf前軸径.sng長さ = uf軸径.sng長さ
            uf前軸径.byt先端角処理 = uf軸径.byt先端角処理
            uf前軸径.sng先端角の大きさ = uf軸径.sng先端角の大きさ
            uf前軸径.byt根元角処理 = uf軸径.byt根元角処理
            uf前軸径.sng根元角の大きさ = uf軸径.sng根元角の大きさ
            uf前軸径.byt先端円弧向き = uf軸径.byt先端円弧向き
            uf前軸径.sng先端外相対X = uf軸径.sng先端外相対X
            uf前軸径.sng先端外相対Y = uf軸径.sng先端外相対Y
            uf前軸径.sng先端内相対X = uf軸径.sng先端内相対X
            uf前軸径.sng先端内相対Y = uf軸径.sng先端内相対Y
            uf前軸径.sng先端中心相対X = uf軸径.sng先端中心相対X
            uf前軸径.sng先端中心相対Y = uf軸径.sng先端中心相対Y
            uf前軸径.sng先端縦線相対Y = uf軸径.sng先端縦線相対Y
            uf前軸径.bln先端侵食 = uf軸径.bln先端侵食
            uf前軸径.byt根元円弧向き = uf軸径.byt根元円弧向き
            uf前軸径.sng根元外相対X = uf軸径.sng根元外相対X
            uf前軸径.sng根元外相対Y = uf軸径.sng根元外相対Y
            uf前軸径.sng根元内相対X = uf軸径.sng根元内相対X
            uf前軸径.sng根元内相対Y = uf軸径.sng根元内相対Y
            uf前軸径.sng根元中心相対X = uf軸径.sng根元中心相対X
            uf前軸径.sng根元中心相対Y = uf軸径.sng根元中心相対Y
            uf前軸径.sng根元縦線相対Y = uf軸径.sng根元縦線相対Y
            uf前軸径.bln根元侵食 = uf軸径.bln根元侵食
            uf軸径.lng番号 = uf次軸径.lng番号
            uf軸径.sng先端側径 = uf次軸径.sng先端側径
            uf軸径.sng根元側径 = uf次軸径.sng根元側径
            uf軸径.sng長さ = uf次軸径.sng長さ
            uf軸径.byt先端角処理 = uf次軸径.byt先端角処理
            uf軸径.sng先端角の大きさ = uf次軸径.sng先端角の大きさ
            uf軸径.byt根元角処理 = uf次軸径.byt根元角処理
            uf軸径.sng根元角の大きさ = uf次軸径.sng根元角の大きさ
            uf軸径.byt先端円弧向き = uf次軸径.byt先端円弧向き
            uf軸径.sng先端外相対X = uf次軸径.sng先端外相対X
            uf軸径.sng先端外相対Y = uf次軸径.sng先端外相対Y
            uf軸径.sng先端内相対X = uf次軸径.sng先端内相対X
            uf軸径.sng先端内相対Y = uf次軸径.sng先端内相対Y
            uf軸径.sng先端中心相対X = uf次軸径.sng先端中心相対X
            uf軸径.sng先端中心相対Y = uf次軸径.sng先端中心相対Y
            uf軸径.sng先端縦線相対Y = uf次軸径.sng先端縦線相対Y
            uf軸径.bln先端侵食 = uf次軸径.bln先端侵食
            uf軸径.byt根元円弧向き = uf次軸径.byt根元円弧向き
            uf軸径.sng根元外相対X = uf次軸径.sng根元外相対X
            uf軸径.sng根元外相対Y = uf次軸径.sng根元外相対Y
            uf軸径.sng根元内相対X = uf次軸径.sng根元内相対X
            uf軸径.sng根元内相対Y = uf次軸径.sng根元内相対Y
            uf軸径.sng根元中心相対X = uf次軸径.sng根元中心相対X
            uf軸径.sng根元中心相対Y = uf次軸径.sng根元中心相対Y
            uf軸径.sng根元縦線相対Y = uf次軸径.sng根元縦線相対Y
            uf軸径.bln根元侵食 = uf次軸径.bln根元侵食
            lng軸径 = lng軸径 + 1
            If lng軸径 > dv軸径.Count - 1 Then
                uf次軸径.lng番号 = 0
                uf次軸径.sng先端側径 = 0
                uf次軸径.sng根元側径 = 0
                uf次軸径.sng長さ = 0
                uf次軸径.byt先端角処理 = gcon角処理_無し
                uf次軸径.sng先端角の大きさ = 0
                uf次軸径.byt根元角処理 = gcon角処理_無し
                uf次軸径.sng根元角の大きさ = 0
                uf次軸径.byt先端円弧向き = 0
                uf次軸径.sng先端外相対X = 0
                uf次軸径.sng先端外相対Y = 0
                uf次軸径.sng先端内相対X = 0
                uf次軸径.sng先端内相対Y = 0
                uf次軸径.sng先端中心相対X = 0
                uf次軸径.sng先端中心相対Y = 0
                uf次軸径.sng先端縦線相対Y = 0
                uf次軸径.bln先端侵食 = False
                uf次軸径.byt根元円弧向き = 0
                uf次軸径.sng根元外相対X = 0
                uf次軸径.sng根元外相対Y = 0
                uf次軸径.sng根元内相対X = 0
                uf次軸径.sng根元内相対Y = 0
                uf次軸径.sng根元中心相対X = 0
                uf次軸径.sng根元中心相対Y = 0
                uf次軸径.sng根元縦線相対Y = 0
                uf次軸径.bln根元侵食 = False
            Else
                drvデータ = dv軸径(lng軸径)
                uf次軸径.lng番号 = drvデータ("番号")
                uf次軸径.sng先端側径 = drvデータ("先端側径")
                uf次軸径.sng根元側径 = drvデータ("根元側径")
                uf次軸径.sng長さ = drvデータ("長さ")
                uf次軸径.byt先端角処理 = drvデータ("先端角処理")
                uf次軸径.sng先端角の大きさ = drvデータ("先端角の大きさ")
                uf次軸径.byt根元角処理 = drvデータ("根元角処理")
                uf次軸径.sng根元角の大きさ = drvデータ("根元角の大きさ")
                uf次軸径.byt先端円弧向き = drvデータ("先端円弧向き")
                uf次軸径.sng先端外相対X = drvデータ("先端外相対X")
                uf次軸径.sng先端外相対Y = drvデータ("先端外相対Y")
                uf次軸径.sng先端内相対X = drvデータ("先端内相対X")
                uf次軸径.sng先端内相対Y = drvデータ("先端内相対Y")
                uf次軸径.sng先端中心相対X = drvデータ("先端中心相対X")
                uf次軸径.sng先端中心相対Y = drvデータ("先端中心相対Y")
                uf次軸径.sng先端縦線相対Y = drvデータ("先端縦線相対Y")
                uf次軸径.bln先端侵食 = drvデータ("先端侵食")
                uf次軸径.byt根元円弧向き = drvデータ("根元円弧向き")
                uf次軸径.sng根元外相対X = drvデータ("根元外相対X")
                uf次軸径.sng根元外相対Y = drvデータ("根元外相対Y")
                uf次軸径.sng根元内相対X = drvデータ("根元内相対X")
                uf次軸径.sng根元内相対Y = drvデータ("根元内相対Y")
                uf次軸径.sng根元中心相対X = drvデータ("根元中心相対X")
                uf次軸径.sng根元中心相対Y = drvデータ("根元中心相対Y")
                uf次軸径.sng根元縦線相対Y = drvデータ("根元縦線相対Y")
                uf次軸径.bln根元侵食 = drvデータ("根元侵食")
            End If
            ' Yields between segments so that a cancel can take effect partway through the
            ' outline.
            basWinAPI.SleepWait(0)
            If basWinAPI.GetInputState() <> 0 Then Application.DoEvents()
            If gblnキャンセル Then
                軸出力_側面 = False
                GoTo HEED
            End If
        Loop
        '軸の終わり面
        str出力データ = strLINE & sng終点X.ToString("0.####") & "," & (sng根元側上辺Y + uf軸径.sng根元外相対Y).ToString("0.####") & vbCr & _
            sng終点X.ToString("0.####") & "," & (sng根元側下辺Y - uf軸径.sng根元外相対Y).ToString("0.####") & vbCr & vbCr
        ' Closing face at the far end, between the last segment's root surfaces widened by its
        ' outer corner offset.
        MSG送信(LthWnd, str出力データ)
        ' Tip hole is drawn from the shaft start along the axis. Its lines go on the inner-line
        ' layer, except when break lines are used without a tip-side break; there the empty branch
        ' leaves the outline layer active.
        If bln先端穴使用 Then 'ピンの先端穴を描く
            If bln断面使用 And Not bln先端側断面 Then
            ElseIf gstuオプション.bln図面内部線レイヤー使用 Then
                str出力データ = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図面内部線レイヤー名 & vbCr & vbCr
                MSG送信(LthWnd, str出力データ)
                str出力データ = "CELTSCALE" & vbCr & gstuオプション.sng図面内部線線種尺度.ToString("0.####") & vbCr
                MSG送信(LthWnd, str出力データ)
            End If
            ' Corners shorten the straight walls: the front corner moves the start in by its size,
            ' and the back corner pulls the end back by its size.
            If byt先先角種類 = 0 Then
                sng始点X = sng開始基準X
            Else
                sng始点X = sng開始基準X + int向き * sng先先角の大きさ
            End If
            If byt先奥角種類 = 0 Then
                sng終点X = sng開始基準X + int向き * sng先端穴長さ
            Else
                sng終点X = sng開始基準X + int向き * (sng先端穴長さ - sng先奥角の大きさ)
            End If
            sng先端側上辺Y = sng基準中心Y + sng先端穴径 * 0.5
            sng先端側下辺Y = sng基準中心Y - sng先端穴径 * 0.5
            str出力データ = strLINE & sng始点X.ToString("0.####") & "," & sng先端側上辺Y.ToString("0.####") & vbCr & _
                sng終点X.ToString("0.####") & "," & sng先端側上辺Y.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, str出力データ)
            str出力データ = strLINE & sng始点X.ToString("0.####") & "," & sng先端側下辺Y.ToString("0.####") & vbCr & _
                sng終点X.ToString("0.####") & "," & sng先端側下辺Y.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, str出力データ)
            bln出力 = True
            ' The bottom line is skipped where the tip hole opens straight into a wider bore, that
            ' is, where their lengths add up to 全長 and the bore is larger.
            If bln中繰り使用 AndAlso (sng先端穴長さ + sng中繰り長さ = stu軸チェック.sng全長 And sng先端穴径 < sng中繰り径) Then
                bln出力 = False
            End If
            If bln出力 Then
                ' With a back corner, the bottom line sits at the full depth and is shorter by the
                ' corner size on each half. A diameter of 10 with a corner of 1 runs from 4 below
                ' the centre to 4 above.
                If byt先奥角種類 > 0 Then
                    sng終点X = sng開始基準X + int向き * sng先端穴長さ
                    sng先端側上辺Y = sng基準中心Y + (sng先端穴径 * 0.5 - sng先奥角の大きさ)
                    sng先端側下辺Y = sng基準中心Y - (sng先端穴径 * 0.5 - sng先奥角の大きさ)
                End If
                ' A hole as long as the shaft has no bottom to draw.
                If sng先端穴長さ < stu軸チェック.sng全長 Then
                    str出力データ = strLINE & sng終点X.ToString("0.####") & "," & sng先端側上辺Y.ToString("0.####") & vbCr & _
                        sng終点X.ToString("0.####") & "," & sng先端側下辺Y.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                End If
            End If
            ' Front corner at the mouth of the hole. Type 1 is a straight chamfer from the wall at
            ' the corner size to the face at radius plus size. Other types draw a quarter arc of
            ' that radius centred at (size, radius + size); for diameter 10 and size 1, that is
            ' centre (1, 6) joining (0, 6) and (1, 5).
            If byt先先角種類 > 0 Then
                sng角始X = sng開始基準X + int向き * sng先先角の大きさ
                sng角終X = sng開始基準X
                sng角始上Y = sng基準中心Y + sng先端穴径 * 0.5
                sng角始下Y = sng基準中心Y - sng先端穴径 * 0.5
                sng角終上Y = sng基準中心Y + (sng先端穴径 * 0.5 + sng先先角の大きさ)
                sng角終下Y = sng基準中心Y - (sng先端穴径 * 0.5 + sng先先角の大きさ)
                If byt先先角種類 = 1 Then
                    str出力データ = "_LINE" & vbCr & sng角始X.ToString("0.####") & "," & sng角始上Y.ToString("0.####") & vbCr & _
                        sng角終X.ToString("0.####") & "," & sng角終上Y.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                    str出力データ = "_LINE" & vbCr & sng角始X.ToString("0.####") & "," & sng角始下Y.ToString("0.####") & vbCr & _
                        sng角終X.ToString("0.####") & "," & sng角終下Y.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                Else
                    sng円弧中心X = sng角始X
                    sng円弧中心上Y = sng角終上Y
                    sng円弧中心下Y = sng角終下Y
                    ' As with the outline corners, the point order selects the arc and is reversed
                    ' for the other direction and for the lower half.
                    If Not bln軸の向き Then
                        sng座標X1 = sng角終X
                        sng座標Y1 = sng角終上Y
                        sng座標X2 = sng角始X
                        sng座標Y2 = sng角始上Y
                    Else
                        sng座標X1 = sng角始X
                        sng座標Y1 = sng角始上Y
                        sng座標X2 = sng角終X
                        sng座標Y2 = sng角終上Y
                    End If
                    str出力データ = "_ARC" & vbCr & "C" & vbCr & sng円弧中心X.ToString("0.####") & "," & sng円弧中心上Y.ToString("0.####") & vbCr & _
                        sng座標X1.ToString("0.####") & "," & sng座標Y1.ToString("0.####") & vbCr & _
                        sng座標X2.ToString("0.####") & "," & sng座標Y2.ToString("0.####") & vbCr
                    MSG送信(LthWnd, str出力データ)
                    If Not bln軸の向き Then
                        sng座標X1 = sng角始X
                        sng座標Y1 = sng角始下Y
                        sng座標X2 = sng角終X
                        sng座標Y2 = sng角終下Y
                    Else
                        sng座標X1 = sng角終X
                        sng座標Y1 = sng角終下Y
                        sng座標X2 = sng角始X
                        sng座標Y2 = sng角始下Y
                    End If
                    str出力データ = "_ARC" & vbCr & "C" & vbCr & sng円弧中心X.ToString("0.####") & "," & sng円弧中心下Y.ToString("0.####") & vbCr & _
                        sng座標X1.ToString("0.####") & "," & sng座標Y1.ToString("0.####") & vbCr & _
                        sng座標X2.ToString("0.####") & "," & sng座標Y2.ToString("0.####") & vbCr
                    MSG送信(LthWnd, str出力データ)
                End If
            End If
            ' Back corner at the bottom of the hole. Where a bottom is drawn, the corner turns
            ' inward to radius minus size. Where the hole opens into a wider bore or runs the full
            ' length, it turns outward to radius plus size.
            If byt先奥角種類 > 0 Then
                sng角始X = sng開始基準X + int向き * (sng先端穴長さ - sng先奥角の大きさ)
                sng角終X = sng開始基準X + int向き * sng先端穴長さ
                sng角始上Y = sng基準中心Y + sng先端穴径 * 0.5
                sng角始下Y = sng基準中心Y - sng先端穴径 * 0.5
                bln出力 = True
                If bln中繰り使用 Then
                    If sng先端穴長さ + sng中繰り長さ = stu軸チェック.sng全長 Then
                        If sng先端穴径 < sng中繰り径 Then
                            bln出力 = False
                        End If
                    End If
                ElseIf sng先端穴長さ = stu軸チェック.sng全長 Then
                    bln出力 = False
                End If
                If bln出力 Then
                    sng角終上Y = sng基準中心Y + (sng先端穴径 * 0.5 - sng先奥角の大きさ)
                    sng角終下Y = sng基準中心Y - (sng先端穴径 * 0.5 - sng先奥角の大きさ)
                Else
                    sng角終上Y = sng基準中心Y + (sng先端穴径 * 0.5 + sng先奥角の大きさ)
                    sng角終下Y = sng基準中心Y - (sng先端穴径 * 0.5 + sng先奥角の大きさ)
                End If
                If byt先奥角種類 = 1 Then
                    str出力データ = "_LINE" & vbCr & sng角始X.ToString("0.####") & "," & sng角始上Y.ToString("0.####") & vbCr & _
                        sng角終X.ToString("0.####") & "," & sng角終上Y.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                    str出力データ = "_LINE" & vbCr & sng角始X.ToString("0.####") & "," & sng角始下Y.ToString("0.####") & vbCr & _
                        sng角終X.ToString("0.####") & "," & sng角終下Y.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                Else
                    sng円弧中心X = sng角始X
                    sng円弧中心上Y = sng角終上Y
                    sng円弧中心下Y = sng角終下Y
                    ' The arc order depends on both direction and bln出力, because the inward and
                    ' outward cases put the arc centre on opposite sides of the wall.
                    If bln軸の向き And bln出力 Or Not bln軸の向き And Not bln出力 Then
                        sng座標X1 = sng角始X
                        sng座標Y1 = sng角始上Y
                        sng座標X2 = sng角終X
                        sng座標Y2 = sng角終上Y
                    Else
                        sng座標X1 = sng角終X
                        sng座標Y1 = sng角終上Y
                        sng座標X2 = sng角始X
                        sng座標Y2 = sng角始上Y
                    End If
                    str出力データ = "_ARC" & vbCr & "C" & vbCr & sng円弧中心X.ToString("0.####") & "," & sng円弧中心上Y.ToString("0.####") & vbCr & _
                        sng座標X1.ToString("0.####") & "," & sng座標Y1.ToString("0.####") & vbCr & _
                        sng座標X2.ToString("0.####") & "," & sng座標Y2.ToString("0.####") & vbCr
                    MSG送信(LthWnd, str出力データ)
                    If bln軸の向き And Not bln出力 Or Not bln軸の向き And bln出力 Then
                        sng座標X1 = sng角始X
                        sng座標Y1 = sng角始下Y
                        sng座標X2 = sng角終X
                        sng座標Y2 = sng角終下Y
                    Else
                        sng座標X1 = sng角終X
                        sng座標Y1 = sng角終下Y
                        sng座標X2 = sng角始X
                        sng座標Y2 = sng角始下Y
                    End If
                    str出力データ = "_ARC" & vbCr & "C" & vbCr & sng円弧中心X.ToString("0.####") & "," & sng円弧中心下Y.ToString("0.####") & vbCr & _
                        sng座標X1.ToString("0.####") & "," & sng座標Y1.ToString("0.####") & vbCr & _
                        sng座標X2.ToString("0.####") & "," & sng座標Y2.ToString("0.####") & vbCr
                    MSG送信(LthWnd, str出力データ)
                End If
            End If
            ' Back to the outline layer for the sections that follow.
            If gstuオプション.bln図形線レイヤー使用 Then
                str出力データ = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
                MSG送信(LthWnd, str出力データ)
                str出力データ = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
                MSG送信(LthWnd, str出力データ)
            End If
        End If
        ' Far-end bore, measured back from 全長. Its walls run from the far face (moved in by the
        ' front corner) to 全長 - 中繰り長さ (moved out by the back corner). In a shortened view they are
        ' shifted back by 短縮幅, since the bore sits at the far end.
        If bln中繰り使用 Then '******中繰り******
            ' Empty branch: with break lines in use, the layer changes only when a far-end break
            ' exists and the bore begins at or beyond sng逆端面距離. Without break lines, the option
            ' alone decides.
            If bln断面使用 And (Not bln逆側断面 Or bln逆側断面 And stu軸チェック.sng全長 - sng中繰り長さ < sng逆端面距離) Then
            ElseIf gstuオプション.bln図面内部線レイヤー使用 Then
                str出力データ = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図面内部線レイヤー名 & vbCr & vbCr
                MSG送信(LthWnd, str出力データ)
                str出力データ = "CELTSCALE" & vbCr & gstuオプション.sng図面内部線線種尺度.ToString("0.####") & vbCr
                MSG送信(LthWnd, str出力データ)
            End If
            If byt中先角種類 = 0 Then
                sng始点X = sng開始基準X + int向き * stu軸チェック.sng全長
            Else
                sng始点X = sng開始基準X + int向き * (stu軸チェック.sng全長 - sng中先角の大きさ)
            End If
            If byt中奥角種類 = 0 Then
                sng終点X = sng開始基準X + int向き * (stu軸チェック.sng全長 - sng中繰り長さ)
            Else
                sng終点X = sng開始基準X + int向き * (stu軸チェック.sng全長 - (sng中繰り長さ - sng中奥角の大きさ))
            End If
            If bln短縮表示 Then
                sng始点X = sng始点X - sng短縮幅
                sng終点X = sng終点X - sng短縮幅
            End If
            sng先端側上辺Y = sng基準中心Y + sng中繰り径 * 0.5
            sng先端側下辺Y = sng基準中心Y - sng中繰り径 * 0.5
            str出力データ = strLINE & sng始点X.ToString("0.####") & "," & sng先端側上辺Y.ToString("0.####") & vbCr & _
                sng終点X.ToString("0.####") & "," & sng先端側上辺Y.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, str出力データ)
            str出力データ = strLINE & sng始点X.ToString("0.####") & "," & sng先端側下辺Y.ToString("0.####") & vbCr & _
                sng終点X.ToString("0.####") & "," & sng先端側下辺Y.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, str出力データ)
            bln出力 = True
            ' No bottom line where the bore opens into a wider tip hole, mirroring the tip-hole
            ' rule.
            If bln先端穴使用 AndAlso (sng先端穴長さ + sng中繰り長さ = stu軸チェック.sng全長 And sng中繰り径 < sng先端穴径) Then
                bln出力 = False
            End If
            If bln出力 Then
                If byt中奥角種類 > 0 Then
                    sng終点X = sng開始基準X + int向き * (stu軸チェック.sng全長 - sng中繰り長さ)
                    sng先端側上辺Y = sng基準中心Y + (sng中繰り径 * 0.5 - sng中奥角の大きさ)
                    sng先端側下辺Y = sng基準中心Y - (sng中繰り径 * 0.5 - sng中奥角の大きさ)
                    If stu軸チェック.bln短縮表示 Then
                        sng終点X = sng終点X - sng短縮幅
                    End If
                End If
                ' A bore through the whole shaft has neither a bottom nor a cone.
                If sng中繰り長さ < stu軸チェック.sng全長 Then
                    str出力データ = strLINE & sng終点X.ToString("0.####") & "," & sng先端側上辺Y.ToString("0.####") & vbCr & _
                        sng終点X.ToString("0.####") & "," & sng先端側下辺Y.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                    ' Drill cone runs from the bottom line toward the start, sngドリル深さ long. It
                    ' narrows from the drill diameter to a point, or to sng中径 when cut flat. With
                    ' diameter 16 and depth 4.616, the walls run from 8 either side at the bottom
                    ' to the centre, 4.616 further in.
                    If blnドリル先端 Then 'ドリル先端
                        sng始点X = sng終点X - int向き * sngドリル深さ
                        If bln中径 Then
                            sng先端側上辺Y = sng基準中心Y + sng中径 * 0.5
                            sng先端側下辺Y = sng基準中心Y - sng中径 * 0.5
                        Else
                            sng先端側上辺Y = sng基準中心Y
                            sng先端側下辺Y = sng基準中心Y
                        End If
                        sng根元側上辺Y = sng基準中心Y + sngドリル径 * 0.5
                        sng根元側下辺Y = sng基準中心Y - sngドリル径 * 0.5
                        str出力データ = strLINE & sng始点X.ToString("0.####") & "," & sng先端側上辺Y.ToString("0.####") & vbCr & _
                            sng終点X.ToString("0.####") & "," & sng根元側上辺Y.ToString("0.####") & vbCr & vbCr
                        MSG送信(LthWnd, str出力データ)
                        str出力データ = strLINE & sng始点X.ToString("0.####") & "," & sng先端側下辺Y.ToString("0.####") & vbCr & _
                            sng終点X.ToString("0.####") & "," & sng根元側下辺Y.ToString("0.####") & vbCr & vbCr
                        MSG送信(LthWnd, str出力データ)
                    End If
                End If
            End If
            ' Front corner at the far face, built like the tip hole's front corner but measured
            ' back from 全長.
            If byt中先角種類 > 0 Then
                sng角始X = sng開始基準X + int向き * (stu軸チェック.sng全長 - sng中先角の大きさ)
                sng角終X = sng開始基準X + int向き * stu軸チェック.sng全長
                If stu軸チェック.bln短縮表示 Then
                    sng角始X = sng角始X - sng短縮幅
                    sng角終X = sng角終X - sng短縮幅
                End If
                sng角始上Y = sng基準中心Y + sng中繰り径 * 0.5
                sng角始下Y = sng基準中心Y - sng中繰り径 * 0.5
                sng角終上Y = sng基準中心Y + (sng中繰り径 * 0.5 + sng中先角の大きさ)
                sng角終下Y = sng基準中心Y - (sng中繰り径 * 0.5 + sng中先角の大きさ)
                If byt中先角種類 = 1 Then
                    str出力データ = "_LINE" & vbCr & sng角始X.ToString("0.####") & "," & sng角始上Y.ToString("0.####") & vbCr & _
                        sng角終X.ToString("0.####") & "," & sng角終上Y.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                    str出力データ = "_LINE" & vbCr & sng角始X.ToString("0.####") & "," & sng角始下Y.ToString("0.####") & vbCr & _
                        sng角終X.ToString("0.####") & "," & sng角終下Y.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                Else
                    sng円弧中心X = sng角始X
                    sng円弧中心上Y = sng角終上Y
                    sng円弧中心下Y = sng角終下Y
                    If Not bln軸の向き Then
                        sng座標X1 = sng角始X
                        sng座標Y1 = sng角始上Y
                        sng座標X2 = sng角終X
                        sng座標Y2 = sng角終上Y
                    Else
                        sng座標X1 = sng角終X
                        sng座標Y1 = sng角終上Y
                        sng座標X2 = sng角始X
                        sng座標Y2 = sng角始上Y
                    End If
                    str出力データ = "_ARC" & vbCr & "C" & vbCr & sng円弧中心X.ToString("0.####") & "," & sng円弧中心上Y.ToString("0.####") & vbCr & _
                        sng座標X1.ToString("0.####") & "," & sng座標Y1.ToString("0.####") & vbCr & _
                        sng座標X2.ToString("0.####") & "," & sng座標Y2.ToString("0.####") & vbCr
                    MSG送信(LthWnd, str出力データ)
                    If Not bln軸の向き Then
                        sng座標X1 = sng角終X
                        sng座標Y1 = sng角終下Y
                        sng座標X2 = sng角始X
                        sng座標Y2 = sng角始下Y
                    Else
                        sng座標X1 = sng角始X
                        sng座標Y1 = sng角始下Y
                        sng座標X2 = sng角終X
                        sng座標Y2 = sng角終下Y
                    End If
                    str出力データ = "_ARC" & vbCr & "C" & vbCr & sng円弧中心X.ToString("0.####") & "," & sng円弧中心下Y.ToString("0.####") & vbCr & _
                        sng座標X1.ToString("0.####") & "," & sng座標Y1.ToString("0.####") & vbCr & _
                        sng座標X2.ToString("0.####") & "," & sng座標Y2.ToString("0.####") & vbCr
                    MSG送信(LthWnd, str出力データ)
                End If
            End If
            ' Back corner at the bottom of the bore. It turns inward where the bottom line is
            ' drawn, and outward where the bore meets a wider tip hole or runs the full length.
            ' The arc order is set by direction and by which way the corner turns.
            If byt中奥角種類 > 0 Then
                sng角始X = sng開始基準X + int向き * (stu軸チェック.sng全長 - (sng中繰り長さ - sng中奥角の大きさ))
                sng角終X = sng開始基準X + int向き * (stu軸チェック.sng全長 - sng中繰り長さ)
                If stu軸チェック.bln短縮表示 Then
                    sng角始X = sng角始X - sng短縮幅
                    sng角終X = sng角終X - sng短縮幅
                End If
                sng角始上Y = sng基準中心Y + sng中繰り径 * 0.5
                sng角始下Y = sng基準中心Y - sng中繰り径 * 0.5
                bln出力 = True
                If bln先端穴使用 Then
                    If sng先端穴長さ + sng中繰り長さ = stu軸チェック.sng全長 And sng中繰り径 < sng先端穴径 Then
                        bln出力 = False
                    End If
                ElseIf sng中繰り長さ = stu軸チェック.sng全長 Then
                    bln出力 = False
                End If
                If bln出力 Then
                    sng角終上Y = sng基準中心Y + (sng中繰り径 * 0.5 - sng中奥角の大きさ)
                    sng角終下Y = sng基準中心Y - (sng中繰り径 * 0.5 - sng中奥角の大きさ)
                Else
                    sng角終上Y = sng基準中心Y + (sng中繰り径 * 0.5 + sng中奥角の大きさ)
                    sng角終下Y = sng基準中心Y - (sng中繰り径 * 0.5 + sng中奥角の大きさ)
                End If
                If byt中奥角種類 = 1 Then
                    str出力データ = "_LINE" & vbCr & sng角始X.ToString("0.####") & "," & sng角始上Y.ToString("0.####") & vbCr & _
                        sng角終X.ToString("0.####") & "," & sng角終上Y.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                    str出力データ = "_LINE" & vbCr & sng角始X.ToString("0.####") & "," & sng角始下Y.ToString("0.####") & vbCr & _
                        sng角終X.ToString("0.####") & "," & sng角終下Y.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, str出力データ)
                Else
                    sng円弧中心X = sng角始X
                    sng円弧中心上Y = sng角終上Y
                    sng円弧中心下Y = sng角終下Y
                    If Not bln軸の向き And bln出力 Or bln軸の向き And Not bln出力 Then
                        sng座標X1 = sng角始X
                        sng座標Y1 = sng角始上Y
                        sng座標X2 = sng角終X
                        sng座標Y2 = sng角終上Y
                    Else
                        sng座標X1 = sng角終X
                        sng座標Y1 = sng角終上Y
                        sng座標X2 = sng角始X
                        sng座標Y2 = sng角始上Y
                    End If
                    str出力データ = "_ARC" & vbCr & "C" & vbCr & sng円弧中心X.ToString("0.####") & "," & sng円弧中心上Y.ToString("0.####") & vbCr & _
                        sng座標X1.ToString("0.####") & "," & sng座標Y1.ToString("0.####") & vbCr & _
                        sng座標X2.ToString("0.####") & "," & sng座標Y2.ToString("0.####") & vbCr
                    MSG送信(LthWnd, str出力データ)
                    If Not bln軸の向き And Not bln出力 Or bln軸の向き And bln出力 Then
                        sng座標X1 = sng角始X
                        sng座標Y1 = sng角始下Y
                        sng座標X2 = sng角終X
                        sng座標Y2 = sng角終下Y
                    Else
                        sng座標X1 = sng角終X
                        sng座標Y1 = sng角終下Y
                        sng座標X2 = sng角始X
                        sng座標Y2 = sng角始下Y
                    End If
                    str出力データ = "_ARC" & vbCr & "C" & vbCr & sng円弧中心X.ToString("0.####") & "," & sng円弧中心下Y.ToString("0.####") & vbCr & _
                        sng座標X1.ToString("0.####") & "," & sng座標Y1.ToString("0.####") & vbCr & _
                        sng座標X2.ToString("0.####") & "," & sng座標Y2.ToString("0.####") & vbCr
                    MSG送信(LthWnd, str出力データ)
                End If
            End If
            ' Restores the outline layer under the same break-line test as above, and only when
            ' ハメ使用 is off.
            If bln断面使用 And (Not bln逆側断面 Or bln逆側断面 And stu軸チェック.sng全長 - sng中繰り長さ < sng逆端面距離) Then
            ElseIf Not stu軸チェック.blnハメ使用 And gstuオプション.bln図形線レイヤー使用 Then
                str出力データ = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
                MSG送信(LthWnd, str出力データ)
                str出力データ = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
                MSG送信(LthWnd, str出力データ)
            End If
        End If
        If basWinAPI.GetInputState() <> 0 Then Application.DoEvents()
        If gblnキャンセル Then
            軸出力_側面 = False
            GoTo HEED
        End If
        '軸穴テーブル接続
        adpデータ = New OleDbDataAdapter("SELECT * FROM TM_軸穴 WHERE 図形番号 = " & lng図形番号 & " ORDER BY 番号;", Connection)
        adpデータ.Fill(DataSet, "TM_軸穴")
        dvデータ.Table = DataSet.Tables("TM_軸穴")
        ' Hole rows are read in 番号 order, and byt穴数 ends as the largest 番号 seen, which bounds the
        ' base-line pass below.
        For lngLOOP = 0 To dvデータ.Count - 1
            drvデータ = dvデータ(lngLOOP)
            uf穴.int番号 = drvデータ("番号")
            If uf穴.int番号 > byt穴数 Then byt穴数 = uf穴.int番号
            uf穴.lng軸径番号 = drvデータ("軸径番号")
            uf穴.bln向き = drvデータ("向き")
            uf穴.sngPCD = drvデータ("PCD")
            uf穴.byt穴数 = drvデータ("穴数")
            uf穴.sng開始角度 = drvデータ("開始角度")
            uf穴.byt種類 = drvデータ("種類")
            uf穴.byt形状 = drvデータ("形状")
            uf穴.byt基準サイズ = drvデータ("基準サイズ")
            uf穴.sng数値1 = drvデータ("数値1")
            uf穴.sng数値2 = drvデータ("数値2")
            uf穴.sng数値3 = drvデータ("数値3")
            uf穴.sng数値4 = drvデータ("数値4")
            lng軸径 = 0
            sng始点X = sng開始基準X
            ' Finds the hole's segment while accumulating X. 向き False places the hole at the
            ' segment's tip-side start, and True at its root-side end. With lengths 20 and 50, a
            ' hole on 番号 2 starts at 20 or at 70 from the start. lng軸径 is left on the matching row
            ' for the depth walk below.
            For lng軸径 = 0 To dv軸径.Count - 1
                If dv軸径(lng軸径)("番号") = uf穴.lng軸径番号 Then
                    If uf穴.bln向き Then
                        sng始点X = sng始点X + int向き * dv軸径(lng軸径)("長さ")
                    End If
                    Exit For
                End If
                sng始点X = sng始点X + int向き * dv軸径(lng軸径)("長さ")
            Next
            ' A 軸径番号 missing from the segment table is reported, and End then stops the whole
            ' application, not only this function.
            If lng軸径 > dv軸径.Count - 1 Then
                Result = MsgBox("軸穴テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
                End
            End If
            ' Helper lines are drawn, except when break lines are used and the hole lies past the
            ' tip-side break (or anywhere, if there is none) and before the far-end break.
            bln補助線出力 = True
            If bln断面使用 AndAlso (Not bln先端側断面 Or bln先端側断面 And Math.Abs(sng始点X - sng開始基準X) > sng先端側断面位置) Then
                bln補助線出力 = False
                If bln逆側断面 And Math.Abs(sng始点X - sng開始基準X) >= sng逆側断面位置 Then
                    bln補助線出力 = True
                End If
            End If
            ' Holes past the start of the shortened range move back by its width. This test
            ' compares raw X values.
            If bln短縮表示 And sng始点X > sng開始基準X + int向き * stu軸チェック.sng短縮表示開始 Then
                sng始点X = sng始点X - sng短縮幅
            End If
            ' Stored before 向き is flipped for right-hand shafts. The slot index is the hole 番号, so
            ' it must be 0 to 10.
            uf基準線(uf穴.int番号).bln向き = uf穴.bln向き
            uf基準線(uf穴.int番号).sng開始X = sng始点X
            ' Centre holes sit on the axis, so their base line is recorded with PCD 0 whatever the
            ' table holds.
            If uf穴.byt種類 = gcon穴_センター穴 Then
                uf基準線(uf穴.int番号).sngPCD = 0
            Else
                uf基準線(uf穴.int番号).sngPCD = uf穴.sngPCD
            End If
            ' sng座標X1 is the through length handed to ネジ穴出力. It stays 0 for hole types not listed
            ' below.
            sng座標X1 = 0
            sng終点X = sng始点X
            If Not uf穴.bln向き Then
                ' A hole on the first segment whose PCD lies inside the tip hole starts where the
                ' tip hole ends. sng終点X was already set, so the through length loses the tip-hole
                ' length.
                If uf穴.lng軸径番号 = 1 And bln先端穴使用 And uf穴.sngPCD < sng先端穴径 Then
                    sng始点X = sng始点X + int向き * sng先端穴長さ
                End If
                Select Case uf穴.byt種類
                    Case gcon穴_貫通ネジ穴, gcon穴_貫通穴, gcon穴_沈め穴, gcon穴_皿ビス沈め穴, gcon穴_テーパプラグ
                        ' Through holes run forward while each segment's tip radius is at least
                        ' half the PCD. With radii 10, 10, 6, lengths 20, 50, 30 and PCD 14, the
                        ' walk adds 20 and 50 and stops at radius 6, giving 70. If it runs off the
                        ' end into a bore wider than the PCD, the bore length is taken off.
                        Do While lng軸径 <= dv軸径.Count - 1
                            If dv軸径(lng軸径)("先端側径") < uf穴.sngPCD * 0.5 Then Exit Do
                            sng終点X = sng終点X + int向き * dv軸径(lng軸径)("長さ")
                            lng軸径 = lng軸径 + 1
                        Loop
                        If bln中繰り使用 And lng軸径 > dv軸径.Count - 1 AndAlso uf穴.sngPCD < sng中繰り径 Then
                            sng終点X = sng終点X - int向き * sng中繰り長さ
                        End If
                        sng座標X1 = Math.Abs(sng終点X - sng始点X)
                End Select
            Else
                ' Holes from the root side start before a wider bore on the last segment and walk
                ' backward using root radii. They lose the tip-hole length if they reach the start
                ' inside a wider tip hole.
                If uf穴.lng軸径番号 = dv軸径(dv軸径.Count - 1)("番号") And bln中繰り使用 And uf穴.sngPCD < sng中繰り径 Then
                    sng始点X = sng始点X - int向き * sng中繰り長さ
                End If
                int逆向き = -1 * int向き
                Select Case uf穴.byt種類
                    Case gcon穴_貫通ネジ穴, gcon穴_貫通穴, gcon穴_沈め穴, gcon穴_皿ビス沈め穴, gcon穴_テーパプラグ
                        Do While lng軸径 >= 0
                            If dv軸径(lng軸径)("根元側径") < uf穴.sngPCD * 0.5 Then Exit Do
                            sng終点X = sng終点X + int逆向き * dv軸径(lng軸径)("長さ")
                            lng軸径 = lng軸径 - 1
                        Loop
                        If bln先端穴使用 And lng軸径 < 0 AndAlso uf穴.sngPCD < sng先端穴径 Then
                            sng終点X = sng終点X - int逆向き * sng先端穴長さ
                        End If
                        sng座標X1 = Math.Abs(sng終点X - sng始点X)
                End Select
            End If
            ' Right-hand shafts draw mirrored, so the direction handed to ネジ穴出力 is flipped. uf基準線
            ' already holds the unflipped value.
            If bln軸の向き Then
                If uf穴.bln向き Then
                    uf穴.bln向き = False
                Else
                    uf穴.bln向き = True
                End If
            End If
            ネジ穴出力(LthWnd, uf穴, sng始点X, sng基準中心Y, sng座標X1, bln短縮表示, sng短縮幅, stu軸チェック.sng短縮線幅, sng中央位置X, bln基準線出力, sng余分長さ, uf基準線(uf穴.int番号).bln上出力済み, uf基準線(uf穴.int番号).bln下出力済み, uf基準線(uf穴.int番号).sng距離, bln補助線出力)
            lng軸径 = lng軸径 + 1
            basWinAPI.SleepWait(0)
            If basWinAPI.GetInputState() <> 0 Then Application.DoEvents()
            ' A cancel here jumps out without assigning the result, leaving the function's default
            ' of False.
            If gblnキャンセル Then GoTo HEED
        Next
        If basWinAPI.GetInputState() <> 0 Then Application.DoEvents()
        If gblnキャンセル Then
            軸出力_側面 = False
            GoTo HEED
        End If
        '穴の基準線
        If byt穴数 > 0 Then
            ' Holes sharing a start X and PCD would draw the same base line, so each slot is
            ' merged with every later matching slot. If the later slot has a side already marked
            ' drawn, this slot's side is marked drawn too. Otherwise the later side is marked
            ' drawn, and this slot keeps the longer distance.
            For bytLOOP = 1 To byt穴数
                uf比較基準線.bln向き = uf基準線(bytLOOP).bln向き
                uf比較基準線.sngPCD = uf基準線(bytLOOP).sngPCD
                uf比較基準線.sng開始X = uf基準線(bytLOOP).sng開始X
                uf比較基準線.sng距離 = uf基準線(bytLOOP).sng距離
                uf比較基準線.bln上出力済み = uf基準線(bytLOOP).bln上出力済み
                uf比較基準線.bln下出力済み = uf基準線(bytLOOP).bln下出力済み
                If bytLOOP < byt穴数 Then
                    For byt比較 = bytLOOP + 1 To byt穴数
                        If uf比較基準線.sng開始X = uf基準線(byt比較).sng開始X And uf比較基準線.sngPCD = uf基準線(byt比較).sngPCD Then
                            If Not uf比較基準線.bln上出力済み Or Not uf基準線(byt比較).bln上出力済み Then
                                If uf基準線(byt比較).bln上出力済み Then
                                    uf比較基準線.bln上出力済み = True
                                Else
                                    If Not uf比較基準線.bln上出力済み And uf比較基準線.sng距離 < uf基準線(byt比較).sng距離 Then
                                        uf比較基準線.sng距離 = uf基準線(byt比較).sng距離
                                    End If
                                    uf基準線(byt比較).bln上出力済み = True
                                End If
                            End If
                            If Not uf比較基準線.bln下出力済み Or Not uf基準線(byt比較).bln下出力済み Then
                                If uf基準線(byt比較).bln下出力済み Then
                                    uf比較基準線.bln下出力済み = True
                                Else
                                    If Not uf比較基準線.bln下出力済み And uf比較基準線.sng距離 < uf基準線(byt比較).sng距離 Then
                                        uf比較基準線.sng距離 = uf基準線(byt比較).sng距離
                                    End If
                                    uf基準線(byt比較).bln下出力済み = True
                                End If
                            End If
                        End If
                    Next
                End If
                ' Draws each side still undrawn at PCD/2 above or below the centre. It runs from
                ' 余分長さ behind the start to 余分長さ past the distance, in the drawing direction for 向き
                ' False and opposite for 向き True.
                If Not uf比較基準線.bln上出力済み Or Not uf比較基準線.bln下出力済み Then
                    If Not uf比較基準線.bln向き Then
                        int逆向き = int向き
                    Else
                        int逆向き = -1 * int向き
                    End If
                    sng始点X = uf比較基準線.sng開始X - int逆向き * sng余分長さ
                    sng終点X = uf比較基準線.sng開始X + int逆向き * (uf比較基準線.sng距離 + sng余分長さ)
                    If Not uf比較基準線.bln上出力済み Then
                        sng座標Y1 = sng基準Y + uf比較基準線.sngPCD * 0.5
                        ネジ線出力(LthWnd, uf比較基準線.sng開始X, sng座標Y1, sng始点X, 0, sng終点X, 0, False, bln短縮表示, sng短縮幅, stu軸チェック.sng短縮線幅, sng中央位置X, gcon線種類_基準線)
                    End If
                    If Not uf比較基準線.bln下出力済み Then
                        sng座標Y1 = sng基準Y - uf比較基準線.sngPCD * 0.5
                        ネジ線出力(LthWnd, uf比較基準線.sng開始X, sng座標Y1, sng始点X, 0, sng終点X, 0, False, bln短縮表示, sng短縮幅, stu軸チェック.sng短縮線幅, sng中央位置X, gcon線種類_基準線)
                    End If
                End If
            Next
        End If
        軸ナット下ネジとキー出力(LthWnd, lng図形番号, bln軸の向き, sng開始基準X, sng基準中心Y)
        ' Dimensions come last, and their result does not affect this function's return value.
        If bln寸法使用 Then
            bln結果 = 軸出力_側面寸法(LthWnd, sng基準X, sng基準Y, lng図形番号, stu軸チェック)
        End If
        軸出力_側面 = True
' Every early exit jumps here, so the result is whatever was assigned before the jump, False by
' default.
HEED:
    End Function
End Module

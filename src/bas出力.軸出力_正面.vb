' Draws the end-on front view of one shaft figure into a CAD window by sending command strings to
' LthWnd through MSG送信. The single function reads the figure's settings row, then works through a
' fixed order: tip-hole circles, one circle per outward step of the diameter table, holes on their
' pitch circles with baselines, PCD dimensions and leaders, under-nut keys, keyways, D-cut flats,
' and finally the center crosshair. All queries fill one DataSet over one connection. The diameter
' view loaded early is reused by every later section to find the steps lying in front of a
' feature. Each section checks gblnキャンセル after pumping pending input, and every early exit leaves
' the result False.
Partial Module bas出力

    ''' <summary>
    ''' Returns True only when every section has been sent. A missing settings row, an empty
    ''' diameter table, a failed style setup or a cancel returns False partway through, with the
    ''' commands sent so far already drawn. lng図形番号 selects the rows in every per-figure table.
    ''' stu軸チェック supplies total length, largest diameter, the offset to the front view and the
    ''' attached-output settings. A hole row whose 軸径番号 matches no diameter row ends the whole
    ''' application through End.
    ''' </summary>
    Public Function 軸出力_正面(ByVal LthWnd As Long, _
                            ByVal sng基準X As Single, ByVal sng基準Y As Single, ByVal lng図形番号 As Long, _
                            ByVal stu軸チェック As 軸チェック用) As Boolean

        Dim i As Integer
        Dim j As Integer

        ' One connection serves all five adapters; DataAdapter.Fill opens it when it is closed and
        ' closes it again, so it is never opened explicitly here.
        Dim cnn As New OleDb.OleDbConnection
        '寸法テーブルレコードセット
        Dim ads寸法 As OleDb.OleDbDataAdapter
        '軸径テーブルレコードセット
        Dim ads軸径 As OleDb.OleDbDataAdapter
        Dim ads軸穴 As OleDb.OleDbDataAdapter
        ' Receives one DataTable per query, named after its source table; the views below are
        ' pointed at these tables by that name.
        Dim dts図面 As New DataSet

        ' Index into dv軸径, set by the matching loops to the diameter row whose 番号 equals a
        ' feature's 軸径番号, then walked backward toward index 0.
        Dim アドレスNo As Long
        ' Loop index shared by every row loop; in the dimension phase the 番号 lookup also leaves it
        ' as the row index used for the label.
        Dim RECNo As Long

        Dim rowCurRow As DataRowView

        Dim dv軸 As New DataView
        Dim dv軸径 As New DataView
        ' Repointed in turn at TM_軸穴, TM_軸ナット下ネジ, TM_軸キー and TM_軸Dカット.
        Dim dv軸穴 As DataView

        Dim sng寸法余分 As Single

        Dim blnオーバー As Boolean

        Dim cmd As String       'CAD送信コマンドバッファー

        Dim int方向 As Integer

        Dim 座標X As Single       '指定座標
        Dim 座標Y As Single       '指定座標

        '寸法パラメータ
        Dim stu寸法情報 As 寸法
        Dim stu引出線情報 As 寸法

        Dim strCAD送信() As String                      'CAD送信データ生成用バッファ

        Dim lng軸穴番号(9) As Long                       '出力した軸穴の番号
        Dim sng軸穴PCD(9) As Single                      '出力した軸穴のPCD
        Dim i平行位置 As Byte                            '出力した軸穴の個数

        Dim sng先端径 As Single                         '該当範囲先端側径
        Dim sng寸法先端 As Single
        Dim sng始点_PCD最大 As Single

        Dim bln軸の向き As Boolean
        Dim bln基準線使用 As Boolean
        Dim bln寸法使用 As Boolean
        Dim bln先端穴使用 As Boolean
        Dim bln中繰り使用 As Boolean
        Dim bln基準線出力 As Boolean

        Dim blnPCD範囲 As Boolean
        Dim blnPCD逃がし As Boolean
        Dim blnCaption As Boolean
        Dim blnPCD出力 As Boolean
        ' Only indexes 1 to 4 are used, one per quadrant; index 0 stays False.
        Dim blnPCD逃がし象限(4) As Boolean         '出力済み象限ならTrue
        Dim bln1 As Boolean
        Dim 下キー出力可能 As Boolean

        ' 0 while the dimension style is the current CAD setting and 1 after the leader style has
        ' been applied, so each style is re-sent only when switching.
        Dim i寸法入力 As Byte
        Dim i象限 As Byte                '対象穴のPCD中心位置が対象となる象限
        Dim i穴番号 As Byte

        Dim Keisu1 As Single
        Dim Keisu2 As Single
        Dim Keisu3 As Single
        Dim Keisu4 As Single
        Dim Keisu5 As Single
        Dim sng基準線用径 As Single
        Dim sngPCD As Single
        Dim sng待避径 As Single

        Dim sng穴径 As Single               '穴径
        Dim sng穴奥行き As Single           '穴の奥行き長さ
        Dim sng中繰り径 As Single
        Dim sng中繰り長さ As Single

        Dim sng開始X As Single
        Dim sng開始Y As Single
        Dim sng開始角度しべり径 As Single

        Dim sng寸法_現在角度 As Single
        Dim sng寸法_始点X As Single
        Dim sng寸法_始点Y As Single
        Dim sng寸法_終点X As Single
        Dim sng寸法_終点Y As Single
        Dim sng寸法_根元X As Single
        Dim sng寸法_根元Y As Single

        '寸法パラメータ
        Dim sng寸法X As Single
        Dim sng寸法Y As Single
        Dim sng寸法X2 As Single
        Dim sng寸法Y2 As Single

        Dim sng文字長さ As Single
        Dim sng文字高さ As Single

        Dim frmダミー変数 As frmダミー

        Dim sng軸径1 As Single

        Dim str作業 As String
        Dim strバッファ As String
        Dim str作業文字 As String

        Dim str名称前文字 As String
        Dim str呼び径 As String
        Dim str名称上文字 As String
        Dim str名称下文字 As String
        Dim str左部コマンド As String
        Dim str左部文字 As String
        Dim str右部文字 As String
        Dim str左部NLコマンド As String

        Dim sng左文字出力位置 As Single
        Dim sng右文字出力位置 As Single

        dv軸穴 = New DataView

        'データベースをオープン
        cnn.ConnectionString = gstr接続文字列
        ' Only the first matching row is read; lng図形番号 is a Long, so the concatenated filter is
        ' always numeric.
        ads寸法 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸 WHERE 図形番号 = " & lng図形番号 & ";", cnn)
        ads寸法.Fill(dts図面, "TM_軸")

        dv軸.Table = dts図面.Tables("TM_軸")
        ' No settings row for the figure: warn and return False before anything is sent.
        If dv軸.Count = 0 Then
            Result = MsgBox("軸テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            Exit Function
        End If

        '最初の一件だけをカレントにする方法がいまいちわからなかったためこの方法をとる
        rowCurRow = dv軸.Item(0)

        bln軸の向き = rowCurRow.Item("軸の向き")    '左 or 右
        bln基準線使用 = rowCurRow.Item("基準線使用")  '基準線出力の有無
        ' Overshoot used for hole baselines and the center crosshair; attached-output mode
        ' replaces it below.
        sng寸法余分 = rowCurRow.Item("余分長さ")

        bln寸法使用 = rowCurRow.Item("寸法使用")
        ' The horizontal and vertical start offsets keep dimension lines and leader text outside
        ' the largest diameter; 寸法間余分 is the gap between successive PCD dimensions.
        sng開始Y = rowCurRow.Item("寸法開始縦余分")
        sng開始X = rowCurRow.Item("寸法開始横余分")
        sng寸法X2 = rowCurRow.Item("寸法間余分")
        bln先端穴使用 = rowCurRow.Item("先端穴使用")
        sng穴径 = rowCurRow.Item("先端穴径")
        sng穴奥行き = rowCurRow.Item("先端穴長さ")

        bln中繰り使用 = rowCurRow.Item("中繰り使用")
        sng中繰り径 = rowCurRow.Item("中繰り径")
        sng中繰り長さ = rowCurRow.Item("中繰り長さ")

        stu寸法情報.str名称 = ""
        ' Dimension and leader styles start from the row and may be replaced wholesale by a shared
        ' 一括寸法 entry below.
        stu寸法情報.sng文字サイズ = rowCurRow.Item("寸法_文字サイズ")
        stu寸法情報.sng文字サイズ尺度 = rowCurRow.Item("寸法_文字サイズ尺度")
        stu寸法情報.sng文字オフセット = rowCurRow.Item("寸法_文字オフセット")
        stu寸法情報.byt矢印種類 = rowCurRow.Item("寸法_矢印種類")
        stu寸法情報.sng寸法線延長長さ = rowCurRow.Item("寸法_寸法線延長長さ")
        stu寸法情報.sng矢印サイズ = rowCurRow.Item("寸法_矢印サイズ")
        stu寸法情報.sng起点オフセット = rowCurRow.Item("寸法_起点オフセット")
        stu寸法情報.sng延長線長さ = rowCurRow.Item("寸法_延長線長さ")

        stu引出線情報.str名称 = ""
        stu引出線情報.sng文字サイズ = rowCurRow.Item("引出線_文字サイズ")
        stu引出線情報.sng文字サイズ尺度 = rowCurRow.Item("引出線_文字サイズ尺度")
        stu引出線情報.sng文字オフセット = rowCurRow.Item("引出線_文字オフセット")

        stu引出線情報.byt矢印種類 = rowCurRow.Item("引出線_矢印種類")

        stu引出線情報.sng矢印サイズ = rowCurRow.Item("引出線_矢印サイズ")


        ' Pumps the message queue only when input is waiting, so a cancel can be picked up at each
        ' check of gblnキャンセル without slowing the output otherwise.
        If GetInputState() <> 0 Then Application.DoEvents()   '他に処理がなければ

        If gblnキャンセル Then
            Exit Function
        End If

        ' The tip-hole depth is capped at the shaft's total length.
        If bln先端穴使用 Then               '軸センター穴
            If sng穴奥行き > stu軸チェック.sng全長 Then
                sng穴奥行き = stu軸チェック.sng全長
            End If
        End If

        ' When the counterbore alone is at least as long as the shaft, it is cut to the full
        ' length and the tip hole is dropped.
        If bln中繰り使用 Then
            If sng中繰り長さ > stu軸チェック.sng全長 Then
                sng中繰り長さ = stu軸チェック.sng全長
                bln先端穴使用 = False
            End If

            If bln先端穴使用 Then               '軸センター穴
                ' Otherwise the tip hole takes only the remaining length, e.g. total 100,
                ' counterbore 80 and hole depth 30 give a hole depth of 20.
                If sng穴奥行き + sng中繰り長さ > stu軸チェック.sng全長 Then
                    sng穴奥行き = stu軸チェック.sng全長 - sng中繰り長さ
                End If
            End If
        End If

        ' bln基準線出力 governs the per-hole baselines and PCD circles, while bln基準線使用 governs the
        ' final crosshair; attached mode sets the two independently.
        bln基準線出力 = bln基準線使用

        ' Attached output turns off dimensions and the crosshair, takes its overshoot and baseline
        ' flag from stu軸チェック, and picks the direction from bln左軸 (left gives False).
        If stu軸チェック.bln付属出力 Then          '付属しべり長出力

            bln寸法使用 = False    '寸法は制御対象外

            bln基準線使用 = False
            sng寸法余分 = stu軸チェック.sng付属基準線余分長さ
            bln基準線出力 = stu軸チェック.bln付属基準線出力

            If stu軸チェック.bln左軸 Then
                bln軸の向き = False
            Else
                bln軸の向き = True
            End If
        ElseIf rowCurRow.Item("一括寸法") > 0 Then
            stu寸法情報.sng文字サイズ = gstu一括寸法(rowCurRow.Item("一括寸法") - 1).sng寸法_文字サイズ
            stu寸法情報.sng文字サイズ尺度 = gstu一括寸法(rowCurRow.Item("一括寸法") - 1).sng寸法_文字サイズ尺度
            stu寸法情報.sng文字オフセット = gstu一括寸法(rowCurRow.Item("一括寸法") - 1).sng寸法_文字オフセット
            stu寸法情報.byt矢印種類 = gstu一括寸法(rowCurRow.Item("一括寸法") - 1).byt寸法_矢印種類
            stu寸法情報.sng寸法線延長長さ = gstu一括寸法(rowCurRow.Item("一括寸法") - 1).sng寸法_寸法線延長長さ
            stu寸法情報.sng矢印サイズ = gstu一括寸法(rowCurRow.Item("一括寸法") - 1).sng寸法_矢印サイズ
            stu寸法情報.sng起点オフセット = gstu一括寸法(rowCurRow.Item("一括寸法") - 1).sng寸法_起点オフセット
            stu寸法情報.sng延長線長さ = gstu一括寸法(rowCurRow.Item("一括寸法") - 1).sng寸法_延長線長さ

            stu引出線情報.sng文字サイズ = gstu一括寸法(rowCurRow.Item("一括寸法") - 1).sng引出線_文字サイズ
            stu引出線情報.sng文字サイズ尺度 = gstu一括寸法(rowCurRow.Item("一括寸法") - 1).sng引出線_文字サイズ尺度
            stu引出線情報.sng文字オフセット = gstu一括寸法(rowCurRow.Item("一括寸法") - 1).sng引出線_文字オフセット
            stu引出線情報.byt矢印種類 = gstu一括寸法(rowCurRow.Item("一括寸法") - 1).byt引出線_矢印種類
            stu引出線情報.sng矢印サイズ = gstu一括寸法(rowCurRow.Item("一括寸法") - 1).sng引出線_矢印サイズ
        End If



        ' int方向 multiplies the front-view shift and every X offset of keys and flats, so True puts
        ' them on the negative side of the reference.
        If bln軸の向き Then
            int方向 = -1        '基準位置からのマイナス
        Else
            int方向 = 1         '基準位置からのプラス
        End If

        座標X = sng基準X     '基準点取得
        座標Y = sng基準Y    '基準点取得

        ' Outside attached mode the front view sits beside the reference point, e.g. 基準X 0, width
        ' 150 and 軸の向き True give 座標X −150.
        If stu軸チェック.bln付属出力 = False Then 座標X = sng基準X + (int方向 * stu軸チェック.sng正面基準までの幅)

        ' Text style 4, the dimension sub settings and the dimension style must all succeed before
        ' drawing; a False from any of them returns False.
        If bln寸法使用 Then
            blnオーバー = 文字スタイル設定(LthWnd, 4)
            If blnオーバー = False Then Exit Function

            blnオーバー = 設定出力_寸法サブ(LthWnd)
            If blnオーバー = False Then Exit Function

            blnオーバー = 設定出力_寸法(LthWnd, stu寸法情報, 0)
            If blnオーバー = False Then Exit Function
            ' Marks the dimension style as current for the PCD dimension loop.
            i寸法入力 = 0
        End If

        ' Figure lines go on their own layer with its linetype scale when the option is on; the
        ' same pair is re-sent after the leaders.
        If gstuオプション.bln図形線レイヤー使用 Then
            cmd = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
            MSG送信(LthWnd, cmd)
            cmd = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
            MSG送信(LthWnd, cmd)
        End If

        If bln先端穴使用 Then
            If bln中繰り使用 Then
                ' The counterbore circle is drawn only when the Single sum of hole depth and
                ' counterbore length exactly equals the total length and the counterbore is
                ' smaller than the hole.
                If sng穴奥行き + sng中繰り長さ = stu軸チェック.sng全長 And sng中繰り径 < sng穴径 Then
                    sngPCD = 座標Y + sng中繰り径 * 0.5
                    ReDim strCAD送信(8)

                    ' _CIRCLE takes the center and then a point on the circle straight above it,
                    ' e.g. center (100, 50) with diameter 10 sends 100,50 and 100,55; "0.####"
                    ' keeps up to four decimals, so 12.34567 becomes 12.3457.
                    strCAD送信(0) = "_CIRCLE "
                    strCAD送信(1) = 座標X.ToString("0.####")
                    strCAD送信(2) = ","
                    strCAD送信(3) = 座標Y.ToString("0.####")
                    strCAD送信(4) = vbCr
                    strCAD送信(5) = 座標X.ToString("0.####")
                    strCAD送信(6) = ","
                    strCAD送信(7) = sngPCD.ToString("0.####")
                    strCAD送信(8) = vbCr
                    cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                              strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                              strCAD送信(7) & strCAD送信(8)

                    MSG送信(LthWnd, cmd)
                End If
            End If

            ' With the tip hole on, its circle is always drawn, after any counterbore circle.
            sngPCD = 座標Y + sng穴径 * 0.5
            ReDim strCAD送信(8)

            strCAD送信(0) = "_CIRCLE "
            strCAD送信(1) = 座標X.ToString("0.####")
            strCAD送信(2) = ","
            strCAD送信(3) = 座標Y.ToString("0.####")
            strCAD送信(4) = vbCr
            strCAD送信(5) = 座標X.ToString("0.####")
            strCAD送信(6) = ","
            strCAD送信(7) = sngPCD.ToString("0.####")
            strCAD送信(8) = vbCr
            cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                      strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                      strCAD送信(7) & strCAD送信(8)

            MSG送信(LthWnd, cmd)
        End If

        ' The direction picks which diameter table is read; both are ordered by 番号, and the step
        ' searches below treat rows before a feature's row as lying in front of it.
        If bln軸の向き = False Then
            'データベースをオープン
            str作業 = "TP_軸径"
            ads軸径 = New OleDb.OleDbDataAdapter("SELECT * FROM " & str作業 & " ORDER BY 番号;", cnn)
        Else
            str作業 = "TP_軸径右"
            ads軸径 = New OleDb.OleDbDataAdapter("SELECT * FROM " & str作業 & " ORDER BY 番号;", cnn)
        End If

        ' Fill names the DataTable after the chosen source table so the view can find it.
        ads軸径.Fill(dts図面, str作業)

        dv軸径.Table = dts図面.Tables(str作業)

        ' With no diameter rows nothing further can be drawn; the message is titled with
        ' stu軸チェック.strエラー場所 and the function returns False.
        If dv軸径.Count = 0 Then

            '取得したレコードが存在しない場合
            Result = MsgBox("出力項目がありません", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
            Exit Function ' ------> 終了

        End If

        ' Running maximum of the values drawn so far, so a circle is sent only for a step that
        ' grows outward, e.g. rows (10,15), (15,12), (20,20) give circles at 10, 15 and 20.
        sng先端径 = 0

        For RECNo = 0 To (dv軸径.Count - 1)

            If dv軸径.Item(RECNo).Item("先端側径") > sng先端径 Then

                ' The stored value is used directly as the distance of the circle point, i.e. as
                ' the radius.
                sng基準線用径 = 座標Y + dv軸径.Item(RECNo).Item("先端側径")

                ReDim strCAD送信(8)

                strCAD送信(0) = "_CIRCLE "
                strCAD送信(1) = 座標X.ToString("0.####")
                strCAD送信(2) = ","
                strCAD送信(3) = 座標Y.ToString("0.####")
                strCAD送信(4) = vbCr
                strCAD送信(5) = 座標X.ToString("0.####")
                strCAD送信(6) = ","
                strCAD送信(7) = sng基準線用径.ToString("0.####")
                strCAD送信(8) = vbCr
                cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                          strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                          strCAD送信(7) & strCAD送信(8)

                MSG送信(LthWnd, cmd)

                sng先端径 = dv軸径.Item(RECNo).Item("先端側径")

            End If

            ' The root-side value is compared with the maximum already raised by the same row's
            ' tip-side value.
            If dv軸径.Item(RECNo).Item("根元側径") > sng先端径 Then

                sng基準線用径 = 座標Y + dv軸径.Item(RECNo).Item("根元側径")

                ReDim strCAD送信(8)

                strCAD送信(0) = "_CIRCLE "
                strCAD送信(1) = 座標X.ToString("0.####")
                strCAD送信(2) = ","
                strCAD送信(3) = 座標Y.ToString("0.####")
                strCAD送信(4) = vbCr
                strCAD送信(5) = 座標X.ToString("0.####")
                strCAD送信(6) = ","
                strCAD送信(7) = sng基準線用径.ToString("0.####")
                strCAD送信(8) = vbCr
                cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                          strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                          strCAD送信(7) & strCAD送信(8)

                MSG送信(LthWnd, cmd)

                sng先端径 = dv軸径.Item(RECNo).Item("根元側径")

            End If

            If GetInputState() <> 0 Then Application.DoEvents()   '他に処理がなければ

            If gblnキャンセル Then
                Exit Function
            End If

        Next RECNo

        If GetInputState() <> 0 Then Application.DoEvents()   '他に処理がなければ

        If gblnキャンセル Then
            Exit Function
        End If

        '平面穴径出力

        '軸穴テーブルレコードセット
        ads軸穴 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸穴 WHERE 図形番号 = " & lng図形番号 & " ORDER BY PCD;", cnn)

        ' Holes come sorted by PCD, so holes on one pitch circle are adjacent; the PCD-circle and
        ' duplicate-dimension checks depend on this.
        ads軸穴.Fill(dts図面, "TM_軸穴")
        dv軸穴.Table = dts図面.Tables("TM_軸穴")

        If dv軸穴.Count > 0 Then

            ' i平行位置 counts the holes queued for dimensioning; sng開始角度しべり径 remembers the PCD of the
            ' last pitch circle drawn.
            i平行位置 = 0
            sng開始角度しべり径 = 0

            For RECNo = 0 To (dv軸穴.Count - 1)
                rowCurRow = dv軸穴.Item(RECNo)

                ' Type 7 is forced to a single hole at the center; the change is made on the
                ' in-memory row and is read back later by the leader code.
                If rowCurRow.Item("種類") = 7 Then
                    rowCurRow.Item("PCD") = 0
                    rowCurRow.Item("穴数") = 1
                End If

                ' Becomes the largest value among the diameter rows before the hole's own row; it
                ' stays −1 when the hole's row is the first.
                sng寸法先端 = -1

                ' e.g. rows with values (10,12), (12,18), (18,18) and a 軸径番号 matching the third
                ' row stop at index 2 with sng寸法先端 18.
                For アドレスNo = 0 To (dv軸径.Count - 1)
                    If dv軸径.Item(アドレスNo).Item("番号") = rowCurRow.Item("軸径番号") Then
                        Exit For
                    Else
                        If sng寸法先端 < dv軸径.Item(アドレスNo).Item("先端側径") Then sng寸法先端 = dv軸径.Item(アドレスNo).Item("先端側径")
                        If sng寸法先端 < dv軸径.Item(アドレスNo).Item("根元側径") Then sng寸法先端 = dv軸径.Item(アドレスNo).Item("根元側径")
                    End If
                Next アドレスNo

                ' Falling through the For leaves アドレスNo equal to Count, meaning no row matched;
                ' End then terminates the application, not just this output.
                If アドレスNo > (dv軸径.Count - 1) Then
                    Result = MsgBox("軸穴テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
                    End
                End If

                ' For holes with 向き True the step is recomputed from the hole's own pitch circle
                ' rather than from all rows in front.
                If (rowCurRow.Item("向き") = True) Then     '片しべり加工

                    '段部を検出
                    sng寸法先端 = 0
                    ' Walks back from the hole's row to the first row with a root-side or tip-side
                    ' value below half the PCD; if there is none, the step stays 0 and the next
                    ' loop does nothing.
                    Do While アドレスNo >= 0
                        If (rowCurRow.Item("PCD") * 0.5) > dv軸径.Item(アドレスNo).Item("根元側径") Then
                            sng寸法先端 = dv軸径.Item(アドレスNo).Item("根元側径")
                            Exit Do
                        Else
                            If (rowCurRow.Item("PCD") * 0.5) > dv軸径.Item(アドレスNo).Item("先端側径") Then
                                sng寸法先端 = dv軸径.Item(アドレスNo).Item("先端側径")
                                Exit Do
                            End If
                        End If

                        アドレスNo = アドレスNo - 1

                    Loop

                    ' Exit Do leaves アドレスNo on the found row, so this pass takes the maximum over
                    ' that row and every earlier row.
                    Do While アドレスNo >= 0
                        If sng寸法先端 < dv軸径.Item(アドレスNo).Item("根元側径") Then
                            sng寸法先端 = dv軸径.Item(アドレスNo).Item("根元側径")
                        End If
                        If sng寸法先端 < dv軸径.Item(アドレスNo).Item("先端側径") Then
                            sng寸法先端 = dv軸径.Item(アドレスNo).Item("先端側径")
                        End If
                        アドレスNo = アドレスNo - 1
                    Loop

                End If

                ' Per-hole defaults: draw the hole, draw the second (Keisu2) circle, and draw no
                ' third circle; the type cases clear or set these flags.
                blnPCD範囲 = True
                blnPCD逃がし = True
                blnCaption = False

                ' Keisu1 is the main circle's diameter, Keisu2 the second circle's, and Keisu3 the
                ' width used for the outward check and the baseline length; a type not listed
                ' keeps the previous row's values.
                Select Case rowCurRow.Item("種類")
                    Case 0, 1       'タップ

                        Keisu1 = rowCurRow.Item("数値1")
                        Keisu2 = rowCurRow.Item("数値2")
                        Keisu3 = Keisu1
                        ' Type 0 with 向き True is skipped entirely; type 1 with 向き True is still
                        ' drawn.
                        If rowCurRow.Item("向き") = True And rowCurRow.Item("種類") = 0 Then
                            blnPCD範囲 = False
                        End If

                    Case 2, 3       'キリ

                        Keisu1 = rowCurRow.Item("数値1")        'キリ穴径
                        Keisu3 = rowCurRow.Item("数値1")        'キリ穴径
                        ' Drill holes get only the single Keisu1 circle.
                        blnPCD逃がし = False
                        If rowCurRow.Item("向き") = True And rowCurRow.Item("種類") = 2 Then
                            blnPCD範囲 = False
                        End If

                    Case 4      'CS

                        ' 向き False draws 数値1 with 数値3 as the second circle; 向き True draws only
                        ' 数値3.
                        If rowCurRow.Item("向き") = False Then
                            Keisu1 = rowCurRow.Item("数値1")
                            Keisu2 = rowCurRow.Item("数値3")
                        Else
                            Keisu1 = rowCurRow.Item("数値3")
                            blnPCD逃がし = False
                        End If

                        Keisu3 = Keisu1

                    Case 5      '皿

                        ' 向き False draws 数値2 with 数値3 as the second circle; 向き True draws only
                        ' 数値3.
                        If rowCurRow.Item("向き") = False Then
                            Keisu1 = rowCurRow.Item("数値2")
                            Keisu2 = rowCurRow.Item("数値3")
                        Else
                            Keisu1 = rowCurRow.Item("数値3")
                            blnPCD逃がし = False
                        End If

                        Keisu3 = Keisu1

                    Case 6

                        ' 向き False draws 数値1 and 数値2, plus a 数値4 circle added in the drawing loop;
                        ' 向き True draws only 数値4.
                        If rowCurRow.Item("向き") = False Then
                            Keisu1 = rowCurRow.Item("数値1")
                            Keisu2 = rowCurRow.Item("数値2")
                        Else
                            Keisu1 = rowCurRow.Item("数値4")
                            blnPCD逃がし = False
                        End If

                        Keisu3 = Keisu1

                    Case 7      'センター穴

                        Keisu1 = rowCurRow.Item("数値1")
                        Keisu2 = rowCurRow.Item("数値2")

                        Keisu3 = Keisu1

                        ' 形状 4 adds a third circle whose diameter comes from this table by 基準サイズ;
                        ' a size outside 0 to 10 keeps the previous value of sng軸径1.
                        If rowCurRow.Item("形状") = 4 Then
                            Select Case rowCurRow.Item("基準サイズ")
                                Case 0
                                    sng軸径1 = 2.12
                                Case 1
                                    sng軸径1 = 2.65
                                Case 2
                                    sng軸径1 = 3.35
                                Case 3
                                    sng軸径1 = 4.25
                                Case 4
                                    sng軸径1 = 5.3
                                Case 5
                                    sng軸径1 = 6.7
                                Case 6
                                    sng軸径1 = 8.5
                                Case 7
                                    sng軸径1 = 10.6
                                Case 8
                                    sng軸径1 = 13.2
                                Case 9
                                    sng軸径1 = 17.0
                                Case 10
                                    sng軸径1 = 21.2
                            End Select
                            blnCaption = True
                        End If

                        ' Type 7 with 向き True is not drawn.
                        If rowCurRow.Item("向き") = True Then
                            blnPCD範囲 = False
                        End If
                End Select

                ' A hole is drawn only when its outer edge reaches past the step in front, e.g.
                ' PCD 40, Keisu3 6 and step 20 give 46 > 40. A center hole has PCD 0, so it needs
                ' Keisu3 to exceed twice the step.
                If blnPCD範囲 And (rowCurRow.Item("PCD") + Keisu3 > sng寸法先端 * 2) Then
                    i穴番号 = 0
                    Do While i穴番号 < rowCurRow.Item("穴数")

                        ' Holes are spaced evenly from 開始角度 and wrapped once. For example, 4 holes
                        ' from 45° give 45, 135, 225 and 315, and 6 holes from 350° give 350, 50,
                        ' 110 and so on.
                        sng寸法_現在角度 = (360 * i穴番号) / rowCurRow.Item("穴数")

                        sng寸法_現在角度 += (rowCurRow.Item("開始角度"))
                        If sng寸法_現在角度 >= 360 Then sng寸法_現在角度 = sng寸法_現在角度 - 360

                        ' sng穴径 is reused as a radius, here the hole center's distance on the
                        ' pitch circle.
                        sng穴径 = rowCurRow.Item("PCD") * 0.5

                        sng寸法_始点X = 座標X + sng穴径 * (System.Math.Cos(sng寸法_現在角度 * (gconPi / 180)))
                        sng寸法_始点Y = 座標Y + sng穴径 * (System.Math.Sin(sng寸法_現在角度 * (gconPi / 180)))

                        ' The baseline runs from inside the hole to outside it, e.g. PCD 100,
                        ' Keisu3 10 and 余分 3 give radii 42 and 58; the inner end is clamped to the
                        ' step.
                        sng穴径 = (rowCurRow.Item("PCD") * 0.5) - (Keisu3 * 0.5) - sng寸法余分

                        If sng穴径 < sng寸法先端 Then sng穴径 = sng寸法先端

                        sng寸法_終点X = 座標X + sng穴径 * (System.Math.Cos(sng寸法_現在角度 * (gconPi / 180)))
                        sng寸法_終点Y = 座標Y + sng穴径 * (System.Math.Sin(sng寸法_現在角度 * (gconPi / 180)))

                        sng穴径 = rowCurRow.Item("PCD") * 0.5 + (Keisu3 * 0.5) + sng寸法余分

                        sng寸法_根元X = 座標X + sng穴径 * (System.Math.Cos(sng寸法_現在角度 * (gconPi / 180)))
                        sng寸法_根元Y = 座標Y + sng穴径 * (System.Math.Sin(sng寸法_現在角度 * (gconPi / 180)))

                        平面穴出力(LthWnd, 座標X, 座標Y, sng寸法先端, 0, sng寸法_始点X, sng寸法_始点Y, Keisu1 * 0.5, (rowCurRow.Item("PCD") * 0.5))
                        ' The main Keisu1/2 circle is always drawn at the hole center; the second,
                        ' third and type-6 circles follow when their conditions hold.
                        If blnPCD逃がし Then 平面穴出力(LthWnd, 座標X, 座標Y, sng寸法先端, 0, sng寸法_始点X, sng寸法_始点Y, Keisu2 * 0.5, (rowCurRow.Item("PCD") * 0.5))
                        If blnCaption Then 平面穴出力(LthWnd, 座標X, 座標Y, sng寸法先端, 0, sng寸法_始点X, sng寸法_始点Y, sng軸径1 * 0.5, (rowCurRow.Item("PCD") * 0.5))

                        If rowCurRow.Item("種類") = 6 And rowCurRow.Item("向き") = False Then 平面穴出力(LthWnd, 座標X, 座標Y, sng寸法先端, 0, sng寸法_始点X, sng寸法_始点Y, rowCurRow.Item("数値4") * 0.5, (rowCurRow.Item("PCD") * 0.5))

                        ' Radial baselines are skipped at exactly 0, 90, 180 and 270 degrees,
                        ' which lie on the crosshair axes; a center hole (PCD 0) gets none.
                        If (bln基準線出力 And rowCurRow.Item("PCD") > 0) Then
                            Select Case sng寸法_現在角度
                                Case 0
                                Case 90
                                Case 180
                                Case 270
                                Case Else
                                    基準線出力(LthWnd, 0, sng寸法_終点X, sng寸法_終点Y, sng寸法_根元X, sng寸法_根元Y, 0, 0)

                            End Select
                        End If

                        i穴番号 = i穴番号 + 1
                    Loop

                    ' One pitch-circle baseline per distinct PCD, drawn as a circle whose point is
                    ' PCD/2 above the center; because rows are sorted, a repeated PCD is skipped.
                    If (bln基準線出力 And rowCurRow.Item("PCD") > sng寸法先端 * 2) Then
                        If sng開始角度しべり径 <> rowCurRow.Item("PCD") Then
                            基準線出力(LthWnd, 1, 座標X, 座標Y, 座標X, 座標Y + (rowCurRow.Item("PCD") * 0.5), 0, 0)
                            sng開始角度しべり径 = rowCurRow.Item("PCD")
                        End If
                    End If

                    ' Only 向き False holes beyond the step are queued for the PCD dimension and
                    ' leader. The arrays hold ten entries (index 0–9), and i平行位置 is the
                    ' count.
                    If (rowCurRow.Item("向き") = False) And (rowCurRow.Item("PCD") > sng寸法先端 * 2) Then

                        lng軸穴番号(i平行位置) = rowCurRow.Item("番号")

                        sng軸穴PCD(i平行位置) = rowCurRow.Item("PCD")
                        i平行位置 = i平行位置 + 1
                    End If
                End If

                ' Yields and checks for cancel after each hole row; a cancel returns False with
                ' the holes so far already drawn.
                SleepWait(0)

                If GetInputState() <> 0 Then Application.DoEvents() '他に処理がなければ

                If gblnキャンセル Then
                    Exit Function
                End If
            Next RECNo

            ' Dimensions and leaders are drawn only when dimensions are on and at least one hole
            ' was queued.
            If bln寸法使用 And i平行位置 > 0 Then

                ' A dummy form stays shown during this phase; every exit from the phase closes it
                ' first.
                frmダミー変数 = New frmダミー()
                frmダミー変数.Show()

                ' Horizontal room taken by one dimension's text, e.g. size 3.5 and offset 1 give
                ' 4.5.
                sng文字長さ = stu寸法情報.sng文字サイズ + stu寸法情報.sng文字オフセット

                ' Leader text height, measured on a sample string at the leader text size; it
                ' keeps the leader text clear of the largest diameter.
                sng文字高さ = 文字高さ計算(2, stu引出線情報.sng文字サイズ, "Cボ沈")

                If gstuオプション.bln寸法線レイヤー使用 Then
                    cmd = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str寸法線レイヤー名 & vbCr & vbCr
                    MSG送信(LthWnd, cmd)
                    cmd = "CELTSCALE" & vbCr & gstuオプション.sng寸法線線種尺度.ToString("0.####") & vbCr
                    MSG送信(LthWnd, cmd)
                End If

                ' First PCD dimension line position, right of the largest diameter, e.g. 座標X 0,
                ' 最大径 200, 開始X 10 and 文字長さ 4.5 give 114.5.
                sng寸法X = 座標X + (stu軸チェック.sng最大径 * 0.5) + sng開始X + sng文字長さ

                ' Each call starts with every quadrant free for leaders.
                For i = 1 To 4
                    blnPCD逃がし象限(i) = False
                Next i

                ' Dimension text gets a PCD prefix from here on, until the D-cut section sets
                ' DIMPOST back to plain.
                cmd = "_DIMPOST" & vbCr & "PCD<>" & vbCr
                MSG送信(LthWnd, cmd)

                ' Each queued hole gets at most one PCD dimension and always one leader, in PCD
                ' order.
                For j = 0 To (i平行位置 - 1)
                    blnPCD出力 = True

                    If j > 0 Then
                        ' A hole sharing its PCD with the previous queued hole shares that
                        ' dimension; a PCD of 0 gets none.
                        If sng軸穴PCD(j) = sng軸穴PCD(j - 1) Then
                            blnPCD出力 = False
                        End If
                    End If

                    If (blnPCD出力 And sng軸穴PCD(j) > 0) Then
                        ' The leader style from the previous iteration is still current, so the
                        ' dimension style is re-sent first.
                        If i寸法入力 Then
                            blnオーバー = 文字スタイル設定(LthWnd, 4)
                            If blnオーバー = False Then frmダミー変数.Close() : Exit Function

                            blnオーバー = 設定出力_寸法(LthWnd, stu寸法情報, 0)
                            If blnオーバー = False Then frmダミー変数.Close() : Exit Function

                            i寸法入力 = 0
                        End If

                        ' Vertical linear dimension across the pitch circle, from (X, Y − PCD/2)
                        ' to (X, Y + PCD/2), with the dimension line at sng寸法X.
                        sng寸法Y = 座標Y - (sng軸穴PCD(j) * 0.5)
                        sng寸法Y2 = 座標Y + (sng軸穴PCD(j) * 0.5)

                        ReDim strCAD送信(12)

                        strCAD送信(0) = "_DIMLINEAR" & vbCr
                        strCAD送信(1) = 座標X.ToString("0.####")
                        strCAD送信(2) = ","
                        strCAD送信(3) = sng寸法Y.ToString("0.####")
                        strCAD送信(4) = vbCr
                        strCAD送信(5) = 座標X.ToString("0.####")
                        strCAD送信(6) = ","
                        strCAD送信(7) = sng寸法Y2.ToString("0.####")
                        strCAD送信(8) = vbCr & "V" & vbCr
                        strCAD送信(9) = sng寸法X.ToString("0.####")
                        strCAD送信(10) = ","
                        strCAD送信(11) = 座標Y.ToString("0.####")
                        strCAD送信(12) = vbCr

                        cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                              strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                              strCAD送信(7) & strCAD送信(8) & strCAD送信(9) & strCAD送信(10) & _
                              strCAD送信(11) & strCAD送信(12)

                        MSG送信(LthWnd, cmd)

                        ' Each new dimension sits further out, e.g. 114.5, then 114.5 + 5 + 4.5 =
                        ' 124 with a 寸法間余分 of 5.
                        sng寸法X = sng寸法X + sng寸法X2 + sng文字長さ

                    End If

                    ' The leader style is applied once and stays until the next PCD dimension
                    ' needs the dimension style back.
                    If i寸法入力 <> 1 Then
                        blnオーバー = 文字スタイル設定(LthWnd, 2)
                        If blnオーバー = False Then frmダミー変数.Close() : Exit Function

                        blnオーバー = 設定出力_寸法(LthWnd, stu引出線情報, 1)
                        If blnオーバー = False Then frmダミー変数.Close() : Exit Function

                        i寸法入力 = 1
                    End If

                    ' Looks for a free quadrant that holds one of this hole's positions, so each
                    ' quadrant gets at most one leader while any quadrant is free.
                    i象限 = 1
                    blnオーバー = False

                    ' Looks up the queued hole's row by 番号; RECNo is then the row index used for
                    ' the label.
                    For RECNo = 0 To dv軸穴.Count - 1

                        If dv軸穴.Item(RECNo).Item("番号") = lng軸穴番号(j) Then       'アドレス取得
                            Exit For
                        End If
                    Next


                    rowCurRow = dv軸穴.Item(RECNo)

                    ' Center holes have no position angle, so their leader is drawn at 45°.
                    If rowCurRow.Item("PCD") = 0 Then
                        rowCurRow.Item("開始角度") = 45
                    End If

                    Do While i象限 <= 4

                        If (blnPCD逃がし象限(i象限) = False) Then

                            ' On True the quadrant is marked used, and the angle then in
                            ' sng寸法_現在角度 places the leader.
                            blnオーバー = 象限指定角度取得(rowCurRow.Item("穴数"), rowCurRow.Item("開始角度"), i象限, sng寸法_現在角度)

                            If blnオーバー Then

                                blnPCD逃がし象限(i象限) = True

                                Exit Do

                            End If

                        End If

                        ' Quadrant order is 1 → 2 → 4 → 3; moving on from 3 to 5 ends the loop.
                        Select Case i象限
                            Case 1
                                i象限 = 2
                            Case 2
                                i象限 = 4
                            Case 3
                                i象限 = 5
                            Case Else
                                i象限 = 3
                        End Select
                    Loop

                    ' No free quadrant held a hole: the leader uses 開始角度 and the first free
                    ' quadrant in the same order, or quadrant 3 when all are taken.
                    If blnオーバー = False Then         '既出力の場合
                        sng寸法_現在角度 = rowCurRow.Item("開始角度")

                        If blnPCD逃がし象限(1) = False Then
                            i象限 = 1
                        Else
                            If blnPCD逃がし象限(2) = False Then
                                i象限 = 2
                            Else
                                If blnPCD逃がし象限(4) = False Then
                                    i象限 = 4
                                Else
                                    i象限 = 3
                                End If
                            End If
                        End If
                    End If

                    ' Hole-count prefix, e.g. 4 holes give "4-"; a single hole has none.
                    If rowCurRow.Item("穴数") > 1 Then
                        str左部文字 = Format(rowCurRow.Item("穴数"), "") & "-"
                    Else
                        str左部文字 = ""
                    End If

                    str右部文字 = ""

                    Select Case rowCurRow.Item("種類")
                        Case 0, 1, 4, 5
                            ' Tap, CS and countersunk holes are named from the screw-size table,
                            ' indexed by 基準サイズ.
                            str呼び径 = gstuネジサイズ(rowCurRow.Item("基準サイズ")).sngネジ径
                            str左部文字 = str左部文字 & "M" & str呼び径

                            Select Case rowCurRow.Item("種類")
                                Case 0, 1      'タップ

                                    str左部文字 = str左部文字 & "タップ"
                                    ' ピッチ表記 1 and 2 both append a pitch and differ only in the
                                    ' flag passed to ピッチ出力; any other value appends none.
                                    If rowCurRow.Item("ピッチ表記") = 1 Then
                                        str左部文字 = str左部文字 & "×P" & ピッチ出力(rowCurRow.Item("基準サイズ"), True, rowCurRow.Item("ピッチ選択"))
                                    ElseIf (dv軸穴.Item(RECNo).Item("ピッチ表記") = 2) Then
                                        str左部文字 = str左部文字 & "×P" & ピッチ出力(rowCurRow.Item("基準サイズ"), False, rowCurRow.Item("ピッチ選択"))
                                    End If

                                    If rowCurRow.Item("ネジ方向表記") = 1 Then     '右ネジ

                                        str左部文字 = str左部文字 & " 右ネジ"

                                    ElseIf rowCurRow.Item("ネジ方向表記") = 2 Then

                                        str左部文字 = str左部文字 & " 左ネジ"

                                    End If

                                    ' The right-hand text holds the depth for type 0 or 貫通 for
                                    ' type 1.
                                    If rowCurRow.Item("種類") = 0 Then     '深さあり
                                        str右部文字 = "深さ" & Format(rowCurRow.Item("数値3"), "") & "mm"
                                    Else
                                        str右部文字 = "貫通"
                                    End If

                                    ' sng寸法_始点X holds a radial distance here: the hole's far edge
                                    ' from the shaft center, where the leader arrow points.
                                    sng寸法_始点X = (rowCurRow.Item("PCD") * 0.5) + (rowCurRow.Item("数値1") * 0.5)

                                Case 4        'ボルト

                                    str左部文字 = str左部文字 & " CSボルト沈め穴"
                                    str右部文字 = "沈め深さ" & Format(rowCurRow.Item("数値2"), "") & "mm"

                                    sng寸法_始点X = (rowCurRow.Item("PCD") * 0.5) + _
                                                    (rowCurRow.Item("数値1") * 0.5)

                                Case 5        'ボルト皿

                                    str左部文字 = str左部文字 & " 皿ビス沈め穴"
                                    ' A 数値1 of zero or less leaves the depth text empty, which
                                    ' also skips the width padding below.
                                    If rowCurRow.Item("数値1") > 0 Then
                                        str右部文字 = "沈め深さ" & Format(rowCurRow.Item("数値1"), "") & "mm"
                                    End If
                                    sng寸法_始点X = (rowCurRow.Item("PCD") * 0.5) + _
                                                    (rowCurRow.Item("数値2") * 0.5)
                            End Select

                        Case 2, 3     'キリ

                            str左部文字 = str左部文字 & "φ" & Format(rowCurRow.Item("数値1"), "") & "キリ穴"

                            If rowCurRow.Item("種類") = 2 Then    '深さあり
                                str右部文字 = "深さ" & Format(rowCurRow.Item("数値2"), "") & "mm"
                            Else
                                str右部文字 = "貫通"
                            End If

                            sng寸法_始点X = (rowCurRow.Item("PCD") * 0.5) + (rowCurRow.Item("数値1") * 0.5)

                        Case 6

                            Select Case rowCurRow.Item("ネジ方向表記")
                                Case 0
                                    str左部NLコマンド = ""
                                    str左部コマンド = ""
                                Case 1
                                    str左部NLコマンド = " 右ネジ"
                                    str左部コマンド = " 右"
                                Case Else
                                    str左部NLコマンド = " 左ネジ"
                                    str左部コマンド = " 左"
                            End Select

                            ' Type 6 builds Rc and PT labels from the taper plug table; the thread
                            ' direction gets the long form in the left text and the short form in
                            ' the right text.
                            str名称前文字 = gstuテーパプラグ(rowCurRow.Item("基準サイズ")).str名称前文字
                            str名称上文字 = gstuテーパプラグ(rowCurRow.Item("基準サイズ")).str名称上文字
                            str名称下文字 = gstuテーパプラグ(rowCurRow.Item("基準サイズ")).str名称下文字

                            Select Case rowCurRow.Item("基準サイズ")
                                Case 6, 9
                                    str呼び径 = str名称前文字
                                    bln1 = True
                                Case Else
                                    ' \S…#…; is the MTEXT stacked-text code, so the upper and
                                    ' lower parts print stacked; sizes 6 and 9 use the prefix
                                    ' alone.
                                    str呼び径 = str名称前文字 & "\S" & str名称上文字 & "#" & str名称下文字 & ";"
                                    bln1 = False
                            End Select

                            str左部文字 = str左部文字 & "Rc" & str呼び径 & str左部NLコマンド
                            str右部文字 = "(PT" & str呼び径 & str左部コマンド & ")"

                            ' For stacked sizes (all but 基準サイズ 6 and 9), widths are summed from
                            ' the plain part and the stacked part at the scaled size. For 6 and 9
                            ' the whole strings are measured. Type 6 keeps these widths, because
                            ' the padding code below recalculates only for other types.
                            If Not bln1 Then
                                sng左文字出力位置 = 文字幅計算(2, stu引出線情報.sng文字サイズ, _
                                                     If(rowCurRow.Item("穴数") > 1, Format(rowCurRow.Item("穴数"), "") & "-", "") & _
                                                     "Rc" & str名称前文字 & str左部NLコマンド)
                                sng左文字出力位置 = sng左文字出力位置 + 文字幅計算(2, stu引出線情報.sng文字サイズ * stu引出線情報.sng文字サイズ尺度, _
                                                     str名称上文字 & str名称下文字)

                                sng右文字出力位置 = 文字幅計算(2, stu引出線情報.sng文字サイズ, _
                                                     "(PT" & str名称前文字 & str左部コマンド & ")")
                                sng右文字出力位置 = sng右文字出力位置 + 文字幅計算(2, stu引出線情報.sng文字サイズ * stu引出線情報.sng文字サイズ尺度, _
                                                     str名称上文字 & str名称下文字)
                            Else
                                sng左文字出力位置 = 文字幅計算(2, stu引出線情報.sng文字サイズ, str左部文字)
                                sng右文字出力位置 = 文字幅計算(2, stu引出線情報.sng文字サイズ, str右部文字)
                            End If

                            sng寸法_始点X = (rowCurRow.Item("PCD") * 0.5) + _
                                            (rowCurRow.Item("数値1") * 0.5)

                        Case 7      'センター穴

                            Select Case rowCurRow.Item("形状")
                                Case 0

                                    str左部文字 = str左部文字 & "60°センター穴加工"

                                Case 1

                                    str左部文字 = str左部文字 & "70°センター穴加工"

                                Case 2

                                    str左部文字 = str左部文字 & "75°センター穴加工"

                                Case 3

                                    str左部文字 = str左部文字 & "90°センター穴加工"

                                Case 4

                                    str左部文字 = str左部文字 & "B型センター穴加工"

                                Case 5

                                    str左部文字 = str左部文字 & "C型センター穴加工"

                            End Select
                            ' Center holes point at their own edge measured from the shaft center,
                            ' since their PCD is 0.
                            sng寸法_始点X = rowCurRow.Item("数値1") * 0.5

                    End Select

                    ' Arrow tip, at that distance along the chosen angle.
                    sng寸法_終点X = 座標X + (sng寸法_始点X * (System.Math.Cos(sng寸法_現在角度 * (gconPi / 180))))
                    sng寸法_終点Y = 座標Y + (sng寸法_始点X * (System.Math.Sin(sng寸法_現在角度 * (gconPi / 180))))

                    ' Quadrants 1 and 2 put the text above the largest diameter and the others
                    ' below, each cleared by half 開始Y and the text height, plus two text offsets
                    ' above.
                    Select Case i象限
                        Case 1, 2
                            sng寸法_根元Y = (座標Y + (stu軸チェック.sng最大径 * 0.5) + (sng開始Y * 0.5) + sng文字高さ + stu引出線情報.sng文字オフセット * 2)
                        Case Else
                            sng寸法_根元Y = (座標Y - (stu軸チェック.sng最大径 * 0.5) - (sng開始Y * 0.5) - sng文字高さ)
                    End Select

                    ' Quadrants 1 and 4 run the leader out to the right by 開始X; the others run it
                    ' to the left.
                    Select Case i象限
                        Case 1, 4
                            sng寸法_根元X = sng寸法_終点X + sng開始X
                            If str右部文字 <> "" Then
                                If rowCurRow.Item("種類") <> 6 Then
                                    sng左文字出力位置 = 文字幅計算(2, stu引出線情報.sng文字サイズ, str左部文字)
                                    sng右文字出力位置 = 文字幅計算(2, stu引出線情報.sng文字サイズ, str右部文字)
                                End If

                                ' On the right side only a narrower left text is padded. With
                                ' widths 20 and 26, spaces are added until a test string, the
                                ' previous spaces plus "_", measures at least 6 wide.
                                If sng左文字出力位置 < sng右文字出力位置 Then
                                    strバッファ = ""
                                    sng待避径 = 0
                                    Do Until sng左文字出力位置 + sng待避径 >= sng右文字出力位置

                                        str作業文字 = strバッファ & "_"
                                        strバッファ = strバッファ & " "
                                        sng待避径 = 文字幅計算(2, stu引出線情報.sng文字サイズ, str作業文字)
                                    Loop

                                    ' Appends all but one of the spaces plus \~, the MTEXT
                                    ' non-breaking space, so the appended text matches the
                                    ' spaces-plus-"_" string that was measured.
                                    If strバッファ <> "" Then str左部文字 = str左部文字 & strバッファ.Substring(0, strバッファ.Length - 1) & "\~"

                                End If

                            End If
                        Case Else
                            sng寸法_根元X = sng寸法_終点X - sng開始X
                            If str右部文字 <> "" Then
                                If rowCurRow.Item("種類") <> 6 Then

                                    sng左文字出力位置 = 文字幅計算(2, stu引出線情報.sng文字サイズ, str左部文字)
                                    sng右文字出力位置 = 文字幅計算(2, stu引出線情報.sng文字サイズ, str右部文字)
                                End If

                                ' On the left side whichever text is narrower is padded, with the
                                ' same space-and-\~ loop.
                                strバッファ = ""
                                sng待避径 = 0
                                If sng左文字出力位置 < sng右文字出力位置 Then
                                    Do Until sng左文字出力位置 + sng待避径 >= sng右文字出力位置

                                        str作業文字 = strバッファ & "_"
                                        strバッファ = strバッファ & " "
                                        sng待避径 = 文字幅計算(2, stu引出線情報.sng文字サイズ, str作業文字)
                                    Loop

                                    If strバッファ <> "" Then str左部文字 = str左部文字 & strバッファ.Substring(0, strバッファ.Length - 1) & "\~"

                                ElseIf sng左文字出力位置 > sng右文字出力位置 Then
                                    ' Here the right text is the narrower one and receives the
                                    ' padding.
                                    Do Until sng右文字出力位置 + sng待避径 >= sng左文字出力位置

                                        str作業文字 = strバッファ & "_"
                                        strバッファ = strバッファ & " "
                                        sng待避径 = 文字幅計算(2, stu引出線情報.sng文字サイズ, str作業文字)
                                    Loop

                                    If strバッファ <> "" Then str右部文字 = str右部文字 & strバッファ.Substring(0, strバッファ.Length - 1) & "\~"
                                End If
                            End If

                    End Select

                    ' _LEADER runs from the arrow tip to the text root; the CR pairs end the point
                    ' list and then the annotation, which is the left text.
                    ReDim strCAD送信(10)

                    strCAD送信(0) = "_LEADER" & vbCr
                    strCAD送信(1) = sng寸法_終点X.ToString("0.####")
                    strCAD送信(2) = ","
                    strCAD送信(3) = sng寸法_終点Y.ToString("0.####")
                    strCAD送信(4) = vbCr
                    strCAD送信(5) = sng寸法_根元X.ToString("0.####")
                    strCAD送信(6) = ","
                    strCAD送信(7) = sng寸法_根元Y.ToString("0.####")
                    strCAD送信(8) = vbCr & vbCr
                    strCAD送信(9) = str左部文字
                    strCAD送信(10) = vbCr & vbCr

                    cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                          strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                          strCAD送信(7) & strCAD送信(8) & strCAD送信(9) & strCAD送信(10)

                    MSG送信(LthWnd, cmd)

                    ' The right text goes one text offset below the leader's root and one offset
                    ' further out from it.
                    sng寸法_根元Y = sng寸法_根元Y - stu引出線情報.sng文字オフセット

                    Select Case i象限
                        Case 1, 4
                            str作業文字 = "TL"
                            sng寸法_根元X = sng寸法_根元X + stu引出線情報.sng文字オフセット

                        Case Else
                            str作業文字 = "TR"
                            sng寸法_根元X = sng寸法_根元X - stu引出線情報.sng文字オフセット

                    End Select

                    ReDim strCAD送信(14)

                    ' -MTEXT with both corners at one point, justified top-left on the right side
                    ' or top-right on the left side, at the leader text height.
                    strCAD送信(0) = "-MTEXT" & vbCr
                    strCAD送信(1) = sng寸法_根元X.ToString("0.####")
                    strCAD送信(2) = ","
                    strCAD送信(3) = sng寸法_根元Y.ToString("0.####")
                    strCAD送信(4) = vbCr & "J" & vbCr
                    strCAD送信(5) = str作業文字
                    strCAD送信(6) = vbCr & "H" & vbCr
                    strCAD送信(7) = stu引出線情報.sng文字サイズ.ToString("0.####")
                    strCAD送信(8) = vbCr
                    strCAD送信(9) = sng寸法_根元X.ToString("0.####")
                    strCAD送信(10) = ","
                    strCAD送信(11) = sng寸法_根元Y.ToString("0.####")
                    ' \A1; sets the MTEXT vertical alignment to middle before the right text.
                    strCAD送信(12) = vbCr & "\A1;"
                    strCAD送信(13) = str右部文字
                    strCAD送信(14) = vbCr & vbCr

                    cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                          strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                          strCAD送信(7) & strCAD送信(8) & strCAD送信(9) & strCAD送信(10) & _
                          strCAD送信(11) & strCAD送信(12) & strCAD送信(13) & strCAD送信(14)

                    MSG送信(LthWnd, cmd)

                    SleepWait(0)

                    If GetInputState() <> 0 Then Application.DoEvents() '他に処理がなければ

                    If gblnキャンセル Then
                        frmダミー変数.Close()
                        Exit Function
                    End If
                Next j
                ' Returns to the figure-line layer before the key and D-cut lines.
                If gstuオプション.bln図形線レイヤー使用 Then
                    cmd = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
                    MSG送信(LthWnd, cmd)
                    cmd = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
                    MSG送信(LthWnd, cmd)
                End If

                frmダミー変数.Close()
            End If

        End If

        '------------------------------------------------------
        'ナット下ネジ
        '------------------------------------------------------
        'キー溝切断出力用軸径群をテーブルから取得

        ads軸穴 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸ナット下ネジ WHERE 図形番号 = " & lng図形番号 & " ORDER BY 番号;", cnn)

        ' Under-nut thread keys: only rows with the key flag and 基準方向 True are drawn in this view.
        ads軸穴.Fill(dts図面, "TM_軸ナット下ネジ")
        dv軸穴.Table = dts図面.Tables("TM_軸ナット下ネジ")


        For RECNo = 0 To (dv軸穴.Count - 1)
            rowCurRow = dv軸穴.Item(RECNo)

            If (rowCurRow.Item("ワッシャ下キー使用") = True) And (rowCurRow.Item("基準方向") = True) Then

                アドレスNo = 0
                ' Finds the index of the diameter row the key sits on.
                Do While dv軸径.Item(アドレスNo).Item("番号") <> rowCurRow.Item("軸径番号")
                    アドレスNo = アドレスNo + 1
                Loop

                ' R is the tip-side value, w is half the key width, Keisu3 is the X of the key
                ' bottom, and Keisu1 is where the key sides meet the circle. For R 20, width 10
                ' and depth 4, the bottom is 16 from the center and the sides reach √(400 − 25) ≈
                ' 19.365, both times int方向.
                Keisu4 = dv軸径.Item(アドレスNo).Item("先端側径")

                Keisu2 = rowCurRow.Item("キー幅") * 0.5
                Keisu3 = 座標X + int方向 * (Keisu4 - rowCurRow.Item("キー深さ"))

                Keisu1 = 座標X + int方向 * System.Math.Sqrt(System.Math.Abs((Keisu4 ^ 2) - (Keisu2 ^ 2)))

                下キー出力可能 = True
                sng始点_PCD最大 = 0

                ' Any row in front with a value of R or more hides the key, so nothing is drawn;
                ' otherwise sng始点_PCD最大 collects the largest value in front, 0 when there is none.
                For アドレスNo = アドレスNo - 1 To 0 Step -1

                    If dv軸径.Item(アドレスNo).Item("先端側径") >= Keisu4 Or _
                        dv軸径.Item(アドレスNo).Item("根元側径") >= Keisu4 Then

                        下キー出力可能 = False

                        Exit For

                    End If
                    If sng始点_PCD最大 < dv軸径.Item(アドレスNo).Item("先端側径") Then
                        sng始点_PCD最大 = dv軸径.Item(アドレスNo).Item("先端側径")
                    End If
                    If sng始点_PCD最大 < dv軸径.Item(アドレスNo).Item("根元側径") Then
                        sng始点_PCD最大 = dv軸径.Item(アドレスNo).Item("根元側径")
                    End If
                Next アドレスNo


                If 下キー出力可能 Then

                    ' sng待避径 is 距離計算 applied to the bottom corner (w, R − depth); it is compared
                    ' below with the step in front.
                    sng待避径 = 距離計算(0, 0, Keisu2, Keisu4 - rowCurRow.Item("キー深さ"))

                    ' The bottom line is drawn only when its corner reaches past the step in
                    ' front.
                    If sng待避径 > sng始点_PCD最大 Then

                        'キー溝の寸法が読み込み径より大きい場合

                        If Keisu4 - rowCurRow.Item("キー深さ") >= sng始点_PCD最大 Then
                            ' Bottom entirely clear of the step: one line across the full width,
                            ' from Y + w to Y − w, at the bottom X.
                            sng寸法_根元Y = 座標Y + Keisu2
                            sng寸法_終点Y = 座標Y - Keisu2


                            ReDim strCAD送信(8)

                            strCAD送信(0) = "_LINE" & vbCr
                            strCAD送信(1) = Keisu3.ToString("0.####")
                            strCAD送信(2) = ","
                            strCAD送信(3) = sng寸法_根元Y.ToString("0.####")
                            strCAD送信(4) = vbCr
                            strCAD送信(5) = Keisu3.ToString("0.####")
                            strCAD送信(6) = ","
                            strCAD送信(7) = sng寸法_終点Y.ToString("0.####")
                            strCAD送信(8) = vbCr & vbCr

                            cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                                  strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                                  strCAD送信(7) & strCAD送信(8)

                            MSG送信(LthWnd, cmd)
                        Else
                            ' Bottom partly hidden: only the parts beyond the step circle are
                            ' drawn, from ±√(step² − (R − depth)²) out to ±w. For example, step
                            ' 16.5, R − depth 16 and w 5 draw from about ±4.03 to ±5.
                            sng寸法_始点X = Keisu4 - rowCurRow.Item("キー深さ")
                            sng寸法_始点Y = Math.Sqrt(System.Math.Abs((sng始点_PCD最大 ^ 2) - (sng寸法_始点X ^ 2)))
                            sng寸法_根元Y = 座標Y + sng寸法_始点Y
                            sng寸法_終点Y = 座標Y + Keisu2


                            ReDim strCAD送信(8)

                            strCAD送信(0) = "_LINE" & vbCr
                            strCAD送信(1) = Keisu3.ToString("0.####")
                            strCAD送信(2) = ","
                            strCAD送信(3) = sng寸法_根元Y.ToString("0.####")
                            strCAD送信(4) = vbCr
                            strCAD送信(5) = Keisu3.ToString("0.####")
                            strCAD送信(6) = ","
                            strCAD送信(7) = sng寸法_終点Y.ToString("0.####")
                            strCAD送信(8) = vbCr & vbCr

                            cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                                  strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                                  strCAD送信(7) & strCAD送信(8)

                            MSG送信(LthWnd, cmd)

                            sng寸法_根元Y = 座標Y - sng寸法_始点Y
                            sng寸法_終点Y = 座標Y - Keisu2


                            ReDim strCAD送信(8)

                            strCAD送信(0) = "_LINE" & vbCr
                            strCAD送信(1) = Keisu3.ToString("0.####")
                            strCAD送信(2) = ","
                            strCAD送信(3) = sng寸法_根元Y.ToString("0.####")
                            strCAD送信(4) = vbCr
                            strCAD送信(5) = Keisu3.ToString("0.####")
                            strCAD送信(6) = ","
                            strCAD送信(7) = sng寸法_終点Y.ToString("0.####")
                            strCAD送信(8) = vbCr & vbCr

                            cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                                  strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                                  strCAD送信(7) & strCAD送信(8)

                            MSG送信(LthWnd, cmd)


                        End If
                    End If
                    ' Side lines start at the bottom when the corner clears the step. Otherwise
                    ' they start where they emerge from behind the step circle, at √(step² − w²),
                    ' e.g. about 15.72 for step 16.5 and w 5. They end on the key's circle at
                    ' Keisu1, and sng寸法_始点Y holds an X value here.
                    If sng待避径 >= sng始点_PCD最大 Then
                        sng寸法_始点Y = Keisu3
                    Else
                        sng寸法_始点Y = 座標X + (int方向 * System.Math.Sqrt(System.Math.Abs((sng始点_PCD最大 ^ 2) - (Keisu2 ^ 2))))
                    End If

                    ' The two side lines lie at Y + w and Y − w.
                    sng寸法_根元Y = 座標Y + Keisu2
                    sng寸法_終点Y = 座標Y + Keisu2

                    ReDim strCAD送信(8)

                    strCAD送信(0) = "_LINE" & vbCr
                    strCAD送信(1) = sng寸法_始点Y.ToString("0.####")
                    strCAD送信(2) = ","
                    strCAD送信(3) = sng寸法_根元Y.ToString("0.####")
                    strCAD送信(4) = vbCr
                    strCAD送信(5) = Keisu1.ToString("0.####")
                    strCAD送信(6) = ","
                    strCAD送信(7) = sng寸法_終点Y.ToString("0.####")
                    strCAD送信(8) = vbCr & vbCr

                    cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                            strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                            strCAD送信(7) & strCAD送信(8)

                    MSG送信(LthWnd, cmd)

                    sng寸法_根元Y = 座標Y - Keisu2
                    sng寸法_終点Y = 座標Y - Keisu2

                    ReDim strCAD送信(8)

                    strCAD送信(0) = "_LINE" & vbCr
                    strCAD送信(1) = sng寸法_始点Y.ToString("0.####")
                    strCAD送信(2) = ","
                    strCAD送信(3) = sng寸法_根元Y.ToString("0.####")
                    strCAD送信(4) = vbCr
                    strCAD送信(5) = Keisu1.ToString("0.####")
                    strCAD送信(6) = ","
                    strCAD送信(7) = sng寸法_終点Y.ToString("0.####")
                    strCAD送信(8) = vbCr & vbCr

                    cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                            strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                            strCAD送信(7) & strCAD送信(8)

                    MSG送信(LthWnd, cmd)


                End If
            End If

            If GetInputState() <> 0 Then Application.DoEvents() '他に処理がなければ

            If gblnキャンセル Then
                Exit Function
            End If

        Next RECNo

        'キー溝切断出力用軸径群をテーブルから取得

        ads軸穴 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸キー WHERE 図形番号 = " & lng図形番号 & " ORDER BY 番号;", cnn)

        ' Keyways use the same construction with 幅 and 深さ, for rows with 基準方向 True and 基準側円弧
        ' False.
        ads軸穴.Fill(dts図面, "TM_軸キー")
        dv軸穴.Table = dts図面.Tables("TM_軸キー")


        For RECNo = 0 To (dv軸穴.Count - 1)
            rowCurRow = dv軸穴.Item(RECNo)

            If (rowCurRow.Item("基準方向") = True) And (rowCurRow.Item("基準側円弧") = False) Then

                アドレスNo = 0
                Do While dv軸径.Item(アドレスNo).Item("番号") <> rowCurRow.Item("軸径番号")
                    アドレスNo = アドレスNo + 1
                Loop

                ' Same quantities as for the under-nut key: R, half the width, the bottom X and
                ' the side ends on the circle.
                Keisu4 = dv軸径.Item(アドレスNo).Item("先端側径")
                Keisu2 = rowCurRow.Item("幅") * 0.5
                Keisu3 = 座標X + int方向 * (Keisu4 - rowCurRow.Item("深さ"))

                Keisu1 = 座標X + int方向 * System.Math.Sqrt(System.Math.Abs((Keisu4 ^ 2) - (Keisu2 ^ 2)))

                下キー出力可能 = True
                sng始点_PCD最大 = 0

                For アドレスNo = アドレスNo - 1 To 0 Step -1

                    If dv軸径.Item(アドレスNo).Item("先端側径") >= Keisu4 Or _
                        dv軸径.Item(アドレスNo).Item("根元側径") >= Keisu4 Then

                        下キー出力可能 = False

                        Exit For

                    End If
                    If sng始点_PCD最大 < dv軸径.Item(アドレスNo).Item("先端側径") Then
                        sng始点_PCD最大 = dv軸径.Item(アドレスNo).Item("先端側径")
                    End If
                    If sng始点_PCD最大 < dv軸径.Item(アドレスNo).Item("根元側径") Then
                        sng始点_PCD最大 = dv軸径.Item(アドレスNo).Item("根元側径")
                    End If
                Next アドレスNo


                If 下キー出力可能 Then

                    sng待避径 = 距離計算(0, 0, Keisu2, Keisu4 - rowCurRow.Item("深さ"))

                    If sng待避径 > sng始点_PCD最大 Then

                        'キー溝の寸法が読み込み径より大きい場合

                        If Keisu4 - rowCurRow.Item("深さ") >= sng始点_PCD最大 Then
                            sng寸法_根元Y = 座標Y + Keisu2
                            sng寸法_終点Y = 座標Y - Keisu2


                            ReDim strCAD送信(8)

                            strCAD送信(0) = "_LINE" & vbCr
                            strCAD送信(1) = Keisu3.ToString("0.####")
                            strCAD送信(2) = ","
                            strCAD送信(3) = sng寸法_根元Y.ToString("0.####")
                            strCAD送信(4) = vbCr
                            strCAD送信(5) = Keisu3.ToString("0.####")
                            strCAD送信(6) = ","
                            strCAD送信(7) = sng寸法_終点Y.ToString("0.####")
                            strCAD送信(8) = vbCr & vbCr

                            cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                                  strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                                  strCAD送信(7) & strCAD送信(8)

                            MSG送信(LthWnd, cmd)
                        Else
                            sng寸法_始点X = Keisu4 - rowCurRow.Item("深さ")
                            sng寸法_始点Y = Math.Sqrt(System.Math.Abs((sng始点_PCD最大 ^ 2) - (sng寸法_始点X ^ 2)))
                            sng寸法_根元Y = 座標Y + sng寸法_始点Y
                            sng寸法_終点Y = 座標Y + Keisu2


                            ReDim strCAD送信(8)

                            strCAD送信(0) = "_LINE" & vbCr
                            strCAD送信(1) = Keisu3.ToString("0.####")
                            strCAD送信(2) = ","
                            strCAD送信(3) = sng寸法_根元Y.ToString("0.####")
                            strCAD送信(4) = vbCr
                            strCAD送信(5) = Keisu3.ToString("0.####")
                            strCAD送信(6) = ","
                            strCAD送信(7) = sng寸法_終点Y.ToString("0.####")
                            strCAD送信(8) = vbCr & vbCr

                            cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                                  strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                                  strCAD送信(7) & strCAD送信(8)

                            MSG送信(LthWnd, cmd)

                            sng寸法_根元Y = 座標Y - sng寸法_始点Y
                            sng寸法_終点Y = 座標Y - Keisu2


                            ReDim strCAD送信(8)

                            strCAD送信(0) = "_LINE" & vbCr
                            strCAD送信(1) = Keisu3.ToString("0.####")
                            strCAD送信(2) = ","
                            strCAD送信(3) = sng寸法_根元Y.ToString("0.####")
                            strCAD送信(4) = vbCr
                            strCAD送信(5) = Keisu3.ToString("0.####")
                            strCAD送信(6) = ","
                            strCAD送信(7) = sng寸法_終点Y.ToString("0.####")
                            strCAD送信(8) = vbCr & vbCr

                            cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                                  strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                                  strCAD送信(7) & strCAD送信(8)

                            MSG送信(LthWnd, cmd)


                        End If
                    End If
                    ' Side lines start at the bottom or at the step circle, as for the under-nut
                    ' key.
                    If sng待避径 >= sng始点_PCD最大 Then
                        sng寸法_始点Y = Keisu3
                    Else
                        sng寸法_始点Y = 座標X + (int方向 * System.Math.Sqrt(System.Math.Abs((sng始点_PCD最大 ^ 2) - (Keisu2 ^ 2))))
                    End If

                    sng寸法_根元Y = 座標Y + Keisu2
                    sng寸法_終点Y = 座標Y + Keisu2

                    ReDim strCAD送信(8)

                    strCAD送信(0) = "_LINE" & vbCr
                    strCAD送信(1) = sng寸法_始点Y.ToString("0.####")
                    strCAD送信(2) = ","
                    strCAD送信(3) = sng寸法_根元Y.ToString("0.####")
                    strCAD送信(4) = vbCr
                    strCAD送信(5) = Keisu1.ToString("0.####")
                    strCAD送信(6) = ","
                    strCAD送信(7) = sng寸法_終点Y.ToString("0.####")
                    strCAD送信(8) = vbCr & vbCr

                    cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                            strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                            strCAD送信(7) & strCAD送信(8)

                    MSG送信(LthWnd, cmd)

                    sng寸法_根元Y = 座標Y - Keisu2
                    sng寸法_終点Y = 座標Y - Keisu2

                    ReDim strCAD送信(8)

                    strCAD送信(0) = "_LINE" & vbCr
                    strCAD送信(1) = sng寸法_始点Y.ToString("0.####")
                    strCAD送信(2) = ","
                    strCAD送信(3) = sng寸法_根元Y.ToString("0.####")
                    strCAD送信(4) = vbCr
                    strCAD送信(5) = Keisu1.ToString("0.####")
                    strCAD送信(6) = ","
                    strCAD送信(7) = sng寸法_終点Y.ToString("0.####")
                    strCAD送信(8) = vbCr & vbCr

                    cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                            strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                            strCAD送信(7) & strCAD送信(8)

                    MSG送信(LthWnd, cmd)

                End If
            End If

            If GetInputState() <> 0 Then Application.DoEvents() '他に処理がなければ

            If gblnキャンセル Then
                Exit Function
            End If

        Next RECNo

        '------------------------------------------------------
        'キー溝切断出力用軸径群をテーブルから取得

        ads軸穴 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸Dカット WHERE 図形番号 = " & lng図形番号 & " ORDER BY 番号;", cnn)

        ' D-cut flats: each flat is a vertical line Keisu2 from the center, spanning ±Keisu3 where
        ' it meets the circle.
        ads軸穴.Fill(dts図面, "TM_軸Dカット")
        dv軸穴.Table = dts図面.Tables("TM_軸Dカット")

        For RECNo = 0 To (dv軸穴.Count - 1)

            rowCurRow = dv軸穴.Item(RECNo)

            ' Sent for every D-cut row, drawn or not, restoring plain dimension text after the PCD
            ' prefix.
            cmd = "_DIMPOST" & vbCr & "<>" & vbCr
            MSG送信(LthWnd, cmd)

            If (rowCurRow.Item("基準方向") = True) Then

                アドレスNo = 0
                Do While dv軸径.Item(アドレスNo).Item("番号") <> rowCurRow.Item("軸径番号")
                    アドレスNo = アドレスNo + 1
                Loop

                ' Both-sided: Keisu2 is half of 底幅, e.g. R 10 and 底幅 16 give 8 and a half-chord of
                ' 6. One-sided: Keisu2 is 底幅 − R, e.g. 16 gives 6 and a half-chord of 8.
                Keisu4 = dv軸径.Item(アドレスNo).Item("先端側径")
                If rowCurRow.Item("片側のみ") = True Then
                    Keisu2 = rowCurRow.Item("底幅") - Keisu4
                Else
                    Keisu2 = rowCurRow.Item("底幅") * 0.5
                End If
                Keisu3 = Math.Sqrt(System.Math.Abs((Keisu4 ^ 2) - (Keisu2 ^ 2)))

                下キー出力可能 = True
                sng始点_PCD最大 = 0

                ' Same hiding rule as for the keys: a row in front with a value of R or more
                ' suppresses the flat.
                For アドレスNo = アドレスNo - 1 To 0 Step -1

                    If dv軸径.Item(アドレスNo).Item("先端側径") >= Keisu4 Or _
                        dv軸径.Item(アドレスNo).Item("根元側径") >= Keisu4 Then

                        下キー出力可能 = False

                        Exit For

                    End If
                    If sng始点_PCD最大 < dv軸径.Item(アドレスNo).Item("先端側径") Then
                        sng始点_PCD最大 = dv軸径.Item(アドレスNo).Item("先端側径")
                    End If
                    If sng始点_PCD最大 < dv軸径.Item(アドレスNo).Item("根元側径") Then
                        sng始点_PCD最大 = dv軸径.Item(アドレスNo).Item("根元側径")
                    End If
                Next アドレスNo

                If 下キー出力可能 Then

                    ' When the flat lies inside the step in front, only its ends outside the step
                    ' circle are drawn, from ±Keisu3 in to ±Keisu5. For example, R 10, Keisu2 6
                    ' and step 8 draw from ±8 to about ±5.29.
                    If Keisu2 < sng始点_PCD最大 Then
                        '片側 OR 両側円弧により処理を分ける必要がある
                        Keisu5 = Math.Sqrt(System.Math.Abs((sng始点_PCD最大 ^ 2) - (Keisu2 ^ 2)))

                        ' The first flat lies at +Keisu2, on the feature side.
                        sng寸法_始点X = 座標X + int方向 * Keisu2
                        sng寸法_根元Y = 座標Y + Keisu3
                        sng寸法_終点Y = 座標Y + Keisu5

                        '段下部
                        ReDim strCAD送信(8)

                        strCAD送信(0) = "_LINE" & vbCr
                        strCAD送信(1) = sng寸法_始点X.ToString("0.####")
                        strCAD送信(2) = ","
                        strCAD送信(3) = sng寸法_根元Y.ToString("0.####")
                        strCAD送信(4) = vbCr
                        strCAD送信(5) = sng寸法_始点X.ToString("0.####")
                        strCAD送信(6) = ","
                        strCAD送信(7) = sng寸法_終点Y.ToString("0.####")
                        strCAD送信(8) = vbCr & vbCr

                        cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                              strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                              strCAD送信(7) & strCAD送信(8)

                        MSG送信(LthWnd, cmd)

                        sng寸法_根元Y = 座標Y - Keisu3
                        sng寸法_終点Y = 座標Y - Keisu5

                        ReDim strCAD送信(8)

                        strCAD送信(0) = "_LINE" & vbCr
                        strCAD送信(1) = sng寸法_始点X.ToString("0.####")
                        strCAD送信(2) = ","
                        strCAD送信(3) = sng寸法_根元Y.ToString("0.####")
                        strCAD送信(4) = vbCr
                        strCAD送信(5) = sng寸法_始点X.ToString("0.####")
                        strCAD送信(6) = ","
                        strCAD送信(7) = sng寸法_終点Y.ToString("0.####")
                        strCAD送信(8) = vbCr & vbCr

                        cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                              strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                              strCAD送信(7) & strCAD送信(8)

                        MSG送信(LthWnd, cmd)


                        '片側/両側による
                        If rowCurRow.Item("片側のみ") = False Then
                            ' Both-sided cuts mirror the flat across the center at −Keisu2.
                            sng寸法_始点X = 座標X - int方向 * Keisu2
                            sng寸法_根元Y = 座標Y + Keisu3
                            sng寸法_終点Y = 座標Y + Keisu5

                            '段下部
                            ReDim strCAD送信(8)

                            strCAD送信(0) = "_LINE" & vbCr
                            strCAD送信(1) = sng寸法_始点X.ToString("0.####")
                            strCAD送信(2) = ","
                            strCAD送信(3) = sng寸法_根元Y.ToString("0.####")
                            strCAD送信(4) = vbCr
                            strCAD送信(5) = sng寸法_始点X.ToString("0.####")
                            strCAD送信(6) = ","
                            strCAD送信(7) = sng寸法_終点Y.ToString("0.####")
                            strCAD送信(8) = vbCr & vbCr

                            cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                                  strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                                  strCAD送信(7) & strCAD送信(8)

                            MSG送信(LthWnd, cmd)

                            sng寸法_根元Y = 座標Y - Keisu3
                            sng寸法_終点Y = 座標Y - Keisu5

                            ReDim strCAD送信(8)

                            strCAD送信(0) = "_LINE" & vbCr
                            strCAD送信(1) = sng寸法_始点X.ToString("0.####")
                            strCAD送信(2) = ","
                            strCAD送信(3) = sng寸法_根元Y.ToString("0.####")
                            strCAD送信(4) = vbCr
                            strCAD送信(5) = sng寸法_始点X.ToString("0.####")
                            strCAD送信(6) = ","
                            strCAD送信(7) = sng寸法_終点Y.ToString("0.####")
                            strCAD送信(8) = vbCr & vbCr

                            cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                                  strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                                  strCAD送信(7) & strCAD送信(8)

                            MSG送信(LthWnd, cmd)
                        End If
                    Else

                        '片側/両側
                        sng寸法_始点X = 座標X + int方向 * Keisu2
                        ' Flat clear of the step: one full line from +Keisu3 to −Keisu3.
                        sng寸法_根元Y = 座標Y + Keisu3
                        sng寸法_終点Y = 座標Y - Keisu3

                        '段下部
                        ReDim strCAD送信(8)

                        strCAD送信(0) = "_LINE" & vbCr
                        strCAD送信(1) = sng寸法_始点X.ToString("0.####")
                        strCAD送信(2) = ","
                        strCAD送信(3) = sng寸法_根元Y.ToString("0.####")
                        strCAD送信(4) = vbCr
                        strCAD送信(5) = sng寸法_始点X.ToString("0.####")
                        strCAD送信(6) = ","
                        strCAD送信(7) = sng寸法_終点Y.ToString("0.####")
                        strCAD送信(8) = vbCr & vbCr

                        cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                              strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                              strCAD送信(7) & strCAD送信(8)

                        MSG送信(LthWnd, cmd)

                        If rowCurRow.Item("片側のみ") = False Then
                            sng寸法_始点X = 座標X - int方向 * Keisu2
                            sng寸法_根元Y = 座標Y + Keisu3
                            sng寸法_終点Y = 座標Y - Keisu3

                            '段下部
                            ReDim strCAD送信(8)

                            strCAD送信(0) = "_LINE" & vbCr
                            strCAD送信(1) = sng寸法_始点X.ToString("0.####")
                            strCAD送信(2) = ","
                            strCAD送信(3) = sng寸法_根元Y.ToString("0.####")
                            strCAD送信(4) = vbCr
                            strCAD送信(5) = sng寸法_始点X.ToString("0.####")
                            strCAD送信(6) = ","
                            strCAD送信(7) = sng寸法_終点Y.ToString("0.####")
                            strCAD送信(8) = vbCr & vbCr

                            cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                                  strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                                  strCAD送信(7) & strCAD送信(8)

                            MSG送信(LthWnd, cmd)

                        End If


                    End If

                    ' Horizontal dimension across the flats, placed above the largest diameter by
                    ' 開始Y. One-sided cuts measure from the flat's top end to the opposite surface
                    ' at (X − R, Y); both-sided cuts measure from flat to flat.
                    If bln寸法使用 Then
                        sngPCD = 座標Y + stu軸チェック.sng最大径 * 0.5 + sng開始Y
                        If rowCurRow.Item("片側のみ") = True Then
                            sng寸法_始点X = 座標X - (int方向 * Keisu4)
                            sng寸法_根元Y = 座標Y
                        Else
                            sng寸法_始点X = 座標X - (int方向 * Keisu2)
                            sng寸法_根元Y = 座標Y + Keisu3
                        End If
                        '段下部
                        sng寸法_終点X = 座標X + int方向 * Keisu2
                        sng寸法_終点Y = 座標Y + Keisu3

                        ReDim strCAD送信(12)

                        strCAD送信(0) = "_DIMLINEAR" & vbCr
                        strCAD送信(1) = sng寸法_終点X.ToString("0.####")
                        strCAD送信(2) = ","
                        strCAD送信(3) = sng寸法_終点Y.ToString("0.####")
                        strCAD送信(4) = vbCr
                        strCAD送信(5) = sng寸法_始点X.ToString("0.####")
                        strCAD送信(6) = ","
                        strCAD送信(7) = sng寸法_根元Y.ToString("0.####")
                        strCAD送信(8) = vbCr & "H" & vbCr
                        strCAD送信(9) = sng寸法_始点X.ToString("0.####")
                        strCAD送信(10) = ","
                        strCAD送信(11) = sngPCD.ToString("0.####")
                        strCAD送信(12) = vbCr

                        cmd = strCAD送信(0) & strCAD送信(1) & strCAD送信(2) & _
                              strCAD送信(3) & strCAD送信(4) & strCAD送信(5) & strCAD送信(6) & _
                              strCAD送信(7) & strCAD送信(8) & strCAD送信(9) & strCAD送信(10) & _
                              strCAD送信(11) & strCAD送信(12)

                        MSG送信(LthWnd, cmd)

                    End If

                End If

            End If

            If GetInputState() <> 0 Then Application.DoEvents() '他に処理がなければ

            If gblnキャンセル Then
                Exit Function
            End If

        Next RECNo

        ' Center crosshair, each arm half the largest diameter plus the overshoot, e.g. 最大径 200
        ' and 余分 3 give 103 each side of the center; attached output has already cleared bln基準線使用.
        If bln基準線使用 Then
            基準線出力(LthWnd, 0, 座標X, 座標Y + (stu軸チェック.sng最大径 * 0.5 + sng寸法余分), _
                                  座標X, 座標Y - (stu軸チェック.sng最大径 * 0.5 + sng寸法余分), 0, 0)

            基準線出力(LthWnd, 0, 座標X + (stu軸チェック.sng最大径 * 0.5 + sng寸法余分), 座標Y, _
                                  座標X - (stu軸チェック.sng最大径 * 0.5 + sng寸法余分), 座標Y, 0, 0)
        End If

        軸出力_正面 = True

    End Function


End Module

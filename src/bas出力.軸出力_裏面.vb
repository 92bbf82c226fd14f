' Emits CAD command strings, through MSG送信 and the window handle LthWnd, that draw an end view of
' the part at a centre offset from the base point. The view is built in a fixed order: concentric
' 中繰り, drill and 先端穴 circles; one circle per growing radius in the TP_軸径 table; holes on pitch
' circles from TM_軸穴, with PCD dimensions and two-line leader labels; slots from TM_軸ナット下ネジ and
' TM_軸キー; flats from TM_軸Dカット; and finally centre lines. Every query fills the same DataSet over
' one connection. The TP_軸径 rows must be loaded first, because every later table finds its radii
' by matching 軸径番号 against their 番号. The function returns False on cancel or on any failed setup
' call and True after the last centre line.
Partial Module bas出力
	'---------------------------------------------------------------------------------------
	' プロシージャ : 軸出力_裏面
	' 機能        : 軸出力（裏面）
	' 更新日      : 2017/08/28
	'　内容      : 3D化に伴う引数追加
	'---------------------------------------------------------------------------------------
    Public Function 軸出力_裏面(ByVal LthWnd As Long, _
                        ByVal sng基準X As Single, _
                        ByVal sng基準Y As Single, _
                        ByVal lng図形番号 As Long, _
                        ByVal stu軸チェック As 軸チェック用) As Boolean

        ' Remembers which style was last sent: 0 after 文字スタイル設定(4) plus 設定出力_寸法 with stu寸法, and 1
        ' after 文字スタイル設定(2) plus 設定出力_寸法 with stu引出線. The PCD loop reads it so that it resends
        ' style commands only when it switches between a dimension and a leader.
        Dim bytスタイル As Byte

        Dim sngドリル端径 As Single, sng文字幅1 As Single, sng文字幅2 As Single, sng開始角度 As Single, _
                sng穴幅 As Single, sng数値1 As Single, sng数値2 As Single, sng数値3 As Single, sng半径 As Single
        Dim stu寸法 As 寸法, stu引出線 As 寸法

        Dim RO1 As OleDb.OleDbDataAdapter, RO2 As OleDb.OleDbDataAdapter, RO3 As OleDb.OleDbDataAdapter
        Dim fgドリル先端 As Boolean, fgドリル端径使用 As Boolean, fg中繰り使用 As Boolean
        ' Flags indexed 1 to 4, one per quadrant, marking quadrants that already hold a leader
        ' label; index 0 is never read.
        Dim fg完成() As Boolean
        Dim fg先端穴使用 As Boolean, fg穴出力 As Boolean, fg催し穴使用 As Boolean, fg軸の向き As Boolean, _
                fg基準線使用 As Boolean, fg寸法使用 As Boolean, fg出力可 As Boolean, fg位置指定 As Boolean, _
                fg主基準 As Boolean, fg引出線使用 As Boolean
        Dim byt番号 As Byte, byt寸法数 As Byte, byt象限 As Byte, byt穴 As Byte
        Dim strコマンド As String, strライン As String
        ' One connection serves every adapter below; each Fill opens and closes it, so no explicit
        ' Open or Close appears.
        Dim cnn As New OleDb.OleDbConnection()
        Dim lng向き As Integer
        Dim lng軸穴レコード値取得 As Long
        Dim lng軸穴径番号() As Long
        Dim lng軸径レコード値取得 As Long
        Dim fg結果 As Boolean
        Dim R1 As DataRowView
        ' Every table is filled into this one DataSet under its own name, so the TP_軸径 view stays
        ' valid while later tables are loaded.
        Dim d1 As New DataSet
        Dim sng寸法基準Y() As Single
        Dim sngキー端X As Single, sng軸半径 As Single, sng半幅 As Single, sngキー底X As Single, _
                sngドリルW As Single, sngドリル深さ As Single, sng中繰り径 As Single, sng中繰り長さ As Single, _
                sngスペース幅 As Single, sng余分長さ As Single, sng先端穴径 As Single, sng先端穴長さ As Single, _
                sng中心X As Single, sng中心Y As Single, sng出力済PCD As Single, _
                sng点X1 As Single, sng点Y1 As Single, sng点X2 As Single, sng点Y2 As Single, _
                sng寸法線X As Single, sng寸法線Y As Single, _
                sng寸法開始横余分 As Single, sng寸法開始縦余分 As Single, sng寸法間余分 As Single, _
                sng文字高さ As Single, sng最大半径 As Single, sng作業Y2 As Single, sng基準角度 As Single, _
                sng作業1 As Single, sng作業2 As Single, sng作業3 As Single, sng文字幅 As Single, _
                sng距離 As Single, sng寸法幅 As Single, sng線X As Single, sng作業Y1 As Single
        Dim strテーブル名 As String, str名称 As String, str方向 As String, str空白 As String, _
                strサイズ As String, strサイズマイナス As String, str寸法サイズ1 As String, str寸法サイズ2 As String, _
                str前文字 As String, str呼び As String, str計測 As String
        ' dv軸穴 is reused for four tables in turn by reassigning its Table property. Code that
        ' reads it must run before the next reassignment, as the PCD label lookup does.
        Dim dv軸穴 As DataView, dv軸径 As New DataView, dv軸基準線 As New DataView

        dv軸穴 = New DataView

        ReDim lng軸穴径番号(9)
        ReDim sng寸法基準Y(9)
        ' Sized to 4 so that indexes 1 to 4 can be used directly as quadrant numbers.
        ReDim fg完成(4)

        strライン = "_LINE" & vbCr

        cnn.ConnectionString = gstr接続文字列

        ' The figure number is concatenated into the SQL. Only the first returned row is read; any
        ' further rows are ignored.
        RO2 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸" _
                & " WHERE 図形番号 = " & lng図形番号 & ";", cnn)
        RO2.Fill(d1, "TM_軸")
        dv軸径.Table = d1.Tables("TM_軸")
        ' With no settings row there is nothing to draw from, so the user is told and the function
        ' returns False before any command is sent.
        If dv軸径.Count = 0 Then
            Result = MsgBox("軸テーブルに異常があります", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "異常終了")
            軸出力_裏面 = False
            Exit Function
        End If
        R1 = dv軸径.Item(0)
        fg軸の向き = R1.Item("軸の向き")
        fg基準線使用 = R1.Item("基準線使用")
        sng余分長さ = R1.Item("余分長さ")
        fg寸法使用 = R1.Item("寸法使用")
        sng寸法開始縦余分 = R1.Item("寸法開始縦余分")
        sng寸法開始横余分 = R1.Item("寸法開始横余分")
        sng寸法間余分 = R1.Item("寸法間余分")
        fg先端穴使用 = R1.Item("先端穴使用")
        sng先端穴径 = R1.Item("先端穴径")
        sng先端穴長さ = R1.Item("先端穴長さ")
        fg中繰り使用 = R1.Item("中繰り使用")
        sng中繰り径 = R1.Item("中繰り径")
        sng中繰り長さ = R1.Item("中繰り長さ")
        fgドリル先端 = R1.Item("ドリル先端")
        sngドリル深さ = R1.Item("ドリル深さ")
        ' The drill width is derived from the depth. For example, a depth of 2.885 gives 2.885 /
        ' 0.577 * 2 = 10. The reverse formula, depth = width * 0.5 * 0.577, is used whenever the
        ' width is capped.
        sngドリルW = sngドリル深さ / 0.577 * 2
        fgドリル端径使用 = False
        ' A zero depth would give a zero width, so the drill circles are switched off entirely
        ' instead.
        If sngドリル深さ = 0 Then fgドリル先端 = False
        With stu寸法
            .str名称 = ""
            .sng文字サイズ = R1.Item("寸法_文字サイズ")
            .sng文字サイズ尺度 = R1.Item("寸法_文字サイズ尺度")
            .sng文字オフセット = R1.Item("寸法_文字オフセット")
            .byt矢印種類 = R1.Item("寸法_矢印種類")
            .sng寸法線延長長さ = R1.Item("寸法_寸法線延長長さ")
            .sng矢印サイズ = R1.Item("寸法_矢印サイズ")
            .sng起点オフセット = R1.Item("寸法_起点オフセット")
            .sng延長線長さ = R1.Item("寸法_延長線長さ")
        End With
        With stu引出線
            .str名称 = ""
            .sng文字サイズ = R1.Item("引出線_文字サイズ")
            .sng文字サイズ尺度 = R1.Item("引出線_文字サイズ尺度")
            .sng文字オフセット = R1.Item("引出線_文字オフセット")
            .byt矢印種類 = R1.Item("引出線_矢印種類")
            .sng矢印サイズ = R1.Item("引出線_矢印サイズ")
        End With
        ' A positive 一括寸法 value is a 1-based index into gstu一括寸法 whose entry overrides the
        ' per-figure values just read. For example, 3 selects gstu一括寸法(2). The leader settings
        ' have no extension or offset fields, so only five of them are replaced.
        If R1.Item("一括寸法") > 0 Then
            stu寸法.sng文字サイズ = gstu一括寸法(R1.Item("一括寸法") - 1).sng寸法_文字サイズ
            stu寸法.sng文字サイズ尺度 = gstu一括寸法(R1.Item("一括寸法") - 1).sng寸法_文字サイズ尺度
            stu寸法.sng文字オフセット = gstu一括寸法(R1.Item("一括寸法") - 1).sng寸法_文字オフセット
            stu寸法.byt矢印種類 = gstu一括寸法(R1.Item("一括寸法") - 1).byt寸法_矢印種類
            stu寸法.sng寸法線延長長さ = gstu一括寸法(R1.Item("一括寸法") - 1).sng寸法_寸法線延長長さ
            stu寸法.sng矢印サイズ = gstu一括寸法(R1.Item("一括寸法") - 1).sng寸法_矢印サイズ
            stu寸法.sng起点オフセット = gstu一括寸法(R1.Item("一括寸法") - 1).sng寸法_起点オフセット
            stu寸法.sng延長線長さ = gstu一括寸法(R1.Item("一括寸法") - 1).sng寸法_延長線長さ
            stu引出線.sng文字サイズ = gstu一括寸法(R1.Item("一括寸法") - 1).sng引出線_文字サイズ
            stu引出線.sng文字サイズ尺度 = gstu一括寸法(R1.Item("一括寸法") - 1).sng引出線_文字サイズ尺度
            stu引出線.sng文字オフセット = gstu一括寸法(R1.Item("一括寸法") - 1).sng引出線_文字オフセット
            stu引出線.byt矢印種類 = gstu一括寸法(R1.Item("一括寸法") - 1).byt引出線_矢印種類
            stu引出線.sng矢印サイズ = gstu一括寸法(R1.Item("一括寸法") - 1).sng引出線_矢印サイズ
        End If
        ' This poll-and-cancel pair recurs throughout. Pending input is pumped only when
        ' GetInputState reports some, and a set gblnキャンセル makes the function return False at once.
        If GetInputState() Then Application.DoEvents()
        If gblnキャンセル Then 軸出力_裏面 = False : Exit Function
        fg主基準 = fg基準線使用
        ' lng向き multiplies every horizontal offset from the centre. A value of -1 mirrors the
        ' whole view left to right, so the 裏面 offset, slots and flats all flip together.
        If fg軸の向き Then
            lng向き = -1
        Else
            lng向き = 1
        End If
        ' Neither length may exceed sng全長. Here the 先端穴 length is clamped on its own before the
        ' 中繰り checks can shorten it further.
        If fg先端穴使用 Then
            If sng先端穴長さ > stu軸チェック.sng全長 Then sng先端穴長さ = stu軸チェック.sng全長
        End If
        ' If the 中繰り alone reaches the full length, nothing remains for the 先端穴, so its flag is
        ' cleared. Otherwise the 先端穴 is shortened until the two lengths together equal sng全長.
        If fg中繰り使用 Then
            If sng中繰り長さ > stu軸チェック.sng全長 Then
                sng中繰り長さ = stu軸チェック.sng全長
                fg先端穴使用 = False
            End If
            If fg先端穴使用 Then
                If sng先端穴長さ + sng中繰り長さ > stu軸チェック.sng全長 Then
                    sng先端穴長さ = stu軸チェック.sng全長 - sng中繰り長さ
                End If
            End If
            ' A 中繰り that already runs the full length leaves no room for the drill cone. Otherwise
            ' the drill width is capped at the 中繰り diameter and the depth is recomputed from the
            ' capped width. For example, a 中繰り径 of 8 gives a depth of 8 * 0.5 * 0.577 = 2.308.
            If fgドリル先端 Then
                If sng中繰り長さ = stu軸チェック.sng全長 Then
                    fgドリル先端 = False
                Else
                    If sngドリルW > sng中繰り径 Then
                        sngドリルW = sng中繰り径
                        sngドリル深さ = sng中繰り径 * 0.5 * 0.577
                    End If
                    If fg先端穴使用 Then
                        ' If the 先端穴, 中繰り and drill depth together overrun sng全長, the cone is
                        ' truncated and fgドリル端径使用 asks for an extra end circle at sngドリル端径.
                        If sng先端穴長さ + sng中繰り長さ +
                                sngドリル深さ > stu軸チェック.sng全長 Then
                            fgドリル端径使用 = True
                            ' When the 先端穴 and 中繰り already fill the length and the hole is at
                            ' least as wide as the drill, the cone would not show, so it is
                            ' dropped.
                            If sng先端穴長さ + sng中繰り長さ = stu軸チェック.sng全長 _
                                    And sng先端穴径 >= sngドリルW Then
                                fgドリル先端 = False
                            Else
                                ' sng作業1 is the cone length needed to narrow from the drill width
                                ' to the 先端穴 diameter. For example, a width of 10 and a hole of 4
                                ' give sng作業2 = 3 and sng作業1 = 1.731.
                                sng作業2 = (sngドリルW - sng先端穴径) * 0.5
                                sng作業1 = sng作業2 * 0.577
                                ' If that cone does not fit in the remaining length, the cone is
                                ' kept whole, ending exactly at the hole diameter, and the 先端穴 is
                                ' shortened instead. Otherwise the cone is cut at the remaining
                                ' length. For example, with sng全長 50, a hole of 10, a 中繰り of 38
                                ' and a width of 10, the depth is 2 and the end diameter is 10 - 2
                                ' / 0.577 * 2 ≈ 3.07.
                                If sng先端穴長さ + sng中繰り長さ + sng作業1 >=
                                        stu軸チェック.sng全長 Then
                                    sngドリル深さ = sng作業1
                                    sngドリル端径 = sng先端穴径
                                    sng先端穴長さ = stu軸チェック.sng全長 - sng中繰り長さ -
                                            sng作業1
                                Else
                                    sngドリル深さ = stu軸チェック.sng全長 - sng先端穴長さ -
                                            sng中繰り長さ
                                    sngドリル端径 = sngドリルW - sngドリル深さ / _
                                            0.577 * 2
                                End If
                            End If
                        End If
                        ' Whenever a drill cone is drawn after a 中繰り, the 先端穴 flag is cleared. The
                        ' 先端穴 circle below then appears only in cases that skip this branch.
                        fg先端穴使用 = False
                    Else
                        ' Without a 先端穴, a cone that overruns is cut at the remaining length. For
                        ' example, sng全長 40, a 中繰り of 39 and a width of 10 give a depth of 1 and
                        ' an end diameter of 10 - 1 / 0.577 * 2 ≈ 6.53.
                        If sng中繰り長さ + sngドリル深さ > stu軸チェック.sng全長 Then
                            fgドリル端径使用 = True
                            sngドリル深さ = stu軸チェック.sng全長 - sng中繰り長さ
                            sngドリル端径 = sngドリルW - sngドリル深さ / _
                                    0.577 * 2
                        End If
                    End If
                End If
            End If
        End If
        ' The view's centre sits sng裏面基準までの幅 from the base point, on the side chosen by lng向き; the
        ' centre Y is the base Y.
        sng中心X = sng基準X + lng向き * stu軸チェック.sng裏面基準までの幅
        sng中心Y = sng基準Y
        ' The dimension style is set up once, before any geometry, so the PCD loop can start in
        ' style 0. Any failing call aborts with False.
        If fg寸法使用 Then
            '寸法記入
            fg結果 = 文字スタイル設定(LthWnd, 4)
            If fg結果 = False Then 軸出力_裏面 = False : Exit Function
            fg結果 = 設定出力_寸法サブ(LthWnd)
            If fg結果 = False Then 軸出力_裏面 = False : Exit Function
            fg結果 = 設定出力_寸法(LthWnd, stu寸法, 0)
            If fg結果 = False Then 軸出力_裏面 = False : Exit Function
            bytスタイル = 0
        End If
        ' Shape lines go on the configured layer with its linetype scale. The same pair of
        ' commands is sent again after the dimension block, which switches to the dimension layer.
        If gstuオプション.bln図形線レイヤー使用 Then
            strコマンド = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)
            strコマンド = "CELTSCALE" & vbCr & _
                    gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
            MSG送信(LthWnd, strコマンド)
        End If
        ' Each circle is sent as a centre point followed by a point straight above it, so the Y
        ' offset of that point is the radius: half of each diameter.
        If fg中繰り使用 Then
            If fg先端穴使用 Then
                ' Given the flag clearing above, the 先端穴 circle is drawn only when the 先端穴 and 中繰り
                ' exactly fill sng全長 and the 中繰り is wider, so the hole shows inside it.
                If sng先端穴長さ + sng中繰り長さ = stu軸チェック.sng全長 And _
                        sng中繰り径 > sng先端穴径 Then
                    sng作業Y2 = sng中心Y + sng先端穴径 * 0.5
                    strコマンド = "_CIRCLE " & sng中心X.ToString("0.####") & "," & sng中心Y.ToString("0.####") & vbCr & _
                            sng中心X.ToString("0.####") & "," & sng作業Y2.ToString("0.####") & vbCr
                    MSG送信(LthWnd, strコマンド)
                End If
            End If
            sng作業Y2 = sng中心Y + sng中繰り径 * 0.5
            strコマンド = "_CIRCLE " & sng中心X.ToString("0.####") & "," & sng中心Y.ToString("0.####") & vbCr & _
                    sng中心X.ToString("0.####") & "," & sng作業Y2.ToString("0.####") & vbCr
            MSG送信(LthWnd, strコマンド)
            ' The drill-width circle is skipped when it equals the capped 中繰り diameter, because it
            ' would coincide with the circle just drawn. The truncated-end circle is added only
            ' when the cone was cut.
            If fgドリル先端 Then
                If sngドリルW < sng中繰り径 Then
                    sng作業Y2 = sng中心Y + sngドリルW * 0.5
                    strコマンド = "_CIRCLE " & sng中心X.ToString("0.####") & "," & sng中心Y.ToString("0.####") & vbCr & _
                            sng中心X.ToString("0.####") & "," & sng作業Y2.ToString("0.####") & vbCr
                    MSG送信(LthWnd, strコマンド)
                End If
                If fgドリル端径使用 Then
                    sng作業Y2 = sng中心Y + sngドリル端径 * 0.5
                    strコマンド = "_CIRCLE " & sng中心X.ToString("0.####") & "," & sng中心Y.ToString("0.####") & vbCr & _
                            sng中心X.ToString("0.####") & "," & sng作業Y2.ToString("0.####") & vbCr
                    MSG送信(LthWnd, strコマンド)
                End If
            End If
        End If
        ' The direction also chooses between two diameter tables. Their rows are not filtered by
        ' figure number and are sorted by 番号, and every later 軸径番号 lookup searches this sorted
        ' view.
        If fg軸の向き = False Then
            strテーブル名 = "TP_軸径"
        Else
            strテーブル名 = "TP_軸径右"
        End If
        '軸径出力
        RO3 = New OleDb.OleDbDataAdapter("SELECT * FROM " & strテーブル名 & ";", cnn)
        RO3.Fill(d1, strテーブル名)
        dv軸基準線.Table = d1.Tables(strテーブル名)
        dv軸基準線.Sort = "番号"
        If dv軸基準線.Count = 0 Then
            Result = MsgBox("出力項目がありません", MsgBoxStyle.Information + _
                MsgBoxStyle.OkOnly, stu軸チェック.strエラー場所)
            軸出力_裏面 = False
            Exit Function
        End If
        ' The loop walks the rows from last to first and draws a circle only when a value exceeds
        ' every radius drawn so far, so each visible outline is drawn once. The column values are
        ' used as radii directly, unlike the PCD, which is halved. For example, values 5, 5, 8, 6,
        ' 10 met in that order draw circles of radius 5, 8 and 10.
        sng最大半径 = 0.0!
        For lng軸穴レコード値取得 = dv軸基準線.Count - 1 To 0 Step -1
            If dv軸基準線.Item(lng軸穴レコード値取得).Item("根元側径") > sng最大半径 Then
                sng作業Y2 = sng中心Y + dv軸基準線.Item(lng軸穴レコード値取得).Item("根元側径")
                strコマンド = "_CIRCLE " & sng中心X.ToString("0.####") & "," & sng中心Y.ToString("0.####") & vbCr & _
                        sng中心X.ToString("0.####") & "," & sng作業Y2.ToString("0.####") & vbCr
                MSG送信(LthWnd, strコマンド)
                sng最大半径 = dv軸基準線.Item(lng軸穴レコード値取得).Item("根元側径")
            End If
            If dv軸基準線.Item(lng軸穴レコード値取得).Item("先端側径") > sng最大半径 Then
                sng作業Y2 = sng中心Y + dv軸基準線.Item(lng軸穴レコード値取得).Item("先端側径")
                strコマンド = "_CIRCLE " & sng中心X.ToString("0.####") & "," & sng中心Y.ToString("0.####") & vbCr & _
                        sng中心X.ToString("0.####") & "," & sng作業Y2.ToString("0.####") & vbCr
                MSG送信(LthWnd, strコマンド)
                sng最大半径 = dv軸基準線.Item(lng軸穴レコード値取得).Item("先端側径")
            End If
            If GetInputState() Then Application.DoEvents()
            If gblnキャンセル Then 軸出力_裏面 = False : Exit Function
        Next
        If GetInputState() Then Application.DoEvents()
        If gblnキャンセル Then 軸出力_裏面 = False : Exit Function
        ' The hole rows are read in 番号 order. That order fixes the order of dimension slots and
        ' quadrant assignment later.
        RO1 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸穴" _
                & " WHERE 図形番号 = " & lng図形番号 & " ORDER BY 番号;", cnn)
        RO1.Fill(d1, "TM_軸穴")
        dv軸穴.Table = d1.Tables("TM_軸穴")
        byt寸法数 = 0 : sng出力済PCD = 0.0!
        For lng軸穴レコード値取得 = 0 To dv軸穴.Count - 1
            R1 = dv軸穴.Item(lng軸穴レコード値取得)
            ' Rows of 種類 7 are forced to a single hole at the centre. The change is made in the
            ' DataSet row, so the later label lookup on the same row also sees PCD 0 and 穴数 1.
            If R1.Item("種類") = 7 Then
                R1.Item("PCD") = 0
                R1.Item("穴数") = 1
            End If
            ' This loop finds the row whose 番号 equals 軸径番号, leaving the index on it. Meanwhile it
            ' keeps the largest radius of all rows before it, starting from -1 so that even zero
            ' radii are taken.
            sng最大半径 = -1.0!
            For lng軸径レコード値取得 = 0 To dv軸基準線.Count - 1
                If dv軸基準線.Item(lng軸径レコード値取得).Item("番号") = R1.Item("軸径番号") Then
                    Exit For
                End If
                If sng最大半径 < dv軸基準線.Item(lng軸径レコード値取得).Item("根元側径") Then
                    sng最大半径 = dv軸基準線.Item(lng軸径レコード値取得).Item("根元側径")
                End If
                If sng最大半径 < dv軸基準線.Item(lng軸径レコード値取得).Item("先端側径") Then
                    sng最大半径 = dv軸基準線.Item(lng軸径レコード値取得).Item("先端側径")
                End If
            Next
            ' When no diameter row matches, the loop ends one past the last index. The user is
            ' told, and End then stops the whole program instead of returning.
            If lng軸径レコード値取得 > dv軸基準線.Count - 1 Then
                Result = MsgBox("軸穴テーブルに異常があります", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "異常終了")
                End
            End If
            ' When 向き is False, the reference radius is recomputed from the matched row onward.
            ' The scan finds the first row with a radius below the PCD radius and keeps the
            ' largest radius from that row on. For example, with a PCD of 20 and rows (12,12),
            ' (8,9), (6,6), it stops at 8 and finishes at 9. If no row is smaller, the value stays
            ' 0.
            If R1.Item("向き") = False Then
                sng最大半径 = 0.0!
                Do While lng軸径レコード値取得 <= dv軸基準線.Count - 1
                    If R1.Item("PCD") * 0.5 > dv軸基準線.Item(lng軸径レコード値取得).Item("先端側径") Then
                        sng最大半径 = dv軸基準線.Item(lng軸径レコード値取得).Item("先端側径")
                        Exit Do
                    ElseIf R1.Item("PCD") * 0.5 > dv軸基準線.Item(lng軸径レコード値取得).Item("根元側径") Then
                        sng最大半径 = dv軸基準線.Item(lng軸径レコード値取得).Item("根元側径")
                        Exit Do
                    End If
                    lng軸径レコード値取得 = lng軸径レコード値取得 + 1
                Loop
                Do While lng軸径レコード値取得 <= dv軸基準線.Count - 1
                    If sng最大半径 < dv軸基準線.Item(lng軸径レコード値取得).Item("根元側径") Then
                        sng最大半径 = dv軸基準線.Item(lng軸径レコード値取得).Item("根元側径")
                    End If
                    If sng最大半径 < dv軸基準線.Item(lng軸径レコード値取得).Item("先端側径") Then
                        sng最大半径 = dv軸基準線.Item(lng軸径レコード値取得).Item("先端側径")
                    End If
                    lng軸径レコード値取得 = lng軸径レコード値取得 + 1
                Loop
            End If
            '位置算出
            fg位置指定 = True
            fg穴出力 = True : fg催し穴使用 = False
            Select Case R1.Item("種類")
                Case 0, 1
                    sng数値1 = R1.Item("数値1") : sng数値2 = R1.Item("数値2")
                    sng穴幅 = sng数値1
                    If R1.Item("向き") = False And R1.Item("種類") = 0 Then fg位置指定 = False
                Case 2, 3
                    sng数値1 = R1.Item("数値1")
                    sng穴幅 = sng数値1
                    fg穴出力 = False
                    If R1.Item("向き") = False And R1.Item("種類") = 2 Then fg位置指定 = False
                Case 4
                    If R1.Item("向き") = True Then
                        sng数値1 = R1.Item("数値1") : sng数値2 = R1.Item("数値3")
                    Else
                        sng数値1 = R1.Item("数値3") : fg穴出力 = False
                    End If
                    sng穴幅 = sng数値1
                Case 5
                    If R1.Item("向き") = True Then
                        sng数値1 = R1.Item("数値2") : sng数値2 = R1.Item("数値3")
                    Else
                        sng数値1 = R1.Item("数値3") : fg穴出力 = False
                    End If
                    sng穴幅 = sng数値1
                Case 6
                    If R1.Item("向き") = True Then
                        sng数値1 = R1.Item("数値1") : sng数値2 = R1.Item("数値2")
                    Else
                        sng数値1 = R1.Item("数値4") : fg穴出力 = False
                    End If
                    sng穴幅 = sng数値1
                Case 7
                    sng数値1 = R1.Item("数値1") : sng数値2 = R1.Item("数値2") : sng穴幅 = sng数値1
                    ' For 形状 4, 基準サイズ 0 to 10 selects a fixed diameter for a third circle, enabled
                    ' through fg催し穴使用.
                    If R1.Item("形状") = 4 Then
                        Select Case R1.Item("基準サイズ")
                            Case 0
                                sng数値3 = 2.12
                            Case 1
                                sng数値3 = 2.65
                            Case 2
                                sng数値3 = 3.35
                            Case 3
                                sng数値3 = 4.25
                            Case 4
                                sng数値3 = 5.3
                            Case 5
                                sng数値3 = 6.7
                            Case 6
                                sng数値3 = 8.5
                            Case 7
                                sng数値3 = 10.6
                            Case 8
                                sng数値3 = 13.2
                            Case 9
                                sng数値3 = 17
                            Case 10
                                sng数値3 = 21.2
                        End Select
                        fg催し穴使用 = True
                    End If
                    If R1.Item("向き") = False Then fg位置指定 = False
            End Select
            ' Holes are drawn only when their outer edge reaches past the reference outline: PCD +
            ' hole width > 2 × sng最大半径. For example, a PCD of 20, a width of 6 and a radius of 12
            ' give 26 > 24, so the holes are drawn.
            If fg位置指定 And R1.Item("PCD") + sng穴幅 > sng最大半径 * 2 Then
                byt穴 = 0
                Do While byt穴 < R1.Item("穴数")
                    ' The holes are spread evenly from 開始角度 and wrapped below 360, then mirrored
                    ' about the vertical axis: 0 and 180 swap, an angle a below 180 becomes 180 -
                    ' a, and any other becomes 540 - a. For example, four holes starting at 30
                    ' give 30, 120, 210 and 300, which map to 150, 60, 330 and 240.
                    sng基準角度 = 360 * byt穴 / R1.Item("穴数")
                    sng基準角度 = sng基準角度 + R1.Item("開始角度")
                    If sng基準角度 >= 360 Then sng基準角度 = sng基準角度 - 360
                    If sng基準角度 = 0 Then
                        sng基準角度 = 180
                    Else
                        If sng基準角度 = 180 Then
                            sng基準角度 = 0
                        Else
                            If sng基準角度 < 180 Then
                                sng基準角度 = 180 - sng基準角度
                            Else
                                sng基準角度 = 360 - sng基準角度 + 180
                            End If
                        End If
                    End If
                    ' sng作業1 and sng作業2 hold the hole centre on the PCD circle. Points 1 and 2 end
                    ' a radial line reaching 余分長さ past each side of the hole, with the inner end
                    ' kept outside sng最大半径. For example, a PCD of 20, a width of 6 and 余分長さ 2 give
                    ' a line from radius 5 (or the outline radius, if larger) to radius 15.
                    sng半径 = R1.Item("PCD") * 0.5
                    sng作業1 = sng中心X + sng半径 * Math.Cos(sng基準角度 * gconラジアンへ変換)
                    sng作業2 = sng中心Y + sng半径 * Math.Sin(sng基準角度 * gconラジアンへ変換)
                    sng半径 = R1.Item("PCD") * 0.5 - sng穴幅 * 0.5 - sng余分長さ
                    If sng半径 < sng最大半径 Then sng半径 = sng最大半径
                    sng点X1 = sng中心X + sng半径 * Math.Cos(sng基準角度 * gconラジアンへ変換)
                    sng点Y1 = sng中心Y + sng半径 * Math.Sin(sng基準角度 * gconラジアンへ変換)
                    sng半径 = R1.Item("PCD") * 0.5 + sng穴幅 * 0.5 + sng余分長さ
                    sng点X2 = sng中心X + sng半径 * Math.Cos(sng基準角度 * gconラジアンへ変換)
                    sng点Y2 = sng中心Y + sng半径 * Math.Sin(sng基準角度 * gconラジアンへ変換)
                    '実穴出力（裏面）
                    Call 平面穴出力(LthWnd, sng中心X, sng中心Y, sng最大半径, 0.0!, sng作業1, sng作業2,
                             sng数値1 * 0.5, R1.Item("PCD") * 0.5)
                    ' Every extra circle is drawn around the same centre through 平面穴出力, with the
                    ' same outline radius and PCD radius, and differs only in the diameter passed.
                    ' 種類 6 facing True adds a 数値4 circle.
                    If fg穴出力 Then
                        '実穴出力（裏面）
                        Call 平面穴出力(LthWnd, sng中心X, sng中心Y, sng最大半径, 0.0!, sng作業1, sng作業2,
                                 sng数値2 * 0.5, R1.Item("PCD") * 0.5)
                    End If
                    If fg催し穴使用 Then
                        '実穴出力（裏面）
                        Call 平面穴出力(LthWnd, sng中心X, sng中心Y, sng最大半径, 0.0!, sng作業1, sng作業2,
                                 sng数値3 * 0.5, R1.Item("PCD") * 0.5)
                    End If
                    If R1.Item("種類") = 6 And R1.Item("向き") = True Then
                        '実穴出力（裏面）
                        Call 平面穴出力(LthWnd, sng中心X, sng中心Y, sng最大半径, 0.0!, sng作業1, sng作業2,
                                 R1.Item("数値4") * 0.5, R1.Item("PCD") * 0.5)
                    End If
                    ' Radial centre lines are skipped at 0, 90, 180 and 270 degrees, where they
                    ' would lie on the horizontal or vertical centre lines drawn at the end of the
                    ' function. A PCD of 0 has no radial line.
                    If fg基準線使用 And R1.Item("PCD") > 0 Then
                        '基準線出力
                        Select Case sng基準角度
                            Case 0
                            Case 90
                            Case 180
                            Case 270
                            Case Else
                                Call 基準線出力(LthWnd, 0, sng点X1, sng点Y1, sng点X2, sng点Y2, 0.0#, 0.0#)
                        End Select
                    End If
                    byt穴 = byt穴 + 1
                Loop
                ' The pitch circle line is drawn with kind 1, from the centre to a point one PCD
                ' radius above it. sng出力済PCD suppresses a redraw only when the previous drawn PCD
                ' was the same value; a PCD that repeats after a different one is drawn again.
                If fg基準線使用 And R1.Item("PCD") > sng最大半径 * 2 AndAlso _
                        sng出力済PCD <> R1.Item("PCD") Then
                    'PCDの基準線出力
                    Call 基準線出力(LthWnd, 1, sng中心X, sng中心Y,
                             sng中心X, sng中心Y + R1.Item("PCD") * 0.5, 0.0#, 0.0#)
                    sng出力済PCD = R1.Item("PCD")
                End If
                ' lng軸穴径番号 and sng寸法基準Y have indexes 0 to 9, so at most ten records can qualify
                ' for a PCD dimension.
                If R1.Item("向き") = True And R1.Item("PCD") > sng最大半径 * 2 Then
                    ' Only facing-True rows whose pitch circle is larger than the outline are
                    ' queued for a PCD dimension, by storing the row's 番号 and PCD in the next
                    ' slot.
                    lng軸穴径番号(byt寸法数) = R1.Item("番号")
                    sng寸法基準Y(byt寸法数) = R1.Item("PCD")
                    byt寸法数 = byt寸法数 + 1
                End If
            End If
            'ループでフリーズ対策
            Call SleepWait(0)
            ' SleepWait(0) and the input poll run once per hole row, so a long table still lets
            ' the cancel flag be set.
            If GetInputState() Then Application.DoEvents()
            If gblnキャンセル Then 軸出力_裏面 = False : Exit Function
        Next
        ' The dimension and leader pass runs only when dimensions are enabled and at least one PCD
        ' was queued. The dummy form is closed on every exit from this block, including cancel and
        ' failure.
        If fg寸法使用 And byt寸法数 > 0 Then
            'ダミー中断ボタン
            Dim frm新ダミー As New frmダミー
            frm新ダミー.Show()
            ' sng寸法幅 is the step between adjacent vertical dimensions. sng文字高さ, measured on a
            ' sample string at the leader text size, positions leader labels above or below the
            ' outline.
            sng寸法幅 = stu寸法.sng文字サイズ + stu寸法.sng文字オフセット
            sng文字幅 = (stu寸法.sng文字サイズ * 2 + 3.3) * stu寸法.sng文字サイズ尺度 + stu寸法.sng文字オフセット
            sng文字高さ = 文字高さ計算(2, stu引出線.sng文字サイズ, "Cボ沈")
            If gstuオプション.bln寸法線レイヤー使用 Then
                strコマンド = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str寸法線レイヤー名 & vbCr & vbCr
                MSG送信(LthWnd, strコマンド)
                strコマンド = "CELTSCALE" & vbCr & _
                        gstuオプション.sng寸法線線種尺度.ToString("0.####") & vbCr
                MSG送信(LthWnd, strコマンド)
            End If
            ' The first dimension line sits to the right of the outline, whatever lng向き is. For
            ' example, a 最大径 of 40, a 横余分 of 5 and a 寸法幅 of 4.5 give centre X + 29.5, and each
            ' later line moves by 寸法間余分 + 寸法幅.
            sng寸法線X = sng中心X + stu軸チェック.sng最大径 * 0.5 + sng寸法開始横余分 + sng寸法幅
            byt番号 = 1
            Do
                fg完成(byt番号) = False
                byt番号 = byt番号 + 1
            Loop Until byt番号 > 4
            ' The DIMPOST setting puts "PCD" before every measured value that follows. The flat
            ' pass resets it to the plain value before its own dimensions.
            strコマンド = "_DIMPOST" & vbCr & "PCD<>" & vbCr
            MSG送信(LthWnd, strコマンド)
            byt番号 = 0
            ' A PCD equal to the previous queued one gets no second dimension, and a PCD of 0 gets
            ' none at all. A leader label is still drawn for every queued row.
            Do While byt番号 < byt寸法数
                fg出力可 = True
                If byt番号 > 0 Then
                    If sng寸法基準Y(byt番号) = sng寸法基準Y(byt番号 - 1) Then
                        fg出力可 = False
                    End If
                End If
                If fg出力可 And sng寸法基準Y(byt番号) > 0.0! Then
                    ' The previous iteration may have left the leader style active, so the
                    ' dimension style is restored before dimensioning.
                    If bytスタイル <> 0 Then
                        fg結果 = 文字スタイル設定(LthWnd, 4)
                        If fg結果 = False Then frm新ダミー.Close() : 軸出力_裏面 = False : Exit Function
                        fg結果 = 設定出力_寸法(LthWnd, stu寸法, 0)
                        If fg結果 = False Then frm新ダミー.Close() : 軸出力_裏面 = False : Exit Function
                        bytスタイル = 0
                    End If
                    ' A vertical ("V") linear dimension spans the pitch circle from bottom to top
                    ' through the centre, with its line placed at the current sng寸法線X.
                    sng作業Y1 = sng中心Y - sng寸法基準Y(byt番号) * 0.5
                    sng作業Y2 = sng中心Y + sng寸法基準Y(byt番号) * 0.5
                    strコマンド = "_DIMLINEAR" & vbCr & _
                            sng中心X.ToString("0.####") & "," & sng作業Y1.ToString("0.####") & vbCr & _
                            sng中心X.ToString("0.####") & "," & sng作業Y2.ToString("0.####") & vbCr & _
                            "V" & vbCr & _
                            sng寸法線X.ToString("0.####") & "," & sng中心Y.ToString("0.####") & vbCr
                    MSG送信(LthWnd, strコマンド)
                    sng寸法線X = sng寸法線X + sng寸法間余分 + sng寸法幅
                End If
                If bytスタイル <> 1 Then
                    fg結果 = 文字スタイル設定(LthWnd, 2)
                    If fg結果 = False Then frm新ダミー.Close() : 軸出力_裏面 = False : Exit Function
                    fg結果 = 設定出力_寸法(LthWnd, stu引出線, 1)
                    If fg結果 = False Then frm新ダミー.Close() : 軸出力_裏面 = False : Exit Function
                    bytスタイル = 1
                End If
                byt象限 = 1
                fg引出線使用 = False
                ' The queued 番号 is searched for in dv軸穴, which still holds TM_軸穴 because it is
                ' reassigned only after this block.
                For lng軸穴レコード値取得 = 0 To dv軸穴.Count - 1
                    If dv軸穴.Item(lng軸穴レコード値取得).Item("番号") = lng軸穴径番号(byt番号) Then
                        Exit For
                    End If
                Next
                R1 = dv軸穴.Item(lng軸穴レコード値取得)
                ' A centred hole (PCD 0) labels at 45 degrees. The start angle is then mirrored
                ' with the same rule as the hole positions and written back into the row, so later
                ' reads get the mirrored value.
                If R1.Item("PCD") = 0 Then R1.Item("開始角度") = 45
                If R1.Item("開始角度") = 0 Then
                    R1.Item("開始角度") = 180
                ElseIf R1.Item("開始角度") = 180 Then
                    R1.Item("開始角度") = 0
                ElseIf R1.Item("開始角度") < 180 Then
                    R1.Item("開始角度") = 180 - R1.Item("開始角度")
                Else
                    R1.Item("開始角度") = 360 - R1.Item("開始角度") + 180
                End If
                ' Quadrants are tried in the order 1, 2, 4, 3; mapping 3 to 5 ends the loop. The
                ' first unused quadrant for which 象限指定角度取得 returns True is claimed, with its angle
                ' left in sng開始角度.
                Do While byt象限 <= 4
                    If fg完成(byt象限) = False Then
                        fg引出線使用 = 象限指定角度取得(R1.Item("穴数"),
                                R1.Item("開始角度"), byt象限, sng開始角度)
                        If fg引出線使用 Then
                            fg完成(byt象限) = True
                            Exit Do
                        End If
                    End If
                    Select Case byt象限
                        Case 1
                            byt象限 = 2
                        Case 2
                            byt象限 = 4
                        Case 3
                            byt象限 = 5
                        Case Else
                            byt象限 = 3
                    End Select
                Loop
                ' If no quadrant yields an angle, the label falls back to the mirrored start angle
                ' and the first free quadrant in the same order. When all four are used, it shares
                ' quadrant 3.
                If fg引出線使用 = False Then
                    sng開始角度 = R1.Item("開始角度")
                    If fg完成(1) = False Then
                        byt象限 = 1
                    Else
                        If fg完成(2) = False Then
                            byt象限 = 2
                        Else
                            If fg完成(4) = False Then
                                byt象限 = 4
                            Else
                                byt象限 = 3
                            End If
                        End If
                    End If
                End If
                ' The first label line gets an "n-" prefix only for more than one hole. For
                ' example, four M6 tapped holes begin "4-M6タップ", with pitch and hand text possibly
                ' appended.
                If R1.Item("穴数") > 1 Then
                    strサイズ = Format(R1.Item("穴数"), "") & "-"
                Else
                    strサイズ = ""
                End If
                strサイズマイナス = ""
                Select Case R1.Item("種類")
                    Case 0, 1, 4, 5
                        str呼び = gstuネジサイズ(R1.Item("基準サイズ")).sngネジ径
                        strサイズ = strサイズ & "M" & str呼び
                        Select Case R1.Item("種類")
                            Case 0, 1
                                strサイズ = strサイズ & "タップ"
                                ' ピッチ表記 1 and 2 both append a pitch from ピッチ出力, differing only in
                                ' the Boolean passed. Any other value adds no pitch.
                                If R1.Item("ピッチ表記") = 1 Then
                                    strサイズ = strサイズ & "×P" & _
                                            ピッチ出力(R1.Item("基準サイズ"), True, R1.Item("ピッチ選択"))
                                Else
                                    If R1.Item("ピッチ表記") = 2 Then
                                        strサイズ = strサイズ & "×P" & _
                                                ピッチ出力(R1.Item("基準サイズ"), False, R1.Item("ピッチ選択"))
                                    End If
                                End If
                                If R1.Item("ネジ方向表記") = 1 Then
                                    strサイズ = strサイズ & " 右ネジ"
                                Else
                                    If R1.Item("ネジ方向表記") = 2 Then strサイズ = strサイズ & " 左ネジ"
                                End If
                                ' The second label line is a depth for 種類 0 and through text for
                                ' 種類 1. The leader then starts at the hole's outer edge: PCD / 2 +
                                ' 数値1 / 2.
                                If R1.Item("種類") = 0 Then
                                    strサイズマイナス = "深さ" & _
                                        Format(R1.Item("数値3"), "") & "mm"
                                Else
                                    strサイズマイナス = "貫通"
                                End If
                                sng半径 = R1.Item("PCD") * 0.5 + R1.Item("数値1") * 0.5
                            Case 4
                                strサイズ = strサイズ & " CSボルト沈め穴"
                                strサイズマイナス = "沈め深さ" & _
                                        Format(R1.Item("数値2"), "") & "mm"
                                sng半径 = R1.Item("PCD") * 0.5 + R1.Item("数値1") * 0.5
                            Case 5
                                strサイズ = strサイズ & " 皿ビス沈め穴"
                                ' The 皿ビス depth line appears only when 数値1 is positive, and this
                                ' kind measures its leader radius from 数値2 instead of 数値1.
                                If R1.Item("数値1") > 0 Then
                                    strサイズマイナス = "沈め深さ" & _
                                            Format(R1.Item("数値1"), "") & "mm"
                                End If
                                sng半径 = R1.Item("PCD") * 0.5 + R1.Item("数値2") * 0.5
                        End Select
                    Case 2, 3
                        strサイズ = strサイズ & "φ" & _
                                Format(R1.Item("数値1"), "") & "キリ穴"
                        If R1.Item("種類") = 2 Then
                            strサイズマイナス = "深さ" & _
                                    Format(R1.Item("数値2"), "") & "mm"
                        Else
                            strサイズマイナス = "貫通"
                        End If
                        sng半径 = R1.Item("PCD") * 0.5 + R1.Item("数値1") * 0.5
                    Case 6
                        Select Case R1.Item("ネジ方向表記")
                            Case 0
                                str名称 = ""
                                str方向 = ""
                            Case 1
                                str名称 = " 右ネジ"
                                str方向 = " 右"
                            Case Else
                                str名称 = " 左ネジ"
                                str方向 = " 左"
                        End Select
                        str前文字 = gstuテーパプラグ(R1.Item("基準サイズ")).str名称前文字
                        str寸法サイズ1 = gstuテーパプラグ(R1.Item("基準サイズ")).str名称上文字
                        str寸法サイズ2 = gstuテーパプラグ(R1.Item("基準サイズ")).str名称下文字
                        ' For 基準サイズ 6 and 9 the name is plain text. The others embed \S…#…;
                        ' stacking markup, so their widths are measured piecewise here, with the
                        ' stacked parts at the scaled size. fg出力可 is reused as the plain-text
                        ' marker.
                        Select Case R1.Item("基準サイズ")
                            Case 6, 9
                                str呼び = str前文字
                                fg出力可 = True
                            Case Else
                                str呼び = str前文字 & "\S" & str寸法サイズ1 & "#" & str寸法サイズ2 & ";"
                                fg出力可 = False
                        End Select
                        strサイズ = strサイズ & "Rc" & str呼び & str名称
                        strサイズマイナス = "(PT" & str呼び & str方向 & ")"
                        If Not fg出力可 Then
                            sng文字幅1 = 文字幅計算(2, stu引出線.sng文字サイズ, If(R1.Item("穴数") > 1, Format(R1.Item("穴数"), "") & "-", "") _
                                    & "Rc" & str前文字 & str名称)
                            sng文字幅1 = sng文字幅1 + 文字幅計算(2, stu引出線.sng文字サイズ * stu引出線.sng文字サイズ尺度, str寸法サイズ1 & str寸法サイズ2)
                            sng文字幅2 = 文字幅計算(2, stu引出線.sng文字サイズ, "(PT" & str前文字 & str方向 & ")")
                            sng文字幅2 = sng文字幅2 + 文字幅計算(2, stu引出線.sng文字サイズ * stu引出線.sng文字サイズ尺度, str寸法サイズ1 & str寸法サイズ2)
                        Else
                            sng文字幅1 = 文字幅計算(2, stu引出線.sng文字サイズ, strサイズ)
                            sng文字幅2 = 文字幅計算(2, stu引出線.sng文字サイズ, strサイズマイナス)
                        End If
                        sng半径 = R1.Item("PCD") * 0.5 + R1.Item("数値1") * 0.5
                    ' Centre holes sit at the centre, so the leader starts on the hole's own
                    ' radius without any PCD offset.
                    Case 7
                        Select Case R1.Item("形状")
                            Case 0
                                strサイズ = strサイズ & "60°センター穴加工"
                            Case 1
                                strサイズ = strサイズ & "70°センター穴加工"
                            Case 2
                                strサイズ = strサイズ & "75°センター穴加工"
                            Case 3
                                strサイズ = strサイズ & "90°センター穴加工"
                            Case 4
                                strサイズ = strサイズ & "B型センター穴加工"
                            Case 5
                                strサイズ = strサイズ & "C型センター穴加工"
                        End Select
                        sng半径 = R1.Item("数値1") * 0.5
                End Select
                ' The leader starts on the hole edge at the quadrant angle found above.
                sng点X1 = sng中心X + sng半径 * Math.Cos(sng開始角度 * gconラジアンへ変換)
                sng点Y1 = sng中心Y + sng半径 * Math.Sin(sng開始角度 * gconラジアンへ変換)
                ' Quadrants 1 and 2 put the label above the outline and the others below it. For
                ' example, with a 最大径 of 40, a 縦余分 of 10, a height of 3.5 and an offset of 1, the
                ' label Y is centre + 30.5 above or centre - 28.5 below.
                Select Case byt象限
                    Case 1, 2
                        sng点Y2 = sng中心Y + stu軸チェック.sng最大径 * 0.5 + _
                                sng寸法開始縦余分 * 0.5 + sng文字高さ + _
                                stu引出線.sng文字オフセット * 2
                    Case Else
                        sng点Y2 = sng中心Y - stu軸チェック.sng最大径 * 0.5 - _
                                sng寸法開始縦余分 * 0.5 - sng文字高さ
                End Select
                ' Labels in quadrants 1 and 4 run rightward from the leader. There only a shorter
                ' first line is padded, because the left edges already align.
                Select Case byt象限
                    Case 1, 4
                        sng点X2 = sng点X1 + sng寸法開始横余分
                        If strサイズマイナス <> "" Then
                            If R1.Item("種類") <> 6 Then
                                sng文字幅1 = 文字幅計算(2, stu引出線.sng文字サイズ, strサイズ)
                                sng文字幅2 = 文字幅計算(2, stu引出線.sng文字サイズ, strサイズマイナス)
                            End If
                            If sng文字幅1 < sng文字幅2 Then
                                str空白 = ""
                                sngスペース幅 = 0.0!
                                ' Spaces are added one at a time, with the width measured on the
                                ' spaces plus "_" so trailing blanks count. The last space is then
                                ' written as \~, keeping the same count. For example, three spaces
                                ' give two spaces plus \~.
                                Do Until sng文字幅1 + sngスペース幅 >= sng文字幅2
                                    str計測 = str空白 & "_"
                                    str空白 = str空白 & " "
                                    sngスペース幅 = 文字幅計算(2, stu引出線.sng文字サイズ, str計測)
                                Loop
                                If str空白 <> "" Then
                                    strサイズ = strサイズ & str空白.Substring(0, str空白.Length - 1) & "\~"
                                End If
                            End If
                        End If
                    Case Else
                        sng点X2 = sng点X1 - sng寸法開始横余分
                        If strサイズマイナス <> "" Then
                            If R1.Item("種類") <> 6 Then
                                sng文字幅1 = 文字幅計算(2, stu引出線.sng文字サイズ, strサイズ)
                                sng文字幅2 = 文字幅計算(2, stu引出線.sng文字サイズ, strサイズマイナス)
                            End If
                            ' Left-side labels are right-justified, so whichever of the two lines
                            ' is shorter is padded, giving both lines the same width. 種類 6 keeps
                            ' the stacked widths measured earlier.
                            str空白 = ""
                            sngスペース幅 = 0.0!
                            If sng文字幅1 < sng文字幅2 Then
                                Do Until sng文字幅1 + sngスペース幅 >= sng文字幅2
                                    str計測 = str空白 & "_"
                                    str空白 = str空白 & " "
                                    sngスペース幅 = 文字幅計算(2, stu引出線.sng文字サイズ, str計測)
                                Loop
                                If str空白 <> "" Then
                                    strサイズ = strサイズ & str空白.Substring(0, str空白.Length - 1) & "\~"
                                End If
                            ElseIf sng文字幅1 > sng文字幅2 Then
                                Do Until sng文字幅2 + sngスペース幅 >= sng文字幅1
                                    str計測 = str空白 & "_"
                                    str空白 = str空白 & " "
                                    sngスペース幅 = 文字幅計算(2, stu引出線.sng文字サイズ, str計測)
                                Loop
                                If str空白 <> "" Then
                                    strサイズマイナス = strサイズマイナス & str空白.Substring(0, str空白.Length - 1) & "\~"
                                End If
                            End If
                        End If
                End Select
                ' The leader is given its start point and elbow point. An empty entry ends the
                ' point list, and the first line of the label follows as the leader's text.
                strコマンド = "_LEADER" & vbCr & _
                        sng点X1.ToString("0.####") & "," & sng点Y1.ToString("0.####") & vbCr
                strコマンド = strコマンド & sng点X2.ToString("0.####") & "," & _
                        sng点Y2.ToString("0.####") & vbCr & vbCr & _
                        strサイズ & vbCr & vbCr
                MSG送信(LthWnd, strコマンド)
                ' The second line is a separate MTEXT placed one text offset below the elbow and
                ' stepped away from it. It is justified TL on the right side and TR on the left,
                ' with its corner point equal to its insertion point.
                sng点Y2 = sng点Y2 - stu引出線.sng文字オフセット
                Select Case byt象限
                    Case 1, 4
                        strコマンド = "TL"
                        sng点X2 = sng点X2 + stu引出線.sng文字オフセット
                    Case Else
                        strコマンド = "TR"
                        sng点X2 = sng点X2 - stu引出線.sng文字オフセット
                End Select
                strコマンド = "-MTEXT" & vbCr & _
                        sng点X2.ToString("0.####") & "," & sng点Y2.ToString("0.####") & vbCr & _
                        "J" & vbCr & _
                        strコマンド & vbCr & "H" & vbCr & _
                        stu引出線.sng文字サイズ.ToString("0.####") & vbCr & _
                        sng点X2.ToString("0.####") & "," & sng点Y2.ToString("0.####") & vbCr & _
                        "\A1;" & strサイズマイナス & vbCr & vbCr
                MSG送信(LthWnd, strコマンド)
                'ループでフリーズ対策
                Call SleepWait(0)
                If GetInputState() Then Application.DoEvents()
                If gblnキャンセル Then
                    frm新ダミー.Close()
                    軸出力_裏面 = False
                    Exit Function
                End If
                byt番号 = byt番号 + 1
            Loop
            ' The shape layer is restored, because the dimensions switched to the dimension layer.
            If gstuオプション.bln図形線レイヤー使用 Then
                strコマンド = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
                MSG送信(LthWnd, strコマンド)
                strコマンド = "CELTSCALE" & vbCr & _
                        gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
                MSG送信(LthWnd, strコマンド)
            End If
            frm新ダミー.Close()
        End If
        ' Only rows with ワッシャ下キー使用 set and 基準方向 False draw a slot. The slot uses the 先端側径 of the
        ' row matched by 軸径番号 as its circle radius.
        RO1 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸ナット下ネジ" _
                & " WHERE 図形番号 = " & lng図形番号 & " ORDER BY 番号;", cnn)
        RO1.Fill(d1, "TM_軸ナット下ネジ")
        dv軸穴.Table = d1.Tables("TM_軸ナット下ネジ")
        For lng軸穴レコード値取得 = 0 To dv軸穴.Count - 1
            R1 = dv軸穴.Item(lng軸穴レコード値取得)
            '基準方向（軸の内側）
            If R1.Item("ワッシャ下キー使用") = True And _
                    R1.Item("基準方向") = False Then
                For lng軸径レコード値取得 = 0 To dv軸基準線.Count - 1
                    If dv軸基準線.Item(lng軸径レコード値取得).Item("番号") = R1.Item("軸径番号") Then
                        Exit For
                    End If
                Next
                sng軸半径 = dv軸基準線.Item(lng軸径レコード値取得).Item("先端側径")
                sng半幅 = R1.Item("キー幅") * 0.5
                ' The slot bottom lies at radius minus depth, and its sides meet the circle at
                ' sqrt(r² - half-width²). For example, r 10, width 6 and depth 3 give a bottom at
                ' X = centre - 7 and ends at centre - 9.54, both mirrored by lng向き.
                sngキー底X = sng中心X - _
                        lng向き * (sng軸半径 - R1.Item("キー深さ"))
                sngキー端X = sng中心X - lng向き * _
                        Math.Sqrt(Math.Abs(sng軸半径 ^ 2 - sng半幅 ^ 2))
                ' Any later diameter row at least as large as this radius hides the slot, so
                ' nothing is drawn. Otherwise sng最大半径 becomes the largest later radius, which
                ' forms the outline behind the slot.
                fg出力可 = True
                sng最大半径 = 0.0!
                lng軸径レコード値取得 = lng軸径レコード値取得 + 1
                Do While lng軸径レコード値取得 <= dv軸基準線.Count - 1
                    If dv軸基準線.Item(lng軸径レコード値取得).Item("先端側径") >= sng軸半径 Or _
                            dv軸基準線.Item(lng軸径レコード値取得).Item("根元側径") >= sng軸半径 Then
                        fg出力可 = False
                        Exit Do
                    End If
                    If sng最大半径 < dv軸基準線.Item(lng軸径レコード値取得).Item("先端側径") Then
                        sng最大半径 = dv軸基準線.Item(lng軸径レコード値取得).Item("先端側径")
                    End If
                    If sng最大半径 < dv軸基準線.Item(lng軸径レコード値取得).Item("根元側径") Then
                        sng最大半径 = dv軸基準線.Item(lng軸径レコード値取得).Item("根元側径")
                    End If
                    lng軸径レコード値取得 = lng軸径レコード値取得 + 1
                Loop
                If fg出力可 Then
                    ' sng距離 is the distance from the centre to a bottom corner. If the corners lie
                    ' outside the inner outline, the bottom line is drawn, either whole or as two
                    ' pieces outside that outline. For example, r 10, half-width 3, depth 3 and an
                    ' outline of 7.5 leave bottom X 7 inside the outline, so pieces run from ±2.69
                    ' to ±3.
                    sng距離 = 距離計算(0, 0, sng半幅, sng軸半径 - R1.Item("キー深さ"))
                    If sng距離 > sng最大半径 Then
                        If sng軸半径 - R1.Item("キー深さ") >= sng最大半径 Then
                            sng作業Y1 = sng中心Y + sng半幅
                            sng作業Y2 = sng中心Y - sng半幅
                            strコマンド = "_LINE" & vbCr & _
                                    sngキー底X.ToString("0.####") & "," & sng作業Y1.ToString("0.####") & vbCr & _
                                    sngキー底X.ToString("0.####") & "," & sng作業Y2.ToString("0.####") & vbCr & vbCr
                            MSG送信(LthWnd, strコマンド)
                        Else
                            sng作業1 = sng軸半径 - R1.Item("キー深さ")
                            sng作業2 = Math.Sqrt(Math.Abs(sng最大半径 ^ 2 - sng作業1 ^ 2))
                            sng作業Y1 = sng中心Y + sng作業2
                            sng作業Y2 = sng中心Y + sng半幅
                            strコマンド = "_LINE" & vbCr & _
                                    sngキー底X.ToString("0.####") & "," & sng作業Y1.ToString("0.####") & vbCr & _
                                    sngキー底X.ToString("0.####") & "," & sng作業Y2.ToString("0.####") & vbCr & vbCr
                            MSG送信(LthWnd, strコマンド)
                            sng作業Y1 = sng中心Y - sng作業2
                            sng作業Y2 = sng中心Y - sng半幅
                            strコマンド = "_LINE" & vbCr & _
                                    sngキー底X.ToString("0.####") & "," & sng作業Y1.ToString("0.####") & vbCr & _
                                    sngキー底X.ToString("0.####") & "," & sng作業Y2.ToString("0.####") & vbCr & vbCr
                            MSG送信(LthWnd, strコマンド)
                        End If
                    End If
                    ' Each side line starts at the bottom corner when that corner is visible.
                    ' Otherwise it starts where the side crosses the inner outline; for example, a
                    ' half-width of 3 and an outline of 8 give sqrt(64 - 9) ≈ 7.42.
                    If sng距離 >= sng最大半径 Then
                        sng作業1 = sngキー底X
                    Else
                        sng作業1 = sng中心X - _
                                lng向き * Math.Sqrt(Math.Abs(sng最大半径 ^ 2 - sng半幅 ^ 2))
                    End If
                    sng作業Y1 = sng中心Y + sng半幅
                    strコマンド = "_LINE" & vbCr & _
                            sng作業1.ToString("0.####") & "," & sng作業Y1.ToString("0.####") & vbCr & _
                            sngキー端X.ToString("0.####") & "," & sng作業Y1.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, strコマンド)
                    sng作業Y1 = sng中心Y - sng半幅
                    strコマンド = "_LINE" & vbCr & _
                            sng作業1.ToString("0.####") & "," & sng作業Y1.ToString("0.####") & vbCr & _
                            sngキー端X.ToString("0.####") & "," & sng作業Y1.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, strコマンド)
                End If
            End If
        Next
        ' The slot geometry of the block above is repeated with the 幅 and 深さ columns. Rows are
        ' drawn only when both 基準方向 and 基準側円弧 are False.
        RO1 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸キー" _
                & " WHERE 図形番号 = " & lng図形番号 & " ORDER BY 番号;", cnn)
        RO1.Fill(d1, "TM_軸キー")
        dv軸穴.Table = d1.Tables("TM_軸キー")
        For lng軸穴レコード値取得 = 0 To dv軸穴.Count - 1
            R1 = dv軸穴.Item(lng軸穴レコード値取得)
            '基準方向（軸の内側）
            If R1.Item("基準方向") = False And R1.Item("基準側円弧") = False Then
                For lng軸径レコード値取得 = 0 To dv軸基準線.Count - 1
                    If dv軸基準線.Item(lng軸径レコード値取得).Item("番号") = R1.Item("軸径番号") Then
                        Exit For
                    End If
                Next
                sng軸半径 = dv軸基準線.Item(lng軸径レコード値取得).Item("先端側径")
                sng半幅 = R1.Item("幅") * 0.5
                sngキー底X = sng中心X - _
                        lng向き * (sng軸半径 - R1.Item("深さ"))
                sngキー端X = sng中心X - lng向き * _
                        Math.Sqrt(Math.Abs(sng軸半径 ^ 2 - sng半幅 ^ 2))
                fg出力可 = True
                sng最大半径 = 0.0!
                lng軸径レコード値取得 = lng軸径レコード値取得 + 1
                Do While lng軸径レコード値取得 <= dv軸基準線.Count - 1
                    If dv軸基準線.Item(lng軸径レコード値取得).Item("先端側径") >= sng軸半径 Or _
                            dv軸基準線.Item(lng軸径レコード値取得).Item("根元側径") >= sng軸半径 Then
                        fg出力可 = False
                        Exit Do
                    End If
                    If sng最大半径 < dv軸基準線.Item(lng軸径レコード値取得).Item("先端側径") Then
                        sng最大半径 = dv軸基準線.Item(lng軸径レコード値取得).Item("先端側径")
                    End If
                    If sng最大半径 < dv軸基準線.Item(lng軸径レコード値取得).Item("根元側径") Then
                        sng最大半径 = dv軸基準線.Item(lng軸径レコード値取得).Item("根元側径")
                    End If
                    lng軸径レコード値取得 = lng軸径レコード値取得 + 1
                Loop
                If fg出力可 Then
                    sng距離 = 距離計算(0, 0, sng半幅, sng軸半径 - R1.Item("深さ"))
                    If sng距離 > sng最大半径 Then
                        If sng軸半径 - R1.Item("深さ") >= sng最大半径 Then
                            sng作業Y1 = sng中心Y + sng半幅
                            sng作業Y2 = sng中心Y - sng半幅
                            strコマンド = "_LINE" & vbCr & _
                                    sngキー底X.ToString("0.####") & "," & sng作業Y1.ToString("0.####") & vbCr & _
                                    sngキー底X.ToString("0.####") & "," & sng作業Y2.ToString("0.####") & vbCr & vbCr
                            MSG送信(LthWnd, strコマンド)
                        Else
                            sng作業1 = sng軸半径 - R1.Item("深さ")
                            sng作業2 = Math.Sqrt(Math.Abs(sng最大半径 ^ 2 - sng作業1 ^ 2))
                            sng作業Y1 = sng中心Y + sng作業2
                            sng作業Y2 = sng中心Y + sng半幅
                            strコマンド = "_LINE" & vbCr & _
                                    sngキー底X.ToString("0.####") & "," & sng作業Y1.ToString("0.####") & vbCr & _
                                    sngキー底X.ToString("0.####") & "," & sng作業Y2.ToString("0.####") & vbCr & vbCr
                            MSG送信(LthWnd, strコマンド)
                            sng作業Y1 = sng中心Y - sng作業2
                            sng作業Y2 = sng中心Y - sng半幅
                            strコマンド = "_LINE" & vbCr & _
                                    sngキー底X.ToString("0.####") & "," & sng作業Y1.ToString("0.####") & vbCr & _
                                    sngキー底X.ToString("0.####") & "," & sng作業Y2.ToString("0.####") & vbCr & vbCr
                            MSG送信(LthWnd, strコマンド)
                        End If
                    End If
                    If sng距離 >= sng最大半径 Then
                        sng作業1 = sngキー底X
                    Else
                        sng作業1 = sng中心X - _
                                lng向き * Math.Sqrt(Math.Abs(sng最大半径 ^ 2 - sng半幅 ^ 2))
                    End If
                    sng作業Y1 = sng中心Y + sng半幅
                    strコマンド = "_LINE" & vbCr & _
                            sng作業1.ToString("0.####") & "," & sng作業Y1.ToString("0.####") & vbCr & _
                            sngキー端X.ToString("0.####") & "," & sng作業Y1.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, strコマンド)
                    sng作業Y1 = sng中心Y - sng半幅
                    strコマンド = "_LINE" & vbCr & _
                            sng作業1.ToString("0.####") & "," & sng作業Y1.ToString("0.####") & vbCr & _
                            sngキー端X.ToString("0.####") & "," & sng作業Y1.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, strコマンド)
                End If
            End If
        Next
        RO1 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸Dカット" _
                & " WHERE 図形番号 = " & lng図形番号 & " ORDER BY 番号;", cnn)
        RO1.Fill(d1, "TM_軸Dカット")
        dv軸穴.Table = d1.Tables("TM_軸Dカット")
        For lng軸穴レコード値取得 = 0 To dv軸穴.Count - 1
            R1 = dv軸穴.Item(lng軸穴レコード値取得)
            ' The DIMPOST value is reset to the bare measurement for every flat row, undoing the
            ' "PCD" prefix set earlier.
            strコマンド = "_DIMPOST" & vbCr & "<>" & vbCr
            MSG送信(LthWnd, strコマンド)
            '基準方向（軸の内側）
            If R1.Item("基準方向") = False Then
                For lng軸径レコード値取得 = 0 To dv軸基準線.Count - 1
                    If dv軸基準線.Item(lng軸径レコード値取得).Item("番号") = R1.Item("軸径番号") Then
                        Exit For
                    End If
                Next
                ' Flats use the matched row's 根元側径. A one-sided flat sits 底幅 - r from the centre,
                ' while a two-sided one sits 底幅 / 2 each side. sng作業2 is the half chord; for
                ' example, r 10 with a distance of 8 gives 6.
                sng軸半径 = dv軸基準線.Item(lng軸径レコード値取得).Item("根元側径")
                If R1.Item("片側のみ") = True Then
                    sng半幅 = R1.Item("底幅") - sng軸半径
                Else
                    sng半幅 = R1.Item("底幅") * 0.5
                End If
                sng作業2 = Math.Sqrt(Math.Abs(sng軸半径 ^ 2 - sng半幅 ^ 2))
                fg出力可 = True
                sng最大半径 = 0.0!
                lng軸径レコード値取得 = lng軸径レコード値取得 + 1
                Do While lng軸径レコード値取得 <= dv軸基準線.Count - 1
                    If dv軸基準線.Item(lng軸径レコード値取得).Item("先端側径") >= sng軸半径 Or _
                            dv軸基準線.Item(lng軸径レコード値取得).Item("根元側径") >= sng軸半径 Then
                        fg出力可 = False
                        Exit Do
                    End If
                    If sng最大半径 < dv軸基準線.Item(lng軸径レコード値取得).Item("先端側径") Then
                        sng最大半径 = dv軸基準線.Item(lng軸径レコード値取得).Item("先端側径")
                    End If
                    If sng最大半径 < dv軸基準線.Item(lng軸径レコード値取得).Item("根元側径") Then
                        sng最大半径 = dv軸基準線.Item(lng軸径レコード値取得).Item("根元側径")
                    End If
                    lng軸径レコード値取得 = lng軸径レコード値取得 + 1
                Loop
                If fg出力可 Then
                    ' When the flat's distance lies inside the later outline, only the chord parts
                    ' beyond that outline are drawn, from sng作業3 to sng作業2 above and below.
                    ' Otherwise each chord is drawn whole. A second chord mirrored by lng向き is
                    ' added unless 片側のみ.
                    If sng半幅 < sng最大半径 Then
                        sng作業3 = Math.Sqrt(Math.Abs(sng最大半径 ^ 2 - sng半幅 ^ 2))
                        sng線X = sng中心X - lng向き * sng半幅
                        sng作業Y1 = sng中心Y + sng作業2
                        sng作業Y2 = sng中心Y + sng作業3
                        strコマンド = "_LINE" & vbCr & _
                                sng線X.ToString("0.####") & "," & sng作業Y1.ToString("0.####") & vbCr & _
                                sng線X.ToString("0.####") & "," & sng作業Y2.ToString("0.####") & vbCr & vbCr
                        MSG送信(LthWnd, strコマンド)
                        sng作業Y1 = sng中心Y - sng作業2
                        sng作業Y2 = sng中心Y - sng作業3
                        strコマンド = "_LINE" & vbCr & _
                                sng線X.ToString("0.####") & "," & sng作業Y1.ToString("0.####") & vbCr & _
                                sng線X.ToString("0.####") & "," & sng作業Y2.ToString("0.####") & vbCr & vbCr
                        MSG送信(LthWnd, strコマンド)
                        If R1.Item("片側のみ") = False Then
                            sng線X = sng中心X + lng向き * sng半幅
                            sng作業Y1 = sng中心Y + sng作業2
                            sng作業Y2 = sng中心Y + sng作業3
                            strコマンド = "_LINE" & vbCr & _
                                    sng線X.ToString("0.####") & "," & sng作業Y1.ToString("0.####") & vbCr & _
                                    sng線X.ToString("0.####") & "," & sng作業Y2.ToString("0.####") & vbCr & vbCr
                            MSG送信(LthWnd, strコマンド)
                            sng作業Y1 = sng中心Y - sng作業2
                            sng作業Y2 = sng中心Y - sng作業3
                            strコマンド = "_LINE" & vbCr & _
                                    sng線X.ToString("0.####") & "," & sng作業Y1.ToString("0.####") & vbCr & _
                                    sng線X.ToString("0.####") & "," & sng作業Y2.ToString("0.####") & vbCr & vbCr
                            MSG送信(LthWnd, strコマンド)
                        End If
                    Else
                        sng線X = sng中心X - lng向き * sng半幅
                        sng作業Y1 = sng中心Y + sng作業2
                        sng作業Y2 = sng中心Y - sng作業2
                        strコマンド = "_LINE" & vbCr & _
                                sng線X.ToString("0.####") & "," & sng作業Y1.ToString("0.####") & vbCr & _
                                sng線X.ToString("0.####") & "," & sng作業Y2.ToString("0.####") & vbCr & vbCr
                        MSG送信(LthWnd, strコマンド)
                        If R1.Item("片側のみ") = False Then
                            sng線X = sng中心X + lng向き * sng半幅
                            sng作業Y1 = sng中心Y + sng作業2
                            sng作業Y2 = sng中心Y - sng作業2
                            strコマンド = "_LINE" & vbCr & _
                                    sng線X.ToString("0.####") & "," & sng作業Y1.ToString("0.####") & vbCr & _
                                    sng線X.ToString("0.####") & "," & sng作業Y2.ToString("0.####") & vbCr & vbCr
                            MSG送信(LthWnd, strコマンド)
                        End If
                    End If
                    ' A horizontal dimension measures 底幅. One-sided, it runs from the flat's top
                    ' end to the opposite circle edge: 8 + 10 = 18 in the example above.
                    ' Two-sided, it spans the tops of both chords. The dimension line sits 縦余分
                    ' above the outline.
                    If fg寸法使用 Then
                        sng寸法線Y = sng中心Y + stu軸チェック.sng最大径 * 0.5 + _
                                sng寸法開始縦余分
                        If R1.Item("片側のみ") = True Then
                            sng作業1 = sng中心X + lng向き * sng軸半径
                            sng作業3 = sng中心Y
                        Else
                            sng作業1 = sng中心X + lng向き * sng半幅
                            sng作業3 = sng中心Y + sng作業2
                        End If
                        sng線X = sng中心X - lng向き * sng半幅
                        sng作業Y1 = sng中心Y + sng作業2
                        strコマンド = "_DIMLINEAR" & vbCr & _
                                sng線X.ToString("0.####") & "," & sng作業Y1.ToString("0.####") & vbCr & _
                                sng作業1.ToString("0.####") & "," & sng作業3.ToString("0.####") & vbCr & _
                                "H" & vbCr & _
                                sng作業1.ToString("0.####") & "," & sng寸法線Y.ToString("0.####") & vbCr
                        MSG送信(LthWnd, strコマンド)
                    End If
                End If
            End If
        Next
        If GetInputState() Then Application.DoEvents()
        If gblnキャンセル Then 軸出力_裏面 = False : Exit Function
        ' The final centre lines cross at the centre and reach 余分長さ beyond the largest diameter,
        ' covering the axis angles whose radial lines were skipped.
        If fg基準線使用 Then
            '基準線（軸径）
            基準線出力(LthWnd, 0, sng中心X, sng中心Y + (stu軸チェック.sng最大径 * 0.5 + sng余分長さ),
                     sng中心X, sng中心Y - (stu軸チェック.sng最大径 * 0.5 + sng余分長さ), 0.0#, 0.0#)
            基準線出力(LthWnd, 0, sng中心X + (stu軸チェック.sng最大径 * 0.5 + sng余分長さ), sng中心Y,
                     sng中心X - (stu軸チェック.sng最大径 * 0.5 + sng余分長さ), sng中心Y, 0.0#, 0.0#)
        End If
        軸出力_裏面 = True
    End Function
End Module

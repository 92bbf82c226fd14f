' Builds one annotation block in the drawing window. It reads the TM_注記 row for the given figure
' number, works out the block's top-left point and its column positions from the widths already
' measured in 注記チェック用, then sends LINE and -MTEXT command strings through MSG送信 one row at a time
' from top to bottom. Each enabled section (mirror, corners, fillets, free rows from TM_注記その他,
' weights, inertia, Young's moduli, deflection) draws a rule line, usually a running number, a
' label and a right-aligned value, then lowers Y by one row height, so section order in the code
' is row order on the sheet. 文字スタイル設定 is called with 6 before the rows and with 4 after them, and
' a positive precision table number adds a table checked by 精度表チェック and drawn by 精度表出力. The global
' cancel flag is read once before drawing, and an empty query, a failed style call, a cancel or a
' failed table check makes the function return False.
Partial Module bas出力
    '------------------------------------------------------------------------------------
    '   機能　　　：１つの注記をドラフトファイルに出力する
    '
    '   返り値　　：True:正常終了、False:異常終了
    '
    '   機能説明　：
    '
    '   備考　　　：
    '
    '　　作成日　：2004/05/31(月)
    '　　更新履歴：
    '------------------------------------------------------------------------------------
    Public Function 注記出力(ByVal LthWnd As Long, ByVal sng基準X As Single, ByVal sng基準Y As Single, ByVal lng図形番号 As Long, ByVal stu注記チェック用 As 注記チェック用) As Boolean
        ' Both adapters share this connection and the global connection string; Fill opens a
        ' closed connection and closes it again itself, so it is never opened explicitly here.
        Dim cnn注記 As New System.Data.OleDb.OleDbConnection        '接続
        Dim intCounter As Integer                  'ループカウンタ
        ' Holds 0 to 8 in reading order: 0 top-left, 1 top-centre, 2 top-right, down to 8
        ' bottom-right, and tells which point of the block the caller's coordinates name.
        Dim byt基準点1 As Byte              '基準点の位置(左上〜右下まで9パターン)
        ' A value greater than zero attaches a precision table, and also makes the base point use
        ' the accessory correction instead of the reference-point shift.
        Dim lng精度表番号 As Long                   '精度表の参照番号(0:参照無し)
        Dim blnResult As Boolean                     '関数の戻り値
        Dim drv注記 As DataRowView
        Dim ds注記 As DataSet = New DataSet
        Dim sng計算横幅 As Single
        Dim sng計算縦幅 As Single
        Dim sng右端 As Single
        Dim sng中央 As Single
        Dim sng中項目 As Single
        Dim sng項目 As Single
        Dim sng左端 As Single
        Dim sng計算Y座標 As Single
        Dim sng文字Y座標 As Single
        Dim sng文字オフセット As Single
        Dim sng縮尺 As Single
        Dim sngタイトル As Single
        Dim sng芯金 As Single
        Dim sngゴム As Single
        Dim sng総重量 As Single
        Dim sng慣性 As Single
        Dim sngPipeYoung As Single
        Dim sngInTouYoung As Single
        Dim byt芯金単位 As Byte
        Dim bytゴム単位 As Byte
        Dim byt総重量単位 As Byte
        Dim byt慣性単位 As Byte
        Dim byteパイプヤング単位 As Byte
        Dim byte内筒ヤング単位 As Byte
        Dim byt位置関係 As Byte
        Dim blnMirror使用 As Boolean
        Dim blnAllCorner使用 As Boolean
        Dim blnAllEach使用 As Boolean
        Dim blnその他使用 As Boolean
        Dim blnGomu使用 As Boolean
        Dim blnShinKane使用 As Boolean
        Dim blnSouJyu使用 As Boolean
        Dim blnKanseiMoment使用 As Boolean
        Dim blnPipeYoung使用 As Boolean
        Dim blnInTouYoung使用 As Boolean
        Dim sngCorner As Single
        Dim sngEach As Single
        Dim blnたわみ使用 As Boolean
        Dim blnW使用 As Boolean
        Dim bln幅指定 As Boolean
        Dim sng荷重幅 As Single
        Dim byte荷重単位 As Byte
        Dim sng基点X As Single
        Dim sng基点Y As Single
        ' Starts at 1 and is advanced after each numbered item; the rubber, total-weight and
        ' inner-tube rows that follow a numbered weight or pipe row print no number and leave it
        ' unchanged.
        Dim byt連番 As Byte
        Dim str機能 As String
        Dim str線分 As String
        Dim str単位 As String
        Dim sng荷重 As Single
        Dim sng図間距離 As Single
        Dim sngたわみ量 As Single
        Dim sng中央部たわみ量 As Single
        Dim str単位1 As String
        Dim byteたわみ単位 As Byte
        Dim sng小項目幅1 As Single
        Dim sng小項目幅2 As Single
        ' View over TM_注記; only its first row is read.
        Dim busアイテム用 As System.Data.DataView = New DataView
        ' View over TM_注記その他, later sorted on 番号 so the free rows come out in that order.
        Dim bus枝 As System.Data.DataView = New DataView
        Dim sng文字サイズ As Single
        Dim sng文字サイズ1行分 As Single

        '各種の設定
        cnn注記.ConnectionString = gstr接続文字列

        '注記テーブルレコードセットを作成
        Dim ADO文字プロパティ As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_注記" & _
                            " WHERE 図形番号 = " & lng図形番号 & _
                            ";", cnn注記)
        ' Loads every TM_注記 row with this figure number into the table TM_注記 of ds注記.
        ADO文字プロパティ.Fill(ds注記, "TM_注記")

        busアイテム用.Table = ds注記.Tables("TM_注記")

        ' With no matching row there is nothing to draw, so a critical message box is shown and
        ' False is returned before any command is sent; with several rows only Item(0) is used.
        If busアイテム用.Count = 0 Then
            Result = MsgBox("注記テーブルに異常があります", MsgBoxStyle.Critical, _
            "異常終了")
            Return False
        End If


        '注記テーブルから値を取得
        drv注記 = busアイテム用.Item(0)
        '基準点の取得
        byt基準点1 = drv注記.Item("基準点1")
        '文字スタイル設定
        sng文字サイズ = drv注記.Item("文字サイズ")
        ' Each column is converted implicitly into the local type; the Boolean columns switch
        ' whole sections on or off, and the byte unit codes pick the unit strings further down.
        sng文字オフセット = drv注記.Item("文字オフセット")
        sng縮尺 = drv注記.Item("縮尺")
        blnMirror使用 = drv注記.Item("左右対称使用")
        blnAllCorner使用 = drv注記.Item("各角部使用")
        sngCorner = drv注記.Item("角部")
        blnAllEach使用 = drv注記.Item("各隅部使用")
        sngEach = drv注記.Item("隅部")
        blnその他使用 = drv注記.Item("その他使用")
        blnShinKane使用 = drv注記.Item("芯金使用")
        sng芯金 = drv注記.Item("芯金")
        byt芯金単位 = drv注記.Item("芯金単位")
        blnGomu使用 = drv注記.Item("ゴム使用")
        sngゴム = drv注記.Item("ゴム")
        bytゴム単位 = drv注記.Item("ゴム単位")
        blnSouJyu使用 = drv注記.Item("総重量使用")
        sng総重量 = drv注記.Item("総重量")
        byt総重量単位 = drv注記.Item("総重量単位")
        blnKanseiMoment使用 = drv注記.Item("慣性モーメント使用")
        sng慣性 = drv注記.Item("慣性モーメント")
        byt慣性単位 = drv注記.Item("慣性モーメント単位")
        blnPipeYoung使用 = drv注記.Item("パイプヤング率使用")
        sngPipeYoung = drv注記.Item("パイプヤング率")
        byteパイプヤング単位 = drv注記.Item("パイプヤング率単位")
        blnInTouYoung使用 = drv注記.Item("内筒ヤング率使用")
        sngInTouYoung = drv注記.Item("内筒ヤング率")
        byte内筒ヤング単位 = drv注記.Item("内筒ヤング率単位")
        blnたわみ使用 = drv注記.Item("たわみ量使用")
        sng荷重 = drv注記.Item("荷重")
        byte荷重単位 = drv注記.Item("荷重単位")
        bln幅指定 = drv注記.Item("荷重幅指定")
        sng荷重幅 = drv注記.Item("荷重幅")
        blnW使用 = drv注記.Item("Wベンド使用")
        sngたわみ量 = drv注記.Item("たわみ量")
        byteたわみ単位 = drv注記.Item("たわみ量単位")
        sng中央部たわみ量 = drv注記.Item("中央部たわみ量")
        lng精度表番号 = drv注記.Item("精度表番号")
        byt位置関係 = drv注記.Item("位置関係")
        sng図間距離 = drv注記.Item("図間距離")

        ' Total width and height of the block as measured by the caller; they drive both the
        ' reference-point shift and the right edge of every rule line.
        sng計算横幅 = stu注記チェック用.sng計算横幅
        sng計算縦幅 = stu注記チェック用.sng計算縦幅
        ' Height of one row in drawing units; text size 2.5 at scale 2 gives 5, so each row sits 5
        ' below the previous one.
        sng文字サイズ1行分 = sng文字サイズ * sng縮尺

        sng基点X = sng基準X
        sng基点Y = sng基準Y

        ' With a precision table the caller's point is moved by the accessory correction, and the
        ' reference-point setting is not applied at all.
        If lng精度表番号 > 0 Then
            sng基点X += stu注記チェック用.sng付属補正X
            sng基点Y += stu注記チェック用.sng付属補正Y
        Else
            ' Converts the named reference point into the top-left corner: X moves left by the
            ' whole or half width, and Y moves up by the whole or half height because rows are
            ' laid downward from it. Example: width 100, height 40, case 4 and point (200, 300)
            ' give (150, 320). A value outside 0 to 8 matches no case and leaves the point as case
            ' 0 does.
            Select Case byt基準点1

                Case 0
                    '左上
                Case 1
                    '中上
                    sng基点X -= sng計算横幅 * 0.5
                Case 2
                    '右上
                    sng基点X -= sng計算横幅
                Case 3
                    '左中
                    sng基点Y += sng計算縦幅 * 0.5
                ' Only Y moves here: with height 40 a point at Y 300 becomes 320, the top of the
                ' block.
                Case 4
                    '中中
                    sng基点X -= sng計算横幅 * 0.5
                    sng基点Y += sng計算縦幅 * 0.5
                Case 5
                    '右中
                    sng基点X -= sng計算横幅
                    sng基点Y += sng計算縦幅 * 0.5
                Case 6
                    '左下
                    sng基点Y += sng計算縦幅
                Case 7
                    '中下
                    sng基点X -= sng計算横幅 * 0.5
                    sng基点Y += sng計算縦幅
                Case 8
                    '右下
                    sng基点X -= sng計算横幅
                    sng基点Y += sng計算縦幅
            End Select
        End If

        '座標を計算
        sng中央 = sng基点X + (stu注記チェック用.sng行数幅 * 0.5)
        sng左端 = sng基点X + stu注記チェック用.sng行数幅
        sng項目 = sng基点X + (stu注記チェック用.sng行数幅 + stu注記チェック用.sng点幅)
        sng中項目 = sng項目 + stu注記チェック用.sng中項目までの幅
        sng小項目幅1 = sng項目 + stu注記チェック用.sngたわみ中項目までの幅1
        sng小項目幅2 = sng項目 + stu注記チェック用.sngたわみ中項目までの幅2
        sngタイトル = sng項目 + stu注記チェック用.sngタイトル幅
        ' Every full-width rule line ends here and every right-justified value is anchored here.
        sng右端 = sng基点X + stu注記チェック用.sng計算横幅
        ' The first rule line lies one row below the top, and a row's text sits sng文字オフセット above
        ' its rule line; every later row repeats this pair of assignments after lowering the line
        ' Y.
        sng計算Y座標 = sng基点Y - sng文字サイズ1行分
        sng文字Y座標 = sng計算Y座標 + sng文字オフセット
        byt連番 = 1

        'キャンセルボタンがクリックされた時の処理制御
        Dim stu精度表チェック As 精度表チェック用
        ' When GetInputState reports pending mouse or keyboard input, DoEvents processes it so
        ' that a click on the cancel button can set gblnキャンセル before drawing starts.
        SleepWait(0)
        'キーバッファーが空かチェック
        If GetInputState() Then
            System.Windows.Forms.Application.DoEvents()
        End If
        ' This is the only cancel check before the rows; once the first command is sent the rows
        ' run to the end.
        If gblnキャンセル Then
            Return False
        Else
            '処理を続行
        End If
        '-------------------------------------->>>>

        str線分 = "_LINE" & vbCr

        '線分スタイル設定
        blnResult = 文字スタイル設定(LthWnd, 6)
        ' If style 6 cannot be set, False is returned with nothing drawn yet.
        If blnResult = False Then
            Return False
        End If
        ' Title underline from the label column to the title width on the first row. Each point is
        ' followed by vbCr as if typed, and the extra vbCr ends LINE after one segment; every rule
        ' line below uses the same form.
        str機能 = str線分 & sng項目.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr _
                & sngタイトル.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr & vbCr
        MSG送信(LthWnd, str機能)            'ライン描画

        ' -MTEXT sequence used throughout: insertion point, J with BL (BC and BR give
        ' bottom-centre and bottom-right), H with the text height, the same point again as the
        ' opposite corner, the text, then a blank line to finish. The 0.#### format writes at most
        ' four decimals and no trailing zeros, so 12.5 is written rather than 12.5000.
        str機能 = "-MTEXT" & vbCr _
                & sng項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                & "J" & vbCr _
                & "BL" & vbCr _
                & "H" & vbCr _
                & sng文字サイズ.ToString("0.####") & vbCr _
                & sng項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                & "注記" & vbCr & vbCr
        MSG送信(LthWnd, str機能)

        ' Drops one row after the title; every section below ends with the same step so that the
        ' next section lands on the next row.
        sng計算Y座標 -= sng文字サイズ1行分
        sng文字Y座標 = sng計算Y座標 + sng文字オフセット

        ' Numbered rows follow this pattern: a rule line from the base X to the right edge, the
        ' running number centred in the number column, a 、 at the comma column, then the label at
        ' the label column.
        If blnMirror使用 Then
            str機能 = str線分 & sng基点X.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr _
                    & sng右端.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            ' The number is concatenated as its plain decimal digits and centred on 中央.
            str機能 = "-MTEXT" & vbCr _
                    & sng中央.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BC" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng中央.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & byt連番 & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            ' The 、 is left-justified at 左端, the right edge of the number column, so it follows
            ' the centred number.
            str機能 = "-MTEXT" & vbCr _
                    & sng左端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BL" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng左端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "、" & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            str機能 = "-MTEXT" & vbCr _
                    & sng項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BL" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "本図は左右対称である" & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            '座標を再計算
            byt連番 = byt連番 + 1 '連番をインクリメント
            ' With row height 5 and line Y 95 the next rule line is at 90 and its text at 90 plus
            ' the offset.
            sng計算Y座標 -= sng文字サイズ1行分
            sng文字Y座標 = sng計算Y座標 + sng文字オフセット

        End If

        ' Same numbered-row pattern; the label carries the corner value after C, written with up
        ' to four decimals.
        If blnAllCorner使用 Then
            str機能 = str線分 & sng基点X.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr _
                    & sng右端.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            str機能 = "-MTEXT" & vbCr _
                    & sng中央.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BC" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng中央.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & byt連番 & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            str機能 = "-MTEXT" & vbCr _
                    & sng左端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BL" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng左端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "、" & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            str機能 = "-MTEXT" & vbCr _
                    & sng項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BL" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "指示なき各角部　C" & sngCorner.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            '座標を再計算
            byt連番 = byt連番 + 1 '連番をインクリメント
            sng計算Y座標 -= sng文字サイズ1行分
            sng文字Y座標 = sng計算Y座標 + sng文字オフセット
        End If

        ' Same numbered-row pattern, with the fillet value after R.
        If blnAllEach使用 Then
            str機能 = str線分 & sng基点X.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr _
                    & sng右端.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            str機能 = "-MTEXT" & vbCr _
                    & sng中央.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BC" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng中央.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & byt連番 & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            str機能 = "-MTEXT" & vbCr _
                    & sng左端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BL" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng左端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "、" & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            str機能 = "-MTEXT" & vbCr _
                    & sng項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BL" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "指示なき各隅部　R" & sngEach.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            '座標を再計算
            byt連番 = byt連番 + 1 '連番をインクリメント
            sng計算Y座標 -= sng文字サイズ1行分
            sng文字Y座標 = sng計算Y座標 + sng文字オフセット
        End If

        ' Free rows come from a second query filled into the same DataSet, and each record becomes
        ' one drawn row.
        If blnその他使用 = True Then
            ADO文字プロパティ = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_注記その他" & _
                " WHERE 図形番号 = " & lng図形番号, cnn注記)
            ADO文字プロパティ.Fill(ds注記, "TM_注記その他")


            ' Sorting on 番号 fixes the drawing order instead of the order in which the query
            ' returned the records.
            bus枝.Table = ds注記.Tables("TM_注記その他")
            ' レコードソート
            bus枝.Sort = "番号"

            'その他のレコードがなくなるまでループ
            If bus枝.Count > 0 Then
                ' Every record gets a rule line and moves Y down one row, even when both text
                ' columns are null, so such a record leaves a blank ruled row.
                For intCounter = 0 To bus枝.Count - 1
                    str機能 = str線分 & sng基点X.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr _
                            & sng右端.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr & vbCr

                    MSG送信(LthWnd, str機能)

                    ' Only records flagged 行番号使用 print the number and comma and consume a number;
                    ' the others sit under the previous number.
                    If bus枝.Item(intCounter).Item("行番号使用") = True Then
                        str機能 = "-MTEXT" & vbCr _
                                & sng中央.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                                & "J" & vbCr _
                                & "BC" & vbCr _
                                & "H" & vbCr _
                                & sng文字サイズ.ToString("0.####") & vbCr _
                                & sng中央.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                                & byt連番 & vbCr & vbCr
                        MSG送信(LthWnd, str機能)

                        str機能 = "-MTEXT" & vbCr _
                                & sng左端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                                & "J" & vbCr _
                                & "BL" & vbCr _
                                & "H" & vbCr _
                                & sng文字サイズ.ToString("0.####") & vbCr _
                                & sng左端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                                & "、" & vbCr & vbCr
                        MSG送信(LthWnd, str機能)
                        byt連番 = byt連番 + 1
                    End If
                    ' Left text goes at the label column and right text right-justified at the
                    ' right edge; each is skipped when its column is DBNull, so a record can carry
                    ' either, both or none.
                    If Not IsDBNull(bus枝.Item(intCounter).Item("左寄せ")) Then
                        str機能 = "-MTEXT" & vbCr _
                        & sng項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "J" & vbCr _
                        & "BL" & vbCr _
                        & "H" & vbCr _
                        & sng文字サイズ.ToString("0.####") & vbCr _
                        & sng項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & bus枝.Item(intCounter).Item("左寄せ") & vbCr & vbCr
                        MSG送信(LthWnd, str機能)
                    End If

                    If Not IsDBNull(bus枝.Item(intCounter).Item("右寄せ")) Then
                        str機能 = "-MTEXT" & vbCr _
                        & sng右端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "J" & vbCr _
                        & "BR" & vbCr _
                        & "H" & vbCr _
                        & sng文字サイズ.ToString("0.####") & vbCr _
                        & sng右端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & bus枝.Item(intCounter).Item("右寄せ") & vbCr & vbCr
                        MSG送信(LthWnd, str機能)
                    End If

                    '座標を再計算
                    sng計算Y座標 -= sng文字サイズ1行分
                    sng文字Y座標 = sng計算Y座標 + sng文字オフセット
                Next
            End If
        End If

        ' Weight group: the first enabled weight row prints the number and 重量, and later rows in
        ' the group add only a sub-label at the middle column. When the core-metal row is on, it
        ' is always that first row.
        If blnShinKane使用 Then
            str機能 = str線分 & sng基点X.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr _
                    & sng右端.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            str機能 = "-MTEXT" & vbCr _
                    & sng中央.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BC" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng中央.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & byt連番 & vbCr & vbCr

            MSG送信(LthWnd, str機能)

            str機能 = "-MTEXT" & vbCr _
                    & sng左端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BL" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng左端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "、" & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            str機能 = "-MTEXT" & vbCr _
                    & sng項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BL" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "重量" & vbCr & vbCr

            MSG送信(LthWnd, str機能)

            str機能 = "-MTEXT" & vbCr _
                    & sng中項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BL" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng中項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "芯金" & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            ' Unit code 0 gives gf, 1 gives kgf and any other value tf; the rubber and
            ' total-weight rows use the same mapping.
            Select Case byt芯金単位
                Case 0
                    str単位 = "gf"
                Case 1
                    str単位 = "kgf"
                Case Else
                    str単位 = "tf"
            End Select

            ' The core value is concatenated without the 0.#### format, so it appears in the
            ' default Single form, unlike the other values.
            str機能 = "-MTEXT" & vbCr _
                    & sng右端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BR" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng右端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & sng芯金 & str単位 & vbCr & vbCr

            MSG送信(LthWnd, str機能)

            '座標を再計算
            byt連番 = byt連番 + 1 '連番をインクリメント
            sng計算Y座標 -= sng文字サイズ1行分
            sng文字Y座標 = sng計算Y座標 + sng文字オフセット
        End If

        ' When the core row exists, the rubber row prints no number, comma or 重量 and reads as a
        ' second line of the same item; otherwise it opens the group itself and advances the
        ' number.
        If blnGomu使用 Then
            str機能 = str線分 & sng基点X.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr _
                    & sng右端.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, str機能)
            If Not blnShinKane使用 Then
                str機能 = "-MTEXT" & vbCr _
                        & sng中央.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "J" & vbCr _
                        & "BC" & vbCr _
                        & "H" & vbCr _
                        & sng文字サイズ.ToString("0.####") & vbCr _
                        & sng中央.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & byt連番 & vbCr & vbCr

                MSG送信(LthWnd, str機能)

                str機能 = "-MTEXT" & vbCr _
                        & sng左端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "J" & vbCr _
                        & "BL" & vbCr _
                        & "H" & vbCr _
                        & sng文字サイズ.ToString("0.####") & vbCr _
                        & sng左端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "、" & vbCr & vbCr
                MSG送信(LthWnd, str機能)

                str機能 = "-MTEXT" & vbCr _
                        & sng項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "J" & vbCr _
                        & "BL" & vbCr _
                        & "H" & vbCr _
                        & sng文字サイズ.ToString("0.####") & vbCr _
                        & sng項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "重量" & vbCr & vbCr

                MSG送信(LthWnd, str機能)

                byt連番 = byt連番 + 1 '連番をインクリメント
            End If

            ' The rubber row always moves Y down, while the number only moved if this row opened
            ' the group.
            str機能 = "-MTEXT" & vbCr _
                    & sng中項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BL" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng中項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "ゴム" & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            Select Case bytゴム単位
                Case 0
                    str単位 = "gf"
                Case 1
                    str単位 = "kgf"
                Case Else
                    str単位 = "tf"
            End Select

            str機能 = "-MTEXT" & vbCr _
                    & sng右端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BR" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng右端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & sngゴム.ToString("0.####") & str単位 & vbCr & vbCr

            MSG送信(LthWnd, str機能)

            '座標を再計算
            sng計算Y座標 -= sng文字サイズ1行分
            sng文字Y座標 = sng計算Y座標 + sng文字オフセット
        End If

        ' With neither core nor rubber, the total weight is a numbered 重量 row with no sub-label;
        ' with either of them it is an unnumbered continuation labelled 総重量. Example: core and
        ' total on gives 1、重量 芯金 value, then a 総重量 row, and the next item is 2.
        If blnSouJyu使用 Then
            str機能 = str線分 & sng基点X.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr _
                    & sng右端.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            If Not blnShinKane使用 And Not blnGomu使用 Then
                str機能 = "-MTEXT" & vbCr _
                        & sng中央.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "J" & vbCr _
                        & "BC" & vbCr _
                        & "H" & vbCr _
                        & sng文字サイズ.ToString("0.####") & vbCr _
                        & sng中央.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & byt連番 & vbCr & vbCr

                MSG送信(LthWnd, str機能)

                str機能 = "-MTEXT" & vbCr _
                        & sng左端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "J" & vbCr _
                        & "BL" & vbCr _
                        & "H" & vbCr _
                        & sng文字サイズ.ToString("0.####") & vbCr _
                        & sng左端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "、" & vbCr & vbCr
                MSG送信(LthWnd, str機能)

                str機能 = "-MTEXT" & vbCr _
                        & sng項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "J" & vbCr _
                        & "BL" & vbCr _
                        & "H" & vbCr _
                        & sng文字サイズ.ToString("0.####") & vbCr _
                        & sng項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "重量" & vbCr & vbCr

                MSG送信(LthWnd, str機能)

                byt連番 = byt連番 + 1 '連番をインクリメント

            End If
            If blnShinKane使用 Or blnGomu使用 Then
                str機能 = "-MTEXT" & vbCr _
                        & sng中項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "J" & vbCr _
                        & "BL" & vbCr _
                        & "H" & vbCr _
                        & sng文字サイズ.ToString("0.####") & vbCr _
                        & sng中項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "総重量" & vbCr & vbCr
                MSG送信(LthWnd, str機能)
            End If

            Select Case byt総重量単位
                Case 0
                    str単位 = "gf"
                Case 1
                    str単位 = "kgf"
                Case Else
                    str単位 = "tf"
            End Select

            str機能 = "-MTEXT" & vbCr _
                    & sng右端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BR" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng右端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & sng総重量.ToString("0.####") & str単位 & vbCr & vbCr

            MSG送信(LthWnd, str機能)

            '座標を再計算
            sng計算Y座標 -= sng文字サイズ1行分
            sng文字Y座標 = sng計算Y座標 + sng文字オフセット
        End If

        ' Inertia row: numbered, with a label chosen by the unit code and a value with its squared
        ' unit.
        If blnKanseiMoment使用 Then
            str機能 = str線分 & sng基点X.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr _
                    & sng右端.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            str機能 = "-MTEXT" & vbCr _
                     & sng中央.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                     & "J" & vbCr _
                     & "BC" & vbCr _
                     & "H" & vbCr _
                     & sng文字サイズ.ToString("0.####") & vbCr _
                     & sng中央.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                     & byt連番 & vbCr & vbCr

            MSG送信(LthWnd, str機能)

            str機能 = "-MTEXT" & vbCr _
                     & sng左端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                     & "J" & vbCr _
                     & "BL" & vbCr _
                     & "H" & vbCr _
                     & sng文字サイズ.ToString("0.####") & vbCr _
                     & sng左端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                     & "、" & vbCr & vbCr

            MSG送信(LthWnd, str機能)

            ' Codes 0 and 1 label the value GD², built with MTEXT inline codes: \H0.8x; shrinks
            ' the height to 0.8, \S2^; stacks 2 as a superscript, and \H1.25x; restores it since
            ' 0.8 × 1.25 = 1. Other codes label it J.
            Select Case byt慣性単位
                Case 0, 1
                    str単位 = "慣性モーメント(GD\H0.8x;\S2^;\H1.25x;)"
                Case Else
                    str単位 = "慣性モーメント(J)"
            End Select
            ' The \A1; inline code sets middle alignment for the text fragments; it is prefixed to
            ' both the label and the value string.
            str単位 = "\A1;" & str単位

            str機能 = "-MTEXT" & vbCr _
                    & sng項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BL" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & str単位 & vbCr & vbCr

            MSG送信(LthWnd, str機能)

            ' Code 0 gives kgf･cm, 1 kgf･m, 2 kg･cm and anything else kg･m, each followed by a
            ' superscript 2, so 1.5 with code 1 shows as 1.5kgf･m².
            Select Case byt慣性単位
                Case 0
                    str単位 = "kgf･cm"
                Case 1
                    str単位 = "kgf･m"
                Case 2
                    str単位 = "kg･cm"
                Case Else
                    str単位 = "kg･m"
            End Select
            str単位 = "\A1;" & sng慣性.ToString("0.####") & str単位 & "\H0.8x;\S2^;"

            str機能 = "-MTEXT" & vbCr _
                    & sng右端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BR" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng右端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & str単位 & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            '座標を再計算
            byt連番 = byt連番 + 1 '連番をインクリメント
            sng計算Y座標 -= sng文字サイズ1行分
            sng文字Y座標 = sng計算Y座標 + sng文字オフセット
        End If

        ' Pipe Young's modulus row: numbered and labelled; when the inner-tube value is also on,
        ' this row gets the sub-label 外筒 and an unnumbered 内筒 row follows it.
        If blnPipeYoung使用 Then
            str機能 = str線分 & sng基点X.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr _
                    & sng右端.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            str機能 = "-MTEXT" & vbCr _
                    & sng中央.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BC" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng中央.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & byt連番 & vbCr & vbCr

            MSG送信(LthWnd, str機能)

            str機能 = "-MTEXT" & vbCr _
                    & sng左端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BL" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng左端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "、" & vbCr & vbCr

            MSG送信(LthWnd, str機能)

            str機能 = "-MTEXT" & vbCr _
                    & sng項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BL" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "パイプヤング率" & vbCr & vbCr

            MSG送信(LthWnd, str機能)

            If blnInTouYoung使用 Then
                str機能 = "-MTEXT" & vbCr _
                        & sng中項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "J" & vbCr _
                        & "BL" & vbCr _
                        & "H" & vbCr _
                        & sng文字サイズ.ToString("0.####") & vbCr _
                        & sng中項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "外筒" & vbCr & vbCr

                MSG送信(LthWnd, str機能)
            End If

            ' Codes 0 and 1 give kgf/mm or tf/mm and then get a superscript 2; any other code
            ' gives GPa with no superscript, as in 210GPa. The inner-tube row uses the same
            ' mapping.
            Select Case byteパイプヤング単位
                Case 0
                    str単位 = "kgf/mm"
                Case 1
                    str単位 = "tf/mm"
                Case Else
                    str単位 = "GPa"
            End Select
            str単位 = "\A1;" & sngPipeYoung.ToString("0.####") & str単位
            If byteパイプヤング単位 <= 1 Then
                str単位 = str単位 & "\H0.8x;\S2^;"
            End If

            str機能 = "-MTEXT" & vbCr _
                    & sng右端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BR" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng右端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & str単位 & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            '座標を再計算
            byt連番 = byt連番 + 1 '連番をインクリメント
            sng計算Y座標 -= sng文字サイズ1行分
            sng文字Y座標 = sng計算Y座標 + sng文字オフセット

            ' Inner-tube row: rule line, 内筒 at the middle column and its value; it prints no
            ' number and does not advance the counter, which already moved past the pipe row.
            If blnInTouYoung使用 Then
                str機能 = str線分 & sng基点X.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr _
                        & sng右端.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr & vbCr
                MSG送信(LthWnd, str機能)

                str機能 = "-MTEXT" & vbCr _
                        & sng中項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "J" & vbCr _
                        & "BL" & vbCr _
                        & "H" & vbCr _
                        & sng文字サイズ.ToString("0.####") & vbCr _
                        & sng中項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "内筒" & vbCr & vbCr

                MSG送信(LthWnd, str機能)

                Select Case byte内筒ヤング単位
                    Case 0
                        str単位 = "kgf/mm"
                    Case 1
                        str単位 = "tf/mm"
                    Case Else
                        str単位 = "GPa"
                End Select
                str単位 = "\A1;" & sngInTouYoung.ToString("0.####") & str単位
                If byte内筒ヤング単位 <= 1 Then
                    str単位 = str単位 & "\H0.8x;\S2^;"
                End If

                str機能 = "-MTEXT" & vbCr _
                        & sng右端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "J" & vbCr _
                        & "BR" & vbCr _
                        & "H" & vbCr _
                        & sng文字サイズ.ToString("0.####") & vbCr _
                        & sng右端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & str単位 & vbCr & vbCr
                MSG送信(LthWnd, str機能)

                '座標を再計算
                sng計算Y座標 -= sng文字サイズ1行分
                sng文字Y座標 = sng計算Y座標 + sng文字オフセット
            End If
        End If

        ' Deflection item: a numbered row with the label, the load description at the first
        ' sub-item column and the deflection value; with Wベンド on it spreads over three rows.
        If blnたわみ使用 Then
            str機能 = str線分 & sng基点X.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr _
                    & sng右端.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            str機能 = "-MTEXT" & vbCr _
                    & sng中央.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BC" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng中央.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & byt連番 & vbCr & vbCr

            MSG送信(LthWnd, str機能)
            str機能 = "-MTEXT" & vbCr _
                    & sng左端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BL" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng左端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "、" & vbCr & vbCr

            MSG送信(LthWnd, str機能)

            str機能 = "-MTEXT" & vbCr _
                    & sng項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BL" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng項目.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "たわみ量" & vbCr & vbCr

            MSG送信(LthWnd, str機能)

            ' Load unit code 0 is kgf and any other value tf.
            Select Case byte荷重単位
                Case 0
                    str単位 = "kgf"
                Case Else
                    str単位 = "tf"
            End Select

            ' When 荷重幅指定 is true the load reads per face length (/面長); otherwise the 荷重幅 value is
            ' written before L. Example: load 50, code 0, not flagged, width 0.5 gives 50kgf/0.5L
            ' followed by a full-width space and 等分布荷重.
            If bln幅指定 Then
                str単位 = sng荷重.ToString("0.####") & str単位 & "/面長" & "　" & "等分布荷重"
            Else
                str単位 = sng荷重.ToString("0.####") & str単位 & "/" & sng荷重幅.ToString("0.####") & "L" & "　" & "等分布荷重"
            End If

            str機能 = "-MTEXT" & vbCr _
                    & sng小項目幅1.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & "J" & vbCr _
                    & "BL" & vbCr _
                    & "H" & vbCr _
                    & sng文字サイズ.ToString("0.####") & vbCr _
                    & sng小項目幅1.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                    & str単位 & vbCr & vbCr
            MSG送信(LthWnd, str機能)

            '単位を調べる
            Select Case byteたわみ単位
                ' Deflection unit code 0 is μm and any other value mm; all three W rows share this
                ' unit.
                Case 0
                    str単位1 = "μm"
                Case Else
                    str単位1 = "mm"
            End Select

            ' With Wベンド, three rows follow: 端部 with the end value, 中央部 with the centre value and
            ' 全体 with their difference, each at the second sub-item column; otherwise one value
            ' goes on the load row.
            If blnW使用 Then
                str機能 = "-MTEXT" & vbCr _
                        & sng小項目幅2.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "J" & vbCr _
                        & "BL" & vbCr _
                        & "H" & vbCr _
                        & sng文字サイズ.ToString("0.####") & vbCr _
                        & sng小項目幅2.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "端部" & vbCr & vbCr

                MSG送信(LthWnd, str機能)

                ' The end value carries the deflection unit, so 30 with code 0 gives 30μm.
                str単位 = sngたわみ量.ToString("0.####") + str単位1
                str機能 = "-MTEXT" & vbCr _
                         & sng右端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                         & "J" & vbCr _
                         & "BR" & vbCr _
                         & "H" & vbCr _
                         & sng文字サイズ.ToString("0.####") & vbCr _
                         & sng右端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                         & str単位 & vbCr & vbCr

                MSG送信(LthWnd, str機能)

                '座標を再計算
                byt連番 = byt連番 + 1 '連番をインクリメント
                ' Each W row draws its own rule line; the counter is advanced here, after the 中央部
                ' row and once more at the end, three times in all, though no later row prints it.
                sng計算Y座標 -= sng文字サイズ1行分
                sng文字Y座標 = sng計算Y座標 + sng文字オフセット

                str機能 = str線分 & sng基点X.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr _
                        & sng右端.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr & vbCr
                MSG送信(LthWnd, str機能)


                str機能 = "-MTEXT" & vbCr _
                        & sng小項目幅2.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "J" & vbCr _
                        & "BL" & vbCr _
                        & "H" & vbCr _
                        & sng文字サイズ.ToString("0.####") & vbCr _
                        & sng小項目幅2.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "中央部" & vbCr & vbCr

                MSG送信(LthWnd, str機能)

                str単位 = sng中央部たわみ量.ToString("0.####") + str単位1
                str機能 = "-MTEXT" & vbCr _
                         & sng右端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                         & "J" & vbCr _
                         & "BR" & vbCr _
                         & "H" & vbCr _
                         & sng文字サイズ.ToString("0.####") & vbCr _
                         & sng右端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                         & str単位 & vbCr & vbCr

                MSG送信(LthWnd, str機能)

                '座標を再計算
                byt連番 = byt連番 + 1 '連番をインクリメント
                sng計算Y座標 -= sng文字サイズ1行分
                sng文字Y座標 = sng計算Y座標 + sng文字オフセット

                str機能 = str線分 & sng基点X.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr _
                        & sng右端.ToString("0.####") & "," & sng計算Y座標.ToString("0.####") & vbCr & vbCr
                MSG送信(LthWnd, str機能)


                str機能 = "-MTEXT" & vbCr _
                        & sng小項目幅2.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "J" & vbCr _
                        & "BL" & vbCr _
                        & "H" & vbCr _
                        & sng文字サイズ.ToString("0.####") & vbCr _
                        & sng小項目幅2.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                        & "全体" & vbCr & vbCr

                MSG送信(LthWnd, str機能)

                ' The whole-length value is the absolute difference of end and centre deflections:
                ' end 30 and centre 12 give 18, and end 12 and centre 30 also give 18.
                str単位 = Math.Abs(sngたわみ量 - sng中央部たわみ量).ToString("0.####") + str単位1
                str機能 = "-MTEXT" & vbCr _
                         & sng右端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                         & "J" & vbCr _
                         & "BR" & vbCr _
                         & "H" & vbCr _
                         & sng文字サイズ.ToString("0.####") & vbCr _
                         & sng右端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                         & str単位 & vbCr & vbCr

                MSG送信(LthWnd, str機能)
            Else
                ' Without Wベンド the single value goes right-justified on the same row as the load
                ' text.
                str単位 = sngたわみ量.ToString("0.####") + str単位1

                str機能 = "-MTEXT" & vbCr _
                         & sng右端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                         & "J" & vbCr _
                         & "BR" & vbCr _
                         & "H" & vbCr _
                         & sng文字サイズ.ToString("0.####") & vbCr _
                         & sng右端.ToString("0.####") & "," & sng文字Y座標.ToString("0.####") & vbCr _
                         & str単位 & vbCr & vbCr

                MSG送信(LthWnd, str機能)

            End If
            '座標を再計算
            byt連番 = byt連番 + 1 '連番をインクリメント
            ' Final step down; in the W case this is the section's third row advance.
            sng計算Y座標 -= sng文字サイズ1行分
            sng文字Y座標 = sng計算Y座標 + sng文字オフセット
        End If

        '文字スタイル設定
        blnResult = 文字スタイル設定(LthWnd, 4)
        ' If style 4 cannot be set, False is returned even though the annotation rows are already
        ' drawn.
        If blnResult = False Then
            Return False
        End If

        ' A fresh check structure is filled with the accessory flag and this annotation's text
        ' size, offset and scale before 精度表チェック is called.
        If lng精度表番号 > 0 Then
            stu精度表チェック = Nothing
            ' The cancel flag is cleared here so that only a cancel raised during the check stops
            ' the table.
            gblnキャンセル = False
            stu精度表チェック.strエラー場所 = "精度表"
            stu精度表チェック.bln付属出力 = True
            stu精度表チェック.sng付属文字サイズ = sng文字サイズ
            stu精度表チェック.sng付属文字オフセット = sng文字オフセット
            stu精度表チェック.sng付属縮尺 = sng縮尺

            ' A failed check or a cancel leaves through Exit Function without assigning a result,
            ' so the Boolean return value is False.
            blnResult = 精度表チェック(lng精度表番号, stu精度表チェック)
            If blnResult = False Or gblnキャンセル Then
                Exit Function
            End If

            ' The table is placed at an offset from this annotation's base point, which in this
            ' case already includes the accessory correction.
            sng基点X += stu注記チェック用.sng精度表X
            sng基点Y += stu注記チェック用.sng精度表Y
            ' 精度表出力 receives the shifted point and the structure that 精度表チェック has filled.
            blnResult = 精度表出力(LthWnd, sng基点X, sng基点Y, lng精度表番号, stu精度表チェック)
        End If
        ' True is returned once every enabled row has been sent and, when a table is attached,
        ' 精度表出力 has been called.
        Return True
    End Function

End Module

' Builds the two-row leader-line text for a machined hole and checks whether a circle of holes
' fits on a flange read from the database. ネジ穴引出線 composes the first row (hole count prefix, size,
' hole type, pitch and thread direction) and the second row (depth, sink depth or through) from
' the hole record, then measures both rows with 文字幅計算 and hands text and widths back through its
' ByRef arguments. フランジ穴判定 loads one TM_フランジ row by figure number and normalises its
' corner-treatment flags. It then compares the band a hole sweeps, PCD minus and plus the hole
' diameter, against the outer, inner, second-stage, counterbore and collar diameters along the
' branch chosen by orientation. The first conflict sets a message starting with の in strエラー and
' returns False; otherwise the hole length is tested against the largest depth allowed at that
' PCD.
Partial Module bas出力

    ''============================================================================
    ''機能      : ネジ穴の指示引出線文字を設定する
    ''引数      : stuネジ穴出力     : ネジ穴の出力情報
    ''          : stu引出線         : 引出線の構造体
    ''　　　　　: strバック文字     : 指示文字
    ''　　　　　: strバック文字2    : 指示文字（２段目）
    ''          : sngバック上長さ   : 指示文字の幅
    ''          : sngバック下長さ   : 指示文字（２段目）の幅
    ''返り値    : なし
    ''============================================================================
    Private Sub ネジ穴引出線(ByVal stuネジ穴出力 As ネジ穴出力, ByRef stu引出線 As 寸法, _
                                ByRef strバック文字 As String, ByRef strバック文字2 As String, ByRef sngバック上長さ As Single, ByRef sngバック下長さ As Single)
        Dim strネジ径 As String             '計算用（ネジ径）
        Dim str付加文字1 As String
        Dim str付加文字2 As String
        Dim sng文字幅 As Single             '計算用（指示文字幅）
        Dim sng文字幅2 As Single            '計算用（指示文字幅2）
        Dim str文字 As String               '文字列
        Dim str文字1 As String              '計算用（指示文字１）
        Dim str文字2 As String              '計算用（指示文字２）
        Dim str文字3 As String              '計算用（径記号）
        Dim blnシタ使用 As Boolean          'テーパ－ねじR型位置用

        ' A centre hole is always a single hole with PCD 0, so forcing the count to 1 here keeps
        ' the count prefix below from being added.
        If stuネジ穴出力.byt種類 = gcon穴_センター穴 Then   'センター穴は穴数１，PCD0
            stuネジ穴出力.sngPCD = 0
            stuネジ穴出力.byt穴数 = 1
        End If

        '（穴数）
        If stuネジ穴出力.byt穴数 > 1 Then
            ' Count prefix for multiple holes, e.g. 4 holes give "4-" so a tap reads "4-M10タップ…";
            ' a single hole gets no prefix.
            str文字 = Format(stuネジ穴出力.byt穴数, "") & "-"
        Else
            str文字 = ""
        End If

        ' Second row defaults to empty with zero width; the centre-hole case and any unmatched
        ' hole type leave it that way.
        str付加文字2 = ""
        sng文字幅2 = 0

        ' Each hole type fills str文字 (first row) and usually str付加文字2 (second row); the numeric
        ' fields sng数値1 to sng数値3 mean different things per type, so check the type before reusing
        ' them.
        Select Case stuネジ穴出力.byt種類

            'タップ穴                                   
            Case gcon穴_ネジ穴, gcon穴_貫通ネジ穴, gcon穴_沈め穴, gcon穴_皿ビス沈め穴   '座	'セミローレットタップ 'CSボルト沈め穴

                '（ネジ径）
                strネジ径 = gstuネジサイズ(stuネジ穴出力.byt基準サイズ).sngネジ径
                ' The thread diameter comes from the global size table indexed by byt基準サイズ; the
                ' Single is turned into text by the implicit conversion to strネジ径.
                str文字 = str文字 & "M" & strネジ径

                Select Case stuネジ穴出力.byt種類

                    Case gcon穴_ネジ穴, gcon穴_貫通ネジ穴   '座	'セミローレットタップ
                        str文字 = str文字 & "タップ"
                        'ピッチ
                        If stuネジ穴出力.bytピッチ表記 = gconピッチ表記_並目ネジ Then        '表記=してある場合
                            ' Coarse and fine pitch call the same helper and differ only in the
                            ' Boolean second argument; any other bytピッチ表記 value adds no pitch
                            ' text.
                            str文字 = str文字 & "×P" & ピッチ出力(stuネジ穴出力.byt基準サイズ, True, stuネジ穴出力.bytピッチ選択)

                        ElseIf stuネジ穴出力.bytピッチ表記 = gconピッチ表記_細目ネジ Then     '表記=ピッチ表記(R)の場合
                            str文字 = str文字 & "×P" & ピッチ出力(stuネジ穴出力.byt基準サイズ, False, stuネジ穴出力.bytピッチ選択)

                        End If
                        'ネジ方向
                        If stuネジ穴出力.bytネジ方向表記 = gconネジ切り表記_右ネジ Then      '表記が右ねじの場合
                            ' A direction suffix is only added for an explicit right or left
                            ' setting; any other value leaves the label without one.
                            str文字 = str文字 & " 右ネジ"
                        ElseIf stuネジ穴出力.bytネジ方向表記 = gconネジ切り表記_左ネジ Then    '表記が左ねじの場合
                            str文字 = str文字 & " 左ネジ"
                        End If

                        ' Tapped holes take their depth from sng数値3, while through taps show 貫通
                        ' instead. The "0.####" format drops trailing zeros, so 12.5 gives
                        ' "深さ12.5mm" and 12 gives "深さ12mm".
                        If stuネジ穴出力.byt種類 = gcon穴_ネジ穴 Then
                            '座）深さ
                            str付加文字2 = "深さ" & stuネジ穴出力.sng数値3.ToString("0.####") & "mm"
                        Else
                            '（１）深さ
                            str付加文字2 = "貫通"
                        End If

                    Case gcon穴_沈め穴  'CS
                        ' For CS bolt counterbores the sink depth is read from sng数値2, not from
                        ' sng数値3 as for tapped holes.
                        str文字 = str文字 & " CSボルト沈め穴"
                        '座）沈め深さ
                        str付加文字2 = "沈め深さ" & stuネジ穴出力.sng数値2.ToString("0.####") & "mm"

                    ' For countersunk screw holes the sink depth is read from sng数値1 and only
                    ' written when it is positive; otherwise the second row stays empty.
                    Case gcon穴_皿ビス沈め穴  'セミロー
                        '（１）皿ビス沈め穴
                        str文字 = str文字 & " 皿ビス沈め穴"
                        '座）沈め深さ
                        If stuネジ穴出力.sng数値1 > 0 Then
                            str付加文字2 = "沈め深さ" & stuネジ穴出力.sng数値1.ToString("0.####") & "mm"
                        End If

                End Select

                'キリ穴                                 
            Case gcon穴_下穴, gcon穴_貫通穴   '座	'CSボルト沈め穴

                ' Drilled holes use sng数値1 as the drill diameter and sng数値2 as the depth, e.g. 6.6
                ' gives "φ6.6キリ穴".
                str文字 = str文字 & "φ" & stuネジ穴出力.sng数値1.ToString("0.####") & "キリ穴"

                If stuネジ穴出力.byt種類 = gcon穴_下穴 Then      '座）深さ
                    str付加文字2 = "深さ" & stuネジ穴出力.sng数値2.ToString("0.####") & "mm"
                Else    '（１）貫通
                    str付加文字2 = "貫通"
                End If
                'テーパ－ねじ                                  
            Case gcon穴_テーパプラグ

                Select Case stuネジ穴出力.bytネジ方向表記

                    Case gconネジ切り表記_無し
                        str付加文字1 = ""
                    Case gconネジ切り表記_右ネジ
                        str付加文字1 = " 右ネジ"
                    Case gconネジ切り表記_左ネジ
                        str付加文字1 = " 左ネジ"
                End Select

                ' The three name parts for the taper plug size come from the global taper table,
                ' all indexed by the same size index.
                str文字1 = gstuテーパプラグ(stuネジ穴出力.byt基準サイズ).str名称前文字
                str文字2 = gstuテーパプラグ(stuネジ穴出力.byt基準サイズ).str名称上文字
                str文字3 = gstuテーパプラグ(stuネジ穴出力.byt基準サイズ).str名称下文字

                ' For size indexes 6 and 9 only the leading name part is used; every other size
                ' wraps the upper and lower parts in a \S…#…; sequence after it, and that choice
                ' also decides how the width is measured below.
                Select Case stuネジ穴出力.byt基準サイズ    'R1/2,3/4の場合は外径寸法がない
                    Case 6, 9
                        strネジ径 = str文字1
                        blnシタ使用 = False
                    Case Else
                        strネジ径 = str文字1 & "\S" & str文字2 & "#" & str文字3 & ";"
                        blnシタ使用 = True
                End Select

                str付加文字1 = ""   'テーパープラグでは右ねじ左ネジは使用しない
               
                '（ネジ径）
                str文字 = str文字 & "Rc" & strネジ径 & str付加文字1

                If blnシタ使用 Then
                    ' With the stacked form the width is summed in two parts: count prefix, "Rc"
                    ' and leading name at the normal text size, plus the upper and lower parts at
                    ' the text size multiplied by sng文字サイズ尺度, since the markup characters
                    ' themselves are not measured.
                    sng文字幅 = 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ, If(stuネジ穴出力.byt穴数 > 1, Format(stuネジ穴出力.byt穴数, "") & "-", "") & "Rc" & str文字1 & str付加文字1)
                    sng文字幅 = sng文字幅 + 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ * stu引出線.sng文字サイズ尺度, str文字2 & str文字3)
                Else
                    ' Without the stacked form the whole first row is measured at the normal size;
                    ' the second row stays empty with width 0 for taper plugs.
                    sng文字幅 = 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ, str文字)
                End If
                'センター穴                             
            Case gcon穴_センター穴

                ' Only the listed centre-hole shapes produce text; any other shape leaves just the
                ' count prefix, which is empty for centre holes.
                Select Case stuネジ穴出力.byt形状  'C型B型を追加
                    Case gconセンター穴型_A60
                        str文字 = str文字 & "60°センター穴加工"
                    Case gconセンター穴型_A70
                        str文字 = str文字 & "70°センター穴加工"
                    Case gconセンター穴型_A75
                        str文字 = str文字 & "75°センター穴加工"
                    Case gconセンター穴型_A90
                        str文字 = str文字 & "90°センター穴加工"
                    Case gconセンター穴型_B
                        str文字 = str文字 & "B型センター穴加工"
                    Case gconセンター穴型_C
                        str文字 = str文字 & "C型センター穴加工"
                End Select

        End Select

        ' Taper plugs already measured their width above, so they are skipped here to keep the
        ' two-part width from being overwritten.
        If Not stuネジ穴出力.byt種類 = gcon穴_テーパプラグ Then   'ﾃｰﾊﾟ以外
            sng文字幅 = 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ, str文字)
            sng文字幅2 = 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ, str付加文字2)
        End If

        ' Results go back only through the ByRef arguments; upper width pairs with the first row
        ' and lower width with the second.
        strバック文字 = str文字                 '文字
        strバック文字2 = str付加文字2           '文字（２段目）
        sngバック上長さ = sng文字幅             '上の長さ
        sngバック下長さ = sng文字幅2            '下の長さ

    End Sub

    ''============================================================================
    ''機能      : 指定された外径・内径・PCDで穴をあけた場合にかかるかをチェック
    ''引数      : lng図形番号       -   図形番号
    ''          : stuフランジチェック - フランジチェック用構造体
    ''          : sngPCD            -   PCD
    ''          : bln向き           -   外径が上向きか？
    ''          : sng穴径           -   穴径
    ''          : bln貫通           -   貫通指示か？
    ''          : sng穴長さ         -   穴長さ(深さ)
    ''          : str穴名           -   穴指示名
    ''          : strエラー         -   エラー時の原因格納先
    ''返り値    :                   -   True-可   , False-不可
    ''機能説明  : 指定された外径・内径パラメータで穴をあけた場合にかかっているかのチェック
    ''============================================================================
    Public Function フランジ穴判定(ByVal lng図形番号 As Long, ByVal stuフランジチェック As フランジチェック用, _
                ByVal sngPCD As Single, ByVal bln向き As Boolean, ByVal sng穴径 As Single, _
                ByVal bln貫通 As Boolean, ByVal sng穴長さ As Single, ByVal str穴名 As String, _
                ByRef strエラー As String) As Boolean

        'ＤＢデータ取得
        Dim cmdTM As OleDb.OleDbDataAdapter
        ' A fresh connection and DataSet are built on every call; Fill opens and closes the
        ' connection itself, so no explicit Open or Close is needed.
        Dim cn As New OleDb.OleDbConnection
        Dim ds As New DataSet
        Dim dvw As DataView, drw As DataRowView
        Dim bln二段 As Boolean, bln中繰 As Boolean, bln基準点1 As Boolean
        Dim byt左外 As Byte, byt左内 As Byte, byt右外 As Byte, byt右内 As Byte, byt中繰 As Byte
        Dim byt作図種類 As Byte, bln鍔使用 As Boolean
        Dim sng一段目, sng二段目, sng中繰 As Single, sng中繰り長さ As Single
        Dim sng上端, sng下端 As Single
        Dim sng大きさ左外, sng大きさ左内, sng大きさ右外, sng大きさ右内, sng大きさ中繰 As Single
        Dim sng図間距離, sng外径, sng内径, sng全長, sng鍔径, sng鍔長さ As Single

        ' Holds the smallest of the inner, second-stage and counterbore diameters that are in use;
        ' a PCD below it fails the range check.
        Dim sng最大内径 As Single
        Dim sng深さ As Single

        '戻り値初期化
        フランジ穴判定 = False

        '接続文字列代入
        cn.ConnectionString = gstr接続文字列

        'フランジデータ取得
        cmdTM = New OleDb.OleDbDataAdapter("SELECT * FROM TM_フランジ" _
                    & " WHERE 図形番号 = " & lng図形番号 & ";", cn)
        ' The figure number is concatenated straight into the SQL text; only the first returned
        ' row is used below.
        cmdTM.Fill(ds, "TM_フランジ")

        dvw = New DataView
        dvw.Table = ds.Tables("TM_フランジ")

        ' With no flange row a message box is shown and the function returns False without setting
        ' strエラー.
        If dvw.Count = 0 Then
            Result = MsgBox("フランジテーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            Exit Function
        End If

        drw = dvw(0)

        ' Column values are converted implicitly into the typed locals, so every listed column
        ' must exist in TM_フランジ.
        bln基準点1 = drw("基準点1")
        byt作図種類 = drw("作図種類")
        sng図間距離 = drw("図間距離")
        sng外径 = drw("外径")
        sng内径 = drw("内径")
        sng全長 = drw("全長")
        bln鍔使用 = drw("鍔使用")
        sng鍔径 = drw("鍔径")
        sng鍔長さ = drw("鍔長さ")

        bln二段 = drw("二段内径使用")
        sng二段目 = drw("二段目内径")
        sng一段目 = drw("一段目長さ")

        bln中繰 = drw("中繰り使用")
        sng中繰 = drw("中繰り径")
        sng中繰り長さ = drw("中繰り長さ")

        byt左外 = drw("左外角処理")

        sng大きさ左外 = drw("左外角の大きさ")

        byt左内 = drw("左内角処理")
        sng大きさ左内 = drw("左内角の大きさ")

        byt右外 = drw("右外角処理")
        sng大きさ右外 = drw("右外角の大きさ")

        byt右内 = drw("右内角処理")
        sng大きさ右内 = drw("右内角の大きさ")

        byt中繰 = drw("中繰り奥角処理")
        sng大きさ中繰 = drw("中繰り奥角の大きさ")

        'データ補正(処理入力時に大きさ0の場合処理入力時の未入力としているため)
        If sng大きさ左外 = 0 Then byt左外 = gcon角処理_無し
        If sng大きさ左内 = 0 Then byt左内 = gcon角処理_無し
        If sng大きさ右外 = 0 Then byt右外 = gcon角処理_無し
        If sng大きさ右内 = 0 Then byt右内 = gcon角処理_無し
        ' The right inner corner belongs to whichever bore ends on the right: the counterbore if
        ' used, otherwise the second stage, otherwise the plain bore, and its flag is cleared when
        ' that diameter is 0.
        If sng内径 = 0 Then byt左内 = gcon角処理_無し
        If bln中繰 Then
            If sng中繰 = 0 Then byt右内 = gcon角処理_無し
        Else
            If bln二段 Then
                If sng二段目 = 0 Then byt右内 = gcon角処理_無し
            Else
                If sng内径 = 0 Then byt右内 = gcon角処理_無し
            End If
        End If
        ' The counterbore floor corner only counts when a counterbore is in use and has a size.
        If sng大きさ中繰 = 0 Or Not bln中繰 Then byt中繰 = gcon角処理_無し

        フランジ穴判定 = False

        'チェック開始
        sng下端 = sngPCD + sng穴径
        sng上端 = sngPCD - sng穴径

        '一番外径近い内径を出す
        sng最大内径 = sng内径
        If bln二段 Then
            If sng二段目 < sng最大内径 Then sng最大内径 = sng二段目
        End If
        If bln中繰 Then
            If sng中繰 < sng最大内径 Then sng最大内径 = sng中繰
        End If

        'PCD径範囲チェック
        If sngPCD > stuフランジチェック.sng最大径 Or sngPCD < sng最大内径 Then
            strエラー = "のPCDを径範囲内にして下さい"
            フランジ穴判定 = False
            Exit Function
        End If

        '鍔径上をPCD指示した場合エラー
        If bln鍔使用 AndAlso sngPCD = sng鍔径 Then
            strエラー = "のPCDが鍔径と同じになっています"
            フランジ穴判定 = False
            Exit Function
        End If

        ' Outer side up: checks run from the outer edge and its corner inward through counterbore,
        ' second stage and inner bore.
        If bln向き Then ''外径側が上向き
            If sngPCD = sng外径 Then
                strエラー = "のPCDが外径と同じになっています"
                フランジ穴判定 = False
                Exit Function

            ElseIf sng外径 <= sng下端 And sng外径 > sng上端 Then
                strエラー = "の" & str穴名 & "がフランジ外径にかかっています"
                フランジ穴判定 = False
                Exit Function
            ElseIf sngPCD > sng外径 Then    '外径より外側
                If sng下端 >= sng鍔径 Then    '別穴判定時のチェック
                    strエラー = "の" & str穴名 & "が鍔径にかかっています"
                    フランジ穴判定 = False
                    Exit Function
                End If
            Else
                '右外角にかかる場合
                If byt右外 > 0 AndAlso sng外径 - sng大きさ右外 * 2 < sng下端 Then
                    strエラー = "の" & str穴名 & "が右外角にかかっています"
                    フランジ穴判定 = False
                    Exit Function
                End If
                If bln中繰 Then
                    If sng中繰 > 0 Then
                        If sngPCD = sng中繰 Then
                            strエラー = "のPCDが中繰り径と同じになっています"
                            フランジ穴判定 = False
                            Exit Function

                        ElseIf sng中繰 < sng下端 And sng中繰 >= sng上端 Then
                            strエラー = "の" & str穴名 & "が中繰り径にかかっています"
                            フランジ穴判定 = False
                            Exit Function
                        End If
                    End If
                    ' PCD at or outside the counterbore: the hole is in solid material past the
                    ' counterbore, so the right inner corner, second stage and inner bore are
                    ' checked next.
                    If sngPCD >= sng中繰 Then
                        '右内角にかかる場合
                        If byt右内 > 0 AndAlso sng中繰 + sng大きさ右内 * 2 > sng上端 Then
                            strエラー = "の" & str穴名 & "が右内角にかかっています"
                            フランジ穴判定 = False
                            Exit Function
                        End If
                        If bln二段 Then
                            ''''二段目内径チェック
                            If sng二段目 > 0 AndAlso sng二段目 < sng下端 And sng二段目 >= sng上端 Then
                                'かかっている場合
                                If bln貫通 Or sng穴長さ >= sng中繰り長さ Then
                                    strエラー = "の" & str穴名 & "が２段目内径にかかっています"
                                    フランジ穴判定 = False
                                    Exit Function
                                End If

                            ElseIf sng二段目 > sng下端 AndAlso Not bln貫通 AndAlso sng穴長さ >= sng中繰り長さ Then
                                strエラー = "の" & str穴名 & "が中繰りにかかっています"
                                フランジ穴判定 = False
                                Exit Function

                            End If
                        End If
                        If sng内径 > 0 And sng内径 < sng下端 And sng内径 >= sng上端 Then
                            'かかっている場合の下限計算
                            If bln二段 Then
                                ' The length a hole may reach before meeting the inner bore is the
                                ' total length minus the first-stage length with two stages, or
                                ' minus sng中繰りまでの幅 without them.
                                sng深さ = sng全長 - sng一段目
                            Else
                                sng深さ = sng全長 - stuフランジチェック.sng中繰りまでの幅
                            End If
                            'かかっている場合
                            If bln貫通 Or sng穴長さ >= sng深さ Then
                                strエラー = "の" & str穴名 & "がフランジ内径にかかっています"
                                フランジ穴判定 = False
                                Exit Function
                            End If
                        End If
                    Else    '中繰り奥チェック
                        ' PCD inside the counterbore: the hole starts from the counterbore floor,
                        ' so the floor corner is tested first.
                        If byt中繰 > 0 Then
                            '中繰り奥角処理がされている場合

                            '作図の仕方によって処理が違う
                            Dim bln作図 As Boolean  '内径と比較するならTrue、二段目と比較するならFlase
                            ' True when the next bore is smaller than the counterbore, so a floor
                            ' corner exists; the bore compared is the second stage if used, else
                            ' the plain bore.
                            bln作図 = False
                            If bln二段 Then
                                If sng二段目 < sng中繰 Then bln作図 = True
                            ElseIf sng内径 < sng中繰 Then
                                bln作図 = True
                            End If

                            '中繰り奥角にかかった場合 作図の仕方によって処理が違う
                            If bln作図 AndAlso sng中繰 - sng大きさ中繰 * 2 < sng下端 Then
                                strエラー = "の" & str穴名 & "が中繰り奥角にかかっています"
                                フランジ穴判定 = False
                                Exit Function
                            End If
                        End If
                        ' A second stage narrower than the counterbore forms the next step down,
                        ' so PCD equality and band overlap are checked against it.
                        If bln二段 AndAlso sng二段目 < sng中繰 Then
                            If sng二段目 > 0 Then
                                If sngPCD = sng二段目 Then
                                    strエラー = "のPCDが２段目内径と同じになっています"
                                    フランジ穴判定 = False
                                    Exit Function
                                ElseIf sng二段目 < sng下端 AndAlso sng二段目 >= sng上端 Then
                                    strエラー = "の" & str穴名 & "が２段目内径にかかっています"
                                    フランジ穴判定 = False
                                    Exit Function
                                End If
                            End If
                            ' Outside the second stage the inner bore only fails when the hole
                            ' reaches the full-length part; inside it the inner edge fails on any
                            ' overlap, including both band ends.
                            If sngPCD >= sng二段目 Then
                                If sng内径 > 0 Then
                                    If sng内径 < sng下端 And sng内径 >= sng上端 Then
                                        sng深さ = sng全長 - sng一段目
                                        '穴長さが処理内径以上の場合エラー
                                        If bln貫通 Or sng穴長さ >= sng深さ Then
                                            strエラー = "の" & str穴名 & "がフランジ内径にかかっています"
                                            フランジ穴判定 = False
                                            Exit Function
                                        End If

                                    End If
                                End If
                            Else
                                If sng内径 > 0 Then
                                    If sng内径 <= sng下端 AndAlso sng内径 >= sng上端 Then
                                        strエラー = "の" & str穴名 & "がフランジ内径にかかっています"
                                        フランジ穴判定 = False
                                        Exit Function
                                    End If
                                End If

                            End If
                        ElseIf sng内径 > 0 Then
                            If sng内径 <= sng下端 AndAlso sng内径 >= sng上端 Then
                                strエラー = "の" & str穴名 & "がフランジ内径にかかっています"
                                フランジ穴判定 = False
                                Exit Function
                            End If
                        End If

                    End If
                Else
                    ' No counterbore: the second stage, if used, is the step next to the outer
                    ' part of the bore.
                    If bln二段 Then
                        ''''二段目内径チェック
                        If sng二段目 > 0 Then
                            If sngPCD = sng二段目 Then
                                strエラー = "のPCDが２段目内径と同じになっています"
                                フランジ穴判定 = False
                                Exit Function
                            ElseIf sng二段目 < sng下端 AndAlso sng二段目 >= sng上端 Then

                                strエラー = "の" & str穴名 & "が２段目内径にかかっています"
                                フランジ穴判定 = False
                                Exit Function
                            End If
                        End If

                        ' Outside the second stage the right inner corner is measured from the
                        ' second-stage diameter, then the inner bore is checked with the depth
                        ' reachable past the first stage.
                        If sngPCD >= sng二段目 Then
                            '右内角にかかる場合
                            If byt右内 > 0 AndAlso sng二段目 + sng大きさ右内 * 2 > sng上端 Then
                                strエラー = "の" & str穴名 & "が右内角にかかっています"
                                フランジ穴判定 = False
                                Exit Function
                            End If

                            ''''内径チェック
                            If sng内径 > 0 Then
                                If sng内径 < sng下端 AndAlso sng内径 >= sng上端 Then
                                    sng深さ = sng全長 - sng一段目
                                    If bln貫通 Or sng穴長さ >= sng深さ Then
                                        strエラー = "の" & str穴名 & "がフランジ内径にかかっています"
                                        フランジ穴判定 = False
                                        Exit Function
                                    End If
                                End If
                            End If
                        Else
                            ''''２段目より内径より内
                            If sng内径 > 0 Then
                                If sng内径 <= sng下端 AndAlso sng内径 >= sng上端 Then
                                    strエラー = "の" & str穴名 & "がフランジ内径にかかっています"
                                    フランジ穴判定 = False
                                    Exit Function
                                End If
                            End If
                        End If


                    Else    '二段目なし
                        ''''内径チェック
                        If sng内径 > 0 Then
                            ' Plain bore only: the inner edge is checked first, then the right
                            ' inner corner measured from the inner diameter.
                            If sng内径 <= sng下端 AndAlso sng内径 >= sng上端 Then
                                strエラー = "の" & str穴名 & "がフランジ内径にかかっています"
                                フランジ穴判定 = False
                                Exit Function
                            End If

                            '右内角にかかる場合
                            If byt右内 > 0 AndAlso sng内径 + sng大きさ右内 * 2 > sng上端 Then
                                strエラー = "の" & str穴名 & "が右内角にかかっています"
                                フランジ穴判定 = False
                                Exit Function
                            End If
                        End If
                    End If

                End If

            End If

        Else ''''内径側が上向き
            ''''内径チェック
            If sng内径 > 0 Then
                If sngPCD = sng内径 Then
                    strエラー = "のPCDが内径と同じになっています"
                    フランジ穴判定 = False
                    Exit Function
                ElseIf sng内径 < sng下端 AndAlso sng内径 >= sng上端 Then
                    strエラー = "の" & str穴名 & "がフランジ内径にかかっています"
                    フランジ穴判定 = False
                    Exit Function
                End If
            End If

            ' PCD at or outside the inner bore: the left inner corner is measured from the inner
            ' diameter, e.g. inner 40 with 1.5 corner gives 43, failing when 上端 is below 43.
            If sngPCD >= sng内径 Then
                '左内角にかかる場合
                If byt左内 > 0 AndAlso sng内径 + sng大きさ左内 * 2 > sng上端 Then
                    strエラー = "の" & str穴名 & "が左内角にかかっています"
                    フランジ穴判定 = False
                    Exit Function
                End If

                ' With a collar the collar edge always fails, while the outer edge only fails when
                ' the hole is through or at least the collar length.
                If bln鍔使用 Then    '鍔がある場合
                    If sng下端 >= sng鍔径 Then
                        strエラー = "の" & str穴名 & "が鍔径にかかっています"
                        フランジ穴判定 = False
                        Exit Function
                    End If
                    If sng外径 <= sng下端 AndAlso sng外径 >= sng上端 AndAlso _
                       (bln貫通 Or sng穴長さ >= sng鍔長さ) Then
                        strエラー = "の" & str穴名 & "がフランジ外径にかかっています"
                        フランジ穴判定 = False
                        Exit Function
                    End If

                    If byt左外 > 0 Then '左外角にかかっている場合
                        ' With a collar the left outer corner is measured from the collar
                        ' diameter; the return value is already False at this point.
                        If sng鍔径 - sng大きさ左外 * 2 < sng下端 Then
                            strエラー = "の" & str穴名 & "が左外角にかかっています"
                            Exit Function
                        End If
                    End If

                Else    '鍔がない場合
                    ' Without a collar the outer edge fails once 下端 reaches it, and the left outer
                    ' corner is measured from the outer diameter.
                    If sng下端 >= sng外径 Then
                        strエラー = "の" & str穴名 & "がフランジ外径にかかっています"
                        フランジ穴判定 = False
                        Exit Function
                    End If
                    If byt左外 > 0 Then  '左外角にかかっている場合
                        If sng外径 - sng大きさ左外 * 2 < sng下端 Then
                            strエラー = "の" & str穴名 & "が左外角にかかっています"
                            フランジ穴判定 = False
                            Exit Function
                        End If
                    End If
                End If

                ' Second stage and counterbore crossings only fail when the hole is through or
                ' reaches the caller's 開先幅 or sng中繰りまでの幅 respectively.
                If bln二段 AndAlso sng二段目 < sng下端 AndAlso sng二段目 >= sng上端 AndAlso _
                                                            (bln貫通 Or sng穴長さ >= stuフランジチェック.sng開先幅) Then
                    strエラー = "の" & str穴名 & "が２段目内径にかかっています"
                    フランジ穴判定 = False
                    Exit Function
                End If

                If bln中繰 AndAlso sng中繰 < sng下端 AndAlso sng中繰 >= sng上端 Then
                    If bln貫通 Or sng穴長さ >= stuフランジチェック.sng中繰りまでの幅 Then
                        strエラー = "の" & str穴名 & "が中繰り径にかかっています"
                        フランジ穴判定 = False
                        Exit Function
                    End If
                End If

            Else
                ' PCD inside the inner bore: a narrower second stage or counterbore is the
                ' material the hole sits in, so its edges are checked.
                If bln二段 AndAlso sng二段目 < sng内径 Then
                    ''''二段目内径チェック
                    If sngPCD = sng二段目 Then
                        strエラー = "のPCDが２段目内径と同じになっています"
                        フランジ穴判定 = False
                        Exit Function

                    ElseIf sng二段目 < sng下端 AndAlso sng二段目 >= sng上端 Then
                        strエラー = "の" & str穴名 & "が２段目内径にかかっています"
                        フランジ穴判定 = False
                        Exit Function
                    End If

                    If sngPCD > sng二段目 Then
                        If bln中繰 AndAlso sng中繰 < sng下端 AndAlso sng中繰 >= sng上端 Then
                            ' Beyond the second stage, the counterbore crossing fails only for a
                            ' through hole or one at least sng2段目幅 long.
                            If bln貫通 Or sng穴長さ >= stuフランジチェック.sng2段目幅 Then
                                strエラー = "の" & str穴名 & "が中繰り径にかかっています"
                                フランジ穴判定 = False
                                Exit Function
                            End If
                        End If

                    Else
                        If sng中繰 <= sng下端 AndAlso sng中繰 >= sng上端 Then  '２段目より内側にあって径にかかっているとエラー
                            strエラー = "の" & str穴名 & "が中繰り径にかかっています"
                            フランジ穴判定 = False
                            Exit Function
                        End If
                    End If

                ElseIf bln中繰 AndAlso sng中繰 < sng内径 Then
                    If sng中繰 <= sng下端 AndAlso sng中繰 >= sng上端 Then
                        strエラー = "の" & str穴名 & "が中繰り径にかかっています"
                        フランジ穴判定 = False
                        Exit Function
                    Else
                        ' A blind hole clear of the counterbore edge still fails when at least as
                        ' long as the counterbore.
                        If bln貫通 = False AndAlso sng穴長さ >= sng中繰り長さ Then
                            strエラー = "の" & str穴名 & "が中繰り径にかかっています"
                            フランジ穴判定 = False
                            Exit Function

                        End If
                    End If
                End If
            End If
        End If

        'かけていい最大長さ
        sng深さ = sng全長
        If sngPCD > sng外径 Then    '鍔あり=鍔の長さ、なし=全長
            sng深さ = sng鍔長さ
        ElseIf sngPCD < sng内径 Then
            sng深さ = sng深さ - stuフランジチェック.sng開先幅
        End If
        If bln二段 Then
            If sng二段目 > sngPCD Then
                sng深さ = sng深さ - stuフランジチェック.sng2段目幅
            End If
        End If
        If bln中繰 Then
            If sng中繰 > sngPCD Then
                sng深さ = sng深さ - sng中繰り長さ
            End If
        End If

        '深さチェック
        If bln貫通 = False AndAlso sng穴長さ >= sng深さ Then
            strエラー = "の" & str穴名 & "の深さを" & sng深さ & "より小さくして下さい"
            フランジ穴判定 = False
        Else
            フランジ穴判定 = True
        End If

    End Function

End Module

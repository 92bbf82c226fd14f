' Sends dimension, text-style and linetype settings, plus reference and shortening lines, as
' command strings to the drawing window identified by LthWnd. Each value or answer ends in vbCr
' and goes out through one MSG送信 call. Decimal values are formatted with "0.####", which keeps at
' most four decimals. Shared state lives in gstuオプション and gstu現在スタイルデータ: 文字スタイル設定 reads and
' updates them so that a style that is already current is not sent again. The structures hold
' shaft data and corner-processing inputs and results, with offsets measured from the segment
' centre.
Imports JRO
Imports System.Math

Partial Module bas出力
    ''' <summary>
    ''' byt種類 selects what is sent. 0 sends the full dimension set: text size, gap, arrow block,
    ''' extension offset and extension length. 1 sends text size and gap plus the leader arrow. Any
    ''' other value sends only the leader arrow. Every case ends with the arrow size, and the
    ''' function always returns True. A size of 3.14159 goes out as 3.1416, and 2.5 stays 2.5.
    ''' </summary>
    Function 設定出力_寸法(ByVal LthWnd As Long, ByVal stu寸法 As 寸法, ByVal byt種類 As Byte) As Boolean
        Dim str As String

        If byt種類 = 0 Or byt種類 = 1 Then
            '文字サイズ
            str = "_DIMTXT" & vbCr & stu寸法.sng文字サイズ.ToString("0.####") & vbCr
            MSG送信(LthWnd, str)

            '文字までの距離
            str = "_DIMGAP" & vbCr & stu寸法.sng文字オフセット.ToString("0.####") & vbCr
            MSG送信(LthWnd, str)
        End If

        If byt種類 = 0 Then
            '寸法線の両端種類
            MSG送信(LthWnd, "_DIMBLK" & vbCr & gstr矢印出力(stu寸法.byt矢印種類) & vbCr)
            ' _DIMDLE is sent only for arrow types 7, 14, 15, 18 and 19. For any other type, the
            ' dimension-line extension keeps whatever value was last set in the drawing.
            If stu寸法.byt矢印種類 = 7 Or stu寸法.byt矢印種類 = 14 Or stu寸法.byt矢印種類 = 15 _
            Or stu寸法.byt矢印種類 = 18 Or stu寸法.byt矢印種類 = 19 Then
                MSG送信(LthWnd, "_DIMDLE" & vbCr & stu寸法.sng寸法線延長長さ.ToString("0.####") & vbCr)
            End If

            '起点と図面の間隔
            str = "_DIMEXO" & vbCr & stu寸法.sng起点オフセット.ToString("0.####") & vbCr
            MSG送信(LthWnd, str)

            '延長線長さ
            str = "_DIMEXE" & vbCr & stu寸法.sng延長線長さ.ToString("0.####") & vbCr
            MSG送信(LthWnd, str)
        Else
            '引き出し線の両端種類
            MSG送信(LthWnd, "_DIMLDRBLK" & vbCr & gstr矢印出力(stu寸法.byt矢印種類) & vbCr)
        End If

        '矢印の幅・高さ
        str = "_DIMASZ" & vbCr & stu寸法.sng矢印サイズ.ToString("0.####") & vbCr
        MSG送信(LthWnd, str)

        Return True
    End Function

    ''' <summary>
    ''' Input to corner processing: the corner type and size, and the previous, current and next
    ''' points around the corner.
    ''' </summary>
    Structure 角処理用
        Dim byt角処理 As Byte
        Dim sng大きさ As Single

        Dim sng前X As Single
        Dim sng前Y As Single   '入出力する数値の左隅からの遷移

        Dim sng現X As Single
        Dim sng現Y As Single

        Dim sng後X As Single
        Dim sng後Y As Single   '入出力する数値の左隅からの遷移

    End Structure

    ''' <summary>
    ''' Output of corner processing: leader direction, arc direction, and the before, after,
    ''' arc-centre, dimension and vertical-line positions. All positions are relative to the segment
    ''' centre.
    ''' </summary>
    Structure 角処理結果
        Dim bln引出し順向き As Boolean
        Dim byt円弧向き As Byte
        Dim sng前相対X As Single
        Dim sng前相対Y As Single   '線分中心からの相対値
        Dim sng後相対X As Single
        Dim sng後相対Y As Single   '線分中心からの相対値
        Dim sng円弧中心相対X As Single
        Dim sng円弧中心相対Y As Single   '線分中心からの相対値
        Dim sng寸法相対X As Single
        Dim sng寸法相対Y As Single   '線分中心からの相対値
        Dim sng縦線相対Y As Single   '線分中心からの相対値
    End Structure
    ''' <summary>
    ''' The two output flags record whether the upper or the lower dimension has already drawn this
    ''' reference line.
    ''' </summary>
    Structure 穴基準線
        Dim bln向き As Boolean   '向き
        Dim sngPCD As Single     '位置を示す値
        Dim sng開始X As Single
        Dim sng距離 As Single    '距離を示す値
        Dim bln上出力済み As Boolean   '上寸法による基準線出力した時点でTrue
        Dim bln下出力済み As Boolean   '下寸法による基準線出力した時点でTrue
    End Structure
    Structure 軸データ
        Dim lng番号 As Long
        '軸位置
        Dim sng先端側径 As Single   '設定されている軸径・高さ
        Dim sng根元側径 As Single   '設定されている軸径・高さ
        Dim sng長さ As Single   '設定されている長さ

        '角処理
        Dim byt先端角処理 As Byte
        Dim sng先端角の大きさ As Single

        Dim byt根元角処理 As Byte
        Dim sng根元角の大きさ As Single

        Dim bln径_仕上使用 As Boolean
        Dim byt径_記号数 As Byte
        Dim byt径_表記 As Byte
        Dim sng径_粗さ As Single
        Dim byt径_筋目方向 As Byte
        Dim bln径_削り代出力 As Boolean
        Dim byt径_上パラメータ As Byte
        Dim sng径_上数値 As Single
        Dim str径_上記述 As String
        Dim byt径_下パラメータ As Byte
        Dim sng径_下数値 As Single
        Dim str径_下記述 As String

        Dim str径寸法_前文字 As String   '寸法を示す文字
        Dim str径寸法_中文字 As String   '寸法を示す文字
        Dim str径寸法_後文字 As String   '寸法を示す文字
        Dim byt径寸法_公差 As Byte
        Dim sng径寸法_上数値 As Single   '寸法の公差と数値
        Dim sng径寸法_下数値 As Single   '寸法の公差と数値

        Dim str長さ寸法_前文字 As String   '寸法を示す文字
        Dim str長さ寸法_中文字 As String   '寸法を示す文字
        Dim str長さ寸法_後文字 As String   '寸法を示す文字
        Dim byt長さ寸法_公差 As Byte
        Dim sng長さ寸法_上数値 As Single   '寸法の公差と数値
        Dim sng長さ寸法_下数値 As Single   '寸法の公差と数値
    End Structure
    ''' <summary>
    ''' Holds the same input fields as 軸データ, plus the corner-processing results for the tip end and
    ''' the root end, so the computed offsets travel with the shaft.
    ''' </summary>
    Structure 追加軸データ
        Dim lng番号 As Long
        '軸位置
        Dim sng先端側径 As Single   '設定されている軸径・高さ
        Dim sng根元側径 As Single   '設定されている軸径・高さ
        Dim sng長さ As Single   '設定されている長さ

        '角処理
        Dim byt先端角処理 As Byte
        Dim sng先端角の大きさ As Single

        Dim byt根元角処理 As Byte
        Dim sng根元角の大きさ As Single

        '角処理による数値-先端（結果）
        Dim byt先端円弧向き As Byte
        Dim bln先端引出し向き As Boolean     '引出し順向き

        Dim sng先端外相対X As Single   '相対値はすべて線分中心からの相対値
        Dim sng先端外相対Y As Single   '相対値はすべて線分中心からの相対値
        Dim sng先端内相対X As Single   '相対値はすべて線分中心からの相対値
        Dim sng先端内相対Y As Single   '相対値はすべて線分中心からの相対値
        Dim sng先端中心相対X As Single     '相対値はすべて線分中心からの相対値
        Dim sng先端中心相対Y As Single     '相対値はすべて線分中心からの相対値
        Dim sng先端寸法相対X As Single     '相対値はすべて線分中心からの相対値
        Dim sng先端寸法相対Y As Single     '相対値はすべて線分中心からの相対値
        Dim sng先端縦線相対Y As Single     '相対値はすべて線分中心からの相対値

        Dim bln先端侵食 As Boolean  '外形線を消して引き出し線結ぶ

        '角処理による数値-根元（結果）
        Dim byt根元円弧向き As Byte
        Dim bln根元引出し向き As Boolean

        Dim sng根元外相対X As Single     '相対値はすべて線分中心からの相対値
        Dim sng根元外相対Y As Single     '相対値はすべて線分中心からの相対値
        Dim sng根元内相対X As Single     '相対値はすべて線分中心からの相対値
        Dim sng根元内相対Y As Single     '相対値はすべて線分中心からの相対値
        Dim sng根元中心相対X As Single       '相対値はすべて線分中心からの相対値
        Dim sng根元中心相対Y As Single       '相対値はすべて線分中心からの相対値
        Dim sng根元寸法相対X As Single       '相対値はすべて線分中心からの相対値
        Dim sng根元寸法相対Y As Single       '相対値はすべて線分中心からの相対値
        Dim sng根元縦線相対Y As Single       '相対値はすべて線分中心からの相対値

        Dim bln根元侵食 As Boolean  '外形線を消して引き出し線結ぶ

        Dim bln径_仕上使用 As Boolean
        Dim byt径_記号数 As Byte
        Dim byt径_表記 As Byte
        Dim sng径_粗さ As Single
        Dim byt径_筋目方向 As Byte
        Dim bln径_削り代出力 As Boolean
        Dim byt径_上パラメータ As Byte
        Dim sng径_上数値 As Single
        Dim str径_上記述 As String
        Dim byt径_下パラメータ As Byte
        Dim sng径_下数値 As Single
        Dim str径_下記述 As String

        Dim str径寸法_前文字 As String   '寸法を示す文字
        Dim str径寸法_中文字 As String   '寸法を示す文字
        Dim str径寸法_後文字 As String   '寸法を示す文字
        Dim byt径寸法_公差 As Byte
        Dim sng径寸法_上数値 As Single   '寸法の公差と数値
        Dim sng径寸法_下数値 As Single   '寸法の公差と数値

        Dim str長さ寸法_前文字 As String   '寸法を示す文字
        Dim str長さ寸法_中文字 As String   '寸法を示す文字
        Dim str長さ寸法_後文字 As String   '寸法を示す文字
        Dim byt長さ寸法_公差 As Byte
        Dim sng長さ寸法_上数値 As Single   '寸法の公差と数値
        Dim sng長さ寸法_下数値 As Single   '寸法の公差と数値
    End Structure

#Region "軸"
    ''' <summary>
    ''' Draws one reference-line shape. When the option is enabled, it first switches to the
    ''' reference layer and its linetype scale, then returns to the figure layer after drawing.
    ''' byt形状 0 draws a line, 1 a circle and 2 an arc. The centre arguments are used only by the
    ''' arc.
    ''' </summary>
    Sub 基準線出力(ByVal LthWnd As Long, ByVal byt形状 As Byte, ByVal dbl開始X As Double, ByVal dbl開始Y As Double, ByVal dbl終了X As Double, ByVal dbl終了Y As Double, Optional ByVal dbl中心X As Double = 0, Optional ByVal dbl中心Y As Double = 0)
        Dim str As String = ""

        If gstuオプション.bln基準線レイヤー使用 = True Then
            ' Inside -LAYER, N names a new layer and S makes it current. The final empty vbCr
            ' closes the command, so the later drawing command starts at a fresh prompt.
            str = "-LAYER" & vbCr & "N" & vbCr & gstuオプション.str基準線レイヤー名 & vbCr & "S" & vbCr & gstuオプション.str基準線レイヤー名 & vbCr & vbCr
            MSG送信(LthWnd, str)
            str = "CELTSCALE" & vbCr & gstuオプション.sng基準線線種尺度.ToString("0.####") & vbCr
            MSG送信(LthWnd, str)
        End If

        Select Case byt形状
            Case 0
                ' The extra vbCr ends _LINE after one segment; without it, the command would keep
                ' asking for further points.
                str = "_LINE" & vbCr & dbl開始X.ToString("0.####") & "," & dbl開始Y.ToString("0.####") & vbCr & dbl終了X.ToString("0.####") & "," & dbl終了Y.ToString("0.####") & vbCr & vbCr
            Case 1
                ' The start point is the centre, and the end point is a point on the circle, which
                ' sets the radius.
                str = "_CIRCLE " & dbl開始X.ToString("0.####") & "," & dbl開始Y.ToString("0.####") & vbCr & dbl終了X.ToString("0.####") & "," & dbl終了Y.ToString("0.####") & vbCr
            Case 2
                ' The C option switches _ARC to centre-first input, so the points must go in the
                ' order centre, start, end.
                str = "_ARC" & vbCr & "C" & vbCr & dbl中心X.ToString("0.####") & "," & dbl中心Y.ToString("0.####") & vbCr & dbl開始X.ToString("0.####") & "," & dbl開始Y.ToString("0.####") & vbCr & dbl終了X.ToString("0.####") & "," & dbl終了Y.ToString("0.####") & vbCr
        End Select
        MSG送信(LthWnd, str)

        ' The figure layer is restored only when that option is on. Otherwise the reference layer
        ' stays current for everything drawn afterwards.
        If gstuオプション.bln図形線レイヤー使用 = True Then
            str = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
            MSG送信(LthWnd, str)
            str = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
            MSG送信(LthWnd, str)
        End If
    End Sub

    ''' <summary>
    ''' Works like 基準線出力, but for shortening lines. Any byt形状 other than 0 draws a circle, and there
    ''' is no arc case.
    ''' </summary>
    Sub 短縮線出力(ByVal LthWnd As Long, ByVal byt形状 As Byte, ByVal sng開始X As Single, ByVal cur開始Y As Single, ByVal sng終了X As Single, ByVal sng終了Y As Single)
        Dim str As String

        If gstuオプション.bln短縮線レイヤー使用 = True Then
            str = "-LAYER" & vbCr & "N" & vbCr & gstuオプション.str短縮線レイヤー名 & vbCr & "S" & vbCr & gstuオプション.str短縮線レイヤー名 & vbCr & vbCr
            MSG送信(LthWnd, str)
            ' Here the linetype scale is concatenated without the "0.####" format, so it uses the
            ' default Single-to-string conversion.
            str = "CELTSCALE" & vbCr & gstuオプション.sng短縮線線種尺度 & vbCr
            MSG送信(LthWnd, str)
        End If

        Select Case byt形状
            Case 0
                str = "_LINE" & vbCr & sng開始X.ToString("0.####") & "," & cur開始Y.ToString("0.####") & vbCr & sng終了X.ToString("0.####") & "," & sng終了Y.ToString("0.####") & vbCr & vbCr
            Case Else
                str = "_CIRCLE " & sng開始X.ToString("0.####") & "," & cur開始Y.ToString("0.####") & vbCr & sng終了X.ToString("0.####") & "," & sng終了Y.ToString("0.####") & vbCr
        End Select
        MSG送信(LthWnd, str)
        If gstuオプション.bln図形線レイヤー使用 = True Then
            str = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
            MSG送信(LthWnd, str)
            str = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度 & vbCr
            MSG送信(LthWnd, str)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Makes a text style current for the text that follows, and sends the -STYLE prompts only when
    ''' needed. It returns False only when 反応確認 reports the style-end response right after the font
    ''' is given, which is treated as an unusable font. In that case a message box is shown.
    ''' Otherwise it returns True and marks output as done.
    ''' </summary>
    Function 文字スタイル設定(ByVal LthWnd As Long, ByVal bytスタイル As Byte) As Boolean
        Dim bln実行 As Boolean   '外部出力メソッド呼び出し判断
        Dim bln新規 As Boolean
        Dim str As String
        Dim bln反応あり As Boolean
        Dim str文字スタイル名称 As String
        Dim str文字フォント As String
        Dim byt文字スタイル As Byte
        Dim bln縦書き確認 As Boolean
        Dim bln縦書き実行 As Boolean

        bln実行 = True   'デフォルトを真実に設定しておく

        'スタイル変更が有効な場合
        If gstuオプション.blnスタイル使用 = True Then
            ' bln新規 is read from the per-style flag bln実行済み. That flag is set at the end of a
            ' first full run for the style and controls whether the responses are probed or
            ' replayed.
            bln新規 = gstuオプション.bln実行済み(bytスタイル)
            byt文字スタイル = bytスタイル
            str文字スタイル名称 = gstuオプション.strスタイル名(byt文字スタイル)
            bln縦書き確認 = gstuオプション.bln縦書き確認有り(byt文字スタイル)
            If gstuオプション.blnフォント文字幅計測 = True Then
                str文字フォント = ""
            Else
                str文字フォント = gstuオプション.strフォント名(byt文字スタイル)
            End If

            'スタイル使用で出力済みである
            If gstu現在スタイルデータ.bln出力済み = True Then

                '現在のスタイル名と文字スタイル判断
                If gstu現在スタイルデータ.strスタイル名 = str文字スタイル名称 Then
                    ' The style is already current, so -STYLE is skipped. The _DIMTXSTY step below
                    ' can still run for styles 2 and 4.
                    bln実行 = False   '同名称である場合は入力しない事を示す

                Else
                    '今回と前回が"寸法1"，または"寸法2"の場合
                    If byt文字スタイル = 2 Or byt文字スタイル = 4 Then
                        ' Styles 2 and 4 also skip -STYLE once their flag is set, even when a
                        ' different style is current.
                        If bln新規 = True Then   '初めて入力する場合
                            bln実行 = False   '同名称である場合は入力しない事を示す
                        End If
                    End If
                End If
            End If

            'スタイル名がここまで来て未定であれば
            If bln実行 = True Then
                str = "-STYLE" & vbCr & str文字スタイル名称 & vbCr & str文字フォント & vbCr
                MSG送信(LthWnd, str)
                If bln新規 = False Then
                    ' The font check is made only while the style's flag is unset. Later runs for
                    ' the same style skip it.
                    bln反応あり = 反応確認(gcon反応確認_スタイル終了)   'Selection or New or Other
                    If bln反応あり Then
                        Result = MsgBox("フォント[" & str文字フォント & "]は使用できません", MsgBoxStyle.Information, "クララ")
                        Return False
                    End If
                End If
                ' Answers the remaining -STYLE prompts: height 0, two default entries, then N for
                ' each of the next two yes/no questions.
                str = "0" & vbCr & vbCr & vbCr & "N" & vbCr & "N" & vbCr
                MSG送信(LthWnd, str)

                '縦書きを調べる
                If bln新規 = True Then
                    ' Replays the vertical-text answer recorded on an earlier run, instead of
                    ' waiting for the application's response.
                    If bln縦書き確認 Then
                        MSG送信(LthWnd, "N" & vbCr)
                    End If
                Else
                    bln反応あり = 反応確認(gcon反応確認_スタイル終了)   'Selection or New or Other
                    If bln反応あり = False Then   'SelectionがNothingだった場合
                        ' The vertical-text question is answered with N only when 反応確認 detects it.
                        ' The result is stored, so that later runs know whether to send that N.
                        bln反応あり = 反応確認(gcon反応確認_縦書き)   'Continue
                        If bln反応あり = True Then
                            MSG送信(LthWnd, "N" & vbCr)
                            bln縦書き実行 = True
                        Else
                            bln縦書き実行 = False
                        End If
                    Else
                        bln縦書き実行 = False
                    End If

                    ' Recording both flags lets later calls for this style take the replay branch
                    ' above.
                    gstuオプション.bln実行済み(bytスタイル) = True
                    gstuオプション.bln縦書き確認有り(bytスタイル) = bln縦書き実行
                End If
            End If

            gstu現在スタイルデータ.strスタイル名 = str文字スタイル名称

            Select Case bytスタイル
                Case 2, 4   '寸法型のスタイル
                    ' _DIMTXSTY is sent on the first output, or when the dimension text style
                    ' differs from the one last sent. This avoids repeating the same setting.
                    If gstu現在スタイルデータ.bln出力済み = False Then   '書いたI使用が未定の場合入力する
                        str = "_DIMTXSTY" & vbCr & str文字スタイル名称 & vbCr
                        MSG送信(LthWnd, str)
                        gstu現在スタイルデータ.str寸法スタイル名 = str文字スタイル名称
                    ElseIf gstu現在スタイルデータ.str寸法スタイル名 <> str文字スタイル名称 Then
                        str = "_DIMTXSTY" & vbCr & str文字スタイル名称 & vbCr
                        MSG送信(LthWnd, str)
                        gstu現在スタイルデータ.str寸法スタイル名 = str文字スタイル名称
                    End If
            End Select

        Else   'スタイル変更が無効な場合

            ' With style switching disabled, one shared font is used, and -STYLE is sent only on
            ' the very first call. Later calls change nothing in the drawing.
            If gstuオプション.blnフォント文字幅計測 = True Then
                str文字フォント = ""
            Else
                str文字フォント = gstuオプション.strフォント
            End If

            '初回入力の場合
            If gstu現在スタイルデータ.bln出力済み = False Then
                str = "-STYLE" & vbCr & vbCr & str文字フォント & vbCr
                MSG送信(LthWnd, str)
                bln反応あり = 反応確認(gcon反応確認_スタイル終了)   'Selection or New or Other
                If bln反応あり = True Then
                    Result = MsgBox("フォント[" & str文字フォント & "]は使用できません", MsgBoxStyle.Information, "クララ")
                    Return False
                End If
                str = "0" & vbCr & vbCr & vbCr & "N" & vbCr & "N" & vbCr
                MSG送信(LthWnd, str)
                bln反応あり = 反応確認(gcon反応確認_スタイル終了)   'Selection or New or Other
                If bln反応あり = False Then
                    bln反応あり = 反応確認(gcon反応確認_縦書き)   'Continue
                    If bln反応あり = True Then
                        MSG送信(LthWnd, "N" & vbCr)
                    End If
                End If
            End If
        End If

        ' Marking output as done makes later calls compare against the stored style names instead
        ' of sending -STYLE again.
        gstu現在スタイルデータ.bln出力済み = True
        gstu現在スタイルデータ.strフォント名 = str文字フォント
        Return True
    End Function

    ''' <summary>
    ''' Sends the dimension settings that come from global options rather than from a per-dimension
    ''' structure: precision, zero suppression, tolerance and suppression switches, text placement
    ''' and justification. It always returns True.
    ''' </summary>
    Function 設定出力_寸法サブ(ByVal LthWnd As Long) As Boolean
        Dim str As String
        '寸法精度
        str = "_DIMDEC" & vbCr & gstuオプション.byt寸法精度 & vbCr
        MSG送信(LthWnd, str)

        '先頭と末尾のゼロの有無
        Dim byt寸法0省略 As Byte
        If gstuオプション.bln接頭0省略 = True Then
            ' _DIMZIN is built from bit values: 4 for the leading-zero option and 8 for the
            ' trailing-zero option. With both options enabled the value is 4 + 8 = 12; with
            ' neither it is 0.
            byt寸法0省略 = 4
        Else
            byt寸法0省略 = 0
        End If
        If gstuオプション.bln接尾0省略 = True Then
            byt寸法0省略 = byt寸法0省略 + 8
        End If
        str = "_DIMZIN" & vbCr & byt寸法0省略 & vbCr
        MSG送信(LthWnd, str)

        '公差文字列なし
        MSG送信(LthWnd, "_DIMTOL" & vbCr & "OF" & vbCr)
        '計測端点出力なし
        MSG送信(LthWnd, "_DIMSD1" & vbCr & "OF" & vbCr)
        ' _DIMTOL, _DIMSD1, _DIMSD2, _DIMSE1, _DIMSE2 and _DIMSAH are all turned off each time,
        ' whatever state was left by earlier output.
        MSG送信(LthWnd, "_DIMSD2" & vbCr & "OF" & vbCr)
        MSG送信(LthWnd, "_DIMSE1" & vbCr & "OF" & vbCr)
        MSG送信(LthWnd, "_DIMSE2" & vbCr & "OF" & vbCr)
        MSG送信(LthWnd, "_DIMSAH" & vbCr & "OF" & vbCr)

        '寸法線内側出力
        If gstuオプション.bln寸法線内側出力 = True Then
            MSG送信(LthWnd, "_DIMTOFL" & vbCr & "ON" & vbCr)
        Else : MSG送信(LthWnd, "_DIMTOFL" & vbCr & "OF" & vbCr)
        End If

        '寸法値向き
        If gstuオプション.byt寸法値向き = 0 Then
            ' For byt寸法値向き, 0 turns _DIMTIH and _DIMTOH on, and 2 turns _DIMTIH off and _DIMTOH
            ' on. Any other value, such as 1, turns both off.
            MSG送信(LthWnd, "_DIMTIH" & vbCr & "ON" & vbCr)
        Else
            MSG送信(LthWnd, "_DIMTIH" & vbCr & "OF" & vbCr)
        End If
        If gstuオプション.byt寸法値向き = 0 Or gstuオプション.byt寸法値向き = 2 Then
            MSG送信(LthWnd, "_DIMTOH" & vbCr & "ON" & vbCr)
        Else
            MSG送信(LthWnd, "_DIMTOH" & vbCr & "OF" & vbCr)
        End If
        ' The vertical and horizontal position options are passed through as raw numbers, so the
        ' stored byte must already be a value the command accepts.
        str = "_DIMTAD" & vbCr & gstuオプション.byt寸法値垂直位置 & vbCr
        MSG送信(LthWnd, str)

        '寸法値位置
        str = "_DIMJUST" & vbCr & gstuオプション.byt寸法値水平位置 & vbCr
        MSG送信(LthWnd, str)

        Return True
    End Function

    ''' <summary>
    ''' Sets only the leader arrow block and arrow size for balloons, using the same commands as the
    ''' leader branch of 設定出力_寸法. It always returns True.
    ''' </summary>
    Function 設定出力_バルーン(ByVal LthWnd As Long, ByVal stuバルーン As バルーン) As Boolean
        Dim str As String
        MSG送信(LthWnd, "_DIMLDRBLK" & vbCr & gstr矢印出力(stuバルーン.byt矢印種類) & vbCr)

        '矢印の幅・高さ
        str = "_DIMASZ" & vbCr & stuバルーン.sng矢印サイズ.ToString("0.####") & vbCr
        MSG送信(LthWnd, str)

        Return True
    End Function

End Module

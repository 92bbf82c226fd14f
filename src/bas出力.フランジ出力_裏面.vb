' Draws one view of a flange into a CAD window by sending text commands through MSG送信, using the
' row from TM_フランジ and the hole rows from TM_フランジ穴 that share lng図形番号. It draws the concentric
' outline circles first, then each hole pattern mirrored left to right, with optional reference
' lines. Last come the PCD dimensions and one leader note per hole row, which need the dimension
' or leader style to be active in the CAD before each is sent. It returns False when the flange
' row is missing or when the shared cancel flag is set at any of the polling points. Otherwise it
' returns True.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports System.Data.OleDb
Partial Module bas出力

    '------------------------------------------------------------------------------------
    Function フランジ出力_裏面(ByVal LthWnd As Long, ByVal sng基準X As Single, ByVal sng基準Y As Single, ByVal lng図形番号 As Long, ByVal stuフランジチェック As bas共通変数.フランジチェック用) As Boolean

        Dim bln基準点1 As Boolean '基準点1使用の有無
        Dim bln二段内径使用 As Boolean '二段内径使用の有無
        Dim bln中繰り使用 As Boolean '中繰り使用の有無
        Dim bln基準線 As Boolean '基準線使用の有無
        Dim bln寸法使用 As Boolean '寸法使用の有無
        Dim bln鍔使用 As Boolean '鍔使用の有無

        ' stu寸法用 drives the PCD dimensions and stu引出線用 drives the leader notes; both are filled
        ' from the flange row and may be replaced from the batch settings below.
        Dim stu寸法用 As bas共通変数.寸法 '共通寸法設定用
        Dim stu引出線用 As bas共通変数.寸法 '共通引出線用

        Dim sngT1 As Single
        Dim sngT2 As Single
        Dim sngT3 As Single 'B型センター穴の径
        Dim sng図面寸法 As Single

        Dim sng外径 As Single '読込用外径
        Dim sng内径 As Single
        Dim sng全長 As Single
        Dim sng鍔径 As Single
        Dim sng二段目内径 As Single
        Dim sng中繰り径 As Single
        Dim sng余分長さ As Single '芯出し余分長さ
        Dim sng図間距離 As Single

        Dim sng寸法開始縦余分 As Single '寸法開始縦余分
        Dim sng寸法開始横余分 As Single '寸法開始横余分
        Dim sng寸法間余分 As Single '寸法間余分

        Dim sng文字高さ As Single '文字の高さ
        Dim sng寸法開始横余分after As Single '文字サイズに文字オフセットを加えた値

        Dim byt寸法種類 As Byte
        Dim byt材質 As Byte
        Dim sng比重 As Single

        Dim sng寸法線Y, sngX, sngY As Single
        Dim sng中心X_after, sng中心Y_after As Single
        Dim sng寸法Y As Single
        Dim sng起点X, sng起点Y As Single
        Dim sng終点X, sng終点Y As Single
        Dim sng点X, sng点Y As Single
        Dim sng穴角度 As Single
        Dim sng引出角度 As Single

        Dim str印刷 As String
        Dim strネジ説明名 As String

        ' Sign applied to the back-face offset: -1 moves the view left of the incoming reference
        ' X, 1 moves it right.
        Dim intDir As Integer
        Dim lngカウント As Integer '汎用

        Dim adoネジ穴取得 As OleDbDataAdapter
        Dim adoフランジ取得 As OleDbDataAdapter

        Dim cnn接続 As OleDbConnection = New OleDbConnection
        Dim datデータ As New DataSet
        Dim lng穴Index As Long
        Dim dtv図形 As New DataView
        Dim dtv図形穴 As New DataView
        ' Records which style was last sent to the CAD: 0 for the dimension style, 1 for the
        ' leader style, so a style is resent only when the next item needs the other one.
        Dim byt最後表示 As Byte
        Dim sng基準位置 As Single
        Dim rowデータ As DataRowView
        Dim bln向き As Boolean
        Dim bln向き1 As Boolean
        Dim bln向き2 As Boolean
        Dim byt繰り返し As Byte
        Dim byt最後 As Byte
        Dim bytPCD数 As Byte
        Dim byt象限 As Byte
        Dim byt00独自 As Byte
        Dim strCommand As String
        Dim str名称上文字 As String
        Dim str名称前文字 As String
        Dim str名称下文字 As String
        Dim str寸法文字 As String
        Dim sng寸法半径 As Single
        Dim strフランジ穴 As String

        Dim blnGコード無視 As Boolean '読込むGコードを無視
        Dim int基準面 As Integer
        Dim strネジ方向 As String = ""
        Dim strネジ方向名 As String = ""
        ' Indexes 1 to 4 mark quadrants already used by a leader note; index 0 is never read.
        Dim blnシンボル(4) As Boolean
        Dim bln象限 As Boolean
        Dim sng名称幅 As Single
        Dim sng説明幅 As Single
        Dim sng余白幅 As Single
        Dim stu穴 As bas共通変数.ネジ穴出力()

        ' sngPCD_処理, arrPCD_処理 and stu穴 each have indexes 0 to 9, one per hole row.
        Dim sngPCD_処理() As Single
        ReDim sngPCD_処理(9)

        Dim arrPCD_処理 As Long()
        ReDim arrPCD_処理(9)

        stu穴 = New bas共通変数.ネジ穴出力(9) {}

        Dim blnPCD As Boolean

        Dim strLayer As String
        strLayer = "_LINE" & vbCr
        Dim sng表面粗さ幅 As Single
        Dim cmd新規 As OleDbCommandBuilder = New OleDbCommandBuilder

        Dim str合図 As String

        ' The adapters below open and close this connection themselves during Fill, so it is never
        ' opened explicitly.
        cnn接続.ConnectionString = bas共通変数.gstr接続文字列

        ' The figure number is concatenated straight into the SQL text as a number, so only the
        ' row for this drawing is loaded.
        adoフランジ取得 = New OleDbDataAdapter("SELECT * FROM TM_フランジ WHERE 図形番号 = " & CStr(lng図形番号) & ";", cnn接続)

        ' Both tables are filled into the same DataSet under their own names; the hole table is
        ' added later, after the outline is drawn.
        adoフランジ取得.Fill(datデータ, "TM_フランジ")
        dtv図形.Table = datデータ.Tables("TM_フランジ")

        ' A missing flange row stops the whole output with a message box and False before anything
        ' is sent to the CAD.
        If dtv図形.Count = 0 Then
            bas共通変数.Result = MsgBox("フランジテーブルに異常があります", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "異常終了")
            Return False
        Else
            ' Only the first matching row is used, even if several share the figure number.
            rowデータ = dtv図形.Item(0)
            bln基準点1 = rowデータ.Item("基準点1") '基準点1使用の有無
            byt寸法種類 = rowデータ.Item("作図種類") '作図する寸法スタイル
            sng図間距離 = rowデータ.Item("図間距離") '反転前の外形との距離
            sng外径 = rowデータ.Item("外径") '外径
            sng内径 = rowデータ.Item("内径") '芯の内径
            sng全長 = rowデータ.Item("全長") '全長
            bln鍔使用 = rowデータ.Item("鍔使用") '鍔使用する場合TRUE
            sng鍔径 = rowデータ.Item("鍔径") '鍔径
            bln二段内径使用 = rowデータ.Item("二段内径使用")
            sng二段目内径 = rowデータ.Item("二段目内径")
            bln中繰り使用 = rowデータ.Item("中繰り使用") '中繰りが必要な場合TRUE
            sng中繰り径 = rowデータ.Item("中繰り径") '中繰りの径
            bln基準線 = rowデータ.Item("基準線使用") '基準線を必要とする場合TRUE
            sng余分長さ = rowデータ.Item("余分長さ") '基準線より何ミリ余分に
            bln寸法使用 = rowデータ.Item("寸法使用")
            sng寸法開始縦余分 = rowデータ.Item("寸法開始縦余分") '縦方向の寸法開始点の余分
            sng寸法開始横余分 = rowデータ.Item("寸法開始横余分") '横方向の寸法開始点の余分
            sng寸法間余分 = rowデータ.Item("寸法間余分") '寸法間の余分
            byt材質 = rowデータ.Item("材質番号") '材質番号
            sng比重 = rowデータ.Item("比重")

            stu寸法用.str名称 = ""
            stu寸法用.sng文字サイズ = rowデータ.Item("寸法_文字サイズ")
            stu寸法用.sng文字サイズ尺度 = rowデータ.Item("寸法_文字サイズ尺度")
            stu寸法用.sng文字オフセット = rowデータ.Item("寸法_文字オフセット")
            stu寸法用.byt矢印種類 = rowデータ.Item("寸法_矢印種類")
            stu寸法用.sng寸法線延長長さ = rowデータ.Item("寸法_寸法線延長長さ")
            stu寸法用.sng矢印サイズ = rowデータ.Item("寸法_矢印サイズ")
            stu寸法用.sng起点オフセット = rowデータ.Item("寸法_起点オフセット")
            stu寸法用.sng延長線長さ = rowデータ.Item("寸法_延長線長さ")

            stu引出線用.str名称 = ""
            stu引出線用.sng文字サイズ = rowデータ.Item("引出線_文字サイズ")
            stu引出線用.sng文字サイズ尺度 = rowデータ.Item("引出線_文字サイズ尺度")
            stu引出線用.sng文字オフセット = rowデータ.Item("引出線_文字オフセット")
            stu引出線用.byt矢印種類 = rowデータ.Item("引出線_矢印種類")
            stu引出線用.sng矢印サイズ = rowデータ.Item("引出線_矢印サイズ")

            '一括寸法を適用する
            '一括データ取込
            If rowデータ.Item("一括寸法") > 0 Then
                stu寸法用.sng文字サイズ = gstu一括寸法(rowデータ.Item("一括寸法") - 1).sng寸法_文字サイズ
                stu寸法用.sng文字サイズ尺度 = gstu一括寸法(rowデータ.Item("一括寸法") - 1).sng寸法_文字サイズ尺度
                stu寸法用.sng文字オフセット = gstu一括寸法(rowデータ.Item("一括寸法") - 1).sng寸法_文字オフセット
                stu寸法用.byt矢印種類 = gstu一括寸法(rowデータ.Item("一括寸法") - 1).byt寸法_矢印種類
                stu寸法用.sng寸法線延長長さ = gstu一括寸法(rowデータ.Item("一括寸法") - 1).sng寸法_寸法線延長長さ
                stu寸法用.sng矢印サイズ = gstu一括寸法(rowデータ.Item("一括寸法") - 1).sng寸法_矢印サイズ
                stu寸法用.sng起点オフセット = gstu一括寸法(rowデータ.Item("一括寸法") - 1).sng寸法_起点オフセット
                stu寸法用.sng延長線長さ = gstu一括寸法(rowデータ.Item("一括寸法") - 1).sng寸法_延長線長さ

                stu引出線用.sng文字サイズ = gstu一括寸法(rowデータ.Item("一括寸法") - 1).sng引出線_文字サイズ
                stu引出線用.sng文字サイズ尺度 = gstu一括寸法(rowデータ.Item("一括寸法") - 1).sng引出線_文字サイズ尺度
                stu引出線用.sng文字オフセット = gstu一括寸法(rowデータ.Item("一括寸法") - 1).sng引出線_文字オフセット
                stu引出線用.byt矢印種類 = gstu一括寸法(rowデータ.Item("一括寸法") - 1).byt引出線_矢印種類
                stu引出線用.sng矢印サイズ = gstu一括寸法(rowデータ.Item("一括寸法") - 1).sng引出線_矢印サイズ
            End If

            'ループバック
            lngカウント = 0
            ' SleepWait pauses, and when GetInputState reports pending input, Application.DoEvents
            ' handles the queued window messages before gblnキャンセル is read. The same
            ' poll-then-check pattern comes before each major stage and after each hole row and
            ' note.
            basWinAPI.SleepWait(lngカウント)
            If basWinAPI.GetInputState() <> 0 Then
                Application.DoEvents()
            End If

            If bas共通変数.gblnキャンセル = True Then
                Return False
            End If

            ' Example: reference X 100 and sng裏面基準までの幅 80 give X 20 when 基準点1 is True, and 180
            ' when it is False.
            If bln基準点1 = True Then
                intDir = -1
            Else
                intDir = 1
            End If

            ' In attached output the view is drawn at the given point and no dimensions or leader
            ' notes are produced.
            If Not (stuフランジチェック.bln付属出力) Then
                '付属出力でない時
                sng基準X = sng基準X + intDir * stuフランジチェック.sng裏面基準までの幅
            Else
                '付属出力時
                sng基準X = sng基準X
                bln寸法使用 = False
            End If
            sng基準Y = sng基準Y

            ' Text size plus text offset; it is used as extra horizontal spacing before and
            ' between the PCD dimensions.
            sng寸法開始横余分after = stu寸法用.sng文字サイズ + stu寸法用.sng文字オフセット
            sng表面粗さ幅 = (stu寸法用.sng文字サイズ * 2 + 3.3) * stu寸法用.sng文字サイズ尺度 + stu寸法用.sng文字オフセット

            '中心線を作成する
            lngカウント = 0
            basWinAPI.SleepWait(lngカウント)
            If basWinAPI.GetInputState() <> 0 Then
                Application.DoEvents()
            End If

            If bas共通変数.gblnキャンセル = True Then
                Return False
            End If

            ' Sends the text style, the dimension sub-settings and the dimension style in that
            ' order; any of them returning False is treated as a cancel and ends the output.
            If bln寸法使用 = True Then

                'CADに出力
                bln寸法使用 = 文字スタイル設定(LthWnd, 4)
                If bln寸法使用 = False Then
                    'キャンセル
                    Return False
                End If
                '寸法補助設定出力
                bln寸法使用 = 設定出力_寸法サブ(LthWnd)
                If bln寸法使用 = False Then
                    'キャンセル
                    Return False
                End If

                bln寸法使用 = 設定出力_寸法(LthWnd, stu寸法用, 0)
                If bln寸法使用 = False Then
                    'キャンセル
                    Return False
                End If

                ' The dimension style is now active, so the first PCD dimension does not need to
                ' resend it.
                byt最後表示 = 0

            End If

            'CADに出力
            If bas共通変数.gstuオプション.bln図形線レイヤー使用 = True Then
                strCommand = "-LAYER" & vbCr & "S" & vbCr & bas共通変数.gstuオプション.str図形線レイヤー名 & vbCr & vbCr
                MSG送信((LthWnd), strCommand)

                strCommand = "CELTSCALE" & vbCr & bas共通変数.gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
                MSG送信((LthWnd), strCommand)
            End If

            '外円を書く
            sng中心X_after = sng基準X - (stuフランジチェック.sng最大径 * 0.5) - sng寸法開始横余分
            sng中心Y_after = sng基準Y + (stuフランジチェック.sng最大径 * 0.5)

            ' _CIRCLE takes the center and then a point on the circle; the second point is
            ' straight above the center, so the radius is half the largest diameter. For example,
            ' diameter 200 at (0,0) sends 0,0 then 0,100.
            strCommand = "_CIRCLE " & sng基準X.ToString("0.####") & "," & sng基準Y.ToString("0.####") & vbCr & sng基準X.ToString("0.####") & "," & sng中心Y_after.ToString("0.####") & vbCr
            MSG送信(LthWnd, strCommand)

            '鍔が有る場合
            If bln鍔使用 = True Then
                sng中心Y_after = sng基準Y + (sng外径 * 0.5)

                strCommand = "_CIRCLE " & sng基準X.ToString("0.####") & "," & sng基準Y.ToString("0.####") & vbCr & sng基準X.ToString("0.####") & "," & sng中心Y_after.ToString("0.####") & vbCr

                MSG送信(LthWnd, strCommand)

            End If

            '内円を書く
            If sng内径 > 0 AndAlso (Not bln中繰り使用 Or bln中繰り使用 And sng中繰り径 > sng内径) AndAlso (Not bln二段内径使用 Or bln二段内径使用 And sng二段目内径 > sng内径) Then
                '内径が中繰り径・二段目内径より小さい場合
                sng中心Y_after = sng基準Y + (sng内径 * 0.5)
                strCommand = "_CIRCLE " & sng基準X.ToString("0.####") & "," & sng基準Y.ToString("0.####") & vbCr & sng基準X.ToString("0.####") & "," & sng中心Y_after.ToString("0.####") & vbCr
                MSG送信(LthWnd, strCommand)
            End If
            '二段内径が有る場合
            If (bln二段内径使用 And sng二段目内径 > 0) AndAlso (Not bln中繰り使用 Or bln中繰り使用 And sng中繰り径 > sng二段目内径) Then

                sng中心Y_after = sng基準Y + (sng二段目内径 * 0.5)
                strCommand = "_CIRCLE " & sng基準X.ToString("0.####") & "," & sng基準Y.ToString("0.####") & vbCr & sng基準X.ToString("0.####") & "," & sng中心Y_after.ToString("0.####") & vbCr
                MSG送信(LthWnd, strCommand)

            End If

            '中繰りがある場合
            If bln中繰り使用 And sng中繰り径 > 0 Then
                sng中心Y_after = sng基準Y + (sng中繰り径 * 0.5)

                strCommand = "_CIRCLE " & sng基準X.ToString("0.####") & "," & sng基準Y.ToString("0.####") & vbCr & sng基準X.ToString("0.####") & "," & sng中心Y_after.ToString("0.####") & vbCr
                MSG送信(LthWnd, strCommand)

            End If

            'ループバック
            lngカウント = 0
            basWinAPI.SleepWait(lngカウント)
            If basWinAPI.GetInputState() <> 0 Then
                Application.DoEvents()
            End If

            If bas共通変数.gblnキャンセル = True Then
                Return False
            End If

            'ネジ穴を書く
            '一度作図データ読込
            byt最後 = 0 'PCDの要素数

            adoネジ穴取得 = New OleDbDataAdapter("SELECT * FROM TM_フランジ穴 WHERE 図形番号 = " & CStr(lng図形番号) & ";", cnn接続)
            adoネジ穴取得.Fill(datデータ, "TM_フランジ穴")
            dtv図形穴.Table = datデータ.Tables("TM_フランジ穴")
            ' Ascending PCD order keeps rows with the same PCD next to each other, which the
            ' vertical reference line and the PCD dimension loop both rely on to skip repeats.
            dtv図形穴.Sort = "PCD"
            If dtv図形穴.Count > 0 Then

                ' Row n of the sorted view goes into slot n of stu穴.
                For lng穴Index = 0 To dtv図形穴.Count - 1
                    rowデータ = dtv図形穴.Item(lng穴Index)
                    stu穴(lng穴Index).int番号 = rowデータ.Item("番号")
                    stu穴(lng穴Index).bln向き = rowデータ.Item("向き")
                    stu穴(lng穴Index).sngPCD = rowデータ.Item("PCD")
                    stu穴(lng穴Index).byt穴数 = rowデータ.Item("穴数")
                    stu穴(lng穴Index).sng開始角度 = rowデータ.Item("開始角度")

                    stu穴(lng穴Index).byt種類 = rowデータ.Item("種類")
                    stu穴(lng穴Index).byt形状 = rowデータ.Item("形状")
                    stu穴(lng穴Index).byt基準サイズ = rowデータ.Item("基準サイズ")

                    stu穴(lng穴Index).sng数値1 = rowデータ.Item("数値1")
                    stu穴(lng穴Index).sng数値2 = rowデータ.Item("数値2")
                    stu穴(lng穴Index).sng数値3 = rowデータ.Item("数値3")
                    stu穴(lng穴Index).sng数値4 = rowデータ.Item("数値4")

                    stu穴(lng穴Index).bytピッチ表記 = rowデータ.Item("ピッチ表記")
                    stu穴(lng穴Index).bytピッチ選択 = rowデータ.Item("ピッチ選択")
                    stu穴(lng穴Index).bytネジ方向表記 = rowデータ.Item("ネジ方向表記")

                    'センター穴加工・外径
                    If stu穴(lng穴Index).byt種類 = 7 Then
                        stu穴(lng穴Index).sngPCD = 0
                        stu穴(lng穴Index).byt穴数 = 1
                    End If

                    byt最後 = byt最後 + 1

                Next

            End If

            If byt最後 > 0 Then
                bytPCD数 = 0
                sng基準位置 = 0
                ' For each row, sngT1 is the main circle diameter, sngT2 a second circle drawn
                ' only while bln向き1 stays True, and sngT3 a third circle drawn only while bln向き2
                ' is True. sng図面寸法 sets the length of the radial reference lines. bln向き False
                ' skips the row's drawing entirely.
                For byt繰り返し = 0 To byt最後 - 1
                    bln向き = True '向き
                    bln向き1 = True
                    bln向き2 = False
                    Select Case stu穴(byt繰り返し).byt種類
                        ' A non-through type 0 row whose 向き is False is not drawn in this view; a
                        ' type 1 row is always drawn with both circles.
                        Case 0, 1
                            'ネジ穴φ表示 加工穴径φ
                            sngT1 = stu穴(byt繰り返し).sng数値1
                            sngT2 = stu穴(byt繰り返し).sng数値2
                            sng図面寸法 = sngT1
                            If Not (stu穴(byt繰り返し).bln向き) And stu穴(byt繰り返し).byt種類 = 0 Then bln向き = False

                        ' Drill holes draw a single circle; a type 2 row with 向き False is skipped,
                        ' while type 3 is always drawn.
                        Case 2, 3
                            'キリ穴φ
                            sngT1 = stu穴(byt繰り返し).sng数値1
                            sng図面寸法 = stu穴(byt繰り返し).sng数値1
                            bln向き1 = False
                            If Not (stu穴(byt繰り返し).bln向き) And stu穴(byt繰り返し).byt種類 = 2 Then bln向き = False

                        ' With 向き True both 数値1 and 数値3 circles are drawn; otherwise only the 数値3
                        ' circle is drawn.
                        Case 4 '六角ボルト沈み穴
                            If stu穴(byt繰り返し).bln向き Then
                                sngT1 = stu穴(byt繰り返し).sng数値1
                                sngT2 = stu穴(byt繰り返し).sng数値3
                            Else
                                sngT1 = stu穴(byt繰り返し).sng数値3
                                bln向き1 = False
                            End If
                            sng図面寸法 = sngT1
                        Case 5 '皿ビス沈み穴
                            If stu穴(byt繰り返し).bln向き Then
                                sngT1 = stu穴(byt繰り返し).sng数値2
                                sngT2 = stu穴(byt繰り返し).sng数値3
                            Else
                                sngT1 = stu穴(byt繰り返し).sng数値3
                                bln向き1 = False
                            End If
                            sng図面寸法 = sngT1

                        ' With 向き True the 数値1 and 数値2 circles are drawn here and a 数値4 circle is
                        ' added in the drawing loop; otherwise only 数値4 is drawn.
                        Case 6 'テーパプラグ
                            If stu穴(byt繰り返し).bln向き Then
                                sngT1 = stu穴(byt繰り返し).sng数値1
                                sngT2 = stu穴(byt繰り返し).sng数値2
                            Else
                                sngT1 = stu穴(byt繰り返し).sng数値4
                                bln向き1 = False
                            End If
                            sng図面寸法 = sngT1

                        Case 7 'センター穴加工

                            sngT1 = stu穴(byt繰り返し).sng数値1 '外径
                            sngT2 = stu穴(byt繰り返し).sng数値2
                            sng図面寸法 = sngT1

                            Select Case stu穴(byt繰り返し).byt形状
                                Case 4
                                    'B型センター穴
                                    Select Case stu穴(byt繰り返し).byt基準サイズ

                                        Case 0
                                            sngT3 = 2.12
                                        Case 1
                                            sngT3 = 2.65
                                        Case 2
                                            sngT3 = 3.35
                                        Case 3
                                            sngT3 = 4.25
                                        Case 4
                                            sngT3 = 5.3
                                        Case 5
                                            sngT3 = 6.7
                                        Case 6
                                            sngT3 = 8.5
                                        Case 7
                                            sngT3 = 10.6
                                        Case 8
                                            sngT3 = 13.2
                                        Case 9
                                            sngT3 = 17
                                        Case 10
                                            sngT3 = 21.2
                                    End Select
                                    bln向き2 = True

                            End Select
                            ' A center hole whose 向き is False is not drawn in this view at all.
                            If Not (stu穴(byt繰り返し).bln向き) Then
                                bln向き = False
                            End If

                    End Select


                    If bln向き = True Then
                        '中心円と寸法補助線を書く
                        byt00独自 = 0
                        Do While byt00独自 < stu穴(byt繰り返し).byt穴数
                            ' Holes are spaced evenly from the start angle. For example, 4 holes
                            ' from 45 give 45, 135, 225 and 315.
                            sng穴角度 = 360 * byt00独自 / stu穴(byt繰り返し).byt穴数 '穴の数で360割る
                            sng穴角度 = sng穴角度 + stu穴(byt繰り返し).sng開始角度 '開始角度を足す

                            ' Only one turn is removed, so start angles of 360 or more plus a
                            ' spacing can stay above 360 and fall into the last branch below.
                            If sng穴角度 >= 360 Then sng穴角度 = sng穴角度 - 360

                            ' Maps each angle to 180 minus itself modulo 360, which mirrors the
                            ' layout across the vertical axis: 30 becomes 150, 200 becomes 340,
                            ' and 0 and 180 swap.
                            If sng穴角度 = 0 Then
                                sng穴角度 = 180
                            ElseIf sng穴角度 = 180 Then
                                sng穴角度 = 0
                            ElseIf sng穴角度 < 180 Then
                                '0より大きく180より小さい場合
                                sng穴角度 = 180 - sng穴角度
                            Else
                                '180より大きく360より小さい場合
                                sng穴角度 = 360 - sng穴角度 + 180
                            End If

                            'PCD/2の位置に作図
                            sng寸法半径 = stu穴(byt繰り返し).sngPCD * 0.5
                            ' Hole center on the PCD circle at the mirrored angle.
                            sngX = sng基準X + sng寸法半径 * Math.Cos(sng穴角度 * gconラジアンへ変換)
                            sngY = sng基準Y + sng寸法半径 * Math.Sin(sng穴角度 * gconラジアンへ変換)

                            '基準線の内側の点
                            sng寸法半径 = stu穴(byt繰り返し).sngPCD * 0.5 - sng図面寸法 * 0.5 - sng余分長さ
                            sng起点X = sng基準X + sng寸法半径 * Math.Cos(sng穴角度 * gconラジアンへ変換)
                            sng起点Y = sng基準Y + sng寸法半径 * Math.Sin(sng穴角度 * gconラジアンへ変換)

                            '基準線の外側の点
                            sng寸法半径 = stu穴(byt繰り返し).sngPCD * 0.5 + sng図面寸法 * 0.5 + sng余分長さ
                            sng終点X = sng基準X + sng寸法半径 * Math.Cos(sng穴角度 * gconラジアンへ変換)
                            sng終点Y = sng基準Y + sng寸法半径 * Math.Sin(sng穴角度 * gconラジアンへ変換)

                            ' The circle point is offset straight up by half the diameter, so each
                            ' radius equals the diameter from the selected field times 0.5.
                            sng中心Y_after = sngY + sngT1 * 0.5
                            strCommand = "_CIRCLE " & sngX.ToString("0.####") & "," & sngY.ToString("0.####") & vbCr & sngX.ToString("0.####") & "," & sng中心Y_after.ToString("0.####") & vbCr
                            MSG送信(LthWnd, strCommand)
                            If bln向き1 = True Then
                                sng中心Y_after = sngY + sngT2 * 0.5
                                strCommand = "_CIRCLE " & sngX.ToString("0.####") & "," & sngY.ToString("0.####") & vbCr & sngX.ToString("0.####") & "," & sng中心Y_after.ToString("0.####") & vbCr
                                MSG送信(LthWnd, strCommand)
                            End If

                            If bln向き2 = True Then
                                sng中心Y_after = sngY + sngT3 * 0.5
                                strCommand = "_CIRCLE " & sngX.ToString("0.####") & "," & sngY.ToString("0.####") & vbCr & sngX.ToString("0.####") & "," & sng中心Y_after.ToString("0.####") & vbCr
                                MSG送信(LthWnd, strCommand)
                            End If

                            ' A taper plug row with 向き True gets a further circle of diameter 数値4
                            ' around the same center.
                            If stu穴(byt繰り返し).byt種類 = 6 And stu穴(byt繰り返し).bln向き Then '且つ向き
                                sng中心Y_after = sngY + stu穴(byt繰り返し).sng数値4 * 0.5
                                strCommand = "_CIRCLE " & sngX.ToString("0.####") & "," & sngY.ToString("0.####") & vbCr & sngX.ToString("0.####") & "," & sng中心Y_after.ToString("0.####") & vbCr
                                MSG送信(LthWnd, strCommand)
                            End If

                            ' Radial lines at exactly 0, 90, 180 or 270 degrees are skipped
                            ' because they lie on the horizontal or vertical through the center;
                            ' PCD 0 rows never get one.
                            If bln基準線 And stu穴(byt繰り返し).sngPCD > 0 Then
                                Select Case sng穴角度
                                    Case 0
                                    Case 90
                                    Case 180
                                    Case 270
                                    Case Else
                                        基準線出力(LthWnd, 0, sng起点X, sng起点Y, sng終点X, sng終点Y, 0, 0)
                                End Select

                            End If

                            byt00独自 = byt00独自 + 1
                        Loop

                        ' The vertical line from the center up to the PCD radius is drawn once per
                        ' distinct PCD; sng基準位置 starts at 0, so a PCD of 0 never draws one.
                        If bln基準線 Then
                            If sng基準位置 <> stu穴(byt繰り返し).sngPCD Then
                                '縦基準線を書く
                                基準線出力(LthWnd, 1, sng基準X, sng基準Y, sng基準X, sng基準Y + stu穴(byt繰り返し).sngPCD * 0.5, 0, 0)
                                sng基準位置 = stu穴(byt繰り返し).sngPCD
                            End If

                        End If

                        ' Only rows whose 向き is True get a PCD dimension and a leader note. Their
                        ' 番号 and PCD are queued at index bytPCD数.
                        If stu穴(byt繰り返し).bln向き Then '向きなら
                            arrPCD_処理(bytPCD数) = stu穴(byt繰り返し).int番号
                            sngPCD_処理(bytPCD数) = stu穴(byt繰り返し).sngPCD
                            bytPCD数 = bytPCD数 + 1
                        End If


                    End If

                    'ループバック
                    lngカウント = 0
                    basWinAPI.SleepWait(lngカウント)
                    If basWinAPI.GetInputState() <> 0 Then
                        Application.DoEvents()
                    End If

                    If bas共通変数.gblnキャンセル = True Then
                        '処理キャンセル時の処理
                        Return False
                    End If


                Next byt繰り返し

                ' Dimensions and notes are written only after every hole row has been drawn. The
                ' dummy form stays open for the whole stage and is closed on every return inside
                ' it.
                If bln寸法使用 = True Then
                    '寸法記入は全ての作図終了後に行う
                    Dim frm0 As frmダミー
                    frm0 = New frmダミー
                    frm0.Show()

                    ' Text height for the leader notes, used below to place the notes clear of the
                    ' outline.
                    sng文字高さ = 文字高さ計算(2, stu寸法用.sng文字サイズ, "Cボ沈")
                    ' The first PCD dimension line sits to the right of the largest circle by the
                    ' start margin plus text size and offset.
                    sng中心X_after = sng基準X + (stuフランジチェック.sng最大径 * 0.5) + sng寸法開始横余分 + sng寸法開始横余分after

                    For byt繰り返し = 1 To 4
                        blnシンボル(byt繰り返し) = False
                    Next
                    ' DIMPOST puts "PCD" before each measured value, so a 120 dimension reads
                    ' PCD120 until it is changed again.
                    strCommand = "_DIMPOST" & vbCr & "PCD<>" & vbCr
                    MSG送信(LthWnd, strCommand)

                    'CADに出力
                    If bas共通変数.gstuオプション.bln寸法線レイヤー使用 = True Then
                        strCommand = "-LAYER" & vbCr & "S" & vbCr & bas共通変数.gstuオプション.str寸法線レイヤー名 & vbCr & vbCr
                        MSG送信((LthWnd), strCommand)

                        strCommand = "CELTSCALE" & vbCr & bas共通変数.gstuオプション.sng寸法線線種尺度.ToString("0.####") & vbCr
                        MSG送信((LthWnd), strCommand)
                    End If

                    '寸法を書く
                    byt繰り返し = 0
                    ' Walks the queue of rows with 向き True in PCD order, writing at most one
                    ' dimension per distinct PCD and one leader note per entry.
                    Do While byt繰り返し < bytPCD数
                        blnPCD = True
                        If byt繰り返し > 0 Then
                            ' Because the queue keeps the sorted order, equal PCDs are adjacent.
                            ' For example, PCDs 100, 100 and 150 produce two dimensions, while all
                            ' three entries still get notes.
                            If sngPCD_処理(byt繰り返し) = sngPCD_処理(byt繰り返し - 1) Then
                                blnPCD = False
                            End If
                        End If

                        If (blnPCD) And (sngPCD_処理(byt繰り返し) > 0) Then 'PCD値を書く

                            ' Switching back from the leader style needs the text style and
                            ' dimension style resent before the linear dimension.
                            If Not byt最後表示 = 0 Then
                                bln寸法使用 = 文字スタイル設定(LthWnd, 4)
                                If bln寸法使用 = False Then
                                    frm0.Close()
                                    Return False 'キャンセル
                                End If

                                bln寸法使用 = 設定出力_寸法(LthWnd, stu寸法用, 0)
                                If bln寸法使用 = False Then
                                    frm0.Close()
                                    Return False  'キャンセル
                                End If

                                byt最後表示 = 0
                            End If

                            ' Vertical linear dimension from the bottom to the top of the PCD
                            ' circle through the center. "V" forces vertical, and the last point
                            ' places the dimension line at sng中心X_after.
                            sng寸法Y = sng基準Y - (sngPCD_処理(byt繰り返し) * 0.5)

                            sng寸法線Y = sng基準Y + (sngPCD_処理(byt繰り返し) * 0.5)
                            strCommand = "_DIMLINEAR" & vbCr &
                                         sng基準X.ToString("0.####") & "," & sng寸法Y.ToString("0.####") & vbCr &
                                         sng基準X.ToString("0.####") & "," & sng寸法線Y.ToString("0.####") & vbCr & "V" & vbCr & sng中心X_after.ToString("0.####") & "," & sng基準Y.ToString("0.####") & vbCr

                            MSG送信(LthWnd, strCommand)

                            ' Each later PCD dimension moves right by 寸法間余分 plus text size and
                            ' offset. For example, a spacing of 8 with size 3.5 and offset 1 moves
                            ' it 12.5.
                            sng中心X_after = sng中心X_after + (sng寸法間余分 + sng寸法開始横余分after)
                        End If


                        'CADに出力ネジ穴寸法
                        If Not byt最後表示 = 1 Then
                            bln寸法使用 = 文字スタイル設定(LthWnd, 2)

                            If bln寸法使用 = False Then
                                frm0.Close()
                                Return False 'キャンセル
                            End If

                            bln寸法使用 = 設定出力_寸法(LthWnd, stu引出線用, 1)
                            If bln寸法使用 = False Then
                                frm0.Close()
                                Return False  'キャンセル
                            End If

                            byt最後表示 = 1
                        End If


                        byt象限 = 1
                        bln象限 = False
                        int基準面 = 0 '検索を始める行

                        'その下穴番号の行を探す
                        For byt00独自 = int基準面 To byt最後 - 1
                            If stu穴(byt00独自).int番号 = arrPCD_処理(byt繰り返し) Then Exit For
                        Next

                        ' A center hole has no PCD, so its note is given a start angle of 45,
                        ' which the mirroring below turns into 135.
                        If stu穴(byt00独自).sngPCD = 0 Then
                            stu穴(byt00独自).sng開始角度 = 45
                        End If

                        ' Applies the same mirror as the hole drawing and writes the result back
                        ' into the slot, so the note follows the mirrored layout.
                        If stu穴(byt00独自).sng開始角度 = 0 Then
                            stu穴(byt00独自).sng開始角度 = 180
                        ElseIf stu穴(byt00独自).sng開始角度 = 180 Then
                            stu穴(byt00独自).sng開始角度 = 0
                        ElseIf stu穴(byt00独自).sng開始角度 < 180 Then
                            stu穴(byt00独自).sng開始角度 = 180 - stu穴(byt00独自).sng開始角度
                        Else
                            stu穴(byt00独自).sng開始角度 = 360 - stu穴(byt00独自).sng開始角度 + 180
                        End If
                        ' Quadrants are tried in the order 1, 2, 4, 3. After 3, byt象限 becomes 5,
                        ' which ends the loop. blnシンボル marks a quadrant already given to a note,
                        ' so two notes do not share one.
                        Do While byt象限 <= 4

                            '空いている象限を探す
                            If Not (blnシンボル(byt象限)) Then
                                ' 象限指定角度取得 receives the hole count, mirrored start angle, quadrant
                                ' and sng引出角度, and sng引出角度 is used afterwards as the leader angle;
                                ' a True result claims the quadrant for this note.
                                bln象限 = 象限指定角度取得(stu穴(byt00独自).byt穴数, stu穴(byt00独自).sng開始角度, byt象限, sng引出角度)

                                If bln象限 = True Then
                                    blnシンボル(byt象限) = True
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

                        ' When no free quadrant accepted the angle, the leader uses the mirrored
                        ' start angle and the first free quadrant in the order 1, 2, 3, or 4 if
                        ' all are taken. This fallback quadrant is not marked as used.
                        If bln象限 = False Then
                            sng引出角度 = stu穴(byt00独自).sng開始角度
                            If Not (blnシンボル(1)) Then
                                byt象限 = 1
                            ElseIf Not (blnシンボル(2)) Then
                                byt象限 = 2
                            ElseIf Not (blnシンボル(3)) Then
                                byt象限 = 3
                            Else
                                byt象限 = 4
                            End If

                        End If

                        '下穴の文字列作成
                        If stu穴(byt00独自).byt穴数 > 1 Then
                            strフランジ穴 = Format(stu穴(byt00独自).byt穴数, "") & "-"
                        Else
                            strフランジ穴 = ""
                        End If

                        str印刷 = ""

                        Select Case stu穴(byt00独自).byt種類 'ネジ穴種類により記入

                            '深めのタップ穴加工
                            'メネジ穴
                            '六角ボルト沈み穴加工
                            '皿ビス沈み穴加工
                            Case 0, 1, 4, 5
                                ' The thread size comes from gstuネジサイズ indexed by 基準サイズ, giving
                                ' text such as "4-M" followed by the diameter, "タップ", the optional
                                ' pitch and the optional direction.
                                strネジ説明名 = gstuネジサイズ(stu穴(byt00独自).byt基準サイズ).sngネジ径
                                strフランジ穴 = strフランジ穴 & "M" & strネジ説明名

                                Select Case stu穴(byt00独自).byt種類
                                    Case 0, 1
                                        strフランジ穴 = strフランジ穴 & "タップ"
                                        If stu穴(byt00独自).bytピッチ表記 = gconピッチ表記_並目ネジ Then
                                            strフランジ穴 = strフランジ穴 & "×P" & ピッチ出力(stu穴(byt00独自).byt基準サイズ, True, stu穴(byt00独自).bytピッチ選択)
                                        ElseIf stu穴(byt00独自).bytピッチ表記 = gconピッチ表記_細目ネジ Then
                                            strフランジ穴 = strフランジ穴 & "×P" & ピッチ出力(stu穴(byt00独自).byt基準サイズ, False, stu穴(byt00独自).bytピッチ選択)
                                        End If
                                        If stu穴(byt00独自).bytネジ方向表記 = gconネジ切り表記_右ネジ Then
                                            strフランジ穴 = strフランジ穴 & " 右ネジ"
                                        ElseIf stu穴(byt00独自).bytネジ方向表記 = gconネジ切り表記_左ネジ Then
                                            strフランジ穴 = strフランジ穴 & " 左ネジ"

                                        End If
                                        ' Type 0 notes give the depth from 数値3 on the second line;
                                        ' type 1 notes say through.
                                        If stu穴(byt00独自).byt種類 = 0 Then
                                            str印刷 = "深さ" & Format(stu穴(byt00独自).sng数値3, "") & "mm"
                                        Else
                                            'ネジ穴が貫通のとき
                                            str印刷 = "貫通"
                                        End If
                                        ' The arrow point lies at PCD/2 plus half of 数値1 along the
                                        ' leader angle. For example, PCD 100 and 数値1 10 give
                                        ' radius 55.
                                        sng寸法半径 = stu穴(byt00独自).sngPCD * 0.5 + (stu穴(byt00独自).sng数値1 * 0.5)

                                    Case 4
                                        strフランジ穴 = strフランジ穴 & " CSボルト沈め穴"
                                        ' Counterbore depth comes from 数値2, while the arrow radius
                                        ' still uses 数値1.
                                        str印刷 = "沈め深さ" & Format(stu穴(byt00独自).sng数値2, "") & "mm"
                                        sng寸法半径 = stu穴(byt00独自).sngPCD * 0.5 + (stu穴(byt00独自).sng数値1 * 0.5)

                                    Case 5
                                        strフランジ穴 = strフランジ穴 & " 皿ビス沈め穴"
                                        ' The sink depth line is written only for a positive 数値1;
                                        ' otherwise the second line stays empty and no padding is
                                        ' done.
                                        If stu穴(byt00独自).sng数値1 > 0 Then
                                            str印刷 = "沈め深さ" & Format(stu穴(byt00独自).sng数値1, "") & "mm"
                                        End If
                                        sng寸法半径 = stu穴(byt00独自).sngPCD * 0.5 + (stu穴(byt00独自).sng数値2 * 0.5)

                                End Select

                            Case 2, 3
                                ' Drill notes show 数値1 as the diameter; type 2 adds its depth from
                                ' 数値2 and type 3 says through.
                                strフランジ穴 = strフランジ穴 & "φ" & Format(stu穴(byt00独自).sng数値1, "") & "キリ穴"

                                If stu穴(byt00独自).byt種類 = 2 Then
                                    str印刷 = "深さ" & Format(stu穴(byt00独自).sng数値2, "") & "mm"
                                Else
                                    'キリ穴が貫通のとき
                                    str印刷 = "貫通"
                                End If
                                sng寸法半径 = stu穴(byt00独自).sngPCD * 0.5 + (stu穴(byt00独自).sng数値1 * 0.5)
                            Case 6
                                ' Direction codes 1 and 2 add right or left text in a long form
                                ' for the name and a short form for the second line; any other
                                ' code keeps the previous values.
                                Select Case stu穴(byt00独自).bytネジ方向表記
                                    Case 0
                                        strネジ方向 = ""
                                        strネジ方向名 = ""
                                    Case 1
                                        strネジ方向 = " 右ネジ"
                                        strネジ方向名 = " 右"
                                    Case 2
                                        strネジ方向 = " 左ネジ"
                                        strネジ方向名 = " 左"
                                End Select

                                str名称前文字 = gstuテーパプラグ(stu穴(byt00独自).byt基準サイズ).str名称前文字
                                str名称上文字 = gstuテーパプラグ(stu穴(byt00独自).byt基準サイズ).str名称上文字
                                str名称下文字 = gstuテーパプラグ(stu穴(byt00独自).byt基準サイズ).str名称下文字

                                ' Sizes 6 and 9 use only the prefix text. Other sizes add the
                                ' MTEXT stack code \S upper#lower; so the fraction is drawn
                                ' stacked.
                                Select Case stu穴(byt00独自).byt基準サイズ

                                    Case 6, 9 '1 .1/2 2
                                        strネジ説明名 = str名称前文字
                                        blnGコード無視 = True
                                    Case Else
                                        strネジ説明名 = str名称前文字 & "\S" & str名称上文字 & "#" & str名称下文字 & ";"
                                        blnGコード無視 = False
                                End Select

                                strフランジ穴 = strフランジ穴 & "Rc" & strネジ説明名 & strネジ方向
                                str印刷 = "(PT" & strネジ説明名 & strネジ方向名 & ")"

                                ' For stacked names, the plain part is measured at the leader text
                                ' size and the stacked part at that size times 文字サイズ尺度, giving
                                ' widths for the alignment padding below.
                                If Not blnGコード無視 Then
                                    sng名称幅 = 文字幅計算(2, stu引出線用.sng文字サイズ, If(stu穴(byt00独自).byt穴数 > 1, Format(stu穴(byt00独自).byt穴数, "") & "-", "") & "Rc" & str名称前文字 & strネジ方向)
                                    sng名称幅 = sng名称幅 + 文字幅計算(2, stu引出線用.sng文字サイズ * stu引出線用.sng文字サイズ尺度, str名称上文字 & str名称下文字)
                                    sng説明幅 = 文字幅計算(2, stu引出線用.sng文字サイズ, "(PT" & str名称前文字 & strネジ方向名 & ")")
                                    sng説明幅 = sng説明幅 + 文字幅計算(2, stu引出線用.sng文字サイズ * stu引出線用.sng文字サイズ尺度, str名称上文字 & str名称下文字)

                                Else
                                    sng名称幅 = 文字幅計算(2, stu引出線用.sng文字サイズ, strフランジ穴)

                                    sng説明幅 = 文字幅計算(2, stu引出線用.sng文字サイズ, str印刷)

                                End If

                                sng寸法半径 = stu穴(byt00独自).sngPCD * 0.5 + (stu穴(byt00独自).sng数値1 * 0.5)

                            Case 7
                                'センター穴加工
                                Select Case stu穴(byt00独自).byt形状
                                    Case 0
                                        strフランジ穴 = strフランジ穴 & "60°センター穴加工"
                                    Case 1
                                        strフランジ穴 = strフランジ穴 & "70°センター穴加工"

                                    Case 2
                                        strフランジ穴 = strフランジ穴 & "75°センター穴加工"
                                    Case 3
                                        strフランジ穴 = strフランジ穴 & "90°センター穴加工"
                                    Case 4
                                        strフランジ穴 = strフランジ穴 & "B型センター穴加工"
                                    Case 5
                                        strフランジ穴 = strフランジ穴 & "C型センター穴加工"
                                End Select

                                ' A center hole has no PCD, so the arrow point is half of 数値1 from
                                ' the flange center.
                                sng寸法半径 = stu穴(byt00独自).sng数値1 * 0.5

                        End Select

                        '下穴座標
                        sng点X = sng基準X + sng寸法半径 * Math.Cos(sng引出角度 * gconラジアンへ変換)
                        sng点Y = sng基準Y + sng寸法半径 * Math.Sin(sng引出角度 * gconラジアンへ変換)

                        ' Quadrants 1 and 2 put the note above the largest circle, and 3 and 4 put
                        ' it below, each with half the vertical start margin and the text height
                        ' as clearance.
                        Select Case byt象限
                            Case 1, 2
                                sngY = sng基準Y + stuフランジチェック.sng最大径 * 0.5 + sng寸法開始縦余分 * 0.5 + sng文字高さ + stu引出線用.sng文字オフセット * 2
                            Case Else
                                sngY = sng基準Y - stuフランジチェック.sng最大径 * 0.5 - (sng寸法開始縦余分 * 0.5) - sng文字高さ
                        End Select

                        ' In quadrants 1 and 4 the note lies to the right of the arrow point and
                        ' its text is left-justified; in 2 and 3 it lies to the left and is
                        ' right-justified.
                        Select Case byt象限
                            Case 1, 4
                                '始点左
                                sngX = sng点X + sng寸法開始横余分
                                ' On this side only a name shorter than the second line is padded;
                                ' taper plug widths keep the stacked values measured earlier.
                                If Not (str印刷 = "") Then
                                    'ネジ穴の六角沈み穴深さなどの記入
                                    If Not (stu穴(byt00独自).byt種類 = 6) Then
                                        'テーパプラグは名称自体を記入するため
                                        sng名称幅 = 文字幅計算(2, stu引出線用.sng文字サイズ, strフランジ穴)
                                        sng説明幅 = 文字幅計算(2, stu引出線用.sng文字サイズ, str印刷)

                                    End If
                                    If sng名称幅 < sng説明幅 Then
                                        str合図 = ""
                                        sng余白幅 = 0
                                        ' Spaces are added until the width of the spaces with a
                                        ' trailing "_" covers the gap. For example, if each
                                        ' character measured 2, name 20 and description 26 stop
                                        ' after three passes with "  _" at width 6.
                                        Do Until sng名称幅 + sng余白幅 >= sng説明幅
                                            str寸法文字 = str合図 & "_"

                                            str合図 = str合図 & " "
                                            sng余白幅 = 文字幅計算(2, stu引出線用.sng文字サイズ, str寸法文字)

                                        Loop

                                        If Not str合図 = "" Then
                                            ' The last space is replaced by the MTEXT non-breaking
                                            ' space code \~, so the padding ends in a
                                            ' visible-width character.
                                            strフランジ穴 = strフランジ穴 & str合図.Substring(0, str合図.Length - 1) & "\~"
                                        End If

                                    End If

                                End If
                            Case Else
                                '始点右
                                sngX = sng点X - sng寸法開始横余分
                                If Not (str印刷 = "") Then
                                    'ネジ穴の六角沈み穴深さなどの記入

                                    If Not (stu穴(byt00独自).byt種類 = 6) Then
                                        'テーパプラグは名称自体を記入するため
                                        sng名称幅 = 文字幅計算(2, stu引出線用.sng文字サイズ, strフランジ穴)
                                        sng説明幅 = 文字幅計算(2, stu引出線用.sng文字サイズ, str印刷)
                                    End If

                                    '短いほうに余白を足して揃える
                                    str合図 = ""
                                    sng余白幅 = 0
                                    ' On this side the shorter of the two lines is padded up to
                                    ' the width of the longer one, using the same space-counting
                                    ' loop.
                                    If sng名称幅 < sng説明幅 Then
                                        Do Until sng名称幅 + sng余白幅 >= sng説明幅
                                            str寸法文字 = str合図 & "_"

                                            str合図 = str合図 & " "
                                            sng余白幅 = 文字幅計算(2, stu引出線用.sng文字サイズ, str寸法文字)

                                        Loop

                                        If Not str合図 = "" Then
                                            strフランジ穴 = strフランジ穴 & str合図.Substring(0, str合図.Length - 1) & "\~"
                                        End If

                                    ElseIf sng名称幅 > sng説明幅 Then
                                        Do Until sng説明幅 + sng余白幅 >= sng名称幅
                                            str寸法文字 = str合図 & "_"

                                            str合図 = str合図 & " "
                                            sng余白幅 = 文字幅計算(2, stu引出線用.sng文字サイズ, str寸法文字)

                                        Loop

                                        If Not str合図 = "" Then
                                            str印刷 = str印刷 & str合図.Substring(0, str合図.Length - 1) & "\~"
                                        End If
                                    End If
                                End If
                        End Select

                        '引出線
                        strCommand = "_LEADER" & vbCr & sng点X.ToString("0.####") & "," & sng点Y.ToString("0.####") & vbCr & sngX.ToString("0.####") & "," & sngY.ToString("0.####") & vbCr & vbCr & "\A1;" & strフランジ穴 & vbCr & vbCr

                        MSG送信(LthWnd, strCommand)

                        'MTEXTコマンド
                        sngY = sngY - stu引出線用.sng文字オフセット

                        Select Case byt象限
                            Case 1, 4
                                strCommand = "TL"
                                sngX = sngX + stu引出線用.sng文字オフセット
                            Case Else
                                strCommand = "TR"
                                sngX = sngX - stu引出線用.sng文字オフセット
                        End Select

                        ' -MTEXT gets the same point as both corners, with justification TL or TR
                        ' and height set to the leader text size, then the depth or pitch text.
                        strCommand = "-MTEXT" & vbCr & sngX.ToString("0.####") & "," & sngY.ToString("0.####") & vbCr & "J" & vbCr & strCommand & vbCr & "H" & vbCr & stu引出線用.sng文字サイズ.ToString("0.####") & vbCr & sngX.ToString("0.####") & "," & sngY.ToString("0.####") & vbCr & "\A1;" & str印刷 & vbCr & vbCr

                        MSG送信(LthWnd, strCommand)
                        '-----------------------------------------------------------------

                        'ループバック
                        lngカウント = 0
                        basWinAPI.SleepWait(lngカウント)
                        If basWinAPI.GetInputState() <> 0 Then
                            Application.DoEvents()
                        End If

                        If bas共通変数.gblnキャンセル = True Then
                            frm0.Close()
                            Return False


                        End If

                        ' Advances to the next queued entry; the cancel poll above runs once per
                        ' note.
                        byt繰り返し = byt繰り返し + 1
                    Loop

                    'レイヤー設定
                    If bas共通変数.gstuオプション.bln図形線レイヤー使用 = True Then
                        strCommand = "-LAYER" & vbCr & "S" & vbCr & bas共通変数.gstuオプション.str図形線レイヤー名 & vbCr & vbCr

                        MSG送信((LthWnd), strCommand)

                        strCommand = "CELTSCALE" & vbCr & bas共通変数.gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
                        MSG送信((LthWnd), strCommand)
                    End If
                    frm0.Close()

                End If
            End If


            If bln基準線 And Not (stuフランジチェック.bln付属出力) Then
                '付属出力でなければ
                '縦と横の基準線
                基準線出力(LthWnd, 0, sng基準X, sng基準Y + ((stuフランジチェック.sng最大径 * 0.5) + (sng余分長さ)), sng基準X, sng基準Y - ((stuフランジチェック.sng最大径 * 0.5) + (sng余分長さ)), 0, 0)
                基準線出力(LthWnd, 0, sng基準X + ((stuフランジチェック.sng最大径 * 0.5) + (sng余分長さ)), sng基準Y, sng基準X - ((stuフランジチェック.sng最大径 * 0.5) + (sng余分長さ)), sng基準Y, 0, 0)

            End If

            ' Reached only when no cancel was seen and the flange row existed.
            Return True
        End If
    End Function

End Module

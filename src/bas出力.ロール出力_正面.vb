' Draws the end-on view of one roll figure by sending command strings through MSG送信 to the window
' LthWnd. The settings come from the TM_ロール寸法, TM_ロール and TM_ロール穴 rows for the figure number.
' ロール出力_正面 first reads the dimension settings and roll data. It then hands a left shaft and flange
' to 軸チェック/軸出力_正面 and フランジチェック/フランジ出力_正面, and keeps the diameter span they report. Roll circles,
' rubber hatching and holes are drawn only where they fall outside that span, followed by hole PCD
' dimensions, leader notes and the centre cross. Between stages it pumps messages and returns
' False as soon as gblnキャンセル is set.
Partial Module bas出力
    ''' <summary>
    ''' Returns True after a complete drawing. Returns False when a table has no row for lng図形番号,
    ''' when a check or style call fails, or when the user cancels. The view centre is offset
    ''' horizontally from sng基準X/sng基準Y. stuロールチェック supplies the precomputed widths, maximum
    ''' diameters and dimension positions that place the view and its annotations.
    ''' </summary>
    Public Function ロール出力_正面(ByVal LthWnd As Long, _
                                ByVal sng基準X As Single, _
                                ByVal sng基準Y As Single, _
                                ByVal lng図形番号 As Long, _
                                ByVal stuロールチェック As ロールチェック用) As Boolean


        ' dbCn gets its connection string from gstr接続文字列. Each Fill below opens and closes the
        ' connection itself because it is not opened here.
        Dim dbCn As New OleDb.OleDbConnection
        Dim Adapter As OleDb.OleDbDataAdapter
        Dim blnRet As Boolean
        Dim bln鍔付き As Boolean, blnハッチング As Boolean
        Dim bln軸 As Boolean
        Dim bln形状軸 As Boolean
        Dim byt作図種類 As Byte
        Dim bytL2段目角処理 As Byte, bytL2段目手前角処理 As Byte, bytR2段目角処理 As Byte, bytR2段目手前角処理 As Byte
        Dim bytL角処理 As Byte, bytR角処理 As Byte
        Dim bytG左角処理 As Byte, bytG右角処理 As Byte, bytゴム巻 As Byte
        Dim bytL外角 As Byte, bytL内角 As Byte, bytR外角 As Byte, bytR内角 As Byte
        Dim bytG左角2 As Byte, bytG右角2 As Byte
        Dim bln左開先 As Boolean, bln左出力 As Boolean, bln左半分出力 As Boolean, bln右開先 As Boolean
        Dim bln左第二段目開先使用 As Boolean, bln右第二段目開先使用 As Boolean
        Dim bln短縮表示 As Boolean, bln基準線使用 As Boolean, bln文字使用 As Boolean, bln文字引出線使用 As Boolean
        Dim byt文字 As Byte
        Dim bytネジカウント As Byte
        Dim strネジ付加1 As String, strネジ付加2 As String, strネジ径 As String
        Dim str左右 As String, str左右2 As String, str前 As String, str上段 As String, str下段 As String
        Dim strスペース As String, str文字 As String
        Dim sngネジ位置 As Single, sngネジ付加文字幅 As Single, sngネジ深さ文字幅 As Single, sngスペース幅 As Single
        Dim sng基準点正面基準点X As Single
        Dim sng基準点正面基準点Y As Single
        Dim strレイヤー入力 As String
        Dim int向き As Integer
        Dim lng左フランジ番号 As Long, lng右フランジ番号 As Long, lng左軸番号 As Long, lng右軸番号 As Long

        Dim lngネジ穴番号() As Long, sngPCD() As Single, blnPCD() As Boolean

        Dim strcom As String
        ' ds collects the three tables under their own names, so each later Fill adds a table and
        ' does not replace the previous one.
        Dim ds As New DataSet
        ' stru寸法用 holds the dimension style and stru引出用 the leader style. Each is sent with its
        ' own selector (設定出力寸法_寸法 or 設定出力寸法_引出線) before output of that kind.
        Dim stru寸法用 As 寸法 = Nothing
        Dim stru引出用 As 寸法 = Nothing
        Dim stuハッチングロール As ロールハッチング
        Dim dvロール As New DataView, dvロール穴 As New DataView
        ' Drカレント is reused: first for the dimension row, then for the roll row, then for each hole
        ' row in turn.
        Dim Drカレント As DataRowView
        Dim bytゴム巻位置 As Byte
        Dim sng最大バルーン径 As Single

        Dim cbd As New OleDb.OleDbCommandBuilder
        Dim sng溶接半径 As Single
        Dim bln左パイプ As Boolean, bln左外 As Boolean, bln左内 As Boolean
        Dim bln右パイプ As Boolean, bln右外 As Boolean, bln右内 As Boolean

        Dim stru軸用(9) As ネジ穴出力
        Dim sng軸範囲外径 As Single
        Dim sng軸範囲内径 As Single
        Dim sng軸範囲内最大径 As Single
        Dim sng軸範囲内最小径 As Single
        Dim stru軸チェック As 軸チェック用 = Nothing
        Dim stru鍔チェック As フランジチェック用 = Nothing

        Dim sng長さ As Single, sng短縮長さ As Single
        Dim sngゴム巻外径 As Single, sngゴム下巻径 As Single, sngゴム巻長さ As Single
        Dim sng左開先外径 As Single, sng左開先長さ As Single
        Dim sng左第二段目開先外径 As Single, sng左第二段目開先長さ As Single
        Dim sngL2段目角幅 As Single, sng左第二段目開先手前角幅 As Single, sngL角幅 As Single, sngG角幅 As Single
        Dim sng右開先外径 As Single, sng右開先長さ As Single
        Dim sng右第二段目開先外径 As Single, sng右第二段目開先長さ As Single
        Dim sng右開先奥角幅 As Single, sng右第二段目開先手前角幅 As Single, sng右第二段目開先奥角の幅 As Single, sngG右角の幅 As Single
        Dim sng付属基準線余分長さ As Single
        Dim sng寸法開始縦余分 As Single, sng寸法開始横余分 As Single, sng寸法間余分 As Single
        Dim sng文字引出線間隔 As Single
        Dim sngL外角の大きさ As Single, sngL内角の大きさ As Single, sngR外角の大きさ As Single, sngR内角の大きさ As Single
        Dim sngG左角の大きさ As Single, sngG右角の大きさ As Single
        Dim sng寸法文字高さ As Single, sngバルーン直径 As Single
        Dim sngハッチ内径 As Single

        ' Ten slots in lngネジ穴番号 and sngPCD, matching stru軸用(9). bytネジカウント indexes stru軸用, so at
        ' most ten hole rows fit per figure. blnPCD uses indexes 1 to 4 as quadrants, and index 0 is not read.
        blnPCD = New Boolean(4) {}
        lngネジ穴番号 = New Long(9) {}
        sngPCD = New Single(9) {}

        strレイヤー入力 = "_LINE" & vbCr

        dbCn.ConnectionString = gstr接続文字列

        ' Only the first matching TM_ロール寸法 row is used. Its 寸法_ columns fill stru寸法用 and its 引出線_
        ' columns fill stru引出用.
        Adapter = New OleDb.OleDbDataAdapter( _
            "SELECT * FROM TM_ロール寸法 WHERE 図形番号 = " & lng図形番号 & ";", dbCn)

        Adapter.Fill(ds, "TM_ロール寸法")
        dvロール.Table = ds.Tables("TM_ロール寸法")
        ' When no row matches, an error box is shown and the function ends before anything is sent
        ' to the drawing.
        If dvロール.Count = 0 Then
            Result = MsgBox("ロールテーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            Return False
        End If
        Drカレント = dvロール.Item(0)

        ' The name is cleared. The numbers below are the table's own values and are all replaced
        ' when 一括寸法 selects a preset.
        stru寸法用.str名称 = ""
        stru寸法用.sng文字サイズ = Drカレント.Item("寸法_文字サイズ")
        stru寸法用.sng文字サイズ尺度 = Drカレント.Item("寸法_文字サイズ尺度")
        stru寸法用.sng文字オフセット = Drカレント.Item("寸法_文字オフセット")
        stru寸法用.byt矢印種類 = Drカレント.Item("寸法_矢印種類")
        stru寸法用.sng寸法線延長長さ = Drカレント.Item("寸法_寸法線延長長さ")
        stru寸法用.sng矢印サイズ = Drカレント.Item("寸法_矢印サイズ")
        stru寸法用.sng起点オフセット = Drカレント.Item("寸法_起点オフセット")
        stru寸法用.sng延長線長さ = Drカレント.Item("寸法_延長線長さ")

        stru引出用.str名称 = ""
        stru引出用.sng文字サイズ = Drカレント.Item("引出線_文字サイズ")
        stru引出用.sng文字サイズ尺度 = Drカレント.Item("引出線_文字サイズ尺度")
        stru引出用.sng文字オフセット = Drカレント.Item("引出線_文字オフセット")
        stru引出用.byt矢印種類 = Drカレント.Item("引出線_矢印種類")
        stru引出用.sng矢印サイズ = Drカレント.Item("引出線_矢印サイズ")


        Adapter = New OleDb.OleDbDataAdapter( _
            "SELECT * FROM TM_ロール WHERE 図形番号 = " & lng図形番号 & ";", dbCn)

        Adapter.Fill(ds, "TM_ロール")
        ' dvロール is repointed to the TM_ロール table. Again only the first row is read, and an empty
        ' result ends the function the same way.
        dvロール.Table = ds.Tables("TM_ロール")
        If dvロール.Count = 0 Then
            Result = MsgBox("ロールテーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            Return False
        End If

        Drカレント = dvロール.Item(0)

        ' Each column is copied once into a local. bln鍔付き is read from 軸形状 and bln形状軸 from 本体内部.
        ' Some of these locals are overwritten later: the opening flags, flange numbers and inner
        ' diameter when 本体内部 is off, and bln文字使用 once a left shaft or flange is handled.
        bln左出力 = Drカレント.Item("基準点1")
        byt作図種類 = Drカレント.Item("作図種類")
        bln左半分出力 = Drカレント.Item("左半分出力")
        bln形状軸 = Drカレント.Item("本体内部")
        bln鍔付き = Drカレント.Item("軸形状")
        sng軸範囲外径 = Drカレント.Item("外径")
        sng軸範囲内径 = Drカレント.Item("内径")
        sng長さ = Drカレント.Item("長さ")

        bln短縮表示 = Drカレント.Item("短縮表示")
        sng短縮長さ = Drカレント.Item("短縮長さ")
        bytゴム巻 = Drカレント.Item("ゴム巻")
        sngゴム巻外径 = Drカレント.Item("ゴム巻径")
        sngゴム下巻径 = Drカレント.Item("ゴム下巻径")
        sngゴム巻長さ = Drカレント.Item("ゴム巻長さ")
        blnハッチング = Drカレント.Item("ハッチング")
        bln左開先 = Drカレント.Item("左開先使用")
        sng左開先外径 = Drカレント.Item("左開先径")
        sng左開先長さ = Drカレント.Item("左開先長さ")
        bln左第二段目開先使用 = Drカレント.Item("左二段目開先使用")
        sng左第二段目開先外径 = Drカレント.Item("左二段目開先径")
        sng左第二段目開先長さ = Drカレント.Item("左二段目開先長さ")
        bytL2段目角処理 = Drカレント.Item("左開先奥角処理")
        sngL2段目角幅 = Drカレント.Item("左開先奥角の大きさ")
        bytL2段目手前角処理 = Drカレント.Item("左二段目開先手前角処理")
        sng左第二段目開先手前角幅 = Drカレント.Item("左二段目開先手前角の大きさ")
        bytL角処理 = Drカレント.Item("左二段目開先奥角処理")
        sngL角幅 = Drカレント.Item("左二段目開先奥角の大きさ")
        bytG左角処理 = Drカレント.Item("中央左角処理")
        sngG角幅 = Drカレント.Item("中央左角の大きさ")
        bln右開先 = Drカレント.Item("右開先使用")
        sng右開先外径 = Drカレント.Item("右開先径")
        sng右開先長さ = Drカレント.Item("右開先長さ")
        bln右第二段目開先使用 = Drカレント.Item("右二段目開先使用")
        sng右第二段目開先外径 = Drカレント.Item("右二段目開先径")
        sng右第二段目開先長さ = Drカレント.Item("右二段目開先長さ")
        bytR2段目角処理 = Drカレント.Item("右開先奥角処理")
        sng右開先奥角幅 = Drカレント.Item("右開先奥角の大きさ")
        bytR2段目手前角処理 = Drカレント.Item("右二段目開先手前角処理")
        sng右第二段目開先手前角幅 = Drカレント.Item("右二段目開先手前角の大きさ")
        bytR角処理 = Drカレント.Item("右二段目開先奥角処理")
        sng右第二段目開先奥角の幅 = Drカレント.Item("右二段目開先奥角の大きさ")
        bytG右角処理 = Drカレント.Item("中央右角処理")
        sngG右角の幅 = Drカレント.Item("中央右角の大きさ")
        bln基準線使用 = Drカレント.Item("基準線使用")
        sng付属基準線余分長さ = Drカレント.Item("余分長さ")
        bln文字使用 = Drカレント.Item("寸法使用")
        sng寸法開始縦余分 = Drカレント.Item("寸法開始縦余分")
        sng寸法開始横余分 = Drカレント.Item("寸法開始横余分")
        sng寸法間余分 = Drカレント.Item("寸法間余分")
        bln文字引出線使用 = Drカレント.Item("バルーン使用")
        sng文字引出線間隔 = Drカレント.Item("バルーン余分")
        lng左フランジ番号 = Drカレント.Item("左フランジ番号")
        lng右フランジ番号 = Drカレント.Item("右フランジ番号")
        lng左軸番号 = Drカレント.Item("左軸番号")
        lng右軸番号 = Drカレント.Item("右軸番号")
        bytL外角 = Drカレント.Item("左外角処理")
        sngL外角の大きさ = Drカレント.Item("左外角の大きさ")
        bytL内角 = Drカレント.Item("左内角処理")
        sngL内角の大きさ = Drカレント.Item("左内角の大きさ")
        bytR外角 = Drカレント.Item("右外角処理")
        sngR外角の大きさ = Drカレント.Item("右外角の大きさ")
        bytR内角 = Drカレント.Item("右内角処理")
        sngR内角の大きさ = Drカレント.Item("右内角の大きさ")
        bytG左角2 = Drカレント.Item("ゴム巻左角処理")
        sngG左角の大きさ = Drカレント.Item("ゴム巻左角の大きさ")
        bytG右角2 = Drカレント.Item("ゴム巻右角処理")
        sngG右角の大きさ = Drカレント.Item("ゴム巻右角の大きさ")
        bln左パイプ = Drカレント.Item("溶接左パイプ")
        bln左外 = Drカレント.Item("溶接左外")
        bln左内 = Drカレント.Item("溶接左内")
        bln右パイプ = Drカレント.Item("溶接右パイプ")
        bln右外 = Drカレント.Item("溶接右外")
        bln右内 = Drカレント.Item("溶接右内")
        sng溶接半径 = Drカレント.Item("溶接半径")
        stuハッチングロール.bytパターン = Drカレント.Item("ハッチング_パターン")
        stuハッチングロール.sng角度 = Drカレント.Item("ハッチング_角度")
        stuハッチングロール.sng尺度 = Drカレント.Item("ハッチング_尺度")
        stuハッチングロール.byt下巻パターン = Drカレント.Item("下巻ハッチング_パターン")
        stuハッチングロール.sng下巻角度 = Drカレント.Item("下巻ハッチング_角度")
        stuハッチングロール.sng下巻尺度 = Drカレント.Item("下巻ハッチング_尺度")

        ' 一括寸法 is a 1-based preset number. Any positive value replaces every dimension and leader
        ' setting read above with gstu一括寸法 at index value − 1; for example, 3 selects gstu一括寸法(2).
        ' Zero keeps the table values.
        If Drカレント.Item("一括寸法") > 0 Then
            stru寸法用.sng文字サイズ = gstu一括寸法(Drカレント.Item("一括寸法") - 1).sng寸法_文字サイズ
            stru寸法用.sng文字サイズ尺度 = gstu一括寸法(Drカレント.Item("一括寸法") - 1).sng寸法_文字サイズ尺度
            stru寸法用.sng文字オフセット = gstu一括寸法(Drカレント.Item("一括寸法") - 1).sng寸法_文字オフセット
            stru寸法用.byt矢印種類 = gstu一括寸法(Drカレント.Item("一括寸法") - 1).byt寸法_矢印種類
            stru寸法用.sng寸法線延長長さ = gstu一括寸法(Drカレント.Item("一括寸法") - 1).sng寸法_寸法線延長長さ
            stru寸法用.sng矢印サイズ = gstu一括寸法(Drカレント.Item("一括寸法") - 1).sng寸法_矢印サイズ
            stru寸法用.sng起点オフセット = gstu一括寸法(Drカレント.Item("一括寸法") - 1).sng寸法_起点オフセット
            stru寸法用.sng延長線長さ = gstu一括寸法(Drカレント.Item("一括寸法") - 1).sng寸法_延長線長さ

            stru引出用.sng文字サイズ = gstu一括寸法(Drカレント.Item("一括寸法") - 1).sng引出線_文字サイズ
            stru引出用.sng文字サイズ尺度 = gstu一括寸法(Drカレント.Item("一括寸法") - 1).sng引出線_文字サイズ尺度
            stru引出用.sng文字オフセット = gstu一括寸法(Drカレント.Item("一括寸法") - 1).sng引出線_文字オフセット
            stru引出用.byt矢印種類 = gstu一括寸法(Drカレント.Item("一括寸法") - 1).byt引出線_矢印種類
            stru引出用.sng矢印サイズ = gstu一括寸法(Drカレント.Item("一括寸法") - 1).sng引出線_矢印サイズ
        End If

        '** 軸用 ***********************************************************************************
        '********************************************************************************************
        stru軸チェック.Initialize()
        str左右 = ""
        str左右2 = ""
        ' First cancel check. SleepWait(0), plus DoEvents when GetInputState reports pending
        ' keyboard or mouse input, lets a cancel click set gblnキャンセル before any drawing starts.
        SleepWait(0)
        If GetInputState() <> 0 Then
            System.Windows.Forms.Application.DoEvents()
        End If
        If gblnキャンセル = True Then
            Return False
        End If

        '左右軸の向き指定
        If bln左出力 = True Then
            ' int向き is −1 when 基準点1 is set, which puts the view centre to the left of sng基準X;
            ' otherwise the centre goes to the right.
            int向き = -1
        Else
            int向き = 1
        End If

        ' bytゴム巻位置 is 1 when the rubber covers exactly the roll length. It is 2 when the rubber is
        ' longer and equals the flanged face length, otherwise 0. It is passed on as ゴム巻位置.
        If bytゴム巻 <> gconゴム巻_無し Then
            If sngゴム巻長さ = sng長さ Then
                bytゴム巻位置 = 1
            Else
                If sngゴム巻長さ > sng長さ And sngゴム巻長さ = stuロールチェック.sng鍔付き面長 Then
                    bytゴム巻位置 = 2
                Else
                    bytゴム巻位置 = 0
                End If
            End If
        Else
            bytゴム巻位置 = 0
        End If


        ' bln軸 is True only when 本体内部 is set and 軸形状 is cleared. It is passed as blnシャフト and
        ' forces the flange's bln軸有り to False.
        bln軸 = False

        If bln形状軸 = True Then
            If bln鍔付き = False Then
                bln軸 = True
            End If
        Else
            '軸形状を構成していない場合

            '軸形状への取り合い部の処理をリセット
            bln左開先 = False
            ' Without 本体内部 the roll is treated as one piece. Both openings and both flange numbers
            ' are dropped and the inner diameter becomes 0, so the later inner-circle test draws a
            ' zero-size circle. The shaft check also receives bln一体成型 True.
            bln右開先 = False
            lng左フランジ番号 = 0
            lng右フランジ番号 = 0
            sng軸範囲内径 = 0

        End If

        ' Example: sng基準X 100 and 正面基準までの幅 250 give a centre X of 100 − 250 = −150 when 基準点1 is
        ' set, and 350 when it is not. Y stays at sng基準Y.
        sng基準点正面基準点X = sng基準X + int向き * stuロールチェック.sng正面基準までの幅
        sng基準点正面基準点Y = sng基準Y

        ' Zero in both means no accessory span yet. Each later "only outside the span" test treats
        ' a maximum of 0 as "draw everything".
        sng軸範囲内最大径 = 0
        sng軸範囲内最小径 = 0

        ' Only the left shaft and flange appear in this view. The shaft is handled first so that
        ' its span can be passed to the flange as the area it need not draw again.
        If lng左フランジ番号 > 0 Or lng左軸番号 > 0 Then
            If lng左軸番号 > 0 Then
                ' The check gets the roll diameters, the left opening, the overall maximum
                ' diameter from stuロールチェック, and "左" to add to error messages.
                stru軸チェック.sngロール外径 = sng軸範囲外径
                stru軸チェック.sngロール内径 = sng軸範囲内径
                stru軸チェック.blnロール開先使用 = bln左開先
                stru軸チェック.sngロール開先径 = sng左開先外径
                stru軸チェック.sngロール開先長さ = sng左開先長さ
                stru軸チェック.sngロール最大径 = stuロールチェック.sng最大径
                stru軸チェック.strエラー場所 = stuロールチェック.strエラー場所
                stru軸チェック.strエラー付加 = "左"

                stru軸チェック.bln付属出力 = True
                stru軸チェック.bln付属寸法出力 = bln文字使用
                stru軸チェック.bln付属基準線出力 = bln基準線使用
                stru軸チェック.sng付属基準線余分長さ = sng付属基準線余分長さ
                stru軸チェック.sng寸法開始縦余分 = sng寸法開始縦余分
                stru軸チェック.sng寸法開始横余分 = sng寸法開始横余分
                ' The inner horizontal margin is half the outer one; for example, 寸法開始横余分 10 gives
                ' 5.
                stru軸チェック.sng寸法開始内横余分 = sng寸法開始横余分 * 0.5
                stru軸チェック.sng寸法間余分 = sng寸法間余分

                ' bln左軸 is the inverse of bln左出力. The flange below uses the same inversion for
                ' bln左フランジ.
                If bln左出力 = True Then
                    stru軸チェック.bln左軸 = False
                Else
                    stru軸チェック.bln左軸 = True
                End If

                stru軸チェック.blnバルーン使用 = bln文字引出線使用

                stru軸チェック.sng上項目寸法位置 = stuロールチェック.sng左軸上項目寸法位置
                stru軸チェック.sng上小計寸法位置 = stuロールチェック.sng左軸上小計寸法位置
                stru軸チェック.sng下小計寸法位置 = stuロールチェック.sng左軸下小計寸法位置
                stru軸チェック.sng下項目寸法位置 = stuロールチェック.sng左軸下項目寸法位置
                stru軸チェック.bytゴム巻位置 = bytゴム巻位置
                stru軸チェック.sngゴム巻径 = sngゴム巻外径

                stru軸チェック.blnシャフト = bln軸

                ' With a left flange, fitting (ハメ使用) is off and フランジ有り is on. A dimension
                ' avoidance window is computed only when 左フランジ外寸法補正 is nonzero; otherwise both
                ' widths are 0.
                If lng左フランジ番号 > 0 Then
                    stru軸チェック.blnハメ使用 = False
                    stru軸チェック.blnフランジ有り = True
                    If stuロールチェック.sng左フランジ外寸法補正 = 0 Then
                        stru軸チェック.sng寸法回避開始幅 = 0
                        stru軸チェック.sng寸法回避終了幅 = 0
                    Else
                        ' The window runs from 左軸横補正 − 左フランジ横補正, less the outer correction and
                        ' 寸法間余分 at its start and plus 寸法間余分 at its end. It is then widened on each
                        ' side by half of (text offset + text size). Example: 50, 10, 20, 5 with
                        ' offset 1 and size 3.5 gives 15 − 2.25 = 12.75 and 45 + 2.25 = 47.25.
                        stru軸チェック.sng寸法回避開始幅 = stuロールチェック.sng左軸横補正 - stuロールチェック.sng左フランジ横補正 - stuロールチェック.sng左フランジ外寸法補正 - sng寸法間余分
                        stru軸チェック.sng寸法回避終了幅 = stuロールチェック.sng左軸横補正 - stuロールチェック.sng左フランジ横補正 + sng寸法間余分
                        stru軸チェック.sng寸法回避開始幅 = stru軸チェック.sng寸法回避開始幅 - (stru寸法用.sng文字オフセット + stru寸法用.sng文字サイズ) * 0.5
                        stru軸チェック.sng寸法回避終了幅 = stru軸チェック.sng寸法回避終了幅 + (stru寸法用.sng文字オフセット + stru寸法用.sng文字サイズ) * 0.5
                    End If
                Else
                    ' Without a flange, ハメ使用 follows bln形状軸.
                    stru軸チェック.blnハメ使用 = bln形状軸
                    stru軸チェック.blnフランジ有り = False
                End If
                ' bln一体成型 is the inverse of bln形状軸.
                If bln形状軸 = False Then
                    stru軸チェック.bln一体成型 = True
                Else
                    stru軸チェック.bln一体成型 = False
                End If
                ' A failed check ends the function with False before the shaft is drawn.
                blnRet = 軸チェック(lng左軸番号, stru軸チェック)
                If blnRet = False Then
                    Return False
                End If

                blnRet = 軸出力_正面(LthWnd, sng基準点正面基準点X, sng基準点正面基準点Y, lng左軸番号, stru軸チェック)

                If GetInputState() <> 0 Then
                    System.Windows.Forms.Application.DoEvents()
                End If
                If gblnキャンセル = True Then
                    Return False
                End If


                ' The largest and smallest diameters read back from stru軸チェック become the span the
                ' shaft has already drawn. Later roll geometry inside this span is not drawn
                ' again.
                sng軸範囲内最大径 = stru軸チェック.sng最大径
                sng軸範囲内最小径 = stru軸チェック.sng最小径

            End If

            If lng左フランジ番号 > 0 Then

                stru鍔チェック.sngロール外径 = sng軸範囲外径
                stru鍔チェック.sngロール内径 = sng軸範囲内径
                stru鍔チェック.blnロール開先使用 = bln左開先
                stru鍔チェック.sngロール開先径 = sng左開先外径
                stru鍔チェック.sngロール開先長さ = sng左開先長さ
                stru鍔チェック.sngロール最大径 = stuロールチェック.sng最大径
                stru鍔チェック.strエラー場所 = stuロールチェック.strエラー場所
                stru鍔チェック.strエラー付加 = "左"

                stru鍔チェック.bln付属出力 = True
                stru鍔チェック.bln付属寸法出力 = bln文字使用
                stru鍔チェック.bln付属基準線出力 = bln基準線使用
                stru鍔チェック.sng付属基準線余分長さ = sng付属基準線余分長さ
                stru鍔チェック.sng寸法開始縦余分 = sng寸法開始縦余分
                stru鍔チェック.sng寸法開始横余分 = sng寸法開始横余分
                stru鍔チェック.sng寸法開始内横余分 = sng寸法開始横余分 * 0.5
                stru鍔チェック.sng寸法間余分 = sng寸法間余分
                ' The shaft's span is passed as the no-output range for the flange. When there is
                ' no shaft, both values are still 0.
                stru鍔チェック.sng出力無し範囲外径 = sng軸範囲内最大径
                stru鍔チェック.sng出力無し範囲内径 = sng軸範囲内最小径

                If bln左出力 = True Then
                    stru鍔チェック.bln左フランジ = False
                Else
                    stru鍔チェック.bln左フランジ = True
                End If

                ' bln軸有り is True only when a left shaft number exists and bln軸 is False.
                If (lng左軸番号 = 0) Or (bln軸 = True) Then
                    stru鍔チェック.bln軸有り = False
                Else
                    stru鍔チェック.bln軸有り = True
                End If

                ' The check runs before the dimension position fields below are filled in, and a
                ' failure ends the function with False.
                blnRet = フランジチェック(lng左フランジ番号, stru鍔チェック)

                If blnRet = False Then
                    Return False
                End If
                stru鍔チェック.sng上鍔長さ寸法位置 = stuロールチェック.sngフランジ上鍔長さ寸法位置
                stru鍔チェック.sng上余り長さ寸法位置 = stuロールチェック.sng左フランジ上余り長さ寸法位置

                stru鍔チェック.sng上項目寸法位置 = stuロールチェック.sng左フランジ上項目寸法位置
                stru鍔チェック.sng下項目寸法位置 = stuロールチェック.sngフランジ下項目寸法位置
                stru鍔チェック.sng内寸法補正 = stuロールチェック.sng左フランジ内寸法補正
                stru鍔チェック.sng端面軸径 = stuロールチェック.sng左フランジ軸径
                stru鍔チェック.sng内径寸法位置 = stuロールチェック.sng左フランジ内径寸法位置
                stru鍔チェック.sng2段目内径寸法位置 = stuロールチェック.sng左フランジ2段目内径寸法位置
                stru鍔チェック.sng中繰り径寸法位置 = stuロールチェック.sng左フランジ中繰り径寸法位置
                stru鍔チェック.bytゴム巻位置 = bytゴム巻位置
                stru鍔チェック.sngゴム巻径 = sngゴム巻外径

                blnRet = フランジ出力_正面(LthWnd, sng基準点正面基準点X, sng基準点正面基準点Y, lng左フランジ番号, stru鍔チェック)

                If GetInputState() <> 0 Then
                    System.Windows.Forms.Application.DoEvents()
                End If

                If gblnキャンセル = True Then
                    Return False
                End If

                ' Merges the flange span into the shaft span. The maximum keeps the larger
                ' diameter; a minimum of 0 counts as unset. Example: shaft 40..120 and flange
                ' 30..160 give 30..160. With no shaft, the flange span is taken as it is.
                If sng軸範囲内最大径 < stru鍔チェック.sng最大径 Then
                    sng軸範囲内最大径 = stru鍔チェック.sng最大径
                End If

                If sng軸範囲内最小径 = 0 Or sng軸範囲内最小径 > stru鍔チェック.sng最小径 Then
                    sng軸範囲内最小径 = stru鍔チェック.sng最小径
                End If
            End If
            ' Once a left shaft or flange is present, the roll's own PCD dimensions and hole
            ' leaders are turned off. The accessories have already received the earlier value as
            ' bln付属寸法出力.
            bln文字使用 = False
        End If

        ' sng寸法文字高さ is the text size plus the offset. It is the step between stacked PCD
        ' dimensions and part of the first dimension's distance from the outline.
        sng寸法文字高さ = stru寸法用.sng文字サイズ + stru寸法用.sng文字オフセット
        ' Example: text size 3.5, size scale 1 and offset 1 give (7 + 3.3) × 1 + 1 = 11.3.
        sngバルーン直径 = (stru寸法用.sng文字サイズ * 2 + 3.3) * stru寸法用.sng文字サイズ尺度 + stru寸法用.sng文字オフセット

        ' Cancel check before the first command is sent.
        SleepWait(0)
        If GetInputState() <> 0 Then
            System.Windows.Forms.Application.DoEvents()
        End If
        If gblnキャンセル = True Then
            Return False
        End If


        ' The dimension style is set first and byt文字 = 0 records it. Later code changes style only
        ' when byt文字 differs (0 for dimension, 1 for leader), which avoids resending settings. The
        ' three calls must all succeed, in this order, or the function ends.
        If bln文字使用 = True Then
            blnRet = 文字スタイル設定(LthWnd, gconスタイル_寸法)
            If blnRet = False Then
                Return False
            End If
            blnRet = 設定出力_寸法サブ(LthWnd)
            If blnRet = False Then
                Return False
            End If
            blnRet = 設定出力_寸法(LthWnd, stru寸法用, 設定出力寸法_寸法)
            If blnRet = False Then
                Return False
            End If

            byt文字 = 0
        End If

        ' frmダミー stays shown while commands are sent, and every exit from here on closes it.
        Dim frm As New frmダミー
        frm.Show()

        ' Optional figure-line layer and linetype scale. All numbers sent use "0.####", so up to
        ' four decimals are kept.
        If gstuオプション.bln図形線レイヤー使用 Then
            strcom = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
            MSG送信(LthWnd, strcom)
            strcom = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
            MSG送信(LthWnd, strcom)
        End If

        ' Each circle is sent as its centre and then a point straight above it at half the
        ' diameter. A circle is drawn only when no span exists or its diameter lies outside the
        ' span. Example: with span 40..120, an outer diameter of 150 is drawn and an inner
        ' diameter of 60 is skipped.
        If sng軸範囲内最大径 = 0 Or sng軸範囲外径 > sng軸範囲内最大径 Or sng軸範囲外径 < sng軸範囲内最小径 Then
            strcom = "_CIRCLE " & sng基準点正面基準点X.ToString("0.####") _
                            & "," & sng基準点正面基準点Y.ToString("0.####") & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & (sng基準点正面基準点Y + sng軸範囲外径 * 0.5).ToString("0.####") & vbCr
            MSG送信(LthWnd, strcom)
        End If

        If sng軸範囲内最大径 = 0 Or sng軸範囲内径 > sng軸範囲内最大径 Or sng軸範囲内径 < sng軸範囲内最小径 Then
            strcom = "_CIRCLE" & vbCr & sng基準点正面基準点X.ToString("0.####") _
                            & "," & sng基準点正面基準点Y.ToString("0.####") & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & (sng基準点正面基準点Y + sng軸範囲内径 * 0.5).ToString("0.####") & vbCr
            MSG送信(LthWnd, strcom)
        End If

        ' The second-stage left opening circle is nested here, so it needs 左開先使用 as well as its
        ' own flag and span test.
        If bln左開先 = True And (sng軸範囲内最大径 = 0 Or sng左開先外径 > sng軸範囲内最大径 Or sng左開先外径 < sng軸範囲内最小径) Then
            strcom = "_CIRCLE " & sng基準点正面基準点X.ToString("0.####") _
                            & "," & sng基準点正面基準点Y.ToString("0.####") & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & (sng基準点正面基準点Y + sng左開先外径 * 0.5).ToString("0.####") & vbCr
            MSG送信(LthWnd, strcom)

            If bln左第二段目開先使用 = True And (sng軸範囲内最大径 = 0 Or sng左第二段目開先外径 > sng軸範囲内最大径 Or sng左第二段目開先外径 < sng軸範囲内最小径) Then
                strcom = "_CIRCLE " & sng基準点正面基準点X.ToString("0.####") _
                        & "," & sng基準点正面基準点Y.ToString("0.####") & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & (sng基準点正面基準点Y + sng左第二段目開先外径 * 0.5).ToString("0.####") & vbCr
                MSG送信(LthWnd, strcom)
            End If
        End If

        ' Rubber circles use the same span test. The underlayer circle is added only for
        ' gconゴム巻_二重, and the hatching below is skipped along with the outer rubber circle.
        If bytゴム巻 <> gconゴム巻_無し And (sng軸範囲内最大径 = 0 Or sngゴム巻外径 > sng軸範囲内最大径 Or sngゴム巻外径 < sng軸範囲内最小径) Then
            strcom = "_CIRCLE" & vbCr & sng基準点正面基準点X.ToString("0.####") _
                            & "," & sng基準点正面基準点Y.ToString("0.####") & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & (sng基準点正面基準点Y + sngゴム巻外径 * 0.5).ToString("0.####") & vbCr
            MSG送信(LthWnd, strcom)

            If bytゴム巻 = gconゴム巻_二重 Then
                strcom = "_CIRCLE" & vbCr & sng基準点正面基準点X.ToString("0.####") _
                                & "," & sng基準点正面基準点Y.ToString("0.####") & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & (sng基準点正面基準点Y + sngゴム下巻径 * 0.5).ToString("0.####") & vbCr
                MSG送信(LthWnd, strcom)
            End If

            ' The hatch is an annulus between the rubber outer circle and sngハッチ内径, which is the
            ' underlayer when there are two layers, else the roll outer diameter. Each boundary is
            ' a 359.9-degree polyline arc closed with CL, since one arc segment cannot sweep a
            ' full 360. Two nested loops leave the centre unhatched.
            If blnハッチング = True Then
                If bytゴム巻 = gconゴム巻_二重 Then
                    sngハッチ内径 = sngゴム下巻径
                Else
                    sngハッチ内径 = sng軸範囲外径
                End If
                ' gbln2007以降 selects the -HATCH form, which answers P and W prompts and ends with
                ' one extra return. The other form goes straight to pattern, scale and angle, with
                ' an empty answer before N. Both trace the same two closed boundaries.
                If gbln2007以降 = True Then
                    strcom = "-HATCH" & vbCr & "P" & vbCr & gstrハッチング出力(stuハッチングロール.bytパターン) _
                                                & vbCr & stuハッチングロール.sng尺度.ToString("0.####") & vbCr & stuハッチングロール.sng角度.ToString("0.####") _
                                                & vbCr & "W" & vbCr & "N" & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & (sng基準点正面基準点Y + sngゴム巻外径 * 0.5).ToString("0.####") _
                                                & vbCr & "A" & vbCr & "CE" & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & sng基準点正面基準点Y.ToString("0.####") _
                                                & vbCr & "A" & vbCr & "359.9" & vbCr & "CL" & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & (sng基準点正面基準点Y + sngハッチ内径 * 0.5).ToString("0.####") _
                                                & vbCr & "A" & vbCr & "CE" & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & sng基準点正面基準点Y.ToString("0.####") _
                                                & vbCr & "A" & vbCr & "359.9" & vbCr & "CL" & vbCr & vbCr & vbCr
                Else
                    strcom = "_HATCH" & vbCr & gstrハッチング出力(stuハッチングロール.bytパターン) _
                                                & vbCr & stuハッチングロール.sng尺度.ToString("0.####") & vbCr & stuハッチングロール.sng角度.ToString("0.####") _
                                                & vbCr & vbCr & "N" & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & (sng基準点正面基準点Y + sngゴム巻外径 * 0.5).ToString("0.####") _
                                                & vbCr & "A" & vbCr & "CE" & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & sng基準点正面基準点Y.ToString("0.####") _
                                                & vbCr & "A" & vbCr & "359.9" & vbCr & "CL" & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & (sng基準点正面基準点Y + sngハッチ内径 * 0.5).ToString("0.####") _
                                                & vbCr & "A" & vbCr & "CE" & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & sng基準点正面基準点Y.ToString("0.####") _
                                                & vbCr & "A" & vbCr & "359.9" & vbCr & "CL" & vbCr & vbCr
                End If
                MSG送信(LthWnd, strcom)

                ' With two layers, a second hatch uses the 下巻 pattern, scale and angle. It fills
                ' the ring between the underlayer circle and the roll outer diameter, so the two
                ' hatches do not overlap.
                If bytゴム巻 = gconゴム巻_二重 Then
                    If gbln2007以降 = True Then
                        strcom = "-HATCH" & vbCr & "P" & vbCr & gstrハッチング出力(stuハッチングロール.byt下巻パターン) _
                                                    & vbCr & stuハッチングロール.sng下巻尺度.ToString("0.####") & vbCr & stuハッチングロール.sng下巻角度.ToString("0.####") _
                                                    & vbCr & "W" & vbCr & "N" & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & (sng基準点正面基準点Y + sngゴム下巻径 * 0.5).ToString("0.####") _
                                                    & vbCr & "A" & vbCr & "CE" & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & sng基準点正面基準点Y.ToString("0.####") _
                                                    & vbCr & "A" & vbCr & "359.9" & vbCr & "CL" & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & (sng基準点正面基準点Y + sng軸範囲外径 * 0.5).ToString("0.####") _
                                                    & vbCr & "A" & vbCr & "CE" & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & sng基準点正面基準点Y.ToString("0.####") _
                                                    & vbCr & "A" & vbCr & "359.9" & vbCr & "CL" & vbCr & vbCr & vbCr
                    Else
                        strcom = "_HATCH" & vbCr & gstrハッチング出力(stuハッチングロール.byt下巻パターン) _
                                                    & vbCr & stuハッチングロール.sng下巻尺度.ToString("0.####") & vbCr & stuハッチングロール.sng下巻角度.ToString("0.####") _
                                                    & vbCr & vbCr & "N" & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & (sng基準点正面基準点Y + sngゴム下巻径 * 0.5).ToString("0.####") _
                                                    & vbCr & "A" & vbCr & "CE" & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & sng基準点正面基準点Y.ToString("0.####") _
                                                    & vbCr & "A" & vbCr & "359.9" & vbCr & "CL" & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & (sng基準点正面基準点Y + sng軸範囲外径 * 0.5).ToString("0.####") _
                                                    & vbCr & "A" & vbCr & "CE" & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & sng基準点正面基準点Y.ToString("0.####") _
                                                    & vbCr & "A" & vbCr & "359.9" & vbCr & "CL" & vbCr & vbCr
                    End If
                    MSG送信(LthWnd, strcom)
                End If
            End If
        End If

        ' Cancel check; frm is already open here, so it is closed before returning.
        SleepWait(0)
        If GetInputState() <> 0 Then
            System.Windows.Forms.Application.DoEvents()
        End If

        If gblnキャンセル = True Then
            frm.Close()
            Return False
        End If

        bytネジカウント = 0

        ' Hole rows are sorted by PCD, ascending. Later steps rely on equal PCDs being adjacent so
        ' that each PCD centre circle and each PCD dimension is drawn once.
        Adapter = New OleDb.OleDbDataAdapter( _
            "SELECT * FROM TM_ロール穴 WHERE 図形番号 = " & lng図形番号 & ";", dbCn)

        Adapter.Fill(ds, "TM_ロール穴")
        dvロール穴.Table = ds.Tables("TM_ロール穴")
        dvロール穴.Sort = "PCD"
        If dvロール穴.Count > 0 Then
            Dim Lngsub As Long

            ' Each row is copied into stru軸用 at bytネジカウント, which ends as the number of rows read.
            For Lngsub = 0 To dvロール穴.Count - 1
                Drカレント = dvロール穴.Item(Lngsub)
                With stru軸用(bytネジカウント)
                    .int番号 = Drカレント.Item("番号")
                    .bln向き = Drカレント.Item("向き")
                    .sngPCD = Drカレント.Item("PCD")

                    .byt穴数 = Drカレント.Item("穴数")
                    .sng開始角度 = Drカレント.Item("開始角度")
                    .byt種類 = Drカレント.Item("種類")
                    .byt形状 = Drカレント.Item("形状")

                    .byt基準サイズ = Drカレント.Item("基準サイズ")
                    .sng数値1 = Drカレント.Item("数値1")
                    .sng数値2 = Drカレント.Item("数値2")
                    .sng数値3 = Drカレント.Item("数値3")

                    .sng数値4 = Drカレント.Item("数値4")
                    .bytピッチ表記 = Drカレント.Item("ピッチ表記")
                    .bytピッチ選択 = Drカレント.Item("ピッチ選択")
                    .bytネジ方向表記 = Drカレント.Item("ネジ方向表記")

                    ' A centre hole is forced to PCD 0 and a single hole, which puts it at the
                    ' view centre. It then gets no radial centre line and no PCD dimension.
                    If .byt種類 = gcon穴_センター穴 Then
                        .sngPCD = 0
                        .byt穴数 = 1
                    End If
                End With

                bytネジカウント += 1
            Next
        End If

        If bytネジカウント > 0 Then
            Dim bytバルーンカウント As Byte, bytj As Byte, bytk As Byte
            Dim bln象限取得 As Boolean
            Dim bln裏出力 As Boolean
            Dim bln表出力 As Boolean
            Dim sng引出角度 As Single
            Dim bln面取有 As Boolean
            Dim byt象限 As Byte
            Dim bln軸範囲外 As Boolean
            Dim bln幅一致 As Boolean
            Dim sng文字径1 As Single, sng文字径2 As Single, sngネジ外径 As Single, sng面取り As Single
            Dim sng穴角度 As Single, sng円座標 As Single, sng右座標 As Single, sng左座標 As Single
            Dim sng左上X As Single, sng左上Y As Single, sng左下X As Single, sng左下Y As Single
            Dim sng右下X As Single, sng右下Y As Single, sng右上X As Single, sng右上Y As Single
            Dim sng引出間隔 As Single, sng文字配置の開始X As Single

            ' bytバルーンカウント counts the rows collected for dimensions and leaders. sng最大バルーン径 holds
            ' the last PCD whose centre circle was drawn.
            bytバルーンカウント = 0
            sng最大バルーン径 = 0
            bytk = 0

            Do While bytk < bytネジカウント

                ' For each type, sng文字径1 is the first circle diameter and sng文字径2 a second circle
                ' drawn only while bln裏出力 stays True. sngネジ外径 is used for the span test and the
                ' centre-line length. When bln表出力 becomes False, the row is skipped.
                bln表出力 = True
                bln裏出力 = True
                bln面取有 = False
                Select Case stru軸用(bytk).byt種類
                    Case gcon穴_ネジ穴, gcon穴_貫通ネジ穴
                        sng文字径1 = stru軸用(bytk).sng数値1
                        sng文字径2 = stru軸用(bytk).sng数値2
                        sngネジ外径 = sng文字径1
                        ' A blind tapped hole with 向き True is not drawn; a through tapped hole is
                        ' drawn in either direction.
                        If stru軸用(bytk).bln向き = True And stru軸用(bytk).byt種類 = gcon穴_ネジ穴 Then
                            bln表出力 = False
                        End If

                    ' Drilled holes draw one circle of 数値1. A blind drilled hole with 向き True is
                    ' skipped.
                    Case gcon穴_下穴, gcon穴_貫通穴
                        sng文字径1 = stru軸用(bytk).sng数値1
                        sngネジ外径 = stru軸用(bytk).sng数値1
                        bln裏出力 = False
                        If stru軸用(bytk).bln向き = True And stru軸用(bytk).byt種類 = gcon穴_下穴 Then
                            bln表出力 = False
                        End If

                    ' Counterbore: 向き False draws 数値1 and 数値3; 向き True draws only 数値3.
                    Case gcon穴_沈め穴
                        If stru軸用(bytk).bln向き = False Then
                            sng文字径1 = stru軸用(bytk).sng数値1
                            sng文字径2 = stru軸用(bytk).sng数値3
                        Else
                            sng文字径1 = stru軸用(bytk).sng数値3
                            bln裏出力 = False
                        End If
                        sngネジ外径 = sng文字径1

                    ' 向き False draws 数値2 and 数値3; 向き True draws only 数値3.
                    Case gcon穴_皿ビス沈め穴
                        If stru軸用(bytk).bln向き = False Then
                            sng文字径1 = stru軸用(bytk).sng数値2
                            sng文字径2 = stru軸用(bytk).sng数値3
                        Else
                            sng文字径1 = stru軸用(bytk).sng数値3
                            bln裏出力 = False
                        End If
                        sngネジ外径 = sng文字径1
                    ' 向き False draws 数値1 and 数値2, plus a 数値4 circle inside the hole loop. 向き True
                    ' draws only 数値4.
                    Case gcon穴_テーパプラグ
                        If stru軸用(bytk).bln向き = False Then
                            sng文字径1 = stru軸用(bytk).sng数値1
                            sng文字径2 = stru軸用(bytk).sng数値2
                        Else
                            sng文字径1 = stru軸用(bytk).sng数値4
                            bln裏出力 = False
                        End If
                        sngネジ外径 = sng文字径1
                    ' Centre holes draw 数値1 and 数値2. Type B adds a third circle whose diameter is
                    ' picked by 基準サイズ from the fixed list below. A centre hole with 向き True is not
                    ' drawn.
                    Case gcon穴_センター穴
                        sng文字径1 = stru軸用(bytk).sng数値1
                        sng文字径2 = stru軸用(bytk).sng数値2
                        sngネジ外径 = sng文字径1
                        If stru軸用(bytk).byt形状 = gconセンター穴型_B Then
                            Select Case stru軸用(bytk).byt基準サイズ
                                Case 0
                                    sng面取り = 2.12
                                Case 1
                                    sng面取り = 2.65
                                Case 2
                                    sng面取り = 3.35
                                Case 3
                                    sng面取り = 4.25
                                Case 4
                                    sng面取り = 5.3
                                Case 5
                                    sng面取り = 6.7
                                Case 6
                                    sng面取り = 8.5
                                Case 7
                                    sng面取り = 10.6
                                Case 8
                                    sng面取り = 13.2
                                Case 9
                                    sng面取り = 17
                                Case 10
                                    sng面取り = 21.2
                            End Select

                            bln面取有 = True

                        End If
                        If stru軸用(bytk).bln向き = True Then
                            bln表出力 = False
                        End If
                End Select

                ' A row is drawn only if PCD + hole diameter exceeds the span maximum, or PCD −
                ' hole diameter is below the span minimum. Example: with span 40..120, PCD 100 and
                ' hole 10 give 110 and 90, both inside, so the row stays hidden. With no span, the
                ' maximum is 0 and every row passes.
                If bln表出力 = True And (stru軸用(bytk).sngPCD + sngネジ外径 > sng軸範囲内最大径 Or stru軸用(bytk).sngPCD - sngネジ外径 < sng軸範囲内最小径) Then

                    bytj = 0
                    Do While bytj < stru軸用(bytk).byt穴数
                        ' Holes are spaced evenly from 開始角度 and wrapped once past 360. Example: 4
                        ' holes starting at 350 give 80 for j = 1 (90 + 350 = 440 → 80).
                        sng穴角度 = 360 * bytj / stru軸用(bytk).byt穴数
                        sng穴角度 = sng穴角度 + stru軸用(bytk).sng開始角度
                        If sng穴角度 >= 360 Then
                            sng穴角度 = sng穴角度 - 360
                        End If
                        sng円座標 = stru軸用(bytk).sngPCD * 0.5

                        ' The hole centre sits on the PCD circle at sng穴角度. 平面穴出力 always receives
                        ' the view centre, the span radii, this centre, the circle radius and the
                        ' PCD radius. The first circle is always drawn; the others depend on the
                        ' flags.
                        sng左上X = sng基準点正面基準点X + sng円座標 * Math.Cos(sng穴角度 * gconラジアンへ変換)
                        sng左上Y = sng基準点正面基準点Y + sng円座標 * Math.Sin(sng穴角度 * gconラジアンへ変換)

                        平面穴出力(LthWnd, sng基準点正面基準点X, sng基準点正面基準点Y, sng軸範囲内最大径 * 0.5, sng軸範囲内最小径 * 0.5, sng左上X, sng左上Y, sng文字径1 * 0.5, stru軸用(bytk).sngPCD * 0.5)
                        If bln裏出力 = True Then
                            平面穴出力(LthWnd, sng基準点正面基準点X, sng基準点正面基準点Y, sng軸範囲内最大径 * 0.5, sng軸範囲内最小径 * 0.5, sng左上X, sng左上Y, sng文字径2 * 0.5, stru軸用(bytk).sngPCD * 0.5)
                        End If
                        If bln面取有 = True Then
                            平面穴出力(LthWnd, sng基準点正面基準点X, sng基準点正面基準点Y, sng軸範囲内最大径 * 0.5, sng軸範囲内最小径 * 0.5, sng左上X, sng左上Y, sng面取り * 0.5, stru軸用(bytk).sngPCD * 0.5)
                        End If
                        If stru軸用(bytk).byt種類 = gcon穴_テーパプラグ And stru軸用(bytk).bln向き = False Then
                            平面穴出力(LthWnd, sng基準点正面基準点X, sng基準点正面基準点Y, sng軸範囲内最大径 * 0.5, sng軸範囲内最小径 * 0.5, sng左上X, sng左上Y, stru軸用(bytk).sng数値4 * 0.5, stru軸用(bytk).sngPCD * 0.5)
                        End If

                        ' The radial centre line runs from PCD/2 − r − 余分 to PCD/2 + r + 余分, where
                        ' r is half the hole diameter. This first case handles an inner end
                        ' outside the span. If the line crosses the span minimum, its outer end is
                        ' clipped there; otherwise it lies wholly outside, and bln軸範囲外 stops a
                        ' second draw.
                        bln軸範囲外 = False

                        sng円座標 = stru軸用(bytk).sngPCD * 0.5 - sngネジ外径 * 0.5 - sng付属基準線余分長さ
                        If sng円座標 > sng軸範囲内最大径 * 0.5 Or sng円座標 < sng軸範囲内最小径 * 0.5 Then
                            sng左下X = sng基準点正面基準点X + sng円座標 * Math.Cos(sng穴角度 * gconラジアンへ変換)
                            sng左下Y = sng基準点正面基準点Y + sng円座標 * Math.Sin(sng穴角度 * gconラジアンへ変換)

                            sng右座標 = stru軸用(bytk).sngPCD * 0.5 + sngネジ外径 * 0.5 + sng付属基準線余分長さ
                            If sng円座標 < sng軸範囲内最小径 * 0.5 And sng右座標 > sng軸範囲内最小径 * 0.5 Then
                                sng右座標 = sng軸範囲内最小径 * 0.5
                            Else
                                bln軸範囲外 = True
                            End If

                            sng右下X = sng基準点正面基準点X + sng右座標 * Math.Cos(sng穴角度 * gconラジアンへ変換)
                            sng右下Y = sng基準点正面基準点Y + sng右座標 * Math.Sin(sng穴角度 * gconラジアンへ変換)

                            If bln基準線使用 = True Then
                                If stru軸用(bytk).sngPCD > 0 Then
                                    ' Lines at exactly 0, 90, 180 or 270 degrees are skipped
                                    ' because they lie on the centre cross drawn at the end.
                                    Select Case sng穴角度
                                        Case 0
                                        Case 90
                                        Case 180
                                        Case 270
                                        Case Else
                                            基準線出力(LthWnd, gcon基準線_直線, sng左下X, sng左下Y, sng右下X, sng右下Y, 0, 0)
                                    End Select
                                End If
                            End If
                        End If

                        ' Second case: when the outer end is outside the span, an inner end lying
                        ' inside is raised to the span maximum. Example: span radii 20..60, PCD
                        ' radius 62, r 5, 余分 3 give 54..70, drawn as 60..70. A line crossing the
                        ' whole span is drawn in two pieces.
                        If bln軸範囲外 = False Then
                            sng右座標 = stru軸用(bytk).sngPCD * 0.5 + sngネジ外径 * 0.5 + sng付属基準線余分長さ
                            If sng右座標 > sng軸範囲内最大径 * 0.5 Or sng右座標 < sng軸範囲内最小径 * 0.5 Then
                                sng右下X = sng基準点正面基準点X + sng右座標 * Math.Cos(sng穴角度 * gconラジアンへ変換)
                                sng右下Y = sng基準点正面基準点Y + sng右座標 * Math.Sin(sng穴角度 * gconラジアンへ変換)

                                sng左座標 = stru軸用(bytk).sngPCD * 0.5 - sngネジ外径 * 0.5 - sng付属基準線余分長さ
                                If sng右座標 > sng軸範囲内最大径 * 0.5 And sng左座標 < sng軸範囲内最大径 * 0.5 Then
                                    sng左座標 = sng軸範囲内最大径 * 0.5
                                End If
                                sng左下X = sng基準点正面基準点X + sng左座標 * Math.Cos(sng穴角度 * gconラジアンへ変換)
                                sng左下Y = sng基準点正面基準点Y + sng左座標 * Math.Sin(sng穴角度 * gconラジアンへ変換)

                                If bln基準線使用 = True Then
                                    If stru軸用(bytk).sngPCD > 0 Then
                                        Select Case sng穴角度
                                            Case 0
                                            Case 90
                                            Case 180
                                            Case 270
                                            Case Else
                                                基準線出力(LthWnd, gcon基準線_直線, sng左下X, sng左下Y, sng右下X, sng右下Y, 0, 0)
                                        End Select
                                    End If
                                End If
                            End If
                        End If
                        bytj = bytj + 1
                    Loop

                    ' The PCD centre circle is drawn once per PCD outside the span. Because rows
                    ' are sorted, comparing with sng最大バルーン径 suppresses repeats, such as a second
                    ' row at PCD 100.
                    If bln基準線使用 = True Then
                        If (stru軸用(bytk).sngPCD > sng軸範囲内最大径 Or stru軸用(bytk).sngPCD < sng軸範囲内最小径) And sng最大バルーン径 <> stru軸用(bytk).sngPCD Then
                            基準線出力(LthWnd, gcon基準線_円, sng基準点正面基準点X, sng基準点正面基準点Y, sng基準点正面基準点X, sng基準点正面基準点Y + stru軸用(bytk).sngPCD * 0.5, 0, 0)

                            sng最大バルーン径 = stru軸用(bytk).sngPCD
                        End If
                    End If

                    ' Only 向き False holes get a PCD dimension and a leader; at most ten are
                    ' collected.
                    If stru軸用(bytk).bln向き = False Then
                        lngネジ穴番号(bytバルーンカウント) = stru軸用(bytk).int番号
                        sngPCD(bytバルーンカウント) = stru軸用(bytk).sngPCD
                        bytバルーンカウント = bytバルーンカウント + 1
                    End If
                End If

                ' Cancel check after each hole row.
                SleepWait(0)
                If GetInputState() <> 0 Then
                    System.Windows.Forms.Application.DoEvents()
                End If

                If gblnキャンセル = True Then
                    frm.Close()
                    Return False
                End If

                bytk = bytk + 1
            Loop

            If bln文字使用 = True Then

                ' sng引出間隔 is a text height measured on a sample string. It spaces the leader
                ' landing away from the largest outline.
                sng引出間隔 = 文字高さ計算(gconスタイル_引出線, stru寸法用.sng文字サイズ, "Cボ沈")

                If gstuオプション.bln寸法線レイヤー使用 Then
                    strcom = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str寸法線レイヤー名 & vbCr & vbCr
                    MSG送信(LthWnd, strcom)
                    strcom = "CELTSCALE" & vbCr & gstuオプション.sng寸法線線種尺度.ToString("0.####") & vbCr
                    MSG送信(LthWnd, strcom)
                End If

                ' The first dimension goes to the right of the largest diameter, and each
                ' following one moves right by 寸法間余分 + text height. Example: centre 0, 最大径 200,
                ' margin 10 and height 4.5 give 114.5, then 124 with 寸法間余分 5.
                sng文字配置の開始X = sng基準点正面基準点X + stuロールチェック.sng最大径 * 0.5 + sng寸法開始横余分 + sng寸法文字高さ

                ' Quadrant flags 1 to 4 are cleared so each collected row can claim a different
                ' quadrant for its leader.
                For bytj = 1 To 4
                    blnPCD(bytj) = False
                Next
                ' DIMPOST makes every later dimension show "PCD" before the measured value, which
                ' <> stands for.
                strcom = "_DIMPOST" & vbCr & "PCD<>" & vbCr
                MSG送信(LthWnd, strcom)

                bytj = 0
                Do While bytj < bytバルーンカウント
                    bln表出力 = True

                    ' A dimension is skipped when its PCD equals the previously collected one or
                    ' is 0. A leader is still drawn for every collected row.
                    If bytj > 0 Then
                        If sngPCD(bytj) = sngPCD(bytj - 1) Then
                            bln表出力 = False
                        End If
                    End If

                    If bln表出力 = True And sngPCD(bytj) > 0 Then
                        If byt文字 <> 0 Then
                            blnRet = 文字スタイル設定(LthWnd, gconスタイル_寸法)
                            If blnRet = False Then
                                frm.Close()
                                Return False
                            End If

                            blnRet = 設定出力_寸法(LthWnd, stru寸法用, 設定出力寸法_寸法)
                            If blnRet = False Then
                                frm.Close()
                                Return False
                            End If
                            byt文字 = 0
                        End If

                        ' Vertical linear dimension across the PCD circle through the centre,
                        ' placed at sng文字配置の開始X.
                        strcom = "_DIMLINEAR" & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & (sng基準点正面基準点Y - sngPCD(bytj) * 0.5).ToString("0.####") _
                                         & vbCr & sng基準点正面基準点X.ToString("0.####") & "," & (sng基準点正面基準点Y + sngPCD(bytj) * 0.5).ToString("0.####") _
                                         & vbCr & "V" & vbCr & sng文字配置の開始X.ToString("0.####") & "," & sng基準点正面基準点Y.ToString("0.####") & vbCr
                        MSG送信(LthWnd, strcom)

                        sng文字配置の開始X = sng文字配置の開始X + sng寸法間余分 + sng寸法文字高さ
                    End If

                    ' Switches to the leader style only if the dimension style is current, then
                    ' records byt文字 = 1.
                    If byt文字 <> 1 Then
                        blnRet = 文字スタイル設定(LthWnd, gconスタイル_引出線)
                        If blnRet = False Then
                            frm.Close()
                            Return False
                        End If
                        blnRet = 設定出力_寸法(LthWnd, stru引出用, 設定出力寸法_引出線)
                        If blnRet = False Then
                            frm.Close()
                            Return False
                        End If
                        byt文字 = 1
                    End If

                    byt象限 = 1
                    bln象限取得 = False

                    ' Finds the hole row by 番号, reusing bytk as the index into stru軸用.
                    For bytk = 0 To bytネジカウント - 1
                        If stru軸用(bytk).int番号 = lngネジ穴番号(bytj) Then
                            Exit For
                        End If
                    Next

                    ' A PCD-0 row is given a 45 degree start angle, which is used when picking the
                    ' leader angle.
                    If stru軸用(bytk).sngPCD = 0 Then
                        stru軸用(bytk).sng開始角度 = 45
                    End If

                    ' Quadrants are tried in the order 1, 2, 4, 3; mapping 3 to 5 ends the loop. A
                    ' quadrant already claimed by an earlier row is skipped. When 象限指定角度取得 returns
                    ' True, its sng引出角度 is used and the quadrant is marked as taken.
                    Do While byt象限 <= 4

                        If blnPCD(byt象限) = False Then
                            bln象限取得 = 象限指定角度取得(stru軸用(bytk).byt穴数, stru軸用(bytk).sng開始角度, byt象限, sng引出角度)
                            If bln象限取得 = True Then
                                blnPCD(byt象限) = True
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
                            Case 4
                                byt象限 = 3
                        End Select
                    Loop

                    ' If no quadrant succeeded, the leader uses the start angle and the first free
                    ' quadrant of 1, 2 and 4. Otherwise it uses 3, whether or not 3 is taken.
                    If bln象限取得 = False Then
                        sng引出角度 = stru軸用(bytk).sng開始角度
                        If blnPCD(1) = False Then
                            byt象限 = 1
                        ElseIf blnPCD(2) = False Then
                            byt象限 = 2
                        ElseIf blnPCD(4) = False Then
                            byt象限 = 4
                        Else
                            byt象限 = 3
                        End If
                    End If

                    ' A count prefix is added only for several holes; for example, 4 holes give
                    ' "4-" and a single hole gives none.
                    If stru軸用(bytk).byt穴数 > 1 Then
                        strネジ付加1 = Format(stru軸用(bytk).byt穴数, "") & "-"
                    Else
                        strネジ付加1 = ""
                    End If

                    strネジ付加2 = ""

                    ' Builds the first note line strネジ付加1, the second line strネジ付加2, and sngネジ位置,
                    ' the radius of the leader arrow point. For PCD holes the arrow point is the
                    ' hole's outer edge; for example, PCD 100 with 数値1 10 gives 55.
                    Select Case stru軸用(bytk).byt種類
                        Case gcon穴_貫通ネジ穴, gcon穴_ネジ穴, gcon穴_沈め穴, gcon穴_皿ビス沈め穴
                            ' The thread diameter comes from gstuネジサイズ at 基準サイズ. Tapped holes then
                            ' add the pitch for the coarse or fine choice and the thread direction
                            ' when these are set.
                            strネジ径 = CStr(gstuネジサイズ(stru軸用(bytk).byt基準サイズ).sngネジ径)
                            strネジ付加1 = strネジ付加1 & "M" & strネジ径

                            Select Case stru軸用(bytk).byt種類
                                Case gcon穴_ネジ穴, gcon穴_貫通ネジ穴
                                    strネジ付加1 = strネジ付加1 & "タップ"
                                    If stru軸用(bytk).bytピッチ表記 = gconピッチ表記_並目ネジ Then
                                        strネジ付加1 = strネジ付加1 & "×P" & ピッチ出力(stru軸用(bytk).byt基準サイズ, True, stru軸用(bytk).bytピッチ選択)
                                    ElseIf stru軸用(bytk).bytピッチ表記 = gconピッチ表記_細目ネジ Then
                                        strネジ付加1 = strネジ付加1 & "×P" & ピッチ出力(stru軸用(bytk).byt基準サイズ, False, stru軸用(bytk).bytピッチ選択)
                                    End If

                                    If stru軸用(bytk).bytネジ方向表記 = gconネジ切り表記_右ネジ Then
                                        strネジ付加1 = strネジ付加1 & " 右ネジ"
                                    ElseIf stru軸用(bytk).bytネジ方向表記 = gconネジ切り表記_左ネジ Then
                                        strネジ付加1 = strネジ付加1 & " 左ネジ"
                                    End If

                                    ' A blind tapped hole shows its depth from 数値3 on the second
                                    ' line; a through hole shows 貫通.
                                    If stru軸用(bytk).byt種類 = gcon穴_ネジ穴 Then
                                        strネジ付加2 = "深さ" & Format(stru軸用(bytk).sng数値3, "") & "mm"
                                    Else
                                        strネジ付加2 = "貫通"
                                    End If
                                    sngネジ位置 = stru軸用(bytk).sngPCD * 0.5 + stru軸用(bytk).sng数値1 * 0.5

                                Case gcon穴_沈め穴
                                    strネジ付加1 = strネジ付加1 & " CSボルト沈め穴"
                                    strネジ付加2 = "沈め深さ" & Format(stru軸用(bytk).sng数値2, "") & "mm"
                                    sngネジ位置 = stru軸用(bytk).sngPCD * 0.5 + stru軸用(bytk).sng数値1 * 0.5

                                Case gcon穴_皿ビス沈め穴
                                    strネジ付加1 = strネジ付加1 & " 皿ビス沈め穴"
                                    ' The countersink depth line appears only when 数値1 is
                                    ' positive. The arrow point uses 数値2 as the diameter.
                                    If stru軸用(bytk).sng数値1 > 0 Then
                                        strネジ付加2 = "沈め深さ" & Format(stru軸用(bytk).sng数値1, "") & "mm"
                                    End If
                                    sngネジ位置 = stru軸用(bytk).sngPCD * 0.5 + stru軸用(bytk).sng数値2 * 0.5
                            End Select

                        Case gcon穴_下穴, gcon穴_貫通穴
                            strネジ付加1 = strネジ付加1 & "φ" & Format(stru軸用(bytk).sng数値1, "") & "キリ穴"
                            If stru軸用(bytk).byt種類 = gcon穴_下穴 Then
                                strネジ付加2 = "深さ" & Format(stru軸用(bytk).sng数値2, "") & "mm"
                            Else
                                strネジ付加2 = "貫通"
                            End If
                            sngネジ位置 = stru軸用(bytk).sngPCD * 0.5 + stru軸用(bytk).sng数値1 * 0.5

                        Case gcon穴_テーパプラグ
                            Select Case stru軸用(bytk).bytネジ方向表記
                                Case gconネジ切り表記_無し
                                    str左右 = ""
                                    str左右2 = ""
                                Case gconネジ切り表記_右ネジ
                                    str左右 = " 右ネジ"
                                    str左右2 = " 右"
                                Case Else
                                    str左右 = " 左ネジ"
                                    str左右2 = " 左"
                            End Select

                            str前 = gstuテーパプラグ(stru軸用(bytk).byt基準サイズ).str名称前文字

                            str上段 = gstuテーパプラグ(stru軸用(bytk).byt基準サイズ).str名称上文字
                            str下段 = gstuテーパプラグ(stru軸用(bytk).byt基準サイズ).str名称下文字

                            Select Case stru軸用(bytk).byt基準サイズ
                                ' Sizes 6 and 9 use the prefix text alone, so their widths are
                                ' measured directly from the finished lines.
                                Case 6, 9
                                    strネジ径 = str前
                                    bln幅一致 = True
                                Case Else
                                    ' "\S…#…;" is the MTEXT stack code for the upper and lower
                                    ' parts, so the width of these sizes is summed from the pieces,
                                    ' the stacked part at the scaled size.
                                    strネジ径 = str前 & "\S" & str上段 & "#" & str下段 & ";"
                                    bln幅一致 = False
                            End Select

                            strネジ付加1 = strネジ付加1 & "Rc" & strネジ径 & str左右
                            strネジ付加2 = "(PT" & strネジ径 & str左右2 & ")"

                            ' Taper plug widths are fixed here, because the quadrant step below
                            ' remeasures widths only for other hole types.
                            If bln幅一致 = False Then
                                sngネジ付加文字幅 = 文字幅計算(gconスタイル_引出線, stru引出用.sng文字サイズ, If(stru軸用(bytk).byt穴数 > 1, Format(stru軸用(bytk).byt穴数, "") & "-", "") & "Rc" & str前 & str左右)
                                sngネジ付加文字幅 = sngネジ付加文字幅 + 文字幅計算(gconスタイル_引出線, stru引出用.sng文字サイズ * stru引出用.sng文字サイズ尺度, str上段 & str下段)

                                sngネジ深さ文字幅 = 文字幅計算(gconスタイル_引出線, stru引出用.sng文字サイズ, "(PT" & str前 & str左右2 & ")")
                                sngネジ深さ文字幅 = sngネジ深さ文字幅 + 文字幅計算(gconスタイル_引出線, stru引出用.sng文字サイズ * stru引出用.sng文字サイズ尺度, str上段 & str下段)
                            Else
                                sngネジ付加文字幅 = 文字幅計算(gconスタイル_引出線, stru引出用.sng文字サイズ, strネジ付加1)
                                sngネジ深さ文字幅 = 文字幅計算(gconスタイル_引出線, stru引出用.sng文字サイズ, strネジ付加2)
                            End If

                            sngネジ位置 = stru軸用(bytk).sngPCD * 0.5 + stru軸用(bytk).sng数値1 * 0.5

                        Case gcon穴_センター穴
                            Select Case stru軸用(bytk).byt形状
                                Case gconセンター穴型_A60
                                    strネジ付加1 = strネジ付加1 & "60°センター穴加工"
                                Case gconセンター穴型_A70
                                    strネジ付加1 = strネジ付加1 & "70°センター穴加工"
                                Case gconセンター穴型_A75
                                    strネジ付加1 = strネジ付加1 & "75°センター穴加工"
                                Case gconセンター穴型_A90
                                    strネジ付加1 = strネジ付加1 & "90°センター穴加工"
                                Case gconセンター穴型_B
                                    strネジ付加1 = strネジ付加1 & "B型センター穴加工"
                                Case gconセンター穴型_C
                                    strネジ付加1 = strネジ付加1 & "C型センター穴加工"
                            End Select
                            ' A centre hole sits at the view centre, so its arrow point is half of
                            ' 数値1 from the centre.
                            sngネジ位置 = stru軸用(bytk).sng数値1 * 0.5
                    End Select

                    sng左上X = sng基準点正面基準点X + sngネジ位置 * Math.Cos(sng引出角度 * gconラジアンへ変換)
                    sng左上Y = sng基準点正面基準点Y + sngネジ位置 * Math.Sin(sng引出角度 * gconラジアンへ変換)

                    ' Quadrants 1 and 2 put the landing above the largest diameter (half the
                    ' vertical margin, the gap and two offsets); 3 and 4 put it below. Quadrants 1
                    ' and 4 land to the right of the arrow point; 2 and 3 land to the left.
                    Select Case byt象限
                        Case 1, 2
                            sng右上Y = sng基準点正面基準点Y + stuロールチェック.sng最大径 * 0.5 + sng寸法開始縦余分 * 0.5 + sng引出間隔 + stru引出用.sng文字オフセット * 2
                        Case Else
                            sng右上Y = sng基準点正面基準点Y - stuロールチェック.sng最大径 * 0.5 - sng寸法開始縦余分 * 0.5 - sng引出間隔
                    End Select

                    Select Case byt象限
                        Case 1, 4
                            sng右上X = sng左上X + sng寸法開始横余分
                            If strネジ付加2 <> "" Then
                                If stru軸用(bytk).byt種類 <> gcon穴_テーパプラグ Then
                                    sngネジ付加文字幅 = 文字幅計算(gconスタイル_引出線, stru引出用.sng文字サイズ, strネジ付加1)
                                    sngネジ深さ文字幅 = 文字幅計算(gconスタイル_引出線, stru引出用.sng文字サイズ, strネジ付加2)
                                End If

                                ' Pads the shorter line with spaces until both lines are equally
                                ' wide. Each trial measures the spaces plus "_" because trailing
                                ' spaces alone may not measure. The last space is then dropped and
                                ' replaced with the MTEXT non-breaking space \~, which stands
                                ' where "_" was measured.
                                If sngネジ付加文字幅 < sngネジ深さ文字幅 Then
                                    strスペース = ""
                                    sngスペース幅 = 0
                                    Do While sngネジ付加文字幅 + sngスペース幅 < sngネジ深さ文字幅

                                        str文字 = strスペース & "_"
                                        strスペース = strスペース & " "
                                        sngスペース幅 = 文字幅計算(gconスタイル_引出線, stru引出用.sng文字サイズ, str文字)
                                    Loop
                                    If strスペース <> "" Then
                                        strネジ付加1 = strネジ付加1 & strスペース.Substring(0, strスペース.Length - 1) & "\~"
                                    End If
                                End If
                            End If
                        ' On the left side, either line may be padded. This keeps both lines the
                        ' same width when the text is aligned to the right edge.
                        Case Else
                            sng右上X = sng左上X - sng寸法開始横余分
                            If strネジ付加2 <> "" Then
                                If stru軸用(bytk).byt種類 <> gcon穴_テーパプラグ Then
                                    sngネジ付加文字幅 = 文字幅計算(gconスタイル_引出線, stru引出用.sng文字サイズ, strネジ付加1)
                                    sngネジ深さ文字幅 = 文字幅計算(gconスタイル_引出線, stru引出用.sng文字サイズ, strネジ付加2)
                                End If
                                strスペース = ""
                                sngスペース幅 = 0
                                If sngネジ付加文字幅 < sngネジ深さ文字幅 Then
                                    Do While sngネジ付加文字幅 + sngスペース幅 < sngネジ深さ文字幅
                                        str文字 = strスペース & "_"
                                        strスペース = strスペース & " "
                                        sngスペース幅 = 文字幅計算(gconスタイル_引出線, stru引出用.sng文字サイズ, str文字)
                                    Loop
                                    If strスペース <> "" Then
                                        strネジ付加1 = strネジ付加1 & strスペース.Substring(0, strスペース.Length - 1) & "\~"
                                    End If

                                ElseIf sngネジ付加文字幅 > sngネジ深さ文字幅 Then
                                    Do While sngネジ深さ文字幅 + sngスペース幅 < sngネジ付加文字幅
                                        str文字 = strスペース & "_"
                                        strスペース = strスペース & " "
                                        sngスペース幅 = 文字幅計算(gconスタイル_引出線, stru引出用.sng文字サイズ, str文字)
                                    Loop
                                    If strスペース <> "" Then
                                        strネジ付加2 = strネジ付加2 & strスペース.Substring(0, strスペース.Length - 1) & "\~"
                                    End If
                                End If
                            End If
                    End Select
                    ' The leader runs from the arrow point to the landing, with the first note
                    ' line as its annotation.
                    strcom = "_LEADER" & vbCr & sng左上X.ToString("0.####") & "," & sng左上Y.ToString("0.####") & vbCr & sng右上X.ToString("0.####") & "," & sng右上Y.ToString("0.####") _
                                     & vbCr & vbCr & strネジ付加1 & vbCr & vbCr
                    MSG送信(LthWnd, strcom)

                    ' The second line is placed as MTEXT just below the landing, using the same
                    ' point for both corners. It is justified TL on the right side and TR on the
                    ' left, so it lines up under the leader text.
                    sng右上Y = sng右上Y - stru引出用.sng文字オフセット

                    Select Case byt象限
                        Case 1, 4
                            strcom = "TL"
                            sng右上X = sng右上X + stru引出用.sng文字オフセット

                        Case Else
                            strcom = "TR"
                            sng右上X = sng右上X - stru引出用.sng文字オフセット
                    End Select
                    strcom = "-MTEXT" & vbCr & sng右上X.ToString("0.####") & "," & sng右上Y.ToString("0.####") & vbCr & "J" & vbCr & strcom _
                                                    & vbCr & "H" & vbCr & stru引出用.sng文字サイズ.ToString("0.####") & vbCr & sng右上X.ToString("0.####") & "," & sng右上Y.ToString("0.####") _
                                                    & vbCr & "\A1;" & strネジ付加2 & vbCr & vbCr
                    MSG送信(LthWnd, strcom)

                    ' Cancel check after each leader.
                    SleepWait(0)
                    If GetInputState() <> 0 Then
                        System.Windows.Forms.Application.DoEvents()
                    End If

                    If gblnキャンセル = True Then
                        frm.Close()
                        Return False
                    End If

                    bytj = bytj + 1
                Loop
                ' Restores the figure-line layer after dimensions and leaders used the dimension
                ' layer.
                If gstuオプション.bln図形線レイヤー使用 Then
                    strcom = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
                    MSG送信(LthWnd, strcom)
                    strcom = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
                    MSG送信(LthWnd, strcom)
                End If

            End If
        End If

        ' The dummy form is closed before the centre cross, which needs no cancel check.
        frm.Close()


        ' The centre cross spans 正面図最大径 plus 余分 on each side. Example: 200 and 5 give lines from
        ' −105 to +105 around the centre.
        If bln基準線使用 = True Then
            基準線出力(LthWnd, gcon基準線_直線, sng基準点正面基準点X, sng基準点正面基準点Y + (stuロールチェック.sng正面図最大径 * 0.5 + sng付属基準線余分長さ), _
                       sng基準点正面基準点X, sng基準点正面基準点Y - (stuロールチェック.sng正面図最大径 * 0.5 + sng付属基準線余分長さ), 0, 0)
            基準線出力(LthWnd, gcon基準線_直線, sng基準点正面基準点X + (stuロールチェック.sng正面図最大径 * 0.5 + sng付属基準線余分長さ), sng基準点正面基準点Y, _
                       sng基準点正面基準点X - (stuロールチェック.sng正面図最大径 * 0.5 + sng付属基準線余分長さ), sng基準点正面基準点Y, 0, 0)
        End If

        Return True

    End Function


End Module

Option Strict Off
Option Explicit On

Partial Module bas出力
    ''' <summary>
    ''' Validates the stage, bore, tip hole, snap-ring and hole data stored for one figure number,
    ''' and works out the layout figures that the drawing code reads back through stu軸チェック. Input
    ''' flags on stu軸チェック steer which checks apply: shaft, attached output, fitting into a pipe,
    ''' integral molding, and the roll's diameters and bevel sizes. Results go back into the same
    ''' structure only after every check passes, except sng全長, which is written early. Any broken
    ''' rule shows a message box and returns False, and cancellation also returns False. Along the
    ''' way the work table TP_軸径 or TP_軸径右 is emptied and then refilled with one computed row per
    ''' stage.
    ''' </summary>
    Public Function 軸チェック(ByVal lng図形番号 As Long, ByRef stu軸チェック As bas共通変数.軸チェック用) As Boolean

        ' The connection starts closed. Each DataAdapter.Fill below opens and closes it on its
        ' own, so only the table-clearing DELETE further down opens and closes it by hand.
        Dim cnn As New OleDb.OleDbConnection
        ' One DataSet holds every table loaded here. It is Reset before the work table is loaded
        ' and again before TM_軸径 is reread for hole leaders, so each DataView is rebound to the
        ' fresh table after a reset.
        Dim dst As New DataSet
        Dim dvw軸 As New DataView
        Dim dvwスナップ As New DataView
        Dim dvw軸径 As New DataView
        Dim dvw軸穴 As New DataView
        Dim dadt軸 As OleDb.OleDbDataAdapter
        Dim dadtスナップ As OleDb.OleDbDataAdapter
        Dim dadt軸径 As OleDb.OleDbDataAdapter
        Dim dadt軸穴 As OleDb.OleDbDataAdapter
        ' Attached to the work-table adapter just before each Update, so the insert command for
        ' the new stage rows is generated from that adapter's SELECT.
        Dim cmb軸径 As New OleDb.OleDbCommandBuilder
        Dim cmd As OleDb.OleDbCommand
        Dim dvwDummy As DataRowView
        Dim frm処理中 As frmダミー
        Dim intWait As Integer

        ' Byte counters. When a For loop exits early, j and k keep the index where the match was
        ' found, and the following lines use that index directly as the matched stage or hole.
        Dim i As Byte
        Dim j As Byte
        Dim k As Byte
        ' General row index reused by many loops over DataView rows. It also serves as the
        ' lookahead index in the main stage loop, so its value carries no meaning from one section
        ' to the next.
        Dim lng中央番号 As Long
        Dim lng当たり位置 As Long
        Dim lng軸径数 As Long
        Dim lngハメ位置軸番号 As Long
        Dim bln該当 As Boolean
        Dim bln判定 As Boolean

        Dim stu寸法 As bas共通変数.寸法
        Dim stu引出線 As bas共通変数.寸法
        Dim stu面取寸法 As bas共通変数.寸法
        Dim stu先端穴径寸法 As bas共通変数.寸法公差
        Dim stu中繰り径寸法 As bas共通変数.寸法公差
        Dim stu寸法公差 As bas共通変数.寸法公差
        ' The previous stage (toward the tip) in the main geometry loop. It is zeroed before the
        ' first stage, so the first tip end is compared with a zero radius.
        Dim stu切り替え時軸 As 軸データ
        ' The stage being processed. Inside the main loop its diameters hold radii; later sections
        ' reuse it as scratch holding full diameters read straight from the table.
        Dim stu現軸 As 軸データ
        ' The lookahead stage (toward the root). After the last real stage it becomes a
        ' stand-alone record numbered 0, whose radius is the roll outer radius under integral
        ' molding and zero otherwise.
        Dim stu準備_軸一 As 軸データ
        ' Computed stages in drawing order from the tip, one per TM_軸径 row, in 31 slots indexed by
        ' byt作図段数. Later passes read neighbours at i − 1 and i + 1, and the rows are finally
        ' written to the work table.
        Dim stu追加軸(30) As 追加軸データ
        ' Snap-ring groove rows, filled in 番号 order into five slots.
        Dim stuスナップ(4) As bas共通変数.スナップ渡し
        ' Hole rows from TM_軸穴 in PCD order, in ten slots indexed by byt軸穴数 as they are loaded.
        Dim struUD(9) As bas共通変数.ネジ穴出力

        ' Indexed by the hole 番号 from the table, not by load order, so lookups elsewhere go
        ' through struUD(j).int番号.
        Dim byt穴寸法出力(10) As Byte    '0=非表示 1=正面側 2=側面 3=裏面側
        ' Numbers and PCDs of the holes assigned to the view being laid out. They are rebuilt for
        ' the front, back and side views in turn.
        Dim lng穴PCD番号(9) As Long
        Dim sng穴PCD(9) As Single
        ' Marks quadrant slots 1 to 4 already taken by a hole leader in the current view. Slot 0
        ' is never used.
        Dim bln象限使用(4) As Boolean

        ' These per-stage arrays are indexed by the stage 番号 from TM_軸径, not by drawing index, and
        ' have 31 entries each. The snap-ring pass fills the groove and bearing entries,
        ' 軸ナット下ネジとキーチェック fills 横断半径, and everything is copied into stu軸チェック at the end.
        Dim sng横断半径(30) As Single
        Dim bln径寸法無し(30) As Boolean
        Dim bln幅寸法無し(30) As Boolean
        Dim bln先端側スナップリング溝有り(30) As Boolean
        Dim sng先端側スナップ距離(30) As Single
        Dim sng先端側スナップ溝幅(30) As Single
        Dim sng先端側スナップ溝底径(30) As Single
        Dim bln先端側スナップリング有り(30) As Boolean
        Dim sng先端側スナップリング外径(30) As Single
        Dim sng先端側スナップリング幅(30) As Single
        Dim bln先端側ベアリング有り(30) As Boolean
        Dim sng先端側ベアリング外径(30) As Single
        Dim sng先端側ベアリング幅(30) As Single
        Dim bln根元側スナップリング溝有り(30) As Boolean
        Dim sng根元側スナップ距離(30) As Single
        Dim sng根元側スナップ溝幅(30) As Single
        Dim sng根元側スナップ溝底径(30) As Single
        Dim bln根元側スナップリング有り(30) As Boolean
        Dim sng根元側スナップリング外径(30) As Single
        Dim sng根元側スナップリング幅(30) As Single
        Dim bln根元側ベアリング有り(30) As Boolean
        Dim sng根元側ベアリング外径(30) As Single
        Dim sng根元側ベアリング幅(30) As Single

        Dim blnシャフト中央径許容差 As Boolean
        Dim blnシャフト右スナップリング有り As Boolean
        Dim blnシャフト右ベアリング有り As Boolean
        Dim blnシャフト左スナップリング有り As Boolean
        Dim blnシャフト左ベアリング有り As Boolean
        Dim blnスナップ距離公差寸法有り As Boolean
        Dim blnドリル先端 As Boolean
        Dim bln上小計寸法無し As Boolean
        Dim bln下スナップ寸法有り As Boolean
        Dim bln下スナップ距離公差寸法 As Boolean
        Dim bln下小計寸法無し As Boolean
        Dim bln外側長さ公差有り As Boolean
        Dim blnスナップ基準公差有り As Boolean
        Dim blnスナップ基準有り As Boolean
        Dim bln中繰り使用 As Boolean
        Dim bln中繰り許容差寸法使用 As Boolean
        Dim bln中繰り長さ寸法 As Boolean
        Dim bln中繰り長さ公差有り As Boolean
        Dim bln側面出力 As Boolean
        Dim bln側面寸法A As Boolean
        Dim bln側面寸法B As Boolean
        Dim bln先端侵食 As Boolean
        Dim bln根元侵食 As Boolean
        Dim bln先端引出し線 As Boolean
        Dim bln根元引出し線 As Boolean
        Dim bln先端穴使用 As Boolean
        Dim bln先端穴許容差寸法使用 As Boolean
        Dim bln先端穴長さ寸法 As Boolean
        Dim bln先端穴長さ公差有り As Boolean
        Dim bln軸向き As Boolean
        Dim bln側面基準 As Boolean
        Dim bln寸法使用 As Boolean
        Dim bln二段目対応 As Boolean
        Dim bln最先端許容差寸法使用 As Boolean
        Dim bln最根元許容差寸法使用 As Boolean
        Dim bln正面出力 As Boolean
        Dim bln正面寸法A As Boolean
        Dim bln正面寸法B As Boolean
        Dim bln裏面出力 As Boolean
        Dim bln裏面寸法A As Boolean
        Dim bln裏面寸法B As Boolean
        Dim bln象限合致 As Boolean
        Dim bln鍔形状 As Boolean
        Dim bln鍔適合 As Boolean
        Dim bln長さ許容差寸法使用 As Boolean

        Dim byt付属数1 As Byte
        Dim byt付属数2 As Byte
        Dim byt中央段 As Byte
        Dim bytスナップ数 As Byte
        Dim byt開先段 As Byte
        Dim byt下寸法数 As Byte
        Dim byt下許容寸法数 As Byte
        Dim byt中繰り先角処理 As Byte
        Dim byt中繰り奥角処理 As Byte
        Dim bytロール種類 As Byte
        Dim bytPCD穴出力 As Byte
        Dim byt先端円弧向き As Byte
        Dim byt根元円弧向き As Byte
        Dim byt先端穴先角処理 As Byte
        Dim byt先端穴奥角処理 As Byte
        Dim byt内段数 As Byte
        Dim byt外段数 As Byte
        Dim byt先端寸法数 As Byte
        Dim byt先端許容寸法数 As Byte
        Dim byt象限 As Byte
        Dim byt最先端PCD数 As Byte
        Dim byt最根元PCD数 As Byte
        Dim byt材質番号 As Byte
        Dim byt軸穴数 As Byte
        Dim byt作図段数 As Byte

        Dim dbl隣逆傾き As Double
        Dim dbl現逆傾き As Double
        Dim dbl隣切片 As Double
        Dim dbl現切片 As Double
        Dim dbl隣X As Double
        Dim dbl隣Y As Double
        Dim dbl現X As Double
        Dim dbl現Y As Double
        Dim dbl隣傾き As Double
        Dim dbl傾き As Double
        Dim dbl角度 As Double
        Dim int隣符号 As Integer
        Dim int現符号 As Integer

        Dim sngシャフト右からの距離 As Single
        Dim sngシャフト右ベアリング外径 As Single
        Dim sngシャフト右ベアリング幅 As Single
        Dim sngシャフト左からの距離 As Single
        Dim sngシャフト左ベアリング外径 As Single
        Dim sngシャフト左ベアリング幅 As Single
        Dim sngスナップリング幅 As Single
        Dim sngスナップリング外径 As Single
        Dim sngスナップ溝幅 As Single
        Dim sngスナップ溝底径 As Single
        Dim sngスナップ値A As Single
        Dim sngスナップ値B As Single
        Dim sngスナップ値C As Single
        Dim sngスナップ値D As Single
        Dim sng軸開始位置 As Single
        Dim sngドリル深さ As Single
        Dim sngハメ内長 As Single
        Dim sngハメ外長 As Single
        Dim sngハメ軸径 As Single
        Dim sngハメ軸長 As Single
        Dim sngハメ累積長さ As Single
        Dim sngバルーン横 As Single
        Dim sngバルーン縦 As Single
        Dim sngベアリング外径 As Single
        Dim sng上余分 As Single
        Dim sng下余分 As Single
        Dim sng前穴位置 As Single
        Dim sng前穴高さ As Single
        Dim sng二番穴位置 As Single
        Dim sng二番穴高さ As Single
        Dim sng引出線長さ As Single
        Dim sng引出線上下長さ As Single
        Dim sng中繰り先角の大きさ As Single
        Dim sng中繰り奥角の大きさ As Single
        Dim sng中繰り径 As Single
        Dim sng中繰り長さ As Single
        Dim sng余分長さ As Single
        Dim sng合計長さ As Single
        Dim sng正面基準までの幅 As Single
        Dim sng側面基準までの幅 As Single
        Dim sng裏面基準までの幅 As Single
        Dim sng正面横幅 As Single
        Dim sng正面縦幅 As Single
        Dim sng側面横幅 As Single
        Dim sng側面縦幅 As Single
        Dim sng裏面横幅 As Single
        Dim sng裏面縦幅 As Single
        Dim sng先端外相対X As Single
        Dim sng先端外相対Y As Single
        Dim sng先端内相対X As Single
        Dim sng先端内相対Y As Single
        Dim sng先端中心相対X As Single
        Dim sng先端中心相対Y As Single
        Dim sng先端寸法相対X As Single
        Dim sng先端寸法相対Y As Single
        Dim sng先端縦線相対Y As Single
        Dim sng根元外相対X As Single
        Dim sng根元外相対Y As Single
        Dim sng根元内相対X As Single
        Dim sng根元内相対Y As Single
        Dim sng根元中心相対X As Single
        Dim sng根元中心相対Y As Single
        Dim sng根元寸法相対X As Single
        Dim sng根元寸法相対Y As Single
        Dim sng根元縦線相対Y As Single
        Dim sng溝位置1 As Single
        Dim sng溝位置2 As Single
        Dim sng溝先端側位置 As Single
        Dim sng溝根元側位置 As Single
        Dim sng先端穴先角の大きさ As Single
        Dim sng先端穴奥角の大きさ As Single
        Dim sng穴径 As Single
        Dim sng穴長さ As Single
        Dim sng全長 As Single
        Dim sng縦方向寸法幅 As Single
        Dim sng横方向寸法幅 As Single
        Dim sng先端側引出線飛び出し幅 As Single
        Dim sng根元側引出線飛び出し幅 As Single
        Dim sng図間距離 As Single
        Dim sng指定角度 As Single
        Dim sng寸法開始横余分 As Single
        Dim sng寸法開始縦余分 As Single
        Dim sng寸法間余分 As Single
        Dim sng穴位置 As Single
        Dim sng穴引出位置 As Single
        Dim sng穴引出高さ As Single
        Dim sng文字高さ As Single
        Dim sng一行高さ As Single
        Dim sng二行高さ As Single
        Dim sng最大径 As Single
        Dim sng最小径 As Single
        Dim sng寸法位置 As Single
        Dim sng比重 As Single
        Dim sng仮値1 As Single
        Dim sng仮値2 As Single
        Dim sng仮径 As Single
        Dim sng仮X As Single
        Dim sng仮Y As Single
        Dim sng手前最大径 As Single
        Dim sng累積長さ As Single
        Dim sng段差 As Single
        Dim sng角幅合計 As Single
        Dim sng角高さ As Single
        Dim sng最大半径位置 As Single
        Dim sng開始角度 As Single
        Dim sng計算横幅 As Single
        Dim sng計算縦幅 As Single
        Dim sng先端側寸法幅 As Single
        Dim sng根元側寸法幅 As Single
        Dim sng鍔径 As Single
        Dim sng鍔長さ As Single
        Dim sng開先上長さ As Single

        Dim strテーブル名 As String
        Dim strエラー内容 As String
        Dim strベアリング名 As String
        Dim strメッセージ As String
        Dim str引出線文字1 As String
        Dim str引出線文字2 As String

        byt付属数1 = bas共通処理.軸付属カウント("TM_軸穴", lng図形番号)
        byt付属数2 = bas共通処理.軸付属カウント("TM_軸穴", lng図形番号)

        ' Every hole starts as not dimensioned (0). The hole pass later sets 1, 2 or 3 per hole
        ' number, and the layout passes pick holes by those values.
        For i = 0 To 10
            byt穴寸法出力(i) = 0
        Next

        '処理の為初期化
        For i = 0 To 30
            ' Clears all 31 stage slots. The surface-finish defaults (roughness 0.1, upper
            ' parameter 1 with 1.6, lower value 0.2) and the root leader flag True match the
            ' defaults given to the previous-stage and lookahead records. A slot that is never
            ' filled therefore reads like an empty neighbour.
            With stu追加軸(i)
                .lng番号 = 0
                .sng先端側径 = 0
                .sng根元側径 = 0
                .byt先端角処理 = 0
                .byt根元角処理 = 0
                .sng先端角の大きさ = 0
                .sng根元角の大きさ = 0
                .sng長さ = 0
                .byt先端円弧向き = 0
                .bln先端引出し向き = False
                .sng先端外相対X = 0
                .sng先端外相対Y = 0
                .sng先端内相対X = 0
                .sng先端内相対Y = 0
                .sng先端中心相対X = 0
                .sng先端中心相対Y = 0
                .sng先端寸法相対X = 0
                .sng先端寸法相対Y = 0
                .sng先端縦線相対Y = 0
                .bln先端侵食 = False
                .byt根元円弧向き = 0
                .bln根元引出し向き = True
                .sng根元外相対X = 0
                .sng根元外相対Y = 0
                .sng根元内相対X = 0
                .sng根元内相対Y = 0
                .sng根元中心相対X = 0
                .sng根元中心相対Y = 0
                .sng根元寸法相対X = 0
                .sng根元寸法相対Y = 0
                .sng先端縦線相対Y = 0
                .bln根元侵食 = False
                .bln径_仕上使用 = False
                .byt径_記号数 = 0
                .byt径_表記 = 0
                .sng径_粗さ = 0.1
                .byt径_筋目方向 = 0
                .bln径_削り代出力 = False
                .byt径_上パラメータ = 1
                .sng径_上数値 = 1.6
                .str径_上記述 = ""
                .byt径_下パラメータ = 0
                .sng径_下数値 = 0.2
                .str径_下記述 = ""
                .str径寸法_前文字 = ""
                .str径寸法_後文字 = ""
                .byt径寸法_公差 = 0
                .sng径寸法_上数値 = 0
                .sng径寸法_下数値 = 0
                .str径寸法_中文字 = ""
                .str長さ寸法_前文字 = ""
                .str長さ寸法_後文字 = ""
                .byt長さ寸法_公差 = 0
                .sng長さ寸法_上数値 = 0
                .sng長さ寸法_下数値 = 0
                .str長さ寸法_中文字 = ""
            End With

            sng横断半径(i) = 0
            bln径寸法無し(i) = False
            bln幅寸法無し(i) = False
            bln先端側スナップリング溝有り(i) = False
            sng先端側スナップ距離(i) = 0
            sng先端側スナップ溝幅(i) = 0
            sng先端側スナップ溝底径(i) = 0
            bln先端側スナップリング有り(i) = False
            sng先端側スナップリング外径(i) = 0
            sng先端側スナップリング幅(i) = 0
            bln先端側ベアリング有り(i) = False
            sng先端側ベアリング外径(i) = 0
            sng先端側ベアリング幅(i) = 0
            bln根元側スナップリング溝有り(i) = False
            sng根元側スナップ距離(i) = 0
            sng根元側スナップ溝幅(i) = 0
            sng根元側スナップ溝底径(i) = 0
            bln根元側スナップリング有り(i) = False
            sng根元側スナップリング外径(i) = 0
            sng根元側スナップリング幅(i) = 0
            bln根元側ベアリング有り(i) = False
            sng根元側ベアリング外径(i) = 0
            sng根元側ベアリング幅(i) = 0
        Next

        ' The connection string comes from a shared global, and this one connection object serves
        ' every adapter and command in the function.
        cnn.ConnectionString = bas共通変数.gstr接続文字列

        ' SELECT文作成
        dadt軸 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸 WHERE 図形番号 = ?;", cnn)
        ' OleDb binds parameters by position, so "@図形番号" only labels the single ? placeholder. The
        ' same pattern is used for every figure-number query below.
        dadt軸.SelectCommand.Parameters.Add("@図形番号", OleDb.OleDbType.Integer).Value = lng図形番号

        'データセットの作成とレコードの取り込み
        dadt軸.Fill(dst, "TM_軸")
        dvw軸.Table = dst.Tables("TM_軸")

        ' A figure with no TM_軸 row is treated as corrupt data. It gets a critical message rather
        ' than the informational ones used for user input errors.
        If dvw軸.Count = 0 Then
            bas共通変数.Result = MsgBox("軸テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            軸チェック = False
            Exit Function
        End If

        bln先端穴長さ公差有り = False
        bln中繰り長さ公差有り = False
        ' Only the first TM_軸 row is read, and its settings apply to the whole figure.
        dvwDummy = dvw軸(0)

        ' Direction flag. False selects the work table TP_軸径 and True selects TP_軸径右. Later width
        ' sums also swap which side counts toward the reference line according to this flag.
        bln軸向き = dvwDummy("軸の向き")
        ' Drawing kind. It is decoded further down into which of the front, side and back views
        ' are produced.
        bytロール種類 = dvwDummy("作図種類")
        sng図間距離 = dvwDummy("図間距離")
        bln側面基準 = dvwDummy("基準線使用")
        sng余分長さ = dvwDummy("余分長さ")
        bln寸法使用 = dvwDummy("寸法使用")
        sng寸法開始縦余分 = dvwDummy("寸法開始縦余分")
        sng寸法開始横余分 = dvwDummy("寸法開始横余分")
        sng寸法間余分 = dvwDummy("寸法間余分")
        bln先端穴使用 = dvwDummy("先端穴使用")
        sng穴径 = dvwDummy("先端穴径")
        sng穴長さ = dvwDummy("先端穴長さ")
        byt先端穴先角処理 = dvwDummy("先端穴先角処理")
        sng先端穴先角の大きさ = dvwDummy("先端穴先角の大きさ")
        byt先端穴奥角処理 = dvwDummy("先端穴奥角処理")
        sng先端穴奥角の大きさ = dvwDummy("先端穴奥角の大きさ")
        ' Null text columns become empty strings, so the tolerance record never carries DBNull
        ' into string fields.
        stu先端穴径寸法.str前文字 = IIf(IsDBNull(dvwDummy("先端穴径寸法_前文字")), "", dvwDummy("先端穴径寸法_前文字"))
        stu先端穴径寸法.str後文字 = IIf(IsDBNull(dvwDummy("先端穴径寸法_後文字")), "", dvwDummy("先端穴径寸法_後文字"))
        stu先端穴径寸法.str中文字 = IIf(IsDBNull(dvwDummy("先端穴径寸法_中文字")), "", dvwDummy("先端穴径寸法_中文字"))
        stu先端穴径寸法.bln数値置き換え使用 = False
        stu先端穴径寸法.sng置き換え = 0
        ' With standard tolerance input on, 規格公差 (mode 1) fills the tolerance kind and limits from
        ' the standard head, the standard number and the tip hole diameter. Otherwise the kind and
        ' the upper and lower values are copied from the row. The replacement fields are cleared
        ' first, so neither path keeps stale values.
        If dvwDummy("先端穴径寸法_公差入力") = True Then
            bas共通処理.規格公差(1, dvwDummy("先端穴径寸法_規格_頭"), dvwDummy("先端穴径寸法_規格_数値"), sng穴径, stu先端穴径寸法)
        Else
            stu先端穴径寸法.byt公差 = dvwDummy("先端穴径寸法_公差")
            stu先端穴径寸法.sng上数値 = dvwDummy("先端穴径寸法_上数値")
            stu先端穴径寸法.sng下数値 = dvwDummy("先端穴径寸法_下数値")
        End If

        ' A length tolerance counts only for kind 2 whose two limits have a nonzero sum. For
        ' example, +0.1 and 0 sets the flag, while 0 and 0 does not. The flag later adds a
        ' toleranced row to the lower dimension count.
        If dvwDummy("先端穴長さ寸法_公差") = CByte(2) Then
            If dvwDummy("先端穴長さ寸法_上数値") + dvwDummy("先端穴長さ寸法_下数値") <> 0 Then
                bln先端穴長さ公差有り = True       '公差寸法あり
            End If
        End If

        ' Bore settings mirror the tip hole settings above. Later checks measure the bore from the
        ' root end and the tip hole from the tip end.
        bln中繰り使用 = dvwDummy("中繰り使用")
        sng中繰り径 = dvwDummy("中繰り径")
        sng中繰り長さ = dvwDummy("中繰り長さ")
        byt中繰り先角処理 = dvwDummy("中繰り先角処理")
        sng中繰り先角の大きさ = dvwDummy("中繰り先角の大きさ")
        byt中繰り奥角処理 = dvwDummy("中繰り奥角処理")
        sng中繰り奥角の大きさ = dvwDummy("中繰り奥角の大きさ")
        blnドリル先端 = dvwDummy("ドリル先端")
        sngドリル深さ = dvwDummy("ドリル深さ")

        ' The bore uses the same null-to-empty handling and the same standard-or-manual tolerance
        ' choice as the tip hole, with the bore diameter passed to 規格公差.
        stu中繰り径寸法.str前文字 = IIf(IsDBNull(dvwDummy("中繰り径寸法_前文字")), "", dvwDummy("中繰り径寸法_前文字"))
        stu中繰り径寸法.str後文字 = IIf(IsDBNull(dvwDummy("中繰り径寸法_後文字")), "", dvwDummy("中繰り径寸法_後文字"))
        stu中繰り径寸法.str中文字 = IIf(IsDBNull(dvwDummy("中繰り径寸法_中文字")), "", dvwDummy("中繰り径寸法_中文字"))
        stu中繰り径寸法.bln数値置き換え使用 = False
        stu中繰り径寸法.sng置き換え = 0
        If dvwDummy("中繰り径寸法_公差入力") = True Then
            bas共通処理.規格公差(1, dvwDummy("中繰り径寸法_規格_頭"), dvwDummy("中繰り径寸法_規格_数値"), sng中繰り径, stu中繰り径寸法)
        Else
            stu中繰り径寸法.byt公差 = dvwDummy("中繰り径寸法_公差")
            stu中繰り径寸法.sng上数値 = dvwDummy("中繰り径寸法_上数値")
            stu中繰り径寸法.sng下数値 = dvwDummy("中繰り径寸法_下数値")
        End If

        ' Bore length tolerance flag, under the same kind-2 and nonzero-sum rule as the tip hole
        ' length.
        If dvwDummy("中繰り長さ寸法_公差") = CByte(2) Then
            If dvwDummy("中繰り長さ寸法_上数値") + dvwDummy("中繰り長さ寸法_下数値") <> 0 Then
                bln中繰り長さ公差有り = True       '公差寸法あり
            End If
        End If

        byt材質番号 = dvwDummy("材質番号")
        sng比重 = dvwDummy("比重")

        ' Default styles for dimensions, leaders and chamfer dimensions come from the figure row.
        ' The block after this may replace them.
        stu寸法.str名称 = ""
        stu寸法.sng文字サイズ = dvwDummy("寸法_文字サイズ")
        stu寸法.sng文字サイズ尺度 = dvwDummy("寸法_文字サイズ尺度")
        stu寸法.sng文字オフセット = dvwDummy("寸法_文字オフセット")
        stu寸法.byt矢印種類 = dvwDummy("寸法_矢印種類")
        stu寸法.sng寸法線延長長さ = dvwDummy("寸法_寸法線延長長さ")
        stu寸法.sng矢印サイズ = dvwDummy("寸法_矢印サイズ")
        stu寸法.sng起点オフセット = dvwDummy("寸法_起点オフセット")
        stu寸法.sng延長線長さ = dvwDummy("寸法_延長線長さ")
        stu引出線.str名称 = ""
        stu引出線.sng文字サイズ = dvwDummy("引出線_文字サイズ")
        stu引出線.sng文字サイズ尺度 = dvwDummy("引出線_文字サイズ尺度")
        stu引出線.sng文字オフセット = dvwDummy("引出線_文字オフセット")
        stu引出線.byt矢印種類 = dvwDummy("引出線_矢印種類")
        stu引出線.sng矢印サイズ = dvwDummy("引出線_矢印サイズ")
        stu面取寸法.str名称 = ""
        stu面取寸法.sng文字サイズ = dvwDummy("面取り寸法_文字サイズ")
        stu面取寸法.sng文字オフセット = dvwDummy("面取り寸法_文字オフセット")
        stu面取寸法.byt矢印種類 = dvwDummy("面取り寸法_矢印種類")
        stu面取寸法.sng矢印サイズ = dvwDummy("面取り寸法_矢印サイズ")

        ' Style precedence is as follows. Attached output takes the roll's global styles
        ' wholesale. Otherwise a positive 一括寸法 selects a preset from gstu一括寸法, stored one below
        ' its value (1 reads index 0). Zero keeps the row's own styles.
        If stu軸チェック.bln付属出力 Then
            stu寸法 = bas共通変数.gstuロール寸法
            stu引出線 = bas共通変数.gstuロール引出線
            stu面取寸法 = bas共通変数.gstuロール面取り寸法

        ElseIf dvwDummy("一括寸法") > 0 Then
            stu寸法.sng文字サイズ = bas共通変数.gstu一括寸法(dvwDummy("一括寸法") - 1).sng寸法_文字サイズ
            stu寸法.sng文字サイズ尺度 = bas共通変数.gstu一括寸法(dvwDummy("一括寸法") - 1).sng寸法_文字サイズ尺度
            stu寸法.sng文字オフセット = bas共通変数.gstu一括寸法(dvwDummy("一括寸法") - 1).sng寸法_文字オフセット
            stu寸法.byt矢印種類 = bas共通変数.gstu一括寸法(dvwDummy("一括寸法") - 1).byt寸法_矢印種類
            stu寸法.sng寸法線延長長さ = bas共通変数.gstu一括寸法(dvwDummy("一括寸法") - 1).sng寸法_寸法線延長長さ
            stu寸法.sng矢印サイズ = bas共通変数.gstu一括寸法(dvwDummy("一括寸法") - 1).sng寸法_矢印サイズ
            stu寸法.sng起点オフセット = bas共通変数.gstu一括寸法(dvwDummy("一括寸法") - 1).sng寸法_起点オフセット
            stu寸法.sng延長線長さ = bas共通変数.gstu一括寸法(dvwDummy("一括寸法") - 1).sng寸法_延長線長さ

            stu引出線.sng文字サイズ = bas共通変数.gstu一括寸法(dvwDummy("一括寸法") - 1).sng引出線_文字サイズ
            stu引出線.sng文字サイズ尺度 = bas共通変数.gstu一括寸法(dvwDummy("一括寸法") - 1).sng引出線_文字サイズ尺度
            stu引出線.sng文字オフセット = bas共通変数.gstu一括寸法(dvwDummy("一括寸法") - 1).sng引出線_文字オフセット
            stu引出線.byt矢印種類 = bas共通変数.gstu一括寸法(dvwDummy("一括寸法") - 1).byt引出線_矢印種類
            stu引出線.sng矢印サイズ = bas共通変数.gstu一括寸法(dvwDummy("一括寸法") - 1).sng引出線_矢印サイズ

            stu面取寸法.sng文字サイズ = bas共通変数.gstu一括寸法(dvwDummy("一括寸法") - 1).sng面取り寸法_文字サイズ
            stu面取寸法.sng文字オフセット = bas共通変数.gstu一括寸法(dvwDummy("一括寸法") - 1).sng面取り寸法_文字オフセット
            stu面取寸法.byt矢印種類 = bas共通変数.gstu一括寸法(dvwDummy("一括寸法") - 1).byt面取り寸法_矢印種類
            stu面取寸法.sng矢印サイズ = bas共通変数.gstu一括寸法(dvwDummy("一括寸法") - 1).sng面取り寸法_矢印サイズ
        End If

        ' Messages are pumped only when Windows reports pending input, and the shared cancel flag
        ' then ends the check with False. The same pattern repeats after every long step.
        If basWinAPI.GetInputState() <> 0 Then Application.DoEvents()
        If bas共通変数.gblnキャンセル Then
            軸チェック = False
            Exit Function
        End If

        ' For a roll part drawn as attached output, the caller decides whether dimensions are
        ' drawn, and the left-axis flag fixes the direction (left gives False). Integral molding
        ' turns the bore off whatever the row says.
        If Not stu軸チェック.blnシャフト Then
            If stu軸チェック.bln付属出力 Then
                bln寸法使用 = stu軸チェック.bln付属寸法出力
                If stu軸チェック.bln左軸 Then
                    bln軸向き = False
                Else
                    bln軸向き = True
                End If
            End If
            If stu軸チェック.bln一体成型 Then
                bln中繰り使用 = False
            End If
        End If

        ' The work table for the chosen direction is emptied here, before any validation. A check
        ' that fails later therefore leaves it empty, and it is refilled only near the end of a
        ' successful run.
        cnn.Open()

        If Not bln軸向き Then
            cmd = New OleDb.OleDbCommand("DELETE * FROM [TP_軸径];", cnn)
        Else
            cmd = New OleDb.OleDbCommand("DELETE * FROM [TP_軸径右];", cnn)
        End If

        cmd.ExecuteNonQuery()

        cnn.Close()

        ' A zero diameter or length disables the feature, and a zero corner size turns that corner
        ' treatment off. Later code can then test just the flags and kinds without rechecking
        ' sizes.
        If sng穴径 = 0 Or sng穴長さ = 0 Then
            bln先端穴使用 = False
        End If
        If sng中繰り径 = 0 Or sng中繰り長さ = 0 Then
            bln中繰り使用 = False
        End If
        If sng先端穴先角の大きさ = 0 Then
            byt先端穴先角処理 = 0
        End If
        If sng先端穴奥角の大きさ = 0 Then
            byt先端穴奥角処理 = 0
        End If
        If sng中繰り先角の大きさ = 0 Then
            byt中繰り先角処理 = 0
        End If
        If sng中繰り奥角の大きさ = 0 Then
            byt中繰り奥角処理 = 0
        End If
        ' A zero drill depth disables the drill-tip flag.
        If sngドリル深さ = 0 Then
            blnドリル先端 = False
        End If

        ' Accumulators for the stage scan and the fitting computation. Everything after this
        ' assumes they start from zero for this figure.
        sng最大径 = 0
        sng最小径 = 0
        sng全長 = 0
        sngハメ外長 = 0
        sngハメ内長 = 0
        lng当たり位置 = 0
        sngハメ軸径 = 0
        sngハメ軸長 = 0
        bln鍔形状 = False
        bln鍔適合 = False
        sng鍔径 = 0
        sng鍔長さ = 0
        byt外段数 = 0
        byt内段数 = 0
        bln先端穴長さ寸法 = False
        bln中繰り長さ寸法 = False
        bln上小計寸法無し = False
        bln外側長さ公差有り = False
        bln下小計寸法無し = False
        blnシャフト左スナップリング有り = False
        blnシャフト左ベアリング有り = False
        blnシャフト右スナップリング有り = False
        blnシャフト右ベアリング有り = False
        blnシャフト中央径許容差 = False

        ' SELECT文作成
        dadt軸径 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸径 WHERE 図形番号 = ?;", cnn)
        dadt軸径.SelectCommand.Parameters.Add("@図形番号", OleDb.OleDbType.Integer).Value = lng図形番号

        'データセットの作成とレコードの取り込み
        dadt軸径.Fill(dst, "TM_軸径")
        dvw軸径.Table = dst.Tables("TM_軸径")
        dvw軸径.Sort = "番号"

        ' A figure with no stage rows is reported using the caller's prefix and location text, as
        ' are all the validation messages that follow.
        If dvw軸径.Count = 0 Then
            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & "出力項目がありません", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
            軸チェック = False
            Exit Function
        End If

        ' lng軸径数 is the highest stage 番号 (the last row after sorting) and serves as the root-most
        ' stage number. It equals the row count only when the numbers run 1, 2, 3 without gaps.
        lng軸径数 = dvw軸径(dvw軸径.Count - 1)("番号")

        ' Per-stage validation. Both end diameters zero is rejected. A zero tip diameter is
        ' allowed only on stage 1, and a zero root diameter only on the last stage, unless fitting
        ' with integral molding. Zero length is rejected. The same pass collects the largest
        ' diameter, the total length and the starting outer stage count.
        For lng中央番号 = 0 To dvw軸径.Count - 1
            dvwDummy = dvw軸径(lng中央番号)
            If dvwDummy("先端側径") = 0 And dvwDummy("根元側径") = 0 Then
                bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & dvwDummy("番号") & "番軸の径が左右とも0になっています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                軸チェック = False
                Exit Function
            ElseIf dvwDummy("先端側径") = 0 And dvwDummy("番号") <> 1 Then
                bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & dvwDummy("番号") & "番軸の先端側径が0になっています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                軸チェック = False
                Exit Function
            ElseIf dvwDummy("根元側径") = 0 And dvwDummy("番号") <> lng軸径数 Then
                bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & dvwDummy("番号") & "番軸の根元側径が0になっています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                軸チェック = False
                Exit Function
            End If

            If dvwDummy("長さ") = 0 Then
                bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & dvwDummy("番号") & "番軸の長さが0になっています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                軸チェック = False
                Exit Function
            ElseIf stu軸チェック.blnハメ使用 And stu軸チェック.bln一体成型 And dvwDummy("根元側径") = 0 And dvwDummy("番号") = lng軸径数 Then
                bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & dvwDummy("番号") & "番軸の根元側径が0になっています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                軸チェック = False
                Exit Function
            End If

            If sng最大径 < dvwDummy("先端側径") Then
                sng最大径 = dvwDummy("先端側径")
            End If
            If sng最大径 < dvwDummy("根元側径") Then
                sng最大径 = dvwDummy("根元側径")
            End If
            sng全長 = sng全長 + dvwDummy("長さ")
            byt外段数 = byt外段数 + 1

            ' SleepWait gets 0 on each row, then pending input is pumped and the cancel flag
            ' checked, keeping the window responsive through long stage lists.
            intWait = 0
            basWinAPI.SleepWait(intWait)
            If basWinAPI.GetInputState() <> 0 Then Application.DoEvents()
            If bas共通変数.gblnキャンセル Then
                軸チェック = False
                Exit Function
            End If
        Next

        ' The total length is handed back early, so the caller has it even if a later check fails.
        stu軸チェック.sng全長 = sng全長

        bln正面出力 = False
        bln側面出力 = False
        bln裏面出力 = False
        sng正面基準までの幅 = 0
        sng側面基準までの幅 = 0
        sng裏面基準までの幅 = 0

        ' Attached output draws only the side view, sized total length by largest diameter, with
        ' the caller's baseline extra length. Otherwise the drawing kind selects the views: 0
        ' front, 1 side, 2 back, 3 front and side, 4 side and back, 5 front and back, 6 all three.
        ' Any other value produces no view.
        If stu軸チェック.bln付属出力 Then
            bln側面出力 = True
            sng側面横幅 = sng全長
            sng側面縦幅 = sng最大径
            sng余分長さ = stu軸チェック.sng付属基準線余分長さ
        Else
            Select Case bytロール種類
                Case 0, 3, 5, 6
                    bln正面出力 = True
                    sng正面横幅 = sng最大径
                    sng正面縦幅 = sng最大径
            End Select

            Select Case bytロール種類
                Case 1, 3, 4, 6
                    bln側面出力 = True
                    sng側面横幅 = sng全長
                    sng側面縦幅 = sng最大径
            End Select

            Select Case bytロール種類
                Case 2, 4, 5, 6
                    bln裏面出力 = True
                    sng裏面横幅 = sng最大径
                    sng裏面縦幅 = sng最大径
            End Select
        End If

        ' The tip hole is clamped to the total length. A hole running the whole length makes its
        ' diameter the part's smallest diameter.
        If bln先端穴使用 Then
            If sng穴長さ > sng全長 Then
                sng穴長さ = sng全長
            End If
            If sng穴長さ = sng全長 Then
                sng最小径 = sng穴径
            End If
        End If

        ' The bore is clamped the same way. When both bore and tip hole exist, the hole is
        ' shortened so the two fit within the total length: total 100, bore 60 and hole 50 give a
        ' hole of 40. If they then meet exactly, the smaller of the two diameters becomes the
        ' smallest diameter.
        If bln中繰り使用 Then
            If sng中繰り長さ > sng全長 Then
                sng中繰り長さ = sng全長
            End If
            If sng中繰り長さ = sng全長 Then
                sng最小径 = sng中繰り径
            End If

            If bln先端穴使用 Then
                If sng穴長さ + sng中繰り長さ > sng全長 Then
                    sng穴長さ = sng全長 - sng中繰り長さ
                End If
                If sng穴長さ > 0 And sng穴長さ + sng中繰り長さ = sng全長 Then
                    If sng穴径 < sng中繰り径 Then
                        sng最小径 = sng穴径
                    Else
                        sng最小径 = sng中繰り径
                    End If
                End If
            End If
            ' A drill tip is dropped when the bore runs the full length. The depth is also capped
            ' so that depth / 0.577 × 2 does not exceed the bore diameter. For example, depth 10
            ' gives about 34.7, so with a 30 bore the depth becomes 30 × 0.5 × 0.577 = 8.655,
            ' which maps back to exactly 30.
            If blnドリル先端 Then
                If sng中繰り長さ = sng全長 Then
                    blnドリル先端 = False
                End If
                sng仮Y = sngドリル深さ / 0.577 * 2
                If sng仮Y > sng中繰り径 Then
                    sngドリル深さ = sng中繰り径 * 0.5 * 0.577
                End If
            End If
        End If

        ' Pipe fitting applies only to a roll part that is fitted and not integrally molded. The
        ' largest diameter must exceed the roll inner diameter, or no stage can rest on the pipe.
        If Not stu軸チェック.blnシャフト And stu軸チェック.blnハメ使用 And Not stu軸チェック.bln一体成型 Then
            If sng最大径 <= stu軸チェック.sngロール内径 Then
                bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & "最大径がパイプ内径以下になっています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                軸チェック = False
                Exit Function
            End If

            'ロール内径に当たる位置を求める
            For lng中央番号 = dvw軸径.Count - 1 To 0 Step -1
                If dvw軸径(lng中央番号)("先端側径") > stu軸チェック.sngロール内径 Or dvw軸径(lng中央番号)("根元側径") > stu軸チェック.sngロール内径 Then
                    lng当たり位置 = lng中央番号
                    Exit For
                End If

                intWait = 0
                basWinAPI.SleepWait(intWait)
                If basWinAPI.GetInputState() <> 0 Then Application.DoEvents()
                If bas共通変数.gblnキャンセル Then
                    軸チェック = False
                    Exit Function
                End If
            Next
            dvwDummy = dvw軸径(lng当たり位置)

            '開先位置の直径を求める
            sng仮径 = IIf(dvwDummy("先端側径") > dvwDummy("根元側径"), dvwDummy("先端側径"), dvwDummy("根元側径"))
            bln二段目対応 = False
            If Not stu軸チェック.blnロール開先使用 Or sng仮径 > stu軸チェック.sngロール開先径 Then
                byt開先段 = 0
                bln二段目対応 = True
            ElseIf Not stu軸チェック.blnロール二段目開先使用 Or sng仮径 > stu軸チェック.sngロール二段目開先径 Then
                byt開先段 = 1
            Else
                byt開先段 = 2
            End If

            '二段目取付き対応
            If byt開先段 = 2 And lng当たり位置 > 0 Then
                sng合計長さ = dvwDummy("長さ")
                bln判定 = False

                For lng中央番号 = lng当たり位置 - 1 To 0 Step -1
                    If dvw軸径(lng中央番号)("先端側径") > stu軸チェック.sngロール二段目開先径 Or dvw軸径(lng中央番号)("根元側径") > stu軸チェック.sngロール二段目開先径 Then
                        bln判定 = True
                        Exit For
                    End If
                    sng合計長さ = sng合計長さ + dvw軸径(lng中央番号)("長さ")
                Next

                If bln判定 Then
                    ' After Exit For, lng中央番号 still points at the larger stage that stopped the
                    ' walk, so its larger end is read here.
                    sng仮径 = IIf(dvw軸径(lng中央番号)("先端側径") > dvw軸径(lng中央番号)("根元側径"), dvw軸径(lng中央番号)("先端側径"), dvw軸径(lng中央番号)("根元側径"))

                    If sng仮径 > stu軸チェック.sngロール開先径 Then
                        If sng合計長さ <= stu軸チェック.sngロール開先長さ + stu軸チェック.sngロール二段目開先長さ Then
                            lng当たり位置 = lng中央番号
                            byt開先段 = 0
                        End If
                        bln二段目対応 = True
                    ElseIf sng合計長さ <= stu軸チェック.sngロール二段目開先長さ Then
                        lng当たり位置 = lng中央番号
                        byt開先段 = 1
                    End If
                Else
                    bln二段目対応 = True
                End If
            End If

            ' If the level is still unsettled, a second walk toward the tip looks for a stage
            ' larger than the first bevel diameter. If the lengths summed on the way fit in the
            ' allowed length, that stage becomes the contact at level 0. The allowed length is
            ' both bevel lengths at level 2 and the second-bevel length otherwise. Either way the
            ' search is then settled.
            If Not bln二段目対応 And lng当たり位置 > 0 Then
                dvwDummy = dvw軸径(lng当たり位置)
                sng合計長さ = dvwDummy("長さ")
                bln判定 = False

                For lng中央番号 = lng当たり位置 - 1 To 0 Step -1
                    If dvw軸径(lng中央番号)("先端側径") > stu軸チェック.sngロール開先径 Or dvw軸径(lng中央番号)("根元側径") > stu軸チェック.sngロール開先径 Then
                        bln判定 = True
                        Exit For
                    End If
                    sng合計長さ = sng合計長さ + dvw軸径(lng中央番号)("長さ")
                Next

                If bln判定 Then
                    If byt開先段 = 2 Then
                        sng仮値1 = stu軸チェック.sngロール開先長さ + stu軸チェック.sngロール二段目開先長さ
                    Else
                        sng仮値1 = stu軸チェック.sngロール二段目開先長さ
                    End If

                    If sng合計長さ <= sng仮値1 Then
                        lng当たり位置 = lng中央番号
                        byt開先段 = 0
                    End If
                End If
                bln二段目対応 = True
            End If
            ' Re-reads the contact row, because the walks above may have moved lng当たり位置.
            dvwDummy = dvw軸径(lng当たり位置)

            ' Chooses the diameter the contact stage's root must clear, and the name used in the
            ' message. That is the first or second bevel diameter when that bevel is used at the
            ' chosen level, and the inner diameter otherwise.
            Select Case byt開先段
                Case 0
                    If stu軸チェック.blnロール開先使用 Then
                        sng仮径 = stu軸チェック.sngロール開先径
                        strメッセージ = "開先奥角"
                    Else
                        sng仮径 = stu軸チェック.sngロール内径
                        strメッセージ = "内径角"
                    End If
                Case 1
                    If stu軸チェック.blnロール二段目開先使用 Then
                        sng仮径 = stu軸チェック.sngロール二段目開先径
                        strメッセージ = "二段目開先奥角"
                    Else
                        sng仮径 = stu軸チェック.sngロール内径
                        strメッセージ = "内径角"
                    End If
                Case Else
                    sng仮径 = stu軸チェック.sngロール内径
                    strメッセージ = "内径角"
            End Select

            ' The contact stage's root end must be strictly larger than that diameter, or the
            ' part's taper would rest on it.
            If dvwDummy("根元側径") <= sng仮径 Then
                bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & dvwDummy("番号") & "番軸のテーパ外径が" & strメッセージ & "にあたっています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                軸チェック = False
                Exit Function
            End If

            ' A root corner must fit inside the radial gap. For example, a root of 50 against 40
            ' leaves a gap of 5, so a corner size of 5 or more is rejected.
            If dvwDummy("根元角処理") > 0 Then
                If dvwDummy("根元角の大きさ") >= (dvwDummy("根元側径") - sng仮径) * 0.5 Then
                    bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & dvwDummy("番号") & "番軸の根元角処理に" & strメッセージ & "があたっています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                    軸チェック = False
                    Exit Function
                End If
            End If

            ' Allowed length inside at the contact: the first bevel length, plus the second bevel
            ' length at level 2.
            sng仮値1 = stu軸チェック.sngロール開先長さ
            If byt開先段 = 2 Then
                sng仮値1 = sng仮値1 + stu軸チェック.sngロール二段目開先長さ
            End If
            sng開先上長さ = 0

            ' Works back from the root to get the fitted inner length and inner stage count. At
            ' level 0, every stage after the contact is inside. At the other levels, stages beyond
            ' the contact are wholly inside and the bevel length is added on top. The stage that
            ' reaches that total is clamped, and it counts again as outer when cut part way. For
            ' example, at level 1 with bevel 20, a root stage of 15 and a contact stage of 30 give
            ' an inner length of 35 and split the contact stage.
            For lng中央番号 = dvw軸径.Count - 1 To 0 Step -1
                dvwDummy = dvw軸径(lng中央番号)

                If byt開先段 = 0 Then
                    If lng中央番号 = lng当たり位置 Then
                        Exit For
                    End If
                Else
                    '開先位置及びそれより上にある長さの合計
                    If lng中央番号 > lng当たり位置 Then
                        sng開先上長さ = sng開先上長さ + dvwDummy("長さ")
                    End If

                    If sngハメ内長 + dvwDummy("長さ") >= sng仮値1 + sng開先上長さ Then
                        If sngハメ内長 + dvwDummy("長さ") > sng仮値1 + sng開先上長さ Then
                            byt外段数 = byt外段数 + 1
                        End If
                        sngハメ内長 = sng仮値1 + sng開先上長さ
                        byt内段数 = byt内段数 + 1
                        Exit For
                    End If
                End If

                sngハメ内長 = sngハメ内長 + dvwDummy("長さ")
                byt内段数 = byt内段数 + 1
            Next

            ' With nothing inside the pipe, the lower subtotal dimension is suppressed.
            If sngハメ内長 = 0 Then
                bln下小計寸法無し = True
            End If

            ' Outer length and outer stage count are what remains after the inner part. A stage
            ' cut part way appears in both counts.
            sngハメ外長 = sng全長 - sngハメ内長
            byt外段数 = byt外段数 - byt内段数

            ' The fitted diameter and length are taken from the contact stage's tip end.
            sngハメ軸径 = dvw軸径(lng当たり位置)("先端側径")
            sngハメ軸長 = dvw軸径(lng当たり位置)("長さ")

            ' At level 0, a cylindrical contact stage is a flange when the stage before it (toward
            ' the tip) rises into it. That means its root is smaller, or its root equals the
            ' flange diameter while its tip is smaller. A flange whose diameter equals the roll
            ' outer diameter is marked as matching.
            If byt開先段 = 0 Then
                If dvw軸径(lng当たり位置)("先端側径") = dvw軸径(lng当たり位置)("根元側径") Then
                    lng中央番号 = lng当たり位置 - 1
                    If lng中央番号 >= 0 Then
                        If dvw軸径(lng中央番号)("根元側径") = dvw軸径(lng当たり位置)("先端側径") Then
                            If dvw軸径(lng中央番号)("先端側径") < dvw軸径(lng当たり位置)("先端側径") Then
                                bln鍔形状 = True
                            End If
                        ElseIf dvw軸径(lng中央番号)("根元側径") < dvw軸径(lng当たり位置)("先端側径") Then
                            bln鍔形状 = True
                        End If
                        If bln鍔形状 Then
                            sng鍔径 = dvw軸径(lng当たり位置)("先端側径")
                            sng鍔長さ = dvw軸径(lng当たり位置)("長さ")
                            If dvw軸径(lng当たり位置)("先端側径") = stu軸チェック.sngロール外径 Then
                                bln鍔適合 = True
                            End If
                        End If
                    End If
                End If
            End If

            ' If the first stage alone covers the outer length, the upper subtotal is suppressed.
            ' With a matching flange, stage 1 also loses its width dimension when it covers the
            ' outer length minus the flange length.
            lng中央番号 = 0
            If dvw軸径(lng中央番号)("長さ") >= sngハメ外長 Then
                bln上小計寸法無し = True
            End If
            If bln鍔適合 And dvw軸径(lng中央番号)("長さ") >= sngハメ外長 - sng鍔長さ Then
                bln幅寸法無し(1) = True
            End If

            '開先に合致する軸は幅寸法無し
            If stu軸チェック.blnロール開先使用 Then
                lng中央番号 = lng当たり位置
                If byt開先段 = 0 Or byt開先段 = 1 Then
                    If byt開先段 = 0 Then
                        lng中央番号 = lng中央番号 + 1
                    End If
                    If lng中央番号 < dvw軸径.Count Then
                        If dvw軸径(lng中央番号)("長さ") = stu軸チェック.sngロール開先長さ Then
                            bln幅寸法無し(CInt(dvw軸径(lng中央番号)("番号"))) = True
                            If stu軸チェック.blnロール二段目開先使用 Then
                                lng中央番号 = lng中央番号 + 1
                                If lng中央番号 < dvw軸径.Count AndAlso dvw軸径(lng中央番号)("長さ") = stu軸チェック.sngロール二段目開先長さ Then
                                    bln幅寸法無し(CInt(dvw軸径(lng中央番号)("番号"))) = True
                                End If
                            End If
                        End If
                    End If
                ElseIf dvw軸径(lng中央番号)("長さ") = stu軸チェック.sngロール二段目開先長さ Then
                    bln幅寸法無し(CInt(dvw軸径(lng中央番号)("番号"))) = True
                End If
            End If

            '開先・内径に合致する軸は径寸法無し
            sng仮値1 = -sngハメ外長
            For lng中央番号 = 0 To dvw軸径.Count - 1
                dvwDummy = dvw軸径(lng中央番号)
                sng仮値2 = sng仮値1 + dvwDummy("長さ")
                If sng仮値2 >= 0 Then
                    ' Any fitted stage with an effective length tolerance (kind 2, nonzero sum)
                    ' marks the outer length dimension as toleranced.
                    If dvwDummy("長さ寸法_公差") = CByte(2) Then
                        If dvwDummy("長さ寸法_上数値") + dvwDummy("長さ寸法_下数値") <> 0 Then
                            bln外側長さ公差有り = True
                        End If
                    End If
                    ' A cylindrical fitted stage whose diameter equals the diameter it lies in
                    ' needs no diameter dimension. Within the first bevel length it is compared
                    ' with the first bevel diameter, within both bevel lengths with the second
                    ' bevel diameter, and otherwise with the inner diameter.
                    If dvwDummy("先端側径") = dvwDummy("根元側径") Then
                        If stu軸チェック.blnロール開先使用 And sng仮値2 <= stu軸チェック.sngロール開先長さ Then
                            If dvwDummy("先端側径") = stu軸チェック.sngロール開先径 Then
                                bln径寸法無し(CInt(dvwDummy("番号"))) = True
                            End If
                        ElseIf stu軸チェック.blnロール二段目開先使用 And sng仮値2 <= stu軸チェック.sngロール開先長さ + stu軸チェック.sngロール二段目開先長さ Then
                            If dvwDummy("先端側径") = stu軸チェック.sngロール二段目開先径 Then
                                bln径寸法無し(CInt(dvwDummy("番号"))) = True
                            End If
                        ElseIf dvwDummy("先端側径") = stu軸チェック.sngロール内径 Then
                            bln径寸法無し(CInt(dvwDummy("番号"))) = True
                        End If
                    End If
                End If
                sng仮値1 = sng仮値2
            Next
        ElseIf stu軸チェック.bln一体成型 Then
            sngハメ外長 = sng全長
        End If

        bln長さ許容差寸法使用 = False
        bln最先端許容差寸法使用 = False
        bln最根元許容差寸法使用 = False

        ' The previous-stage record starts empty (radius 0, length 0), so the first stage's tip
        ' corner is treated as a step up from zero.
        stu切り替え時軸.lng番号 = 0
        stu切り替え時軸.sng先端側径 = 0
        stu切り替え時軸.sng根元側径 = 0
        stu切り替え時軸.byt先端角処理 = 0
        stu切り替え時軸.byt根元角処理 = 0
        stu切り替え時軸.sng先端角の大きさ = 0
        stu切り替え時軸.sng根元角の大きさ = 0
        stu切り替え時軸.sng長さ = 0
        stu切り替え時軸.bln径_仕上使用 = False
        stu切り替え時軸.byt径_記号数 = 0
        stu切り替え時軸.byt径_表記 = 0
        stu切り替え時軸.sng径_粗さ = 0.1
        stu切り替え時軸.byt径_筋目方向 = 0
        stu切り替え時軸.bln径_削り代出力 = False
        stu切り替え時軸.byt径_上パラメータ = 1
        stu切り替え時軸.sng径_上数値 = 1.6
        stu切り替え時軸.str径_上記述 = ""
        stu切り替え時軸.byt径_下パラメータ = 0
        stu切り替え時軸.sng径_下数値 = 0.2
        stu切り替え時軸.str径_下記述 = ""
        stu切り替え時軸.str径寸法_前文字 = ""
        stu切り替え時軸.str径寸法_中文字 = ""
        stu切り替え時軸.str径寸法_後文字 = ""
        stu切り替え時軸.byt径寸法_公差 = 0
        stu切り替え時軸.sng径寸法_上数値 = 0
        stu切り替え時軸.sng径寸法_下数値 = 0
        stu切り替え時軸.str長さ寸法_前文字 = ""
        stu切り替え時軸.str長さ寸法_中文字 = ""
        stu切り替え時軸.str長さ寸法_前文字 = ""
        stu切り替え時軸.byt長さ寸法_公差 = 0
        stu切り替え時軸.sng長さ寸法_上数値 = 0
        stu切り替え時軸.sng長さ寸法_下数値 = 0

        ' The main geometry loop begins with the first stage. Diameters are halved here, so every
        ' relative point computed below is in radius units.
        dvwDummy = dvw軸径(0)

        stu現軸.lng番号 = dvwDummy("番号")
        stu現軸.sng先端側径 = dvwDummy("先端側径") * 0.5
        stu現軸.sng根元側径 = dvwDummy("根元側径") * 0.5
        stu現軸.byt先端角処理 = dvwDummy("先端角処理")
        stu現軸.byt根元角処理 = dvwDummy("根元角処理")
        stu現軸.sng先端角の大きさ = dvwDummy("先端角の大きさ")
        stu現軸.sng根元角の大きさ = dvwDummy("根元角の大きさ")
        stu現軸.sng長さ = dvwDummy("長さ")
        stu現軸.bln径_仕上使用 = dvwDummy("径_仕上げ使用")
        stu現軸.byt径_記号数 = dvwDummy("径_記号数")
        stu現軸.byt径_表記 = dvwDummy("径_表記")
        stu現軸.sng径_粗さ = dvwDummy("径_粗さ")
        stu現軸.byt径_筋目方向 = dvwDummy("径_筋目方向")
        stu現軸.bln径_削り代出力 = dvwDummy("径_削り代出力")
        stu現軸.byt径_上パラメータ = dvwDummy("径_上パラメータ")
        stu現軸.sng径_上数値 = dvwDummy("径_上数値")
        stu現軸.str径_上記述 = IIf(IsDBNull(dvwDummy("径_上記述")), "", dvwDummy("径_上記述"))
        stu現軸.byt径_下パラメータ = dvwDummy("径_下パラメータ")
        stu現軸.sng径_下数値 = dvwDummy("径_下数値")
        stu現軸.str径_下記述 = IIf(IsDBNull(dvwDummy("径_下記述")), "", dvwDummy("径_下記述"))
        stu現軸.str径寸法_前文字 = IIf(IsDBNull(dvwDummy("径寸法_前文字")), "", dvwDummy("径寸法_前文字"))
        stu現軸.str径寸法_中文字 = IIf(IsDBNull(dvwDummy("径寸法_中文字")), "", dvwDummy("径寸法_中文字"))
        stu現軸.str径寸法_後文字 = IIf(IsDBNull(dvwDummy("径寸法_後文字")), "", dvwDummy("径寸法_後文字"))

        ' Standard tolerance input calls 規格公差 in mode 0 with the full diameter (radius × 2) and
        ' copies back only the kind and the limits. The scratch record's texts are cleared first,
        ' so no earlier text leaks in.
        If dvwDummy("径寸法_公差入力") = True Then
            stu寸法公差.str前文字 = ""
            stu寸法公差.str中文字 = ""
            stu寸法公差.str後文字 = ""
            bas共通処理.規格公差(0, dvwDummy("径寸法_規格_頭"), dvwDummy("径寸法_規格_数値"), stu現軸.sng先端側径 * 2, stu寸法公差)
            stu現軸.byt径寸法_公差 = stu寸法公差.byt公差
            stu現軸.sng径寸法_上数値 = stu寸法公差.sng上数値
            stu現軸.sng径寸法_下数値 = stu寸法公差.sng下数値
        Else
            stu現軸.byt径寸法_公差 = dvwDummy("径寸法_公差")
            stu現軸.sng径寸法_上数値 = dvwDummy("径寸法_上数値")
            stu現軸.sng径寸法_下数値 = dvwDummy("径寸法_下数値")
        End If

        stu現軸.str長さ寸法_前文字 = IIf(IsDBNull(dvwDummy("長さ寸法_前文字")), "", dvwDummy("長さ寸法_前文字"))
        stu現軸.str長さ寸法_中文字 = IIf(IsDBNull(dvwDummy("長さ寸法_中文字")), "", dvwDummy("長さ寸法_中文字"))
        stu現軸.str長さ寸法_後文字 = IIf(IsDBNull(dvwDummy("長さ寸法_後文字")), "", dvwDummy("長さ寸法_後文字"))
        stu現軸.byt長さ寸法_公差 = dvwDummy("長さ寸法_公差")
        stu現軸.sng長さ寸法_上数値 = dvwDummy("長さ寸法_上数値")
        stu現軸.sng長さ寸法_下数値 = dvwDummy("長さ寸法_下数値")

        ' A zero corner size clears its treatment, as was done for the hole and bore corners.
        If stu現軸.sng先端角の大きさ = 0 Then
            stu現軸.byt先端角処理 = 0
        End If
        If stu現軸.sng根元角の大きさ = 0 Then
            stu現軸.byt根元角処理 = 0
        End If

        ' The first stage's diameter tolerance decides the tip-most tolerance flag reported to the
        ' caller.
        If stu現軸.byt径寸法_公差 = 2 Then    '公差使用なら
            bln最先端許容差寸法使用 = True
        End If

        ' Sliding-window loop. stu切り替え時軸 is the previous stage, stu現軸 the current one, and
        ' stu準備_軸一 the next, loaded from index lng中央番号. Each pass checks the current stage's
        ' junctions, computes its corner points, stores it in stu追加軸, and then shifts the window
        ' one stage toward the root.
        byt作図段数 = 0
        lng中央番号 = 1
        Do
            ' The current stage is tested on every pass, so any real stage with length tolerance
            ' kind 2 sets this flag.
            If stu現軸.byt長さ寸法_公差 = 2 Then
                bln長さ許容差寸法使用 = True
            End If

            ' Past the last row, the lookahead becomes a stand-alone record so the last stage's
            ' root corner has a neighbour. The last stage's diameter tolerance also sets the
            ' root-most flag here.
            If lng中央番号 > dvw軸径.Count - 1 Then
                stu準備_軸一.lng番号 = 0
                If stu軸チェック.bln一体成型 Then
                    stu準備_軸一.sng先端側径 = stu軸チェック.sngロール外径 * 0.5
                    stu準備_軸一.sng根元側径 = stu軸チェック.sngロール外径 * 0.5
                Else
                    stu準備_軸一.sng先端側径 = 0
                    stu準備_軸一.sng根元側径 = 0
                End If

                stu準備_軸一.byt先端角処理 = 0
                stu準備_軸一.byt根元角処理 = 0
                stu準備_軸一.sng先端角の大きさ = 0
                stu準備_軸一.sng根元角の大きさ = 0
                stu準備_軸一.sng長さ = 0
                stu準備_軸一.bln径_仕上使用 = False
                stu準備_軸一.byt径_記号数 = 0
                stu準備_軸一.byt径_表記 = 0
                stu準備_軸一.sng径_粗さ = 0.1
                stu準備_軸一.byt径_筋目方向 = 0
                stu準備_軸一.bln径_削り代出力 = False
                stu準備_軸一.byt径_上パラメータ = 1
                stu準備_軸一.sng径_上数値 = 1.6
                stu準備_軸一.str径_上記述 = ""
                stu準備_軸一.byt径_下パラメータ = 0
                stu準備_軸一.sng径_下数値 = 0.2
                stu準備_軸一.str径_下記述 = ""
                stu準備_軸一.str径寸法_前文字 = ""
                stu準備_軸一.str径寸法_中文字 = ""
                stu準備_軸一.str径寸法_後文字 = ""
                stu準備_軸一.byt径寸法_公差 = 0
                stu準備_軸一.sng径寸法_上数値 = 0
                stu準備_軸一.sng径寸法_下数値 = 0
                stu準備_軸一.str長さ寸法_前文字 = ""
                stu準備_軸一.str長さ寸法_中文字 = ""
                stu準備_軸一.str長さ寸法_後文字 = ""
                stu準備_軸一.byt長さ寸法_公差 = 0
                stu準備_軸一.sng長さ寸法_上数値 = 0
                stu準備_軸一.sng長さ寸法_下数値 = 0

                If stu現軸.byt径寸法_公差 = 2 Then    '公差使用なら
                    bln最根元許容差寸法使用 = True
                End If
            Else
                ' Loads the next real stage as the lookahead, halving its diameters to radii in
                ' the same way as the first stage.
                dvwDummy = dvw軸径(lng中央番号)

                stu準備_軸一.lng番号 = dvwDummy("番号")
                stu準備_軸一.sng先端側径 = dvwDummy("先端側径") * 0.5
                stu準備_軸一.sng根元側径 = dvwDummy("根元側径") * 0.5
                stu準備_軸一.byt先端角処理 = dvwDummy("先端角処理")
                stu準備_軸一.byt根元角処理 = dvwDummy("根元角処理")
                stu準備_軸一.sng先端角の大きさ = dvwDummy("先端角の大きさ")
                stu準備_軸一.sng根元角の大きさ = dvwDummy("根元角の大きさ")
                stu準備_軸一.sng長さ = dvwDummy("長さ")
                stu準備_軸一.bln径_仕上使用 = dvwDummy("径_仕上げ使用")
                stu準備_軸一.byt径_記号数 = dvwDummy("径_記号数")
                stu準備_軸一.byt径_表記 = dvwDummy("径_表記")
                stu準備_軸一.sng径_粗さ = dvwDummy("径_粗さ")
                stu準備_軸一.byt径_筋目方向 = dvwDummy("径_筋目方向")
                stu準備_軸一.bln径_削り代出力 = dvwDummy("径_削り代出力")
                stu準備_軸一.byt径_上パラメータ = dvwDummy("径_上パラメータ")
                stu準備_軸一.sng径_上数値 = dvwDummy("径_上数値")
                stu準備_軸一.str径_上記述 = IIf(IsDBNull(dvwDummy("径_上記述")), "", dvwDummy("径_上記述"))
                stu準備_軸一.byt径_下パラメータ = dvwDummy("径_下パラメータ")
                stu準備_軸一.sng径_下数値 = dvwDummy("径_下数値")
                stu準備_軸一.str径_下記述 = IIf(IsDBNull(dvwDummy("径_下記述")), "", dvwDummy("径_下記述"))
                stu準備_軸一.str径寸法_前文字 = IIf(IsDBNull(dvwDummy("径寸法_前文字")), "", dvwDummy("径寸法_前文字"))
                stu準備_軸一.str径寸法_中文字 = IIf(IsDBNull(dvwDummy("径寸法_中文字")), "", dvwDummy("径寸法_中文字"))
                stu準備_軸一.str径寸法_後文字 = IIf(IsDBNull(dvwDummy("径寸法_後文字")), "", dvwDummy("径寸法_後文字"))

                ' Same standard-or-manual diameter tolerance as for the first stage. Here a manual
                ' kind 2 whose limits sum to zero is downgraded to kind 1.
                If dvwDummy("径寸法_公差入力") = True Then
                    stu寸法公差.str前文字 = ""
                    stu寸法公差.str中文字 = ""
                    stu寸法公差.str後文字 = ""
                    bas共通処理.規格公差(0, dvwDummy("径寸法_規格_頭"), dvwDummy("径寸法_規格_数値"), stu準備_軸一.sng先端側径 * 2, stu寸法公差)
                    stu準備_軸一.byt径寸法_公差 = stu寸法公差.byt公差
                    stu準備_軸一.sng径寸法_上数値 = stu寸法公差.sng上数値
                    stu準備_軸一.sng径寸法_下数値 = stu寸法公差.sng下数値
                Else
                    stu準備_軸一.byt径寸法_公差 = dvwDummy("径寸法_公差")
                    stu準備_軸一.sng径寸法_上数値 = dvwDummy("径寸法_上数値")
                    stu準備_軸一.sng径寸法_下数値 = dvwDummy("径寸法_下数値")
                    If stu準備_軸一.byt径寸法_公差 = 2 And stu準備_軸一.sng径寸法_上数値 + stu準備_軸一.sng径寸法_下数値 = 0 Then
                        stu準備_軸一.byt径寸法_公差 = 1
                    End If
                End If

                stu準備_軸一.str長さ寸法_前文字 = IIf(IsDBNull(dvwDummy("長さ寸法_前文字")), "", dvwDummy("長さ寸法_前文字"))
                stu準備_軸一.str長さ寸法_中文字 = IIf(IsDBNull(dvwDummy("長さ寸法_中文字")), "", dvwDummy("長さ寸法_中文字"))
                stu準備_軸一.str長さ寸法_後文字 = IIf(IsDBNull(dvwDummy("長さ寸法_後文字")), "", dvwDummy("長さ寸法_後文字"))
                stu準備_軸一.byt長さ寸法_公差 = dvwDummy("長さ寸法_公差")
                stu準備_軸一.sng長さ寸法_上数値 = dvwDummy("長さ寸法_上数値")
                stu準備_軸一.sng長さ寸法_下数値 = dvwDummy("長さ寸法_下数値")
                ' Same downgrade for the lookahead's length tolerance: kind 2 with limits summing
                ' to zero becomes kind 1.
                If stu準備_軸一.byt長さ寸法_公差 = 2 And stu準備_軸一.sng長さ寸法_上数値 + stu準備_軸一.sng長さ寸法_下数値 = 0 Then
                    stu準備_軸一.byt長さ寸法_公差 = 1
                End If
            End If

            ' Two adjacent cylinders of the same radius form no real step and are rejected.
            ' Against the stand-alone record, this means the last stage equals the roll outer
            ' diameter under integral molding.
            If stu現軸.sng先端側径 = stu現軸.sng根元側径 And stu準備_軸一.sng先端側径 = stu準備_軸一.sng根元側径 And stu現軸.sng根元側径 = stu準備_軸一.sng先端側径 Then
                If lng中央番号 > dvw軸径.Count - 1 Then
                    bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & stu現軸.lng番号 & "番軸とロールの径が同じになっています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                Else
                    bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & stu現軸.lng番号 & "番軸と" & stu準備_軸一.lng番号 & "番軸の径が同じになっています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                End If
                軸チェック = False
                Exit Function
            End If

            ' Where the current root and the next tip share a radius, only one of the two may
            ' carry a corner treatment.
            If stu現軸.sng根元側径 = stu準備_軸一.sng先端側径 And stu現軸.byt根元角処理 > 0 And stu準備_軸一.byt先端角処理 > 0 Then
                bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & stu現軸.lng番号 & "番軸と" & stu準備_軸一.lng番号 & "番軸の間で角処理が二つあります", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                軸チェック = False
                Exit Function
            End If

            ' A corner treatment cannot sit on a zero-radius end.
            If stu現軸.sng先端側径 = 0 And stu現軸.byt先端角処理 > 0 Then
                bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & stu現軸.lng番号 & "番軸の先端径が0で角処理があります", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                軸チェック = False
                Exit Function
            End If
            If stu現軸.sng根元側径 = 0 And stu現軸.byt根元角処理 > 0 Then
                bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & stu現軸.lng番号 & "番軸の根元径が0で角処理があります", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                軸チェック = False
                Exit Function
            End If

            ' Two adjacent tapers whose slopes (radius change per length) differ by less than
            ' 0.001 are rejected. For example, radius 10 to 15 over a length of 50 gives a slope
            ' of 0.1.
            If Not stu現軸.sng先端側径 = stu現軸.sng根元側径 And Not stu準備_軸一.sng先端側径 = stu準備_軸一.sng根元側径 Then
                dbl傾き = (stu現軸.sng根元側径 - stu現軸.sng先端側径) / stu現軸.sng長さ
                dbl隣傾き = (stu準備_軸一.sng根元側径 - stu準備_軸一.sng先端側径) / stu準備_軸一.sng長さ
                If Math.Abs(dbl傾き - dbl隣傾き) < 0.001 Then
                    bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & stu現軸.lng番号 & "番軸と" & stu準備_軸一.lng番号 & "番軸の傾きが同じになっています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                    軸チェック = False
                    Exit Function
                End If
            End If

            ' Clears this stage's relative points. Tip-side X runs into the stage from its tip end
            ' and Y is the radial offset. The 内 points lie on this stage, the 外 points on the
            ' neighbour or step face, and 中心 is an arc centre.
            byt先端円弧向き = 0
            bln先端引出し線 = False
            sng先端外相対X = 0
            sng先端外相対Y = 0
            sng先端内相対X = 0
            sng先端内相対Y = 0
            sng先端中心相対X = 0
            sng先端中心相対Y = 0
            sng先端寸法相対X = 0
            sng先端寸法相対Y = 0
            sng先端縦線相対Y = 0
            byt根元円弧向き = 0
            bln根元引出し線 = True
            sng根元外相対X = 0
            sng根元外相対Y = 0
            sng根元内相対X = 0
            sng根元内相対Y = 0
            sng根元中心相対X = 0
            sng根元中心相対Y = 0
            sng根元寸法相対X = 0
            sng根元寸法相対Y = 0
            sng根元縦線相対Y = 0

            '先端側の角処理
            If stu現軸.byt先端角処理 = 1 Or stu現軸.byt先端角処理 = 3 Then
                ' On a cylindrical stage, the inner point lies one corner size into the stage
                ' along the axis.
                If stu現軸.sng先端側径 = stu現軸.sng根元側径 Then    '開始径と終わり径が等しい時
                    sng先端内相対X = stu現軸.sng先端角の大きさ

                    ' Meeting a taper at the same radius, the outer point runs back along the
                    ' previous slope by the corner size: x = −size / √(slope² + 1) and y = slope ×
                    ' x. For example, size 2 and slope 1 give about (−1.414, −1.414).
                    If stu現軸.sng先端側径 = stu切り替え時軸.sng根元側径 Then
                        dbl隣傾き = (stu切り替え時軸.sng根元側径 - stu切り替え時軸.sng先端側径) / stu切り替え時軸.sng長さ
                        sng仮X = -Math.Sqrt(Math.Abs(stu現軸.sng先端角の大きさ ^ 2 / (dbl隣傾き ^ 2 + 1)))
                        sng仮Y = dbl隣傾き * sng仮X
                        sng先端外相対X = sng仮X
                        sng先端外相対Y = sng仮Y
                        If stu切り替え時軸.sng先端側径 > stu切り替え時軸.sng根元側径 Then
                            sng先端寸法相対Y = stu現軸.sng先端角の大きさ * 0.7071
                        Else
                            sng先端寸法相対Y = -stu現軸.sng先端角の大きさ * 0.7071
                        End If
                    ElseIf stu現軸.sng先端側径 > stu切り替え時軸.sng根元側径 Then
                        sng先端外相対Y = -stu現軸.sng先端角の大きさ
                        sng先端寸法相対Y = -stu現軸.sng先端角の大きさ * 0.7071
                    Else
                        sng先端外相対Y = stu現軸.sng先端角の大きさ
                        sng先端寸法相対Y = stu現軸.sng先端角の大きさ * 0.7071
                    End If
                    sng先端寸法相対X = stu現軸.sng先端角の大きさ * 0.7071
                Else
                    ' On a taper stage, the inner point is one corner size along the stage's own
                    ' slope, using the same √(slope² + 1) form with a positive sign.
                    dbl傾き = (stu現軸.sng根元側径 - stu現軸.sng先端側径) / stu現軸.sng長さ
                    sng仮X = Math.Sqrt(Math.Abs(stu現軸.sng先端角の大きさ ^ 2 / (dbl傾き ^ 2 + 1)))
                    sng仮Y = dbl傾き * sng仮X
                    sng先端内相対X = sng仮X
                    sng先端内相対Y = sng仮Y

                    ' Meeting the previous stage at the same radius. After a cylinder, the outer
                    ' point is one corner size straight back. After a taper, it runs back along
                    ' that taper, and the anchor sits a full corner size above or below the
                    ' junction depending on which slope is larger.
                    If stu現軸.sng先端側径 = stu切り替え時軸.sng根元側径 Then
                        If stu切り替え時軸.sng先端側径 = stu切り替え時軸.sng根元側径 Then
                            sng仮X = -stu現軸.sng先端角の大きさ
                            sng仮Y = 0
                            If stu現軸.sng先端側径 > stu現軸.sng根元側径 Then
                                sng先端寸法相対Y = -stu現軸.sng先端角の大きさ * 0.7071
                            Else
                                sng先端寸法相対Y = stu現軸.sng先端角の大きさ * 0.7071
                            End If
                            sng先端寸法相対X = -stu現軸.sng先端角の大きさ * 0.7071
                        Else
                            dbl隣傾き = (stu切り替え時軸.sng根元側径 - stu切り替え時軸.sng先端側径) / stu切り替え時軸.sng長さ
                            sng仮X = -Math.Sqrt(Math.Abs(stu現軸.sng先端角の大きさ ^ 2 / (dbl隣傾き ^ 2 + 1)))
                            sng仮Y = dbl隣傾き * sng仮X
                            If dbl隣傾き > dbl傾き Then
                                sng先端寸法相対Y = -stu現軸.sng先端角の大きさ
                            Else
                                sng先端寸法相対Y = stu現軸.sng先端角の大きさ
                            End If
                            sng先端寸法相対X = 0
                        End If
                        sng先端外相対X = sng仮X
                        sng先端外相対Y = sng仮Y

                    ElseIf stu現軸.sng先端側径 > stu切り替え時軸.sng根元側径 Then
                        sng先端外相対Y = -stu現軸.sng先端角の大きさ
                        If dbl傾き < -0.7 Then
                            dbl角度 = bas共通処理.度数算出(stu現軸.sng根元側径 - stu現軸.sng先端側径, stu現軸.sng長さ, 0, 0)
                            dbl角度 = (dbl角度 - 270) * 0.5 + 270
                            sng先端寸法相対X = stu現軸.sng先端角の大きさ * Math.Cos(dbl角度 * gconラジアンへ変換)
                            sng先端寸法相対Y = -Math.Sqrt(stu現軸.sng先端角の大きさ ^ 2 - sng先端寸法相対X ^ 2)
                        Else
                            sng先端寸法相対Y = -stu現軸.sng先端角の大きさ * 0.7071
                            sng先端寸法相対X = stu現軸.sng先端角の大きさ * 0.7071
                        End If
                    Else
                        sng先端外相対Y = stu現軸.sng先端角の大きさ
                        If dbl傾き > 0.7 Then
                            dbl角度 = bas共通処理.度数算出(stu現軸.sng根元側径 - stu現軸.sng先端側径, stu現軸.sng長さ, 0, 0)
                            dbl角度 = 90 - (90 - dbl角度) * 0.5
                            sng先端寸法相対X = stu現軸.sng先端角の大きさ * Math.Cos(dbl角度 * gconラジアンへ変換)
                            sng先端寸法相対Y = Math.Sqrt(stu現軸.sng先端角の大きさ ^ 2 - sng先端寸法相対X ^ 2)
                        Else
                            sng先端寸法相対Y = stu現軸.sng先端角の大きさ * 0.7071
                            sng先端寸法相対X = stu現軸.sng先端角の大きさ * 0.7071
                        End If
                    End If
                End If
                ' Kind 1 anchors its dimension at the midpoint of the outer and inner points. For
                ' example, (0, −2) and (2, 0) give (1, −1).
                If stu現軸.byt先端角処理 = 1 Then
                    sng先端寸法相対X = sng先端外相対X + (sng先端内相対X - sng先端外相対X) * 0.5
                    sng先端寸法相対Y = sng先端外相対Y + (sng先端内相対Y - sng先端外相対Y) * 0.5
                End If

            ElseIf stu現軸.byt先端角処理 = 2 Then
                If stu現軸.sng先端側径 = stu現軸.sng根元側径 Then    '開始径と終わり径が等しい時
                    ' A cylinder after a taper at the same radius. The centre is one corner size
                    ' above or below the junction on the taper's offset line, and the inner
                    ' tangent point lies straight across on the cylinder at the centre's X. The
                    ' vertical-line height is set only when the previous taper widens toward the
                    ' root.
                    If stu現軸.sng先端側径 = stu切り替え時軸.sng根元側径 Then
                        dbl隣傾き = (stu切り替え時軸.sng根元側径 - stu切り替え時軸.sng先端側径) / stu切り替え時軸.sng長さ
                        dbl隣逆傾き = -1 / dbl隣傾き
                        dbl隣X = Math.Sqrt(Math.Abs(stu現軸.sng先端角の大きさ ^ 2 / (dbl隣逆傾き ^ 2 + 1)))
                        dbl隣Y = dbl隣逆傾き * dbl隣X
                        dbl隣切片 = dbl隣Y - dbl隣傾き * dbl隣X
                        If stu切り替え時軸.sng先端側径 > stu切り替え時軸.sng根元側径 Then
                            sng先端中心相対Y = stu現軸.sng先端角の大きさ
                        Else
                            sng先端中心相対Y = -stu現軸.sng先端角の大きさ
                        End If
                        sng先端中心相対X = (sng先端中心相対Y - dbl隣切片) / dbl隣傾き
                        sng先端内相対X = sng先端中心相対X
                        sng先端外相対X = sng先端中心相対X - dbl隣X
                        sng先端外相対Y = sng先端中心相対Y - dbl隣Y
                        If stu切り替え時軸.sng先端側径 < stu切り替え時軸.sng根元側径 Then
                            sng先端縦線相対Y = Math.Sqrt(Math.Abs(stu現軸.sng先端角の大きさ ^ 2 - sng先端中心相対X ^ 2)) + sng先端中心相対Y
                        End If
                    Else
                        sng先端内相対X = stu現軸.sng先端角の大きさ
                        If stu現軸.sng先端側径 > stu切り替え時軸.sng根元側径 Then
                            sng先端外相対Y = -stu現軸.sng先端角の大きさ
                        Else
                            sng先端外相対Y = stu現軸.sng先端角の大きさ
                        End If
                        sng先端中心相対X = sng先端内相対X
                        sng先端中心相対Y = sng先端外相対Y
                    End If
                Else
                    dbl傾き = (stu現軸.sng根元側径 - stu現軸.sng先端側径) / stu現軸.sng長さ
                    dbl現逆傾き = -1 / dbl傾き

                    ' A taper after a cylinder. The centre height is fixed at ±size and its X is
                    ' taken from the current taper's offset line. With the 隣 offset set to (0,
                    ' centre Y), the outer tangent point lands on the cylinder directly under the
                    ' centre.
                    If stu現軸.sng先端側径 = stu切り替え時軸.sng根元側径 Then
                        If stu切り替え時軸.sng先端側径 = stu切り替え時軸.sng根元側径 Then
                            If stu現軸.sng先端側径 > stu現軸.sng根元側径 Then
                                sng先端中心相対Y = -stu現軸.sng先端角の大きさ
                            Else
                                sng先端中心相対Y = stu現軸.sng先端角の大きさ
                            End If
                            dbl現X = -1 * Math.Sqrt(Math.Abs(stu現軸.sng先端角の大きさ ^ 2 / (dbl現逆傾き ^ 2 + 1)))
                            dbl現Y = dbl現逆傾き * dbl現X
                            dbl現切片 = dbl現Y - dbl傾き * dbl現X
                            sng先端中心相対X = (sng先端中心相対Y - dbl現切片) / dbl傾き
                            dbl隣X = 0
                            dbl隣Y = sng先端中心相対Y
                            If stu現軸.sng先端側径 > stu現軸.sng根元側径 Then
                                sng先端縦線相対Y = Math.Sqrt(Math.Abs(stu現軸.sng先端角の大きさ ^ 2 - sng先端中心相対X ^ 2)) + sng先端中心相対Y
                            End If
                        Else
                            dbl隣傾き = (stu切り替え時軸.sng根元側径 - stu切り替え時軸.sng先端側径) / stu切り替え時軸.sng長さ
                            dbl隣逆傾き = -1 / dbl隣傾き
                            If dbl傾き > dbl隣傾き And stu切り替え時軸.sng先端側径 > stu切り替え時軸.sng根元側径 Or dbl傾き < dbl隣傾き And stu切り替え時軸.sng先端側径 < stu切り替え時軸.sng根元側径 Then
                                int隣符号 = 1
                            Else
                                int隣符号 = -1
                            End If
                            dbl隣X = int隣符号 * Math.Sqrt(Math.Abs(stu現軸.sng先端角の大きさ ^ 2 / (dbl隣逆傾き ^ 2 + 1)))
                            dbl隣Y = dbl隣逆傾き * dbl隣X
                            dbl隣切片 = dbl隣Y - dbl隣傾き * dbl隣X

                            If dbl傾き > dbl隣傾き And stu現軸.sng先端側径 > stu現軸.sng根元側径 Or dbl傾き < dbl隣傾き And stu現軸.sng先端側径 < stu現軸.sng根元側径 Then
                                int現符号 = 1
                            Else
                                int現符号 = -1
                            End If
                            dbl現X = int現符号 * Math.Sqrt(Math.Abs(stu現軸.sng先端角の大きさ ^ 2 / (dbl現逆傾き ^ 2 + 1)))
                            dbl現Y = dbl現逆傾き * dbl現X
                            dbl現切片 = dbl現Y - dbl傾き * dbl現X

                            sng先端中心相対X = (dbl隣切片 - dbl現切片) / (dbl傾き - dbl隣傾き)
                            sng先端中心相対Y = dbl隣傾き * sng先端中心相対X + dbl隣切片
                            If dbl隣傾き > dbl傾き Then
                                sng先端縦線相対Y = Math.Sqrt(Math.Abs(stu現軸.sng先端角の大きさ ^ 2 - sng先端中心相対X ^ 2)) + sng先端中心相対Y
                            End If
                        End If

                        sng先端内相対X = sng先端中心相対X - dbl現X
                        sng先端内相対Y = sng先端中心相対Y - dbl現Y
                        sng先端外相対X = sng先端中心相対X - dbl隣X
                        sng先端外相対Y = sng先端中心相対Y - dbl隣Y
                    Else
                        If stu現軸.sng先端側径 < stu切り替え時軸.sng根元側径 And stu現軸.sng先端側径 > stu現軸.sng根元側径 Or stu現軸.sng先端側径 > stu切り替え時軸.sng根元側径 And stu現軸.sng先端側径 < stu現軸.sng根元側径 Then
                            int現符号 = 1
                        Else
                            int現符号 = -1
                        End If

                        dbl現X = int現符号 * Math.Sqrt(Math.Abs(stu現軸.sng先端角の大きさ ^ 2 / (dbl現逆傾き ^ 2 + 1)))
                        dbl現Y = dbl現逆傾き * dbl現X
                        dbl現切片 = dbl現Y - dbl傾き * dbl現X
                        sng先端中心相対Y = stu現軸.sng先端角の大きさ * dbl傾き + dbl現切片
                        sng先端中心相対X = stu現軸.sng先端角の大きさ
                        sng先端外相対Y = sng先端中心相対Y
                        sng先端内相対X = sng先端中心相対X - dbl現X
                        sng先端内相対Y = sng先端中心相対Y - dbl現Y
                    End If
                End If
                ' The arc's dimension anchor lies on the arc, on the line from the junction to the
                ' centre, one corner size from the centre. For example, centre (3, 4) with size 2
                ' gives offsets (1.2, 1.6) and an anchor at (1.8, 2.4). A centre on X = 0 simply
                ' moves the anchor one size toward Y = 0.
                If sng先端中心相対X = 0 Then
                    sng先端寸法相対X = 0
                    If sng先端中心相対Y > 0 Then
                        sng先端寸法相対Y = sng先端中心相対Y - stu現軸.sng先端角の大きさ
                    Else
                        sng先端寸法相対Y = sng先端中心相対Y + stu現軸.sng先端角の大きさ
                    End If
                Else
                    dbl隣傾き = sng先端中心相対Y / sng先端中心相対X
                    dbl隣X = Math.Sqrt(Math.Abs(stu現軸.sng先端角の大きさ ^ 2 / (dbl隣傾き ^ 2 + 1)))
                    dbl隣Y = dbl隣傾き * dbl隣X
                    If sng先端中心相対X > 0 Then
                        sng先端寸法相対X = sng先端中心相対X - dbl隣X
                        sng先端寸法相対Y = sng先端中心相対Y - dbl隣Y
                    Else
                        sng先端寸法相対X = sng先端中心相対X + dbl隣X
                        sng先端寸法相対Y = sng先端中心相対Y + dbl隣Y
                    End If
                End If
            End If

            '先端側の円弧向き
            If stu現軸.byt先端角処理 = 2 Or stu現軸.byt先端角処理 = 3 Then
                If stu現軸.sng先端側径 = stu切り替え時軸.sng根元側径 Then
                    If stu現軸.sng先端側径 = stu現軸.sng根元側径 Then
                        If stu切り替え時軸.sng先端側径 > stu切り替え時軸.sng根元側径 Then
                            byt先端円弧向き = 3
                        Else
                            byt先端円弧向き = 2
                        End If
                    ElseIf stu切り替え時軸.sng先端側径 = stu切り替え時軸.sng根元側径 Then
                        If stu現軸.sng先端側径 > stu現軸.sng根元側径 Then
                            byt先端円弧向き = 2
                        Else
                            byt先端円弧向き = 3
                        End If
                    Else
                        dbl隣傾き = (stu切り替え時軸.sng根元側径 - stu切り替え時軸.sng先端側径) / stu切り替え時軸.sng長さ
                        dbl傾き = (stu現軸.sng根元側径 - stu現軸.sng先端側径) / stu現軸.sng長さ
                        If dbl傾き > dbl隣傾き Then
                            byt先端円弧向き = 3
                        Else
                            byt先端円弧向き = 2
                        End If
                    End If
                ElseIf stu現軸.sng先端側径 < stu切り替え時軸.sng根元側径 Then
                    byt先端円弧向き = 3
                Else
                    byt先端円弧向き = 2
                End If
                If stu現軸.byt先端角処理 = 3 Then
                    If byt先端円弧向き = 2 Then
                        byt先端円弧向き = 3
                    Else
                        byt先端円弧向き = 2
                    End If
                End If
            End If

            '根元側の角処理
            If stu現軸.byt根元角処理 = 1 Or stu現軸.byt根元角処理 = 3 Then
                If stu現軸.sng先端側径 = stu現軸.sng根元側径 Then
                    sng根元内相対X = -stu現軸.sng根元角の大きさ

                    If stu現軸.sng根元側径 = stu準備_軸一.sng先端側径 Then
                        dbl隣傾き = (stu準備_軸一.sng根元側径 - stu準備_軸一.sng先端側径) / stu準備_軸一.sng長さ
                        sng仮X = Math.Sqrt(Math.Abs(stu現軸.sng根元角の大きさ ^ 2 / (dbl隣傾き ^ 2 + 1)))
                        sng仮Y = dbl隣傾き * sng仮X
                        sng根元外相対X = sng仮X
                        sng根元外相対Y = sng仮Y
                        If stu準備_軸一.sng先端側径 > stu準備_軸一.sng根元側径 Then
                            sng根元寸法相対Y = -stu現軸.sng根元角の大きさ * 0.7071
                        Else
                            sng根元寸法相対Y = stu現軸.sng根元角の大きさ * 0.7071
                        End If
                    ElseIf stu現軸.sng根元側径 > stu準備_軸一.sng先端側径 Then
                        sng根元外相対Y = -stu現軸.sng根元角の大きさ
                        sng根元寸法相対Y = -stu現軸.sng根元角の大きさ * 0.7071
                    Else
                        sng根元外相対Y = stu現軸.sng根元角の大きさ
                        sng根元寸法相対Y = stu現軸.sng根元角の大きさ * 0.7071
                    End If
                    sng根元寸法相対X = -stu現軸.sng根元角の大きさ * 0.7071
                Else
                    dbl傾き = (stu現軸.sng根元側径 - stu現軸.sng先端側径) / stu現軸.sng長さ
                    sng仮X = -Math.Sqrt(Math.Abs(stu現軸.sng根元角の大きさ ^ 2 / (dbl傾き ^ 2 + 1)))
                    sng仮Y = dbl傾き * sng仮X
                    sng根元内相対X = sng仮X
                    sng根元内相対Y = sng仮Y

                    If stu現軸.sng根元側径 = stu準備_軸一.sng先端側径 Then
                        If stu準備_軸一.sng先端側径 = stu準備_軸一.sng根元側径 Then
                            sng仮X = stu現軸.sng根元角の大きさ
                            sng仮Y = 0
                            If stu現軸.sng先端側径 > stu現軸.sng根元側径 Then
                                sng根元寸法相対Y = stu現軸.sng根元角の大きさ * 0.7071
                            Else
                                sng根元寸法相対Y = -stu現軸.sng根元角の大きさ * 0.7071
                            End If
                            sng根元寸法相対X = stu現軸.sng根元角の大きさ * 0.7071
                        Else
                            dbl隣傾き = (stu準備_軸一.sng根元側径 - stu準備_軸一.sng先端側径) / stu準備_軸一.sng長さ
                            sng仮X = Math.Sqrt(Math.Abs(stu現軸.sng根元角の大きさ ^ 2 / (dbl隣傾き ^ 2 + 1)))
                            sng仮Y = dbl隣傾き * sng仮X
                            If dbl隣傾き < dbl傾き Then
                                sng根元寸法相対Y = -stu現軸.sng根元角の大きさ
                            Else
                                sng根元寸法相対Y = stu現軸.sng根元角の大きさ
                            End If
                            sng根元寸法相対X = 0
                        End If
                        sng根元外相対X = sng仮X
                        sng根元外相対Y = sng仮Y

                    ElseIf stu現軸.sng根元側径 > stu準備_軸一.sng先端側径 Then
                        sng根元外相対Y = -stu現軸.sng根元角の大きさ
                        If dbl傾き > 0.7 Then
                            ' 度数算出 gets the negated rise and length here, so the angle is taken as
                            ' seen from the root end. It is then moved halfway toward 270 degrees,
                            ' or toward 90 degrees in the mirrored branch below.
                            dbl角度 = bas共通処理.度数算出(-1 * (stu現軸.sng根元側径 - stu現軸.sng先端側径), -stu現軸.sng長さ, 0, 0)
                            dbl角度 = 270 - (270 - dbl角度) * 0.5
                            sng根元寸法相対X = stu現軸.sng根元角の大きさ * Math.Cos(dbl角度 * gconラジアンへ変換)
                            sng根元寸法相対Y = -Math.Sqrt(stu現軸.sng根元角の大きさ ^ 2 - sng根元寸法相対X ^ 2)
                        Else
                            sng根元寸法相対Y = -stu現軸.sng根元角の大きさ * 0.7071
                            sng根元寸法相対X = -stu現軸.sng根元角の大きさ * 0.7071
                        End If
                    Else
                        sng根元外相対Y = stu現軸.sng根元角の大きさ
                        If dbl傾き < -0.7 Then
                            dbl角度 = bas共通処理.度数算出(-1 * (stu現軸.sng根元側径 - stu現軸.sng先端側径), -stu現軸.sng長さ, 0, 0)
                            dbl角度 = (dbl角度 - 90) * 0.5 + 90
                            sng根元寸法相対X = stu現軸.sng根元角の大きさ * Math.Cos(dbl角度 * gconラジアンへ変換)
                            sng根元寸法相対Y = Math.Sqrt(stu現軸.sng根元角の大きさ ^ 2 - sng根元寸法相対X ^ 2)
                        Else
                            sng根元寸法相対Y = stu現軸.sng根元角の大きさ * 0.7071
                            sng根元寸法相対X = -stu現軸.sng根元角の大きさ * 0.7071
                        End If
                    End If
                End If

                ' The kind 1 root anchor is likewise the midpoint of the outer and inner root
                ' points.
                If stu現軸.byt根元角処理 = 1 Then
                    sng根元寸法相対X = sng根元外相対X - (sng根元外相対X - sng根元内相対X) * 0.5
                    sng根元寸法相対Y = sng根元外相対Y - (sng根元外相対Y - sng根元内相対Y) * 0.5
                End If

            ElseIf stu現軸.byt根元角処理 = 2 Then
                If stu現軸.sng先端側径 = stu現軸.sng根元側径 Then
                    If stu現軸.sng根元側径 = stu準備_軸一.sng先端側径 Then
                        dbl隣傾き = (stu準備_軸一.sng根元側径 - stu準備_軸一.sng先端側径) / stu準備_軸一.sng長さ
                        dbl隣逆傾き = -1 / dbl隣傾き
                        dbl隣X = -1 * Math.Sqrt(Math.Abs(stu現軸.sng根元角の大きさ ^ 2 / (dbl隣逆傾き ^ 2 + 1)))
                        dbl隣Y = dbl隣逆傾き * dbl隣X
                        dbl隣切片 = dbl隣Y - dbl隣傾き * dbl隣X
                        If stu準備_軸一.sng先端側径 < stu準備_軸一.sng根元側径 Then
                            sng根元中心相対Y = stu現軸.sng根元角の大きさ
                        Else
                            sng根元中心相対Y = -stu現軸.sng根元角の大きさ
                        End If
                        sng根元中心相対X = (sng根元中心相対Y - dbl隣切片) / dbl隣傾き
                        sng根元内相対X = sng根元中心相対X
                        sng根元外相対X = sng根元中心相対X - dbl隣X
                        sng根元外相対Y = sng根元中心相対Y - dbl隣Y
                        If stu準備_軸一.sng先端側径 > stu準備_軸一.sng根元側径 Then
                            sng根元縦線相対Y = Math.Sqrt(Math.Abs(stu現軸.sng根元角の大きさ ^ 2 - sng根元中心相対X ^ 2)) + sng根元中心相対Y
                        End If
                    Else
                        sng根元内相対X = -stu現軸.sng根元角の大きさ
                        If stu現軸.sng根元側径 > stu準備_軸一.sng先端側径 Then
                            sng根元外相対Y = -stu現軸.sng根元角の大きさ
                        Else
                            sng根元外相対Y = stu現軸.sng根元角の大きさ
                        End If
                        sng根元中心相対X = sng根元内相対X
                        sng根元中心相対Y = sng根元外相対Y
                    End If
                Else
                    dbl傾き = (stu現軸.sng根元側径 - stu現軸.sng先端側径) / stu現軸.sng長さ
                    dbl現逆傾き = -1 / dbl傾き

                    If stu現軸.sng根元側径 = stu準備_軸一.sng先端側径 Then
                        If stu準備_軸一.sng先端側径 = stu準備_軸一.sng根元側径 Then
                            If stu現軸.sng先端側径 > stu現軸.sng根元側径 Then
                                sng根元中心相対Y = stu現軸.sng根元角の大きさ
                            Else
                                sng根元中心相対Y = -stu現軸.sng根元角の大きさ
                            End If
                            dbl現X = Math.Sqrt(Math.Abs(stu現軸.sng根元角の大きさ ^ 2 / (dbl現逆傾き ^ 2 + 1)))
                            dbl現Y = dbl現逆傾き * dbl現X
                            dbl現切片 = dbl現Y - dbl傾き * dbl現X
                            sng根元中心相対X = (sng根元中心相対Y - dbl現切片) / dbl傾き
                            dbl隣X = 0
                            dbl隣Y = sng根元中心相対Y
                            If stu現軸.sng先端側径 < stu現軸.sng根元側径 Then
                                sng根元縦線相対Y = Math.Sqrt(Math.Abs(stu現軸.sng根元角の大きさ ^ 2 - sng根元中心相対X ^ 2)) + sng根元中心相対Y
                            End If
                        Else
                            dbl隣傾き = (stu準備_軸一.sng根元側径 - stu準備_軸一.sng先端側径) / stu準備_軸一.sng長さ
                            dbl隣逆傾き = -1 / dbl隣傾き
                            If dbl傾き < dbl隣傾き And stu準備_軸一.sng先端側径 > stu準備_軸一.sng根元側径 Or dbl傾き > dbl隣傾き And stu準備_軸一.sng先端側径 < stu準備_軸一.sng根元側径 Then
                                int隣符号 = 1
                            Else
                                int隣符号 = -1
                            End If
                            dbl隣X = int隣符号 * Math.Sqrt(Math.Abs(stu現軸.sng根元角の大きさ ^ 2 / (dbl隣逆傾き ^ 2 + 1)))
                            dbl隣Y = dbl隣逆傾き * dbl隣X
                            dbl隣切片 = dbl隣Y - dbl隣傾き * dbl隣X

                            If dbl傾き < dbl隣傾き And stu現軸.sng先端側径 > stu現軸.sng根元側径 Or dbl傾き > dbl隣傾き And stu現軸.sng先端側径 < stu現軸.sng根元側径 Then
                                int現符号 = 1
                            Else
                                int現符号 = -1
                            End If
                            dbl現X = int現符号 * Math.Sqrt(Math.Abs(stu現軸.sng根元角の大きさ ^ 2 / (dbl現逆傾き ^ 2 + 1)))
                            dbl現Y = dbl現逆傾き * dbl現X
                            dbl現切片 = dbl現Y - dbl傾き * dbl現X

                            sng根元中心相対X = (dbl隣切片 - dbl現切片) / (dbl傾き - dbl隣傾き)
                            sng根元中心相対Y = dbl隣傾き * sng根元中心相対X + dbl隣切片
                            If dbl傾き > dbl隣傾き Then
                                sng根元縦線相対Y = Math.Sqrt(Math.Abs(stu現軸.sng根元角の大きさ ^ 2 - sng根元中心相対X ^ 2)) + sng根元中心相対Y
                            End If
                        End If

                        sng根元内相対X = sng根元中心相対X - dbl現X
                        sng根元内相対Y = sng根元中心相対Y - dbl現Y
                        sng根元外相対X = sng根元中心相対X - dbl隣X
                        sng根元外相対Y = sng根元中心相対Y - dbl隣Y
                    Else
                        If stu現軸.sng根元側径 < stu準備_軸一.sng先端側径 And stu現軸.sng先端側径 > stu現軸.sng根元側径 Or stu現軸.sng根元側径 > stu準備_軸一.sng先端側径 And stu現軸.sng先端側径 < stu現軸.sng根元側径 Then
                            int現符号 = 1
                        Else
                            int現符号 = -1
                        End If

                        dbl現X = int現符号 * Math.Sqrt(Math.Abs(stu現軸.sng根元角の大きさ ^ 2 / (dbl現逆傾き ^ 2 + 1)))
                        dbl現Y = dbl現逆傾き * dbl現X
                        dbl現切片 = dbl現Y - dbl傾き * dbl現X
                        sng根元中心相対Y = -stu現軸.sng根元角の大きさ * dbl傾き + dbl現切片
                        sng根元中心相対X = -stu現軸.sng根元角の大きさ
                        sng根元外相対Y = sng根元中心相対Y
                        sng根元内相対X = sng根元中心相対X - dbl現X
                        sng根元内相対Y = sng根元中心相対Y - dbl現Y
                    End If
                End If
                ' Root arc dimension anchor, found as on the tip side: on the line from the
                ' junction to the centre, one corner size from the centre.
                If sng根元中心相対X = 0 Then
                    sng根元寸法相対X = 0
                    If sng根元中心相対Y > 0 Then
                        sng根元寸法相対Y = sng根元中心相対Y - stu現軸.sng根元角の大きさ
                    Else
                        sng根元寸法相対Y = sng根元中心相対Y + stu現軸.sng根元角の大きさ
                    End If
                Else
                    dbl隣傾き = sng根元中心相対Y / sng根元中心相対X
                    dbl隣X = Math.Sqrt(Math.Abs(stu現軸.sng根元角の大きさ ^ 2 / (dbl隣傾き ^ 2 + 1)))
                    dbl隣Y = dbl隣傾き * dbl隣X
                    If sng根元中心相対X > 0 Then
                        sng根元寸法相対X = sng根元中心相対X - dbl隣X
                        sng根元寸法相対Y = sng根元中心相対Y - dbl隣Y
                    Else
                        sng根元寸法相対X = sng根元中心相対X + dbl隣X
                        sng根元寸法相対Y = sng根元中心相対Y + dbl隣Y
                    End If
                End If
            End If

            '根元側の円弧向き
            If stu現軸.byt根元角処理 = 2 Or stu現軸.byt根元角処理 = 3 Then
                If stu現軸.sng根元側径 = stu準備_軸一.sng先端側径 Then
                    If stu現軸.sng先端側径 = stu現軸.sng根元側径 Then
                        If stu準備_軸一.sng先端側径 > stu準備_軸一.sng根元側径 Then
                            byt根元円弧向き = 2
                        Else
                            byt根元円弧向き = 3
                        End If
                    ElseIf stu準備_軸一.sng先端側径 = stu準備_軸一.sng根元側径 Then
                        If stu現軸.sng先端側径 > stu現軸.sng根元側径 Then
                            byt根元円弧向き = 3
                        Else
                            byt根元円弧向き = 2
                        End If
                    Else
                        dbl隣傾き = (stu準備_軸一.sng根元側径 - stu準備_軸一.sng先端側径) / stu準備_軸一.sng長さ
                        dbl傾き = (stu現軸.sng根元側径 - stu現軸.sng先端側径) / stu現軸.sng長さ
                        If dbl傾き > dbl隣傾き Then
                            byt根元円弧向き = 2
                        Else
                            byt根元円弧向き = 3
                        End If
                    End If
                ElseIf stu現軸.sng根元側径 < stu準備_軸一.sng先端側径 Then
                    byt根元円弧向き = 3
                Else
                    byt根元円弧向き = 2
                End If
                If stu現軸.byt根元角処理 = 3 Then
                    If byt根元円弧向き = 2 Then
                        byt根元円弧向き = 3
                    Else
                        byt根元円弧向き = 2
                    End If
                End If
            End If

            '引出し線の向き
            If stu現軸.sng先端側径 = stu切り替え時軸.sng根元側径 Then
                If stu現軸.sng先端側径 = stu現軸.sng根元側径 Then
                    If stu切り替え時軸.sng先端側径 > stu切り替え時軸.sng根元側径 Then
                        bln先端引出し線 = True
                    Else
                        bln先端引出し線 = False
                    End If
                ElseIf stu切り替え時軸.sng先端側径 = stu切り替え時軸.sng根元側径 Then
                    If stu現軸.sng先端側径 > stu現軸.sng根元側径 Then
                        bln先端引出し線 = True
                    Else
                        bln先端引出し線 = False
                    End If
                Else
                    dbl傾き = (stu現軸.sng根元側径 - stu現軸.sng先端側径) / stu現軸.sng長さ
                    dbl隣傾き = (stu切り替え時軸.sng根元側径 - stu切り替え時軸.sng先端側径) / stu切り替え時軸.sng長さ
                    If Math.Abs(dbl隣傾き) > Math.Abs(dbl傾き) Then
                        bln先端引出し線 = True
                    Else
                        bln先端引出し線 = False
                    End If
                End If
            ElseIf stu現軸.sng先端側径 > stu切り替え時軸.sng根元側径 Then
                bln先端引出し線 = False
            Else
                bln先端引出し線 = True
            End If

            ' Root leader direction. At a step it is True only when this stage is larger than the
            ' next one. At a same-radius junction it is True when the taper side narrows toward
            ' the root. Between two tapers it is True unless the next taper is steeper.
            If stu現軸.sng根元側径 = stu準備_軸一.sng先端側径 Then
                If stu現軸.sng先端側径 = stu現軸.sng根元側径 Then
                    If stu準備_軸一.sng先端側径 > stu準備_軸一.sng根元側径 Then
                        bln根元引出し線 = True
                    Else
                        bln根元引出し線 = False
                    End If
                ElseIf stu準備_軸一.sng先端側径 = stu準備_軸一.sng根元側径 Then
                    If stu現軸.sng先端側径 > stu現軸.sng根元側径 Then
                        bln根元引出し線 = True
                    Else
                        bln根元引出し線 = False
                    End If
                Else
                    dbl傾き = (stu現軸.sng根元側径 - stu現軸.sng先端側径) / stu現軸.sng長さ
                    dbl隣傾き = (stu準備_軸一.sng根元側径 - stu準備_軸一.sng先端側径) / stu準備_軸一.sng長さ
                    If Math.Abs(dbl隣傾き) > Math.Abs(dbl傾き) Then
                        bln根元引出し線 = False
                    Else
                        bln根元引出し線 = True
                    End If
                End If
            ElseIf stu現軸.sng根元側径 > stu準備_軸一.sng先端側径 Then
                bln根元引出し線 = True
            Else
                bln根元引出し線 = False
            End If

            ' For a shaft, the middle stage is number Int(count × 0.5) + 1, so 5 stages give 3 and
            ' 4 stages also give 3. Its diameter tolerance decides the centre tolerance flag.
            If stu軸チェック.blnシャフト And stu現軸.lng番号 = Int(lng軸径数 * 0.5) + 1 Then
                If stu現軸.byt径寸法_公差 = 2 Then
                    blnシャフト中央径許容差 = True
                Else
                    blnシャフト中央径許容差 = False
                End If
            End If

            ' Stores the finished stage. The 侵食 flags stay False here and are decided in the
            ' corner-size pass, once both neighbours are stored.
            With stu追加軸(byt作図段数)
                .lng番号 = stu現軸.lng番号
                .sng先端側径 = stu現軸.sng先端側径
                .sng根元側径 = stu現軸.sng根元側径
                .byt先端角処理 = stu現軸.byt先端角処理
                .byt根元角処理 = stu現軸.byt根元角処理
                .sng先端角の大きさ = stu現軸.sng先端角の大きさ
                .sng根元角の大きさ = stu現軸.sng根元角の大きさ
                .sng長さ = stu現軸.sng長さ
                .bln径_仕上使用 = stu現軸.bln径_仕上使用
                .byt径_記号数 = stu現軸.byt径_記号数
                .byt径_表記 = stu現軸.byt径_表記
                .sng径_粗さ = stu現軸.sng径_粗さ
                .byt径_筋目方向 = stu現軸.byt径_筋目方向
                .bln径_削り代出力 = stu現軸.bln径_削り代出力
                .byt径_上パラメータ = stu現軸.byt径_上パラメータ
                .sng径_上数値 = stu現軸.sng径_上数値
                .str径_上記述 = stu現軸.str径_上記述
                .byt径_下パラメータ = stu現軸.byt径_下パラメータ
                .sng径_下数値 = stu現軸.sng径_下数値
                .str径_下記述 = stu現軸.str径_下記述
                .byt先端円弧向き = byt先端円弧向き
                .bln先端引出し向き = bln先端引出し線
                .sng先端外相対X = sng先端外相対X
                .sng先端外相対Y = sng先端外相対Y
                .sng先端内相対X = sng先端内相対X
                .sng先端内相対Y = sng先端内相対Y
                .sng先端中心相対X = sng先端中心相対X
                .sng先端中心相対Y = sng先端中心相対Y
                .sng先端寸法相対X = sng先端寸法相対X
                .sng先端寸法相対Y = sng先端寸法相対Y
                .sng先端縦線相対Y = sng先端縦線相対Y
                .bln先端侵食 = False
                .byt根元円弧向き = byt根元円弧向き
                .bln根元引出し向き = bln根元引出し線
                .sng根元外相対X = sng根元外相対X
                .sng根元外相対Y = sng根元外相対Y
                .sng根元内相対X = sng根元内相対X
                .sng根元内相対Y = sng根元内相対Y
                .sng根元中心相対X = sng根元中心相対X
                .sng根元中心相対Y = sng根元中心相対Y
                .sng根元寸法相対X = sng根元寸法相対X
                .sng根元寸法相対Y = sng根元寸法相対Y
                .sng根元縦線相対Y = sng根元縦線相対Y
                .bln根元侵食 = False
                .str径寸法_前文字 = stu現軸.str径寸法_前文字
                .str径寸法_中文字 = stu現軸.str径寸法_中文字
                .str径寸法_後文字 = stu現軸.str径寸法_後文字
                .byt径寸法_公差 = stu現軸.byt径寸法_公差
                .sng径寸法_上数値 = stu現軸.sng径寸法_上数値
                .sng径寸法_下数値 = stu現軸.sng径寸法_下数値
                .str長さ寸法_前文字 = stu現軸.str長さ寸法_前文字
                .str長さ寸法_中文字 = stu現軸.str長さ寸法_中文字
                .str長さ寸法_後文字 = stu現軸.str長さ寸法_後文字
                .byt長さ寸法_公差 = stu現軸.byt長さ寸法_公差
                .sng長さ寸法_上数値 = stu現軸.sng長さ寸法_上数値
                .sng長さ寸法_下数値 = stu現軸.sng長さ寸法_下数値
            End With
            ' Advances the drawing index. Since each real stage is stored exactly once, the final
            ' count equals the number of TM_軸径 rows.
            byt作図段数 = byt作図段数 + 1

            ' The pass using the stand-alone lookahead has just stored the last real stage, so the
            ' loop ends before shifting.
            If lng中央番号 > dvw軸径.Count - 1 Then
                Exit Do
            End If

            ' Shift: the current stage becomes the previous one, and the lookahead becomes the
            ' current one, field by field.
            stu切り替え時軸.lng番号 = stu現軸.lng番号
            stu切り替え時軸.sng先端側径 = stu現軸.sng先端側径
            stu切り替え時軸.sng根元側径 = stu現軸.sng根元側径
            stu切り替え時軸.byt先端角処理 = stu現軸.byt先端角処理
            stu切り替え時軸.byt根元角処理 = stu現軸.byt根元角処理
            stu切り替え時軸.sng先端角の大きさ = stu現軸.sng先端角の大きさ
            stu切り替え時軸.sng根元角の大きさ = stu現軸.sng根元角の大きさ
            stu切り替え時軸.sng長さ = stu現軸.sng長さ
            stu切り替え時軸.bln径_仕上使用 = stu現軸.bln径_仕上使用
            stu切り替え時軸.byt径_記号数 = stu現軸.byt径_記号数
            stu切り替え時軸.byt径_表記 = stu現軸.byt径_表記
            stu切り替え時軸.sng径_粗さ = stu現軸.sng径_粗さ
            stu切り替え時軸.byt径_筋目方向 = stu現軸.byt径_筋目方向
            stu切り替え時軸.bln径_削り代出力 = stu現軸.bln径_削り代出力
            stu切り替え時軸.byt径_上パラメータ = stu現軸.byt径_上パラメータ
            stu切り替え時軸.sng径_上数値 = stu現軸.sng径_上数値
            stu切り替え時軸.str径_上記述 = stu現軸.str径_上記述
            stu切り替え時軸.byt径_下パラメータ = stu現軸.byt径_下パラメータ
            stu切り替え時軸.sng径_下数値 = stu現軸.sng径_下数値
            stu切り替え時軸.str径_下記述 = stu現軸.str径_下記述
            stu切り替え時軸.str径寸法_前文字 = stu現軸.str径寸法_前文字
            stu切り替え時軸.str径寸法_中文字 = stu現軸.str径寸法_中文字
            stu切り替え時軸.str径寸法_後文字 = stu現軸.str径寸法_後文字
            stu切り替え時軸.byt径寸法_公差 = stu現軸.byt径寸法_公差
            stu切り替え時軸.sng径寸法_上数値 = stu現軸.sng径寸法_上数値
            stu切り替え時軸.sng径寸法_下数値 = stu現軸.sng径寸法_下数値
            stu切り替え時軸.str長さ寸法_前文字 = stu現軸.str長さ寸法_前文字
            stu切り替え時軸.str長さ寸法_中文字 = stu現軸.str長さ寸法_中文字
            stu切り替え時軸.str長さ寸法_後文字 = stu現軸.str長さ寸法_後文字
            stu切り替え時軸.byt長さ寸法_公差 = stu現軸.byt長さ寸法_公差
            stu切り替え時軸.sng長さ寸法_上数値 = stu現軸.sng長さ寸法_上数値
            stu切り替え時軸.sng長さ寸法_下数値 = stu現軸.sng長さ寸法_下数値

            stu現軸.lng番号 = stu準備_軸一.lng番号
            stu現軸.sng先端側径 = stu準備_軸一.sng先端側径
            stu現軸.sng根元側径 = stu準備_軸一.sng根元側径
            stu現軸.byt先端角処理 = stu準備_軸一.byt先端角処理
            stu現軸.byt根元角処理 = stu準備_軸一.byt根元角処理
            stu現軸.sng先端角の大きさ = stu準備_軸一.sng先端角の大きさ
            stu現軸.sng根元角の大きさ = stu準備_軸一.sng根元角の大きさ
            stu現軸.sng長さ = stu準備_軸一.sng長さ
            stu現軸.bln径_仕上使用 = stu準備_軸一.bln径_仕上使用
            stu現軸.byt径_記号数 = stu準備_軸一.byt径_記号数
            stu現軸.byt径_表記 = stu準備_軸一.byt径_表記
            stu現軸.sng径_粗さ = stu準備_軸一.sng径_粗さ
            stu現軸.byt径_筋目方向 = stu準備_軸一.byt径_筋目方向
            stu現軸.bln径_削り代出力 = stu準備_軸一.bln径_削り代出力
            stu現軸.byt径_上パラメータ = stu準備_軸一.byt径_上パラメータ
            stu現軸.sng径_上数値 = stu準備_軸一.sng径_上数値
            stu現軸.str径_上記述 = stu準備_軸一.str径_上記述
            stu現軸.byt径_下パラメータ = stu準備_軸一.byt径_下パラメータ
            stu現軸.sng径_下数値 = stu準備_軸一.sng径_下数値
            stu現軸.str径_下記述 = stu準備_軸一.str径_下記述
            stu現軸.str径寸法_前文字 = stu準備_軸一.str径寸法_前文字
            stu現軸.str径寸法_中文字 = stu準備_軸一.str径寸法_中文字
            stu現軸.str径寸法_後文字 = stu準備_軸一.str径寸法_後文字
            stu現軸.byt径寸法_公差 = stu準備_軸一.byt径寸法_公差
            stu現軸.sng径寸法_上数値 = stu準備_軸一.sng径寸法_上数値
            stu現軸.sng径寸法_下数値 = stu準備_軸一.sng径寸法_下数値
            stu現軸.str長さ寸法_前文字 = stu準備_軸一.str長さ寸法_前文字
            stu現軸.str長さ寸法_中文字 = stu準備_軸一.str長さ寸法_中文字
            stu現軸.str長さ寸法_後文字 = stu準備_軸一.str長さ寸法_後文字
            stu現軸.byt長さ寸法_公差 = stu準備_軸一.byt長さ寸法_公差
            stu現軸.sng長さ寸法_上数値 = stu準備_軸一.sng長さ寸法_上数値
            stu現軸.sng長さ寸法_下数値 = stu準備_軸一.sng長さ寸法_下数値

            lng中央番号 = lng中央番号 + 1
            If basWinAPI.GetInputState() <> 0 Then Application.DoEvents()
            If bas共通変数.gblnキャンセル Then
                軸チェック = False
                Exit Function
            End If
        Loop

        '角処理の大きさを確認する
        For i = 0 To byt作図段数 - 1
            sng角幅合計 = 0
            bln先端侵食 = False
            bln根元侵食 = False

            If stu追加軸(i).byt先端角処理 = 0 Then
                If i > 0 Then
                    If stu追加軸(i).sng先端側径 = stu追加軸(i - 1).sng根元側径 And stu追加軸(i - 1).byt根元角処理 > 0 Then
                        sng角幅合計 = sng角幅合計 + stu追加軸(i - 1).sng根元外相対X
                        bln先端侵食 = True
                    End If
                End If
            Else
                ' This stage's own tip corner charges its inner X to the width. Height is checked
                ' only at a real step: the corner height plus the previous root corner's height
                ' may not exceed the step. The step is the radius difference, or the full radius
                ' on the first stage. For example, a step from 20 to 15 is 5, so corners of 3 and
                ' 3 total 6 and fail.
                sng角幅合計 = sng角幅合計 + stu追加軸(i).sng先端内相対X
                bln判定 = True
                If i > 0 AndAlso stu追加軸(i - 1).sng根元側径 = stu追加軸(i).sng先端側径 Then
                    bln判定 = False
                End If
                If bln判定 Then
                    sng角高さ = Math.Abs(stu追加軸(i).sng先端外相対Y)
                    If i = 0 Then
                        sng段差 = stu追加軸(i).sng先端側径
                    Else
                        sng段差 = Math.Abs(stu追加軸(i).sng先端側径 - stu追加軸(i - 1).sng根元側径)
                        If stu追加軸(i - 1).byt根元角処理 > 0 Then
                            sng角高さ = sng角高さ + Math.Abs(stu追加軸(i - 1).sng根元外相対Y)
                        End If
                    End If
                    If sng角高さ > sng段差 Then
                        bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & stu追加軸(i).lng番号 & "番軸の先端角処理が大きすぎます", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                        軸チェック = False
                        Exit Function
                    End If
                End If
            End If

            ' The root side mirrors this, with the last stage measured against its full root
            ' radius and the next stage's tip corner added to the height.
            If stu追加軸(i).byt根元角処理 = 0 Then
                If i < byt作図段数 - 1 Then
                    If stu追加軸(i).sng根元側径 = stu追加軸(i + 1).sng先端側径 And stu追加軸(i + 1).byt先端角処理 > 0 Then
                        sng角幅合計 = sng角幅合計 + Math.Abs(stu追加軸(i + 1).sng先端外相対X)
                        bln根元侵食 = True
                    End If
                End If
            Else
                sng角幅合計 = sng角幅合計 + Math.Abs(stu追加軸(i).sng根元内相対X)
                bln判定 = True
                If i < byt作図段数 - 1 AndAlso stu追加軸(i + 1).sng先端側径 = stu追加軸(i).sng根元側径 Then
                    bln判定 = False
                End If
                If bln判定 Then
                    sng角高さ = Math.Abs(stu追加軸(i).sng根元外相対Y)
                    If i = byt作図段数 - 1 Then
                        sng段差 = stu追加軸(i).sng根元側径
                    Else
                        sng段差 = Math.Abs(stu追加軸(i).sng根元側径 - stu追加軸(i + 1).sng先端側径)
                        If stu追加軸(i + 1).byt先端角処理 > 0 Then
                            sng角高さ = sng角高さ + Math.Abs(stu追加軸(i + 1).sng先端外相対Y)
                        End If
                    End If
                    If sng角高さ > sng段差 Then
                        bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & stu追加軸(i).lng番号 & "番軸の根元角処理が大きすぎます", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                        軸チェック = False
                        Exit Function
                    End If
                End If
            End If

            ' The tip and root corner widths together may not exceed the stage length.
            If sng角幅合計 > stu追加軸(i).sng長さ Then
                bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & stu追加軸(i).lng番号 & "番軸の角処理が長さを越えています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                軸チェック = False
                Exit Function
            End If

            stu追加軸(i).bln先端侵食 = bln先端侵食
            stu追加軸(i).bln根元侵食 = bln根元侵食

            ' An encroached end takes the neighbour's outer point as its own inner point, so both
            ' stages draw to the same tangent point.
            If bln先端侵食 Then
                stu追加軸(i).sng先端内相対X = stu追加軸(i - 1).sng根元外相対X
                stu追加軸(i).sng先端内相対Y = stu追加軸(i - 1).sng根元外相対Y
            End If
            If bln根元侵食 Then
                stu追加軸(i).sng根元内相対X = stu追加軸(i + 1).sng先端外相対X
                stu追加軸(i).sng根元内相対Y = stu追加軸(i + 1).sng先端外相対Y
            End If

            If basWinAPI.GetInputState() <> 0 Then Application.DoEvents()
            If bas共通変数.gblnキャンセル Then
                軸チェック = False
                Exit Function
            End If
        Next

        bln先端穴許容差寸法使用 = False
        bln中繰り許容差寸法使用 = False

        ' The bore enters from the root end. Its entry corner must fit between the bore radius and
        ' the last stage's root radius, lowered by that stage's root corner height. For example,
        ' root radius 25, corner Y −2 and bore 30 allow at most 8. The corner also may not exceed
        ' the bore length.
        If bln中繰り使用 Then
            If byt中繰り先角処理 > 0 Then
                If sng中繰り先角の大きさ > stu追加軸(byt作図段数 - 1).sng根元側径 + stu追加軸(byt作図段数 - 1).sng根元外相対Y - sng中繰り径 * 0.5 Then
                    If stu追加軸(byt作図段数 - 1).byt根元角処理 = 0 Then
                        bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & "中繰り先角処理が根元側径を越えています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                    Else
                        bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & "中繰り先角処理が根元側角処理にかかっています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                    End If
                    軸チェック = False
                    Exit Function
                End If
                If sng中繰り先角の大きさ > sng中繰り長さ Then
                    bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & "中繰り先角処理が中繰り長さを越えています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                    軸チェック = False
                    Exit Function
                End If
            End If

            ' The bore's inner corner may not exceed the bore radius or the bore length.
            If byt中繰り奥角処理 > 0 Then
                If sng中繰り奥角の大きさ > sng中繰り径 * 0.5 Then
                    bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & "中繰り奥角処理が中繰り径を越えています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                    軸チェック = False
                    Exit Function
                End If
                If sng中繰り奥角の大きさ > sng中繰り長さ Then
                    bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & "中繰り奥角処理が中繰り長さを越えています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                    軸チェック = False
                    Exit Function
                End If
            End If

            ' With both a bore and a tip hole, the bore may not take the full length, and the hole
            ' is reclamped. Where they meet, their diameters must differ, and by at least twice
            ' the bore's inner corner plus twice the hole's inner corner. For example, 30 and 20
            ' differ by 10, which is enough for corners of 3 and 2.
            If bln先端穴使用 Then
                If sng中繰り長さ = sng全長 Then
                    bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & "先端穴と中繰りを同時にする幅がありません", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                    軸チェック = False
                    Exit Function
                End If
                If sng穴長さ + sng中繰り長さ > sng全長 Then
                    sng穴長さ = sng全長 - sng中繰り長さ
                End If
                If sng穴長さ + sng中繰り長さ = sng全長 Then
                    If sng中繰り径 = sng穴径 Then
                        bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & "先端穴と中繰りが接して同じ径になっています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                        軸チェック = False
                        Exit Function
                    End If
                    If byt中繰り奥角処理 > 0 Then
                        sng仮Y = sng中繰り奥角の大きさ * 2
                        If byt先端穴奥角処理 > 0 Then
                            sng仮Y = sng仮Y + sng先端穴奥角の大きさ * 2
                        End If
                        If Math.Abs(sng中繰り径 - sng穴径) < sng仮Y Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & "中繰り奥角処理が先端穴にかかります", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If
                    End If
                End If
            End If

            ' A separate bore length dimension is needed unless the bore equals the last stage's
            ' length or runs the full length.
            sng累積長さ = 0
            If sng中繰り長さ <> dvw軸径(dvw軸径.Count - 1)("長さ") And sng中繰り長さ < sng全長 Then
                bln中繰り長さ寸法 = True
            End If
            ' Working from the root, every stage that starts inside the bore must have a root
            ' diameter above the bore. A stage lying wholly inside must also have a tip diameter
            ' above it. stu現軸 is reused here as scratch holding full diameters.
            For lng中央番号 = dvw軸径.Count - 1 To 0 Step -1
                stu現軸.lng番号 = dvw軸径(lng中央番号)("番号")
                stu現軸.sng先端側径 = dvw軸径(lng中央番号)("先端側径")
                stu現軸.sng根元側径 = dvw軸径(lng中央番号)("根元側径")
                stu現軸.sng長さ = dvw軸径(lng中央番号)("長さ")
                If sng累積長さ <= sng中繰り長さ Then
                    If stu現軸.sng根元側径 <= sng中繰り径 Then
                        bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & stu現軸.lng番号 & "番軸の根元径を中繰り径より大きくして下さい", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                        軸チェック = False
                        Exit Function
                    End If
                    If sng累積長さ + stu現軸.sng長さ <= sng中繰り長さ AndAlso stu現軸.sng先端側径 <= sng中繰り径 Then
                        bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & stu現軸.lng番号 & "番軸の先端径を中繰り径より大きくして下さい", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                        軸チェック = False
                        Exit Function
                    End If
                End If
                sng累積長さ = sng累積長さ + stu現軸.sng長さ
            Next

            ' A bore diameter tolerance of kind 2 adds a two-line row on the root side in the
            ' layout below.
            If stu中繰り径寸法.byt公差 = 2 Then
                bln中繰り許容差寸法使用 = True
            End If
        End If

        ' The tip hole checks mirror the bore checks from the tip end, using the first stage's tip
        ' radius and tip corner height.
        If bln先端穴使用 Then
            If byt先端穴先角処理 > 0 Then
                If sng先端穴先角の大きさ > stu追加軸(0).sng先端側径 + stu追加軸(0).sng先端外相対Y - sng穴径 * 0.5 Then
                    If stu追加軸(0).byt先端角処理 = 0 Then
                        bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & "先端穴先角処理が先端側径を越えています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                    Else
                        bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & "先端穴先角処理が先端側角処理にかかっています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                    End If
                    軸チェック = False
                    Exit Function
                End If
                If sng先端穴先角の大きさ > sng穴長さ Then
                    bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & "先端穴先角処理が先端穴長さを越えています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                    軸チェック = False
                    Exit Function
                End If
            End If

            If byt先端穴奥角処理 > 0 Then
                ' The hole's inner corner must be strictly shorter than the hole, whereas the bore
                ' allows equality.
                If sng先端穴奥角の大きさ >= sng穴長さ Then
                    bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & "先端穴奥角処理が先端穴長さを越えています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                    軸チェック = False
                    Exit Function
                End If
                '中繰りと接する時は径の確認をしない
                If Not (bln中繰り使用 And sng穴長さ + sng中繰り長さ = sng全長) Then
                    If sng先端穴奥角の大きさ > sng穴径 * 0.5 Then
                        bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & "先端穴奥角処理が先端穴径を越えています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                        軸チェック = False
                        Exit Function
                    End If
                End If
            End If

            ' The tip hole length dimension follows the same rule as the bore's, measured against
            ' the first stage's length.
            sng累積長さ = 0
            If sng穴長さ <> dvw軸径(0)("長さ") And sng穴長さ < sng全長 Then
                bln先端穴長さ寸法 = True
            End If
            ' Working from the tip, stages starting within the hole must be larger than the hole
            ' at their tip, and stages wholly inside must also be larger at their root.
            For lng中央番号 = 0 To dvw軸径.Count - 1
                stu現軸.lng番号 = dvw軸径(lng中央番号)("番号")
                stu現軸.sng先端側径 = dvw軸径(lng中央番号)("先端側径")
                stu現軸.sng根元側径 = dvw軸径(lng中央番号)("根元側径")
                stu現軸.sng長さ = dvw軸径(lng中央番号)("長さ")
                If sng累積長さ <= sng穴長さ Then
                    If stu現軸.sng先端側径 <= sng穴径 Then
                        bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & stu現軸.lng番号 & "番軸の先端側径を先端穴径より大きくして下さい", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                        軸チェック = False
                        Exit Function
                    End If
                    If sng累積長さ + stu現軸.sng長さ <= sng穴長さ AndAlso stu現軸.sng根元側径 <= sng穴径 Then
                        bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & stu現軸.lng番号 & "番軸の根元側径を先端穴径より大きくして下さい", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                        軸チェック = False
                        Exit Function
                    End If
                End If
                sng累積長さ = sng累積長さ + stu現軸.sng長さ
            Next
            If stu先端穴径寸法.byt公差 = 2 Then
                bln先端穴許容差寸法使用 = True
            End If
        End If

        ' Reported later as the tip diameter. It is the first stage's full diameter from the
        ' table, not a radius.
        stu現軸.sng先端側径 = dvw軸径(0)("先端側径")

        blnスナップ距離公差寸法有り = False
        bln下スナップ寸法有り = False
        bln下スナップ距離公差寸法 = False

        'SELECT文作成
        dadtスナップ = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸スナップ WHERE 図形番号 = ? ORDER BY 番号;", cnn)
        dadtスナップ.SelectCommand.Parameters.Add("@図形番号", OleDb.OleDbType.Integer).Value = lng図形番号

        'データセットの作成とレコードの取り込み
        dadtスナップ.Fill(dst, "TM_軸スナップ")
        dvwスナップ.Table = dst.Tables("TM_軸スナップ")

        ' Number of groove rows. They fill stuスナップ in 番号 order.
        bytスナップ数 = dvwスナップ.Count

        If dvwスナップ.Count > 0 Then
            For lng中央番号 = 0 To dvwスナップ.Count - 1
                dvwDummy = dvwスナップ(lng中央番号)

                With stuスナップ(lng中央番号)
                    .byt番号 = dvwDummy("番号")
                    .lng軸径番号 = dvwDummy("軸径番号")
                    .bln基準方向 = dvwDummy("基準方向")
                    .sng距離 = dvwDummy("距離")
                    .byt公差 = dvwDummy("距離_公差")
                    .sng上数値 = dvwDummy("距離_上数値")
                    .sng下数値 = dvwDummy("距離_下数値")
                    .blnスナップリング使用 = dvwDummy("スナップリング使用")
                    .blnベアリング使用 = dvwDummy("ベアリング使用")
                    ' A bearing needs a snap ring, so without one the bearing flag is dropped.
                    If Not .blnスナップリング使用 Then
                        .blnベアリング使用 = False
                    End If
                End With

                If stuスナップ(lng中央番号).byt公差 = 2 Then
                    blnスナップ距離公差寸法有り = True
                End If

                sng軸開始位置 = 0
                ' The groove's stage number is compared with the number of drawn stages before the
                ' search below.
                If stuスナップ(lng中央番号).lng軸径番号 > byt作図段数 Then
                    bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & stuスナップ(lng中央番号).byt番号 & "番スナップリング溝の基準軸径が存在しません", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                    軸チェック = False
                    Exit Function
                End If

                ' Finds the groove's stage by 番号 while summing the lengths before it, so sng軸開始位置
                ' ends as that stage's start measured from the tip. j keeps the stage's index.
                For j = 0 To byt作図段数 - 1
                    If stu追加軸(j).lng番号 = stuスナップ(lng中央番号).lng軸径番号 Then
                        Exit For
                    End If
                    sng軸開始位置 = sng軸開始位置 + stu追加軸(j).sng長さ
                Next

                ' Grooves are allowed only on cylindrical stages, and the distance may not exceed
                ' the stage length.
                If stu追加軸(j).sng先端側径 <> stu追加軸(j).sng根元側径 Then
                    bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & stuスナップ(lng中央番号).byt番号 & "番スナップリング溝の" & (j + 1) & "番軸がテーパ軸です", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                    軸チェック = False
                    Exit Function
                End If

                If stuスナップ(lng中央番号).sng距離 > stu追加軸(j).sng長さ Then
                    bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & stuスナップ(lng中央番号).byt番号 & "番スナップリング溝の距離が" & (j + 1) & "番軸の長さを越えています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                    軸チェック = False
                    Exit Function
                End If

                ' 軸用スナップ検索 looks up groove and ring data for the stage diameter (radius × 2). It
                ' returns the groove bottom diameter, the groove width, the ring outer diameter
                ' and width, and four further values. False means no size fits.
                bln該当 = bas共通処理.軸用スナップ検索(stu追加軸(j).sng先端側径 * 2, sngスナップ溝底径, sngスナップ値A, sngスナップ値B, sngスナップ溝幅, sngスナップ値C, sngスナップ値D, sngスナップリング外径, sngスナップリング幅)

                If Not bln該当 Then
                    bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & stuスナップ(lng中央番号).byt番号 & "番スナップリング溝の" & (j + 1) & "番軸はスナップリング溝に適合しない直径です", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                    軸チェック = False
                    Exit Function
                End If

                ' The groove width must fit within the distance from the reference end.
                If sngスナップ溝幅 > stuスナップ(lng中央番号).sng距離 Then
                    bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & stuスナップ(lng中央番号).byt番号 & "番スナップリング溝の溝幅が" & (j + 1) & "番軸の長さを越えています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                    軸チェック = False
                    Exit Function
                End If

                ' For a fitted roll, a groove on a stage reaching beyond the outer length needs a
                ' lower snap dimension, which is toleranced if its distance is.
                If Not stu軸チェック.blnシャフト And stu軸チェック.blnハメ使用 And Not stu軸チェック.bln一体成型 AndAlso sng軸開始位置 + stu追加軸(j).sng長さ > sngハメ外長 Then
                    bln下スナップ寸法有り = True
                    If stuスナップ(lng中央番号).byt公差 = 2 Then
                        bln下スナップ距離公差寸法 = True
                    End If
                End If

                ' A tip-referenced groove ends at start + distance and begins one groove width
                ' earlier. A root-referenced groove starts at end − distance. For example, with
                ' stage start 40, length 30, distance 10 and width 2, the groove spans 48 to 50
                ' from the tip end or 60 to 62 from the root end. The allowed band runs from start
                ' + tip inner X to end + root inner X.
                If stuスナップ(lng中央番号).bln基準方向 Then
                    '先端基準
                    sng溝位置1 = sng軸開始位置 + stuスナップ(lng中央番号).sng距離
                    sng溝位置2 = sng溝位置1 - sngスナップ溝幅
                    sng溝先端側位置 = sng溝位置2
                    sng溝根元側位置 = sng溝位置1
                    sng仮値1 = sng軸開始位置 + stu追加軸(j).sng先端内相対X
                    sng仮値2 = sng軸開始位置 + stu追加軸(j).sng長さ + stu追加軸(j).sng根元内相対X
                    ' Groove and ring data are recorded under the stage 番号, on the side they are
                    ' measured from.
                    bln先端側スナップリング溝有り(stuスナップ(lng中央番号).lng軸径番号) = True
                    sng先端側スナップ距離(stuスナップ(lng中央番号).lng軸径番号) = stuスナップ(lng中央番号).sng距離
                    sng先端側スナップ溝幅(stuスナップ(lng中央番号).lng軸径番号) = sngスナップ溝幅
                    sng先端側スナップ溝底径(stuスナップ(lng中央番号).lng軸径番号) = sngスナップ溝底径
                    bln先端側スナップリング有り(stuスナップ(lng中央番号).lng軸径番号) = stuスナップ(lng中央番号).blnスナップリング使用
                    sng先端側スナップリング外径(stuスナップ(lng中央番号).lng軸径番号) = sngスナップリング外径
                    sng先端側スナップリング幅(stuスナップ(lng中央番号).lng軸径番号) = sngスナップリング幅
                Else
                    '根元基準
                    sng仮値1 = sng軸開始位置 + stu追加軸(j).sng先端内相対X
                    ' For root reference, sng軸開始位置 moves to the stage end. The shaft bearing
                    ' centre computed below relies on this.
                    sng軸開始位置 = sng軸開始位置 + stu追加軸(j).sng長さ
                    sng溝位置1 = sng軸開始位置 - stuスナップ(lng中央番号).sng距離
                    sng溝位置2 = sng溝位置1 + sngスナップ溝幅
                    sng溝先端側位置 = sng溝位置1
                    sng溝根元側位置 = sng溝位置2
                    sng仮値2 = sng軸開始位置 + stu追加軸(j).sng根元内相対X
                    bln根元側スナップリング溝有り(stuスナップ(lng中央番号).lng軸径番号) = True
                    sng根元側スナップ距離(stuスナップ(lng中央番号).lng軸径番号) = stuスナップ(lng中央番号).sng距離
                    sng根元側スナップ溝幅(stuスナップ(lng中央番号).lng軸径番号) = sngスナップ溝幅
                    sng根元側スナップ溝底径(stuスナップ(lng中央番号).lng軸径番号) = sngスナップ溝底径
                    bln根元側スナップリング有り(stuスナップ(lng中央番号).lng軸径番号) = stuスナップ(lng中央番号).blnスナップリング使用
                    sng根元側スナップリング外径(stuスナップ(lng中央番号).lng軸径番号) = sngスナップリング外径
                    sng根元側スナップリング幅(stuスナップ(lng中央番号).lng軸径番号) = sngスナップリング幅
                End If

                ' The groove may not reach into either corner zone of its stage.
                If sng溝先端側位置 < sng仮値1 Then
                    bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & stuスナップ(lng中央番号).byt番号 & "番スナップリング溝が" & (j + 1) & "番軸の先端側角処理にかかっています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                    軸チェック = False
                    Exit Function
                End If

                If sng溝根元側位置 > sng仮値2 Then
                    bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & stuスナップ(lng中央番号).byt番号 & "番スナップリング溝が" & (j + 1) & "番軸の根元側角処理にかかっています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                    軸チェック = False
                    Exit Function
                End If

                ' The bearing width is the distance minus the ring width. ベアリング検索 finds a bearing
                ' for this diameter and width and returns its outer diameter. For a roll part, a
                ' larger bearing raises the largest diameter used in the layout.
                If stuスナップ(lng中央番号).blnベアリング使用 Then
                    strベアリング名 = ""
                    bln該当 = bas共通処理.ベアリング検索(False, stu追加軸(j).sng先端側径 * 2, stuスナップ(lng中央番号).sng距離 - sngスナップリング幅, strベアリング名, sngベアリング外径)

                    If Not bln該当 Then
                        bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & stuスナップ(lng中央番号).byt番号 & "番スナップリング溝に適合するベアリングがありません", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                        軸チェック = False
                        Exit Function
                    End If

                    If stuスナップ(lng中央番号).bln基準方向 Then
                        bln先端側ベアリング有り(stuスナップ(lng中央番号).lng軸径番号) = True
                        sng先端側ベアリング外径(stuスナップ(lng中央番号).lng軸径番号) = sngベアリング外径
                        sng先端側ベアリング幅(stuスナップ(lng中央番号).lng軸径番号) = stuスナップ(lng中央番号).sng距離 - sngスナップリング幅
                    Else
                        bln根元側ベアリング有り(stuスナップ(lng中央番号).lng軸径番号) = True
                        sng根元側ベアリング外径(stuスナップ(lng中央番号).lng軸径番号) = sngベアリング外径
                        sng根元側ベアリング幅(stuスナップ(lng中央番号).lng軸径番号) = stuスナップ(lng中央番号).sng距離 - sngスナップリング幅
                    End If

                    If Not stu軸チェック.blnシャフト AndAlso sng最大径 < sngベアリング外径 Then
                        sng最大径 = sngベアリング外径
                    End If
                End If

                ' On a shaft, the bearing centre decides the side. It is the stage start plus half
                ' the width for tip reference, or the stage end minus half for root reference.
                ' Below half the total length it is left, otherwise right. Each side takes one
                ' groove, the left must be root-referenced and the right tip-referenced. For
                ' example, total 200 with a right groove on a stage starting at 150 gives 50 from
                ' the right.
                If stu軸チェック.blnシャフト Then
                    bln下スナップ寸法有り = True
                    If stuスナップ(lng中央番号).byt公差 = 2 Then
                        bln下スナップ距離公差寸法 = True
                    End If

                    sng仮値1 = stuスナップ(lng中央番号).sng距離 - sngスナップリング幅
                    If stuスナップ(lng中央番号).bln基準方向 Then
                        sng仮値2 = sng軸開始位置 + sng仮値1 * 0.5
                    Else
                        sng仮値2 = sng軸開始位置 - sng仮値1 * 0.5
                    End If

                    If sng仮値2 < sng全長 * 0.5 Then
                        If blnシャフト左ベアリング有り Or blnシャフト左スナップリング有り Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & "左側のスナップリング溝を一つにして下さい", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If
                        If stuスナップ(lng中央番号).bln基準方向 Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & "左側のスナップリング溝は根元基準にして下さい", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If
                        If stuスナップ(lng中央番号).blnベアリング使用 Then
                            blnシャフト左ベアリング有り = True
                        End If
                        If stuスナップ(lng中央番号).blnスナップリング使用 Then
                            blnシャフト左スナップリング有り = True
                        End If
                        sngシャフト左からの距離 = sng軸開始位置
                        sngシャフト左ベアリング幅 = sng仮値1
                        sngシャフト左ベアリング外径 = sngベアリング外径
                    Else
                        If blnシャフト右ベアリング有り Or blnシャフト右スナップリング有り Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & "右側のスナップリング溝を一つにして下さい", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If
                        If Not stuスナップ(lng中央番号).bln基準方向 Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & "右側のスナップリング溝は先端基準にして下さい", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If
                        If stuスナップ(lng中央番号).blnベアリング使用 Then
                            blnシャフト右ベアリング有り = True
                        End If
                        If stuスナップ(lng中央番号).blnスナップリング使用 Then
                            blnシャフト右スナップリング有り = True
                        End If
                        sngシャフト右からの距離 = sng全長 - sng軸開始位置
                        sngシャフト右ベアリング幅 = sng仮値1
                        sngシャフト右ベアリング外径 = sngベアリング外径
                    End If

                    ' On a shaft, a groove must carry a bearing or a snap ring.
                    If Not stuスナップ(lng中央番号).blnベアリング使用 And Not stuスナップ(lng中央番号).blnスナップリング使用 Then
                        bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & "スナップリング溝ではベアリングかスナップリングを使用して下さい", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                        軸チェック = False
                        Exit Function
                    End If
                End If

                If basWinAPI.GetInputState() <> 0 Then Application.DoEvents()
                If bas共通変数.gblnキャンセル Then
                    Exit Function
                End If
            Next

            '同じ軸の重複確認
            For j = 0 To bytスナップ数 - 1
                For k = j + 1 To bytスナップ数 - 1
                    If stuスナップ(j).lng軸径番号 = stuスナップ(k).lng軸径番号 Then
                        If stuスナップ(j).bln基準方向 = stuスナップ(k).bln基準方向 Then
                            If stuスナップ(j).bln基準方向 Then
                                bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & "スナップリング溝が" & (j + 1) & "番軸の先端側に二つあります", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            Else
                                bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & "スナップリング溝が" & (j + 1) & "番軸の根元側に二つあります", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            End If
                            軸チェック = False
                            Exit Function
                        End If
                        If stuスナップ(j).sng距離 + stuスナップ(k).sng距離 >= stu追加軸(stuスナップ(j).lng軸径番号 - 1).sng長さ Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & (j + 1) & "番軸の左右のスナップリング溝が交差しています", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If
                    End If
                Next
            Next
        End If

        If basWinAPI.GetInputState() <> 0 Then Application.DoEvents()
        If bas共通変数.gblnキャンセル Then
            軸チェック = False
            Exit Function
        End If

        'バルーン位置
        sngバルーン横 = 0
        sngバルーン縦 = 0
        ' Balloon anchor for attached output. On a shaft it starts at half the total length. With
        ' shortened display on, it moves back by half the hidden span and forward by half the gap,
        ' then forward a quarter of the middle stage's length. The height is the middle stage's
        ' tip radius.
        If stu軸チェック.bln付属出力 Then
            If stu軸チェック.blnシャフト Then
                byt中央段 = CByte(Int(byt作図段数 * 0.5))
                sngバルーン横 = sng全長 * 0.5
                If stu軸チェック.bln短縮表示 Then
                    sngバルーン横 = sngバルーン横 - (stu軸チェック.sng短縮表示終了 - stu軸チェック.sng短縮表示開始) * 0.5
                    sngバルーン横 = sngバルーン横 + stu軸チェック.sng寸法間余分 * 0.5
                End If
                sngバルーン横 = sngバルーン横 + stu追加軸(byt中央段).sng長さ * 0.25
                sngバルーン縦 = stu追加軸(byt中央段).sng先端側径
            Else
                ' A roll without a flange whose inner part is longer puts the balloon at the
                ' middle of the inner part, then finds the stage containing that point. If the
                ' point lands exactly on a boundary and the next stage is larger, the next stage
                ' is used.
                If Not stu軸チェック.blnフランジ有り And sngハメ外長 < sngハメ内長 Then
                    sngバルーン横 = sngハメ外長 + sngハメ内長 * 0.5
                    sng合計長さ = 0
                    For j = 0 To byt作図段数 - 1
                        If sng合計長さ + stu追加軸(j).sng長さ >= sngバルーン横 Then
                            If sng合計長さ + stu追加軸(j).sng長さ <> sngバルーン横 Then
                                Exit For
                            End If
                            If stu追加軸(j).sng根元側径 < stu追加軸(j + 1).sng先端側径 Then
                                j = j + 1
                            End If
                            Exit For
                        End If
                        sng合計長さ = sng合計長さ + stu追加軸(j).sng長さ
                    Next
                Else
                    ' Otherwise the balloon sits at the middle of the first stage. It moves by the
                    ' balloon radius when that stage carries surface symbols, toward the side set
                    ' by the direction.
                    sngバルーン横 = stu追加軸(0).sng長さ * 0.5
                    If stu追加軸(0).byt径_記号数 > 0 Then
                        If Not bln軸向き Then
                            sngバルーン横 = sngバルーン横 - stu軸チェック.sngバルーン半径
                        Else
                            sngバルーン横 = sngバルーン横 + stu軸チェック.sngバルーン半径
                        End If
                    End If
                    j = 0
                End If
                ' The height is the stage radius, or for a taper its tip radius plus the slope
                ' times the balloon X.
                If stu追加軸(j).sng先端側径 = stu追加軸(j).sng根元側径 Then
                    sngバルーン縦 = stu追加軸(j).sng先端側径
                Else
                    dbl隣傾き = (stu追加軸(j).sng根元側径 - stu追加軸(j).sng先端側径) / stu追加軸(j).sng長さ
                    sngバルーン縦 = stu追加軸(j).sng先端側径 + dbl隣傾き * sngバルーン横
                End If
            End If
        End If

        ' The dataset is cleared, and the direction's work table, emptied earlier, is loaded so
        ' the computed stages can be appended to it.
        dst.Reset()

        If Not bln軸向き Then
            strテーブル名 = "TP_軸径"
        Else
            strテーブル名 = "TP_軸径右"
        End If

        dadt軸径 = New OleDb.OleDbDataAdapter("SELECT * FROM " & strテーブル名 & ";", cnn)

        'データセットの作成とレコードの取り込み
        dadt軸径.Fill(dst, strテーブル名)
        dvw軸径.Table = dst.Tables(strテーブル名)

        ' One row per drawn stage. Empty texts are stored as DBNull, and Update runs after each
        ' row through the command builder's insert.
        For i = 0 To byt作図段数 - 1
            '新軸径のレコード作成
            dvwDummy = dvw軸径.AddNew()

            With stu追加軸(i)
                dvwDummy("番号") = .lng番号
                dvwDummy("先端側径") = .sng先端側径
                dvwDummy("根元側径") = .sng根元側径
                dvwDummy("先端角処理") = .byt先端角処理
                dvwDummy("根元角処理") = .byt根元角処理
                dvwDummy("先端角の大きさ") = .sng先端角の大きさ
                dvwDummy("根元角の大きさ") = .sng根元角の大きさ
                dvwDummy("長さ") = .sng長さ
                dvwDummy("先端円弧向き") = .byt先端円弧向き
                dvwDummy("先端引出し向き") = .bln先端引出し向き
                dvwDummy("先端外相対X") = .sng先端外相対X
                dvwDummy("先端外相対Y") = .sng先端外相対Y
                dvwDummy("先端内相対X") = .sng先端内相対X
                dvwDummy("先端内相対Y") = .sng先端内相対Y
                dvwDummy("先端中心相対X") = .sng先端中心相対X
                dvwDummy("先端中心相対Y") = .sng先端中心相対Y
                dvwDummy("先端寸法相対X") = .sng先端寸法相対X
                dvwDummy("先端寸法相対Y") = .sng先端寸法相対Y
                dvwDummy("先端縦線相対Y") = .sng先端縦線相対Y
                dvwDummy("先端侵食") = .bln先端侵食
                dvwDummy("根元円弧向き") = .byt根元円弧向き
                dvwDummy("根元引出し向き") = .bln根元引出し向き
                dvwDummy("根元外相対X") = .sng根元外相対X
                dvwDummy("根元外相対Y") = .sng根元外相対Y
                dvwDummy("根元内相対X") = .sng根元内相対X
                dvwDummy("根元内相対Y") = .sng根元内相対Y
                dvwDummy("根元中心相対X") = .sng根元中心相対X
                dvwDummy("根元中心相対Y") = .sng根元中心相対Y
                dvwDummy("根元寸法相対X") = .sng根元寸法相対X
                dvwDummy("根元寸法相対Y") = .sng根元寸法相対Y
                dvwDummy("根元縦線相対Y") = .sng根元縦線相対Y
                dvwDummy("根元侵食") = .bln根元侵食
                dvwDummy("径_仕上げ使用") = .bln径_仕上使用
                dvwDummy("径_記号数") = .byt径_記号数
                dvwDummy("径_表記") = .byt径_表記
                dvwDummy("径_粗さ") = .sng径_粗さ
                dvwDummy("径_筋目方向") = .byt径_筋目方向
                dvwDummy("径_削り代出力") = .bln径_削り代出力
                dvwDummy("径_上パラメータ") = .byt径_上パラメータ
                dvwDummy("径_上数値") = .sng径_上数値
                dvwDummy("径_上記述") = .str径_上記述
                dvwDummy("径_下パラメータ") = .byt径_下パラメータ
                dvwDummy("径_下数値") = .sng径_下数値
                dvwDummy("径_下記述") = .str径_下記述
                dvwDummy("径寸法_前文字") = IIf(.str径寸法_前文字 = "", System.DBNull.Value, .str径寸法_前文字)
                dvwDummy("径寸法_中文字") = IIf(.str径寸法_中文字 = "", System.DBNull.Value, .str径寸法_中文字)
                dvwDummy("径寸法_後文字") = IIf(.str径寸法_後文字 = "", System.DBNull.Value, .str径寸法_後文字)
                dvwDummy("径寸法_公差") = .byt径寸法_公差
                dvwDummy("径寸法_上数値") = .sng径寸法_上数値
                dvwDummy("径寸法_下数値") = .sng径寸法_下数値
                dvwDummy("長さ寸法_前文字") = IIf(.str長さ寸法_前文字 = "", System.DBNull.Value, .str長さ寸法_前文字)
                dvwDummy("長さ寸法_中文字") = IIf(.str長さ寸法_中文字 = "", System.DBNull.Value, .str長さ寸法_中文字)
                dvwDummy("長さ寸法_後文字") = IIf(.str長さ寸法_後文字 = "", System.DBNull.Value, .str長さ寸法_後文字)
                dvwDummy("長さ寸法_公差") = .byt長さ寸法_公差
                dvwDummy("長さ寸法_上数値") = .sng長さ寸法_上数値
                dvwDummy("長さ寸法_下数値") = .sng長さ寸法_下数値
            End With

            'レコード更新
            dvwDummy.EndEdit()

            'データアダプタにCommandBuilderをセット
            cmb軸径.DataAdapter = dadt軸径

            '変更されたデータセットを更新
            dadt軸径.Update(dst, strテーブル名)
        Next

        ' Holes are loaded in PCD order. Kind 7 is forced to PCD 0 and a single hole.
        byt軸穴数 = 0

        'SELECT文作成
        dadt軸穴 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸穴 WHERE 図形番号 = ? ORDER BY PCD;", cnn)
        dadt軸穴.SelectCommand.Parameters.Add("@図形番号", OleDb.OleDbType.Integer).Value = lng図形番号

        'データセットの作成とレコードの取り込み
        dadt軸穴.Fill(dst, "TM_軸穴")
        dvw軸穴.Table = dst.Tables("TM_軸穴")

        If dvw軸穴.Count > 0 Then
            For lng中央番号 = 0 To dvw軸穴.Count - 1
                dvwDummy = dvw軸穴(lng中央番号)

                With struUD(byt軸穴数)
                    .int番号 = dvwDummy("番号")
                    .lng軸径番号 = dvwDummy("軸径番号")
                    .bln向き = dvwDummy("向き")
                    .sngPCD = dvwDummy("PCD")
                    .byt穴数 = dvwDummy("穴数")
                    .sng開始角度 = dvwDummy("開始角度")
                    .byt種類 = dvwDummy("種類")
                    .byt形状 = dvwDummy("形状")
                    .byt基準サイズ = dvwDummy("基準サイズ")
                    .sng数値1 = dvwDummy("数値1")
                    .sng数値2 = dvwDummy("数値2")
                    .sng数値3 = dvwDummy("数値3")
                    .sng数値4 = dvwDummy("数値4")
                    .bytピッチ表記 = dvwDummy("ピッチ表記")
                    .bytピッチ選択 = dvwDummy("ピッチ選択")
                    .bytネジ方向表記 = dvwDummy("ネジ方向表記")
                End With
                If struUD(byt軸穴数).byt種類 = 7 Then
                    struUD(byt軸穴数).sngPCD = 0
                    struUD(byt軸穴数).byt穴数 = 1
                End If
                byt軸穴数 = byt軸穴数 + 1
            Next
        End If

        byt最先端PCD数 = 0
        byt最根元PCD数 = 0

        If byt軸穴数 > 0 Then
            j = 0
            ' Validates each hole by kind, checking each diameter and depth pair through 軸穴判定,
            ' which fills strエラー内容 for the message. For tapped holes the thread diameter must
            ' exceed the pilot diameter. For kind 0 the thread depth must also be under the pilot
            ' depth. The flag passed to 軸穴判定 is False for kind 0 and True for kind 1.
            Do While j < byt軸穴数
                Select Case struUD(j).byt種類
                    Case 0, 1
                        'ネジ穴
                        If struUD(j).sng数値1 <= struUD(j).sng数値2 Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & struUD(j).int番号 & "番穴のネジ径を下穴径より大きくして下さい", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If
                        If struUD(j).byt種類 = 0 And struUD(j).sng数値3 >= struUD(j).sng数値4 Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & struUD(j).int番号 & "番穴のネジ深さを下穴深さより小さくして下さい", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If
                        If struUD(j).byt種類 = 0 Then
                            bln判定 = False
                        Else
                            bln判定 = True
                        End If

                        strエラー内容 = ""
                        bln該当 = bas共通処理.軸穴判定(lng図形番号, stu軸チェック, struUD(j).lng軸径番号, struUD(j).sngPCD, struUD(j).bln向き, struUD(j).sng数値1, bln判定, struUD(j).sng数値3, "ネジ穴", strエラー内容)
                        If Not bln該当 Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & struUD(j).int番号 & "番穴" & strエラー内容, MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If
                        bln該当 = bas共通処理.軸穴判定(lng図形番号, stu軸チェック, struUD(j).lng軸径番号, struUD(j).sngPCD, struUD(j).bln向き, struUD(j).sng数値2, bln判定, struUD(j).sng数値4, "下穴", strエラー内容)
                        If Not bln該当 Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & struUD(j).int番号 & "番穴" & strエラー内容, MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If

                    ' Through holes pass 数値1 as the diameter and 数値2 as the depth, with the flag
                    ' False for kind 2 and True for kind 3.
                    Case 2, 3
                        '通し穴
                        If struUD(j).byt種類 = 2 Then
                            bln判定 = False
                        Else
                            bln判定 = True
                        End If
                        strエラー内容 = ""
                        bln該当 = bas共通処理.軸穴判定(lng図形番号, stu軸チェック, struUD(j).lng軸径番号, struUD(j).sngPCD, struUD(j).bln向き, struUD(j).sng数値1, bln判定, struUD(j).sng数値2, "下穴", strエラー内容)
                        If Not bln該当 Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & struUD(j).int番号 & "番穴" & strエラー内容, MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If

                    ' Head holes need a head diameter (数値1) above the pilot diameter (数値3). The
                    ' pilot is checked with flag True and depth 0.
                    Case 4
                        'ヘッド穴
                        If struUD(j).sng数値1 <= struUD(j).sng数値3 Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & struUD(j).int番号 & "番穴のヘッド径を下穴径より大きくして下さい", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If
                        strエラー内容 = ""
                        bln該当 = bas共通処理.軸穴判定(lng図形番号, stu軸チェック, struUD(j).lng軸径番号, struUD(j).sngPCD, struUD(j).bln向き, struUD(j).sng数値1, False, struUD(j).sng数値2, "ヘッド穴", strエラー内容)
                        If Not bln該当 Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & struUD(j).int番号 & "番穴" & strエラー内容, MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If
                        bln該当 = bas共通処理.軸穴判定(lng図形番号, stu軸チェック, struUD(j).lng軸径番号, struUD(j).sngPCD, struUD(j).bln向き, struUD(j).sng数値3, True, 0, "下穴", strエラー内容)
                        If Not bln該当 Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & struUD(j).int番号 & "番穴" & strエラー内容, MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If

                    ' Taper holes pass half the diameter difference as the depth. For example, 20
                    ' and 12 give 4.
                    Case 5
                        'テーパ穴
                        If struUD(j).sng数値2 <= struUD(j).sng数値3 Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & struUD(j).int番号 & "番穴のテーパ穴径を下穴径より大きくして下さい", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If
                        sng仮値1 = (struUD(j).sng数値2 - struUD(j).sng数値3) * 0.5
                        strエラー内容 = ""
                        bln該当 = bas共通処理.軸穴判定(lng図形番号, stu軸チェック, struUD(j).lng軸径番号, struUD(j).sngPCD, struUD(j).bln向き, struUD(j).sng数値2, False, sng仮値1, "テーパ穴", strエラー内容)
                        If Not bln該当 Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & struUD(j).int番号 & "番穴" & strエラー内容, MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If
                        bln該当 = bas共通処理.軸穴判定(lng図形番号, stu軸チェック, struUD(j).lng軸径番号, struUD(j).sngPCD, struUD(j).bln向き, struUD(j).sng数値3, True, 0, "下穴", strエラー内容)
                        If Not bln該当 Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & struUD(j).int番号 & "番穴" & strエラー内容, MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If

                    ' Taper thread holes need 数値1 above 数値2. The taper is checked to depth 数値3,
                    ' and the pilot (数値4) with flag True and depth 0.
                    Case 6
                        'テーパネジ穴
                        If struUD(j).sng数値1 <= struUD(j).sng数値2 Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & struUD(j).int番号 & "番穴のテーパ穴径をネジ底径より大きくして下さい", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If
                        strエラー内容 = ""
                        bln該当 = bas共通処理.軸穴判定(lng図形番号, stu軸チェック, struUD(j).lng軸径番号, struUD(j).sngPCD, struUD(j).bln向き, struUD(j).sng数値1, False, struUD(j).sng数値3, "テーパ穴", strエラー内容)
                        If Not bln該当 Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & struUD(j).int番号 & "番穴" & strエラー内容, MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If
                        bln該当 = bas共通処理.軸穴判定(lng図形番号, stu軸チェック, struUD(j).lng軸径番号, struUD(j).sngPCD, struUD(j).bln向き, struUD(j).sng数値4, True, 0, "下穴", strエラー内容)
                        If Not bln該当 Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & struUD(j).int番号 & "番穴" & strエラー内容, MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If

                    ' Drill holes check the taper part to the total depth minus the drill length
                    ' (for example 30 − 10 = 20), and the drill diameter to the full depth.
                    Case 7
                        'ドリル穴
                        If struUD(j).sng数値1 <= struUD(j).sng数値2 Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & struUD(j).int番号 & "番穴のテーパ穴径をドリル径より大きくして下さい", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If
                        If struUD(j).sng数値3 <= struUD(j).sng数値4 Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & struUD(j).int番号 & "番穴の深さをドリル長さより大きくして下さい", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If
                        strエラー内容 = ""
                        bln該当 = bas共通処理.軸穴判定(lng図形番号, stu軸チェック, struUD(j).lng軸径番号, struUD(j).sngPCD, struUD(j).bln向き, struUD(j).sng数値1, False, struUD(j).sng数値3 - struUD(j).sng数値4, "テーパ穴", strエラー内容)
                        If Not bln該当 Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & struUD(j).int番号 & "番穴" & strエラー内容, MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If
                        bln該当 = bas共通処理.軸穴判定(lng図形番号, stu軸チェック, struUD(j).lng軸径番号, struUD(j).sngPCD, struUD(j).bln向き, struUD(j).sng数値2, False, struUD(j).sng数値3, "ドリル穴", strエラー内容)
                        If Not bln該当 Then
                            bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & struUD(j).int番号 & "番穴" & strエラー内容, MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                            軸チェック = False
                            Exit Function
                        End If
                End Select

                ' A hole on the axis (PCD 0) must be single.
                If struUD(j).sngPCD = 0 And struUD(j).byt穴数 > 1 Then
                    bas共通変数.Result = MsgBox(stu軸チェック.strエラー付加 & struUD(j).int番号 & "番穴の穴数を1にして下さい", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
                    軸チェック = False
                    Exit Function
                End If

                '穴寸法の出力先
                If Not struUD(j).bln向き Then
                    If bln正面出力 Then
                        sng手前最大径 = -1
                        For k = 0 To byt作図段数 - 1
                            If stu追加軸(k).lng番号 = struUD(j).lng軸径番号 Then
                                Exit For
                            End If
                            If sng手前最大径 < stu追加軸(k).sng先端側径 Then
                                sng手前最大径 = stu追加軸(k).sng先端側径
                            End If
                            If sng手前最大径 < stu追加軸(k).sng根元側径 Then
                                sng手前最大径 = stu追加軸(k).sng根元側径
                            End If
                        Next
                        If struUD(j).sngPCD * 0.5 > sng手前最大径 Then
                            byt穴寸法出力(struUD(j).int番号) = 1
                        ElseIf bln側面出力 Then
                            byt穴寸法出力(struUD(j).int番号) = 2
                        End If
                    ElseIf bln側面出力 Then
                        byt穴寸法出力(struUD(j).int番号) = 2
                    End If
                ElseIf bln裏面出力 Then
                    sng手前最大径 = -1
                    For k = 0 To byt作図段数 - 1
                        If stu追加軸(byt作図段数 - 1 - k).lng番号 = struUD(j).lng軸径番号 Then
                            Exit For
                        End If
                        If sng手前最大径 < stu追加軸(byt作図段数 - 1 - k).sng根元側径 Then
                            sng手前最大径 = stu追加軸(byt作図段数 - 1 - k).sng根元側径
                        End If
                        If sng手前最大径 < stu追加軸(byt作図段数 - 1 - k).sng先端側径 Then
                            sng手前最大径 = stu追加軸(byt作図段数 - 1 - k).sng先端側径
                        End If
                    Next
                    If struUD(j).sngPCD * 0.5 > sng手前最大径 Then
                        byt穴寸法出力(struUD(j).int番号) = 3
                    ElseIf bln側面出力 Then
                        byt穴寸法出力(struUD(j).int番号) = 2
                    End If
                ElseIf bln側面出力 Then
                    byt穴寸法出力(struUD(j).int番号) = 2
                End If

                j = j + 1
                intWait = 0
                basWinAPI.SleepWait(intWait)
                If basWinAPI.GetInputState() <> 0 Then Application.DoEvents()
                If bas共通変数.gblnキャンセル Then
                    Exit Function
                End If
            Loop

            ' Without a front view, the tip-most stage's tip-facing holes are summarised. The
            ' rows, already in PCD order, are counted each time the PCD rises, which yields the
            ' number of distinct PCDs. For example, 40, 40 and 60 give 2.
            If Not bln正面出力 Then
                dvw軸穴.Table = dst.Tables("TM_軸穴")
                dvw軸穴.RowFilter = "図形番号 = " & lng図形番号 & " AND 軸径番号 = 1 AND 向き = 0"
                byt最先端PCD数 = 0
                If dvw軸穴.Count > 0 Then
                    sng仮径 = dvw軸穴(0)("PCD")
                    byt最先端PCD数 = 1
                    For lng中央番号 = 1 To dvw軸穴.Count - 1
                        If sng仮径 < dvw軸穴(lng中央番号)("PCD") Then
                            sng仮径 = dvw軸穴(lng中央番号)("PCD")
                            byt最先端PCD数 = byt最先端PCD数 + 1
                        End If
                    Next
                End If
            End If

            ' Same count for the root-most stage when there is no back view. The filter value −1
            ' selects rows whose 向き reads True.
            If Not bln裏面出力 Then
                dvw軸穴.Table = dst.Tables("TM_軸穴")
                dvw軸穴.RowFilter = "図形番号 = " & lng図形番号 & " AND 軸径番号 = " & lng軸径数 & " AND 向き = -1"
                byt最根元PCD数 = 0
                If dvw軸穴.Count > 0 Then
                    sng仮径 = dvw軸穴(0)("PCD")
                    byt最根元PCD数 = 1
                    For lng中央番号 = 1 To dvw軸穴.Count - 1
                        If sng仮径 < dvw軸穴(lng中央番号)("PCD") Then
                            sng仮径 = dvw軸穴(lng中央番号)("PCD")
                            byt最根元PCD数 = byt最根元PCD数 + 1
                        End If
                    Next
                End If
            End If
        End If

        sng根元側引出線飛び出し幅 = 0
        sng先端側引出線飛び出し幅 = 0
        byt下寸法数 = 0
        byt下許容寸法数 = 0
        bln正面寸法B = False
        bln正面寸法A = False
        bln側面寸法A = False
        bln側面寸法B = False
        bln裏面寸法B = False
        bln裏面寸法A = False

        ' Dimension space is reserved only when dimensions are drawn, and a frmダミー form is shown
        ' meanwhile. One-line height is size + offset, and two-line height is (2 × size + 3.3) ×
        ' scale + offset. For example, size 3.5, scale 1 and offset 1 give 4.5 and 11.3.
        If bln寸法使用 Then
            frm処理中 = New frmダミー
            frm処理中.Show()

            sng文字高さ = bas共通処理.文字高さ計算(2, stu引出線.sng文字サイズ, "Cボ沈")
            sng一行高さ = stu寸法.sng文字サイズ + stu寸法.sng文字オフセット
            sng二行高さ = (stu寸法.sng文字サイズ * 2 + 3.3) * stu寸法.sng文字サイズ尺度 + stu寸法.sng文字オフセット

            '正面の寸法幅
            If bln正面出力 Then
                sng縦方向寸法幅 = 0
                sng横方向寸法幅 = 0
                sng上余分 = 0
                sng下余分 = 0
                If byt軸穴数 > 0 Then
                    bytPCD穴出力 = 0
                    For j = 0 To byt軸穴数 - 1
                        If byt穴寸法出力(struUD(j).int番号) = 1 Then
                            lng穴PCD番号(bytPCD穴出力) = struUD(j).int番号
                            sng穴PCD(bytPCD穴出力) = struUD(j).sngPCD
                            bytPCD穴出力 = bytPCD穴出力 + 1
                        End If
                    Next

                    For j = 1 To 4
                        bln象限使用(j) = False
                    Next

                    ' Quadrants are tried in the order 1, 2, 4, 3, and the Select moves past 4 to
                    ' end the loop. The first unused quadrant for which 象限指定角度取得 finds a hole
                    ' angle is taken and marked used.
                    j = 0
                    Do While j < bytPCD穴出力
                        byt象限 = 1
                        bln象限合致 = False
                        For k = 0 To byt軸穴数 - 1
                            If struUD(k).int番号 = lng穴PCD番号(j) Then
                                Exit For
                            End If
                        Next
                        str引出線文字1 = ""
                        str引出線文字2 = ""
                        ネジ穴引出線(struUD(k), stu引出線, str引出線文字1, str引出線文字2, sng引出線長さ, sng引出線上下長さ)

                        ' A hole on the axis uses a start angle of 45 regardless of the stored
                        ' start angle.
                        sng開始角度 = struUD(k).sng開始角度
                        If struUD(k).sngPCD = 0 Then
                            sng開始角度 = 45
                        End If

                        Do While byt象限 <= 4
                            If Not bln象限使用(byt象限) Then
                                bln象限合致 = bas共通処理.象限指定角度取得(struUD(k).byt穴数, sng開始角度, byt象限, sng指定角度)
                                If bln象限合致 Then
                                    bln象限使用(byt象限) = True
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

                        ' If no quadrant matches, the first unused quadrant in the same order
                        ' takes the hole's start angle, falling back to 3 when all are used.
                        If Not bln象限合致 Then
                            sng指定角度 = struUD(k).sng開始角度
                            If Not bln象限使用(1) Then
                                byt象限 = 1
                            ElseIf Not bln象限使用(2) Then
                                byt象限 = 2
                            ElseIf Not bln象限使用(4) Then
                                byt象限 = 4
                            Else
                                byt象限 = 3
                            End If
                        End If

                        ' Outermost radius reached by the hole: the PCD radius plus half of 数値2
                        ' for kind 5, half of 数値1 alone for kind 7, and otherwise the PCD radius
                        ' plus half of 数値1.
                        Select Case struUD(k).byt種類
                            Case 5
                                sng最大半径位置 = struUD(k).sngPCD * 0.5 + struUD(k).sng数値2 * 0.5
                            Case 7
                                sng最大半径位置 = struUD(k).sng数値1 * 0.5
                            Case Else
                                sng最大半径位置 = struUD(k).sngPCD * 0.5 + struUD(k).sng数値1 * 0.5
                        End Select

                        ' Leader reach beyond the part: horizontal reach + start margin + leader
                        ' length − largest radius. Quadrants 1 and 4 add to one width, and 2 and 3
                        ' to the other. For example, radius 30 at 60 degrees reaches 15, and with
                        ' margin 10, leader 20 and diameter 80 the width is 5.
                        sng寸法位置 = sng最大半径位置 * Math.Abs(Math.Cos(sng指定角度 * gconラジアンへ変換)) + sng寸法開始横余分 + sng引出線長さ - sng最大径 * 0.5
                        Select Case byt象限
                            Case 1, 4
                                If sng縦方向寸法幅 < sng寸法位置 Then
                                    sng縦方向寸法幅 = sng寸法位置
                                End If
                            Case Else
                                If sng横方向寸法幅 < sng寸法位置 Then
                                    sng横方向寸法幅 = sng寸法位置
                                End If
                        End Select

                        ' Quadrants 1 and 2 reserve space above and 3 and 4 below, with a fixed
                        ' height of half the vertical margin plus two text rows.
                        Select Case byt象限
                            Case 1, 2
                                sng上余分 = sng寸法開始縦余分 * 0.5 + (sng文字高さ + stu引出線.sng文字オフセット) * 2
                            Case Else
                                sng下余分 = sng寸法開始縦余分 * 0.5 + (sng文字高さ + stu引出線.sng文字オフセット) * 2
                        End Select

                        j = j + 1
                        If basWinAPI.GetInputState() <> 0 Then Application.DoEvents()
                        If bas共通変数.gblnキャンセル Then
                            frm処理中.Close()
                            Exit Function
                        End If
                    Loop

                    bytPCD穴出力 = 穴PCD数("TM_軸穴", lng図形番号, False, False, 0)
                    If bytPCD穴出力 > 0 Then
                        sng寸法位置 = sng寸法開始横余分 + bytPCD穴出力 * (sng寸法間余分 + sng一行高さ) - sng寸法間余分
                        sng寸法位置 = sng寸法位置 + stu寸法.sng延長線長さ
                        If sng縦方向寸法幅 < sng寸法位置 Then
                            sng縦方向寸法幅 = sng寸法位置
                        End If
                    End If
                End If

                ' The view grows by both margins and both widths. The direction decides which
                ' width counts up to the reference line and which one sets flag A or flag B.
                sng正面縦幅 = sng正面縦幅 + sng上余分 + sng下余分
                sng正面横幅 = sng正面横幅 + sng横方向寸法幅 + sng縦方向寸法幅
                If Not bln軸向き Then
                    sng正面基準までの幅 = sng横方向寸法幅
                    If sng横方向寸法幅 > 0 Then
                        bln正面寸法A = True
                    End If
                    If sng縦方向寸法幅 > 0 Then
                        bln正面寸法B = True
                    End If
                Else
                    sng正面基準までの幅 = sng縦方向寸法幅
                    If sng縦方向寸法幅 > 0 Then
                        bln正面寸法A = True
                    End If
                    If sng横方向寸法幅 > 0 Then
                        bln正面寸法B = True
                    End If
                End If
            End If

            '裏面の寸法幅
            If bln裏面出力 Then
                sng縦方向寸法幅 = 0
                sng横方向寸法幅 = 0
                sng上余分 = 0
                sng下余分 = 0
                If byt軸穴数 > 0 Then
                    bytPCD穴出力 = 0
                    For j = 0 To byt軸穴数 - 1
                        If byt穴寸法出力(struUD(j).int番号) = 3 Then
                            lng穴PCD番号(bytPCD穴出力) = struUD(j).int番号
                            sng穴PCD(bytPCD穴出力) = struUD(j).sngPCD
                            bytPCD穴出力 = bytPCD穴出力 + 1
                        End If
                    Next

                    For j = 1 To 4
                        bln象限使用(j) = False
                    Next

                    j = 0
                    Do While j < bytPCD穴出力
                        byt象限 = 1
                        bln象限合致 = False
                        For k = 0 To byt軸穴数 - 1
                            If struUD(k).int番号 = lng穴PCD番号(j) Then
                                Exit For
                            End If
                        Next
                        str引出線文字1 = ""
                        str引出線文字2 = ""
                        ネジ穴引出線(struUD(k), stu引出線, str引出線文字1, str引出線文字2, sng引出線長さ, sng引出線上下長さ)

                        ' The start angle, or 45 for a hole on the axis, is mirrored below for the
                        ' back view. 0 and 180 swap, angles below 180 become 180 − a, and others
                        ' become 540 − a. For example, 30 becomes 150 and 200 becomes 340.
                        sng開始角度 = struUD(k).sng開始角度
                        If struUD(k).sngPCD = 0 Then
                            sng開始角度 = 45
                        End If
                        '裏から見た角度にする
                        If sng開始角度 = 0 Then
                            sng開始角度 = 180
                        ElseIf sng開始角度 = 180 Then
                            sng開始角度 = 0
                        ElseIf sng開始角度 < 180 Then
                            sng開始角度 = 180 - sng開始角度
                        Else
                            sng開始角度 = 360 - sng開始角度 + 180
                        End If

                        Do While byt象限 <= 4
                            If Not bln象限使用(byt象限) Then
                                bln象限合致 = bas共通処理.象限指定角度取得(struUD(k).byt穴数, sng開始角度, byt象限, sng指定角度)
                                If bln象限合致 Then
                                    bln象限使用(byt象限) = True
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

                        If Not bln象限合致 Then
                            sng指定角度 = sng開始角度
                            If Not bln象限使用(1) Then
                                byt象限 = 1
                            ElseIf Not bln象限使用(2) Then
                                byt象限 = 2
                            ElseIf Not bln象限使用(4) Then
                                byt象限 = 4
                            Else
                                byt象限 = 3
                            End If
                        End If

                        Select Case struUD(k).byt種類
                            Case 5
                                sng最大半径位置 = struUD(k).sngPCD * 0.5 + struUD(k).sng数値2 * 0.5
                            Case 7
                                sng最大半径位置 = struUD(k).sng数値1 * 0.5
                            Case Else
                                sng最大半径位置 = struUD(k).sngPCD * 0.5 + struUD(k).sng数値1 * 0.5
                        End Select

                        ' Same reach formula as the front view, using the mirrored angle.
                        sng寸法位置 = sng最大半径位置 * Math.Abs(Math.Cos(sng指定角度 * gconラジアンへ変換)) + sng寸法開始横余分 + sng引出線長さ - sng最大径 * 0.5
                        Select Case byt象限
                            Case 1, 4
                                If sng縦方向寸法幅 < sng寸法位置 Then
                                    sng縦方向寸法幅 = sng寸法位置
                                End If
                            Case Else
                                If sng横方向寸法幅 < sng寸法位置 Then
                                    sng横方向寸法幅 = sng寸法位置
                                End If
                        End Select

                        Select Case byt象限
                            Case 1, 2
                                sng上余分 = sng寸法開始縦余分 * 0.5 + (sng文字高さ + stu引出線.sng文字オフセット) * 2
                            Case Else
                                sng下余分 = sng寸法開始縦余分 * 0.5 + (sng文字高さ + stu引出線.sng文字オフセット) * 2
                        End Select

                        j = j + 1
                        If basWinAPI.GetInputState() <> 0 Then Application.DoEvents()
                        If bas共通変数.gblnキャンセル Then
                            frm処理中.Close()
                            Exit Function
                        End If
                    Loop

                    ' Counts the back-side PCD dimensions (True), using the same stacking formula
                    ' as the front.
                    bytPCD穴出力 = 穴PCD数("TM_軸穴", lng図形番号, True, False, 0)
                    If bytPCD穴出力 > 0 Then
                        sng寸法位置 = sng寸法開始横余分 + bytPCD穴出力 * (sng寸法間余分 + sng一行高さ) - sng寸法間余分
                        sng寸法位置 = sng寸法位置 + stu寸法.sng延長線長さ
                        If sng縦方向寸法幅 < sng寸法位置 Then
                            sng縦方向寸法幅 = sng寸法位置
                        End If
                    End If
                End If

                sng裏面縦幅 = sng裏面縦幅 + sng上余分 + sng下余分
                sng裏面横幅 = sng裏面横幅 + sng横方向寸法幅 + sng縦方向寸法幅
                If Not bln軸向き Then
                    sng裏面基準までの幅 = sng横方向寸法幅
                    If sng横方向寸法幅 > 0 Then
                        bln裏面寸法A = True
                    End If
                    If sng縦方向寸法幅 > 0 Then
                        bln裏面寸法B = True
                    End If
                Else
                    sng裏面基準までの幅 = sng縦方向寸法幅
                    If sng縦方向寸法幅 > 0 Then
                        bln裏面寸法A = True
                    End If
                    If sng横方向寸法幅 > 0 Then
                        bln裏面寸法B = True
                    End If
                End If
            End If

            '側面の寸法幅
            If bln側面出力 Then
                sng上余分 = 0
                sng下余分 = 0
                sng根元側寸法幅 = 0
                sng先端側寸法幅 = 0
                If bln長さ許容差寸法使用 Then
                    sng上余分 = sng寸法開始縦余分 + sng二行高さ
                Else
                    sng上余分 = sng寸法開始縦余分 + sng一行高さ
                End If
                If byt作図段数 > 1 Then
                    sng上余分 = sng上余分 + sng寸法間余分 + sng一行高さ
                End If
                sng上余分 = sng上余分 + sng寸法間余分 + sng二行高さ

                ' A bore or tip hole adds a lower row, and a toleranced bore or hole length adds a
                ' toleranced lower row.
                If bln先端穴使用 Or bln中繰り使用 Then
                    sng下余分 = sng寸法開始縦余分 + sng一行高さ + stu寸法.sng延長線長さ
                    byt下寸法数 = byt下寸法数 + 1
                    If bln先端穴使用 And bln先端穴長さ公差有り Or bln中繰り使用 And bln中繰り長さ公差有り Then
                        byt下許容寸法数 = byt下許容寸法数 + 1
                    End If
                End If

                ' For a fitted roll with an outer part, the stage containing the outer-length
                ' boundary is found. The outer length adds a lower row unless a tip hole length
                ' dimension is drawn that reaches no further than that stage's start, in which
                ' case only a tolerance count may be added.
                If Not stu軸チェック.blnシャフト And stu軸チェック.blnハメ使用 And Not stu軸チェック.bln一体成型 AndAlso sngハメ外長 < sng全長 Then
                    sngハメ累積長さ = 0
                    For i = 0 To byt作図段数 - 1
                        If sngハメ累積長さ + stu追加軸(i).sng長さ > sngハメ外長 Then
                            lngハメ位置軸番号 = stu追加軸(i).lng番号
                            Exit For
                        End If
                        sngハメ累積長さ = sngハメ累積長さ + stu追加軸(i).sng長さ
                    Next

                    If Not bln先端穴長さ寸法 Or sng穴長さ > sngハメ累積長さ Then
                        byt下寸法数 = byt下寸法数 + 1
                        If bln外側長さ公差有り Then
                            byt下許容寸法数 = byt下許容寸法数 + 1
                        End If
                    ElseIf (bln先端穴長さ寸法 And sng穴長さ <= sngハメ累積長さ) AndAlso (Not bln先端穴長さ公差有り And bln外側長さ公差有り) Then
                        byt下許容寸法数 = byt下許容寸法数 + 1
                    End If

                    ' Groove rows whose 基準位置 is at or beyond the fitting stage number add two
                    ' lower rows and one toleranced row, plus another toleranced row when the
                    ' distance tolerance is effective. A positive outer length adds two more rows.
                    blnスナップ基準有り = False
                    blnスナップ基準公差有り = False
                    If bytスナップ数 > 0 Then
                        For lng中央番号 = 0 To dvwスナップ.Count - 1
                            If dvwスナップ(lng中央番号)("基準位置") >= lngハメ位置軸番号 Then
                                blnスナップ基準有り = True
                                If dvwスナップ(lng中央番号)("距離_公差") = CByte(2) AndAlso dvwスナップ(lng中央番号)("距離_上数値") + dvwスナップ(lng中央番号)("距離_下数値") <> 0 Then
                                    blnスナップ基準公差有り = True
                                End If
                            End If
                        Next
                        If blnスナップ基準有り Then
                            byt下寸法数 = byt下寸法数 + 2
                            byt下許容寸法数 = byt下許容寸法数 + 1
                            If blnスナップ基準公差有り Then
                                byt下許容寸法数 = byt下許容寸法数 + 1
                            End If
                        End If
                    End If

                    If sngハメ外長 > 0 Then
                        byt下寸法数 = byt下寸法数 + 2
                    End If
                End If

                ' Tip-side width covers the first diameter (unless the flag at index 0 suppresses
                ' it) and the tip hole diameter. Each takes one line, or two if toleranced, with
                ' gaps between. For example, two dimensions, one toleranced, give margin + line +
                ' two-line + gap. The extension is added when the direction is True.
                byt先端寸法数 = 0
                byt先端許容寸法数 = 0
                If Not bln径寸法無し(0) Then
                    byt先端寸法数 = byt先端寸法数 + 1
                    If stu追加軸(0).byt径寸法_公差 = 2 Then
                        byt先端許容寸法数 = byt先端許容寸法数 + 1
                    End If
                End If
                If bln先端穴使用 Then
                    byt先端寸法数 = byt先端寸法数 + 1
                    If bln先端穴許容差寸法使用 Then
                        byt先端許容寸法数 = byt先端許容寸法数 + 1
                    End If
                End If
                If byt先端寸法数 > 0 Then
                    sng先端側寸法幅 = sng寸法開始横余分 + (byt先端寸法数 - byt先端許容寸法数) * sng一行高さ
                    sng先端側寸法幅 = sng先端側寸法幅 + byt先端許容寸法数 * sng二行高さ
                    sng先端側寸法幅 = sng先端側寸法幅 + (byt先端寸法数 - 1) * sng寸法間余分
                    If bln軸向き Then
                        sng先端側寸法幅 = sng先端側寸法幅 + stu寸法.sng延長線長さ
                    End If
                End If

                ' Root-side width, only for multi-stage parts, covers the last stage's diameter
                ' and the bore diameter, plus the extension when the direction is False.
                If byt作図段数 > 1 Then
                    If stu追加軸(byt作図段数 - 1).byt径寸法_公差 = 2 Then
                        sng根元側寸法幅 = sng寸法開始横余分 + sng二行高さ
                    Else
                        sng根元側寸法幅 = sng寸法開始横余分 + sng一行高さ
                    End If
                    If bln中繰り使用 Then
                        If bln中繰り許容差寸法使用 Then
                            sng根元側寸法幅 = sng根元側寸法幅 + sng寸法間余分 + sng二行高さ
                        Else
                            sng根元側寸法幅 = sng根元側寸法幅 + sng寸法間余分 + sng一行高さ
                        End If
                    End If
                    If Not bln軸向き Then
                        sng根元側寸法幅 = sng根元側寸法幅 + stu寸法.sng延長線長さ
                    End If
                End If

                ' Side-view holes. Tip-facing holes on stage 1 add a row on the tip side. TM_軸径 is
                ' reloaded because the dataset was reset for the work table, so the diameters read
                ' here are full diameters.
                If byt軸穴数 > 0 Then
                    '先端側の穴
                    bytPCD穴出力 = 0
                    For j = 0 To byt軸穴数 - 1
                        If Not struUD(j).bln向き And byt穴寸法出力(struUD(j).int番号) = 2 Then
                            lng穴PCD番号(bytPCD穴出力) = struUD(j).int番号
                            sng穴PCD(bytPCD穴出力) = struUD(j).sngPCD
                            bytPCD穴出力 = bytPCD穴出力 + 1
                            If struUD(j).lng軸径番号 = 1 Then
                                sng先端側寸法幅 = sng先端側寸法幅 + sng寸法間余分 + sng一行高さ
                            End If
                        End If
                    Next

                    dst.Reset()
                    dadt軸径 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸径 WHERE 図形番号 = ?;", cnn)
                    dadt軸径.SelectCommand.Parameters.Add("@図形番号", OleDb.OleDbType.Integer).Value = lng図形番号
                    dadt軸径.Fill(dst, "TM_軸径")
                    dvw軸径.Table = dst.Tables("TM_軸径")
                    dvw軸径.Sort = "番号"

                    j = 0
                    Do While j < bytPCD穴出力
                        For k = 0 To byt軸穴数 - 1
                            If struUD(k).int番号 = lng穴PCD番号(j) Then
                                Exit For
                            End If
                        Next
                        str引出線文字1 = ""
                        str引出線文字2 = ""
                        ネジ穴引出線(struUD(k), stu引出線, str引出線文字1, str引出線文字2, sng引出線長さ, sng引出線上下長さ)

                        ' The hole's X is minus the sum of the stage lengths before its stage. If
                        ' the stage is not found, the program stops through End after a critical
                        ' message instead of returning.
                        sng穴位置 = 0
                        For lng中央番号 = 0 To dvw軸径.Count - 1
                            If dvw軸径(lng中央番号)("番号") = struUD(k).lng軸径番号 Then
                                Exit For
                            End If
                            sng穴位置 = sng穴位置 - dvw軸径(lng中央番号)("長さ")
                        Next
                        If lng中央番号 > dvw軸径.Count - 1 Then
                            frm処理中.Close()
                            bas共通変数.Result = MsgBox("軸穴データに異常があります", MsgBoxStyle.Critical, "異常終了")
                            End
                        End If

                        sng穴引出位置 = sng穴位置 + sng寸法開始横余分
                        If sng先端側引出線飛び出し幅 < sng穴引出位置 + sng引出線長さ Then
                            sng先端側引出線飛び出し幅 = sng穴引出位置 + sng引出線長さ
                        End If
                        ' Leader height is the stage tip diameter + half the vertical margin + two
                        ' text rows with their offsets. Holes 0 and 2 go above and the others
                        ' below. A later hole is raised above hole 0's height plus a gap when
                        ' their leaders overlap horizontally.
                        sng穴引出高さ = dvw軸径(lng中央番号)("先端側径") + sng寸法開始縦余分 * 0.5 + sng文字高さ * 2 + stu引出線.sng文字オフセット * 2

                        Select Case j
                            Case 0, 2
                                If j = 0 Then
                                    sng前穴位置 = sng穴位置
                                    sng前穴高さ = sng穴引出高さ
                                Else
                                    sng仮値1 = sng前穴位置 + sng寸法開始横余分 - (stu引出線.sng文字オフセット + stu引出線.sng矢印サイズ)
                                    If sng仮値1 < sng穴引出位置 + sng引出線長さ Then
                                        sng仮径 = sng前穴高さ + sng寸法間余分 + sng文字高さ * 2 + stu引出線.sng文字オフセット * 2
                                        If sng穴引出高さ < sng仮径 Then
                                            sng穴引出高さ = sng仮径
                                        End If
                                    End If
                                End If
                                ' The top or bottom margin grows enough to hold the leader above
                                ' the largest radius.
                                If sng上余分 < sng穴引出高さ - sng最大径 * 0.5 Then
                                    sng上余分 = sng穴引出高さ - sng最大径 * 0.5
                                End If
                            Case Else
                                If j = 1 Then
                                    sng二番穴位置 = sng穴位置
                                    sng二番穴高さ = sng穴引出高さ
                                Else
                                    sng仮値1 = sng前穴位置 + sng寸法開始横余分 - (stu引出線.sng文字オフセット + stu引出線.sng矢印サイズ)
                                    If sng仮値1 < sng穴引出位置 + sng引出線長さ Then
                                        sng仮径 = sng前穴高さ + sng寸法間余分 + sng文字高さ * 2 + stu引出線.sng文字オフセット * 2
                                        If sng穴引出高さ < sng仮径 Then
                                            sng穴引出高さ = sng仮径
                                        End If
                                    End If
                                End If
                                If sng下余分 < sng穴引出高さ - sng最大径 * 0.5 Then
                                    sng下余分 = sng穴引出高さ - sng最大径 * 0.5
                                End If
                        End Select
                        j = j + 1
                    Loop

                    '根元側の穴
                    bytPCD穴出力 = 0
                    For j = 0 To byt軸穴数 - 1
                        If struUD(j).bln向き And byt穴寸法出力(struUD(j).int番号) = 2 Then
                            lng穴PCD番号(bytPCD穴出力) = struUD(j).int番号
                            sng穴PCD(bytPCD穴出力) = struUD(j).sngPCD
                            bytPCD穴出力 = bytPCD穴出力 + 1
                            If struUD(j).lng軸径番号 = lng軸径数 Then
                                sng根元側寸法幅 = sng根元側寸法幅 + sng寸法間余分 + sng一行高さ
                            End If
                        End If
                    Next

                    j = 0
                    Do While j < bytPCD穴出力
                        For k = 0 To byt軸穴数 - 1
                            If struUD(k).int番号 = lng穴PCD番号(j) Then
                                Exit For
                            End If
                        Next
                        str引出線文字1 = ""
                        str引出線文字2 = ""
                        ネジ穴引出線(struUD(k), stu引出線, str引出線文字1, str引出線文字2, sng引出線長さ, sng引出線上下長さ)

                        sng穴位置 = 0
                        For lng中央番号 = 0 To dvw軸径.Count - 1
                            sng穴位置 = sng穴位置 - dvw軸径(lng中央番号)("長さ")
                            If dvw軸径(lng中央番号)("番号") = struUD(k).lng軸径番号 Then
                                Exit For
                            End If
                        Next
                        If lng中央番号 > dvw軸径.Count - 1 Then
                            frm処理中.Close()
                            bas共通変数.Result = MsgBox("軸穴データに異常があります", MsgBoxStyle.Critical, "異常終了")
                            End
                        End If

                        ' The sum here includes the hole's own stage, so adding the total length
                        ' measures from the root end. For example, stages of 30 and 40 put a hole
                        ' on stage 1 at 40.
                        sng穴位置 = sng穴位置 + sng全長
                        sng穴引出位置 = sng穴位置 + sng寸法開始横余分
                        If sng根元側引出線飛び出し幅 < sng穴引出位置 + sng引出線長さ Then
                            sng根元側引出線飛び出し幅 = sng穴引出位置 + sng引出線長さ
                        End If
                        sng穴引出高さ = dvw軸径(lng中央番号)("根元側径") + sng寸法開始縦余分 * 0.5 + sng文字高さ * 2 + stu引出線.sng文字オフセット * 2

                        Select Case j
                            Case 0, 2
                                If j = 0 Then
                                    sng前穴位置 = sng穴位置
                                    sng前穴高さ = sng穴引出高さ
                                Else
                                    sng仮値1 = sng前穴位置 + sng寸法開始横余分 - (stu引出線.sng文字オフセット + stu引出線.sng矢印サイズ)
                                    If sng仮値1 < sng穴引出位置 + sng引出線長さ Then
                                        sng仮径 = sng前穴高さ + sng寸法間余分 + sng文字高さ * 2 + stu引出線.sng文字オフセット * 2
                                        If sng穴引出高さ < sng仮径 Then
                                            sng穴引出高さ = sng仮径
                                        End If
                                    End If
                                End If
                                If sng上余分 < sng穴引出高さ - sng最大径 * 0.5 Then
                                    sng上余分 = sng穴引出高さ - sng最大径 * 0.5
                                End If
                            Case Else
                                If j = 1 Then
                                    sng二番穴位置 = sng穴位置
                                    sng二番穴高さ = sng穴引出高さ
                                Else
                                    sng仮値1 = sng前穴位置 + sng寸法開始横余分 - (stu引出線.sng文字オフセット + stu引出線.sng矢印サイズ)
                                    If sng仮値1 < sng穴引出位置 + sng引出線長さ Then
                                        sng仮径 = sng前穴高さ + sng寸法間余分 + sng文字高さ * 2 + stu引出線.sng文字オフセット * 2
                                        If sng穴引出高さ < sng仮径 Then
                                            sng穴引出高さ = sng仮径
                                        End If
                                    End If
                                End If
                                If sng下余分 < sng穴引出高さ - sng最大径 * 0.5 Then
                                    sng下余分 = sng穴引出高さ - sng最大径 * 0.5
                                End If
                        End Select
                        j = j + 1
                    Loop

                    ' The widths grow to cover leader protrusions. With the direction True, tip
                    ' and root protrusions swap sides.
                    If Not bln軸向き Then
                        If sng先端側寸法幅 < sng先端側引出線飛び出し幅 Then
                            sng先端側寸法幅 = sng先端側引出線飛び出し幅
                        End If
                        If sng根元側寸法幅 < sng根元側引出線飛び出し幅 Then
                            sng根元側寸法幅 = sng根元側引出線飛び出し幅
                        End If
                    Else
                        If sng根元側寸法幅 < sng先端側引出線飛び出し幅 Then
                            sng根元側寸法幅 = sng先端側引出線飛び出し幅
                        End If
                        If sng先端側寸法幅 < sng根元側引出線飛び出し幅 Then
                            sng先端側寸法幅 = sng根元側引出線飛び出し幅
                        End If
                    End If
                End If

                ' The side view grows by its margins and widths. Its reference width is the
                ' tip-side width, and A and B flag whether each side carries dimensions.
                sng側面縦幅 = sng側面縦幅 + sng上余分 + sng下余分
                sng側面横幅 = sng側面横幅 + sng根元側寸法幅 + sng先端側寸法幅
                sng側面基準までの幅 = sng先端側寸法幅
                If sng根元側寸法幅 > 0 Then
                    bln側面寸法A = True
                End If
                If sng先端側寸法幅 > 0 Then
                    bln側面寸法B = True
                End If
            End If

            ' Closes the form on the normal path. The cancel and End paths inside the block close
            ' it themselves.
            frm処理中.Close()
        End If

        strエラー内容 = ""
        ' Nut, thread and key checks fill 横断半径 per stage, and their own message text is shown on
        ' failure.
        bln該当 = 軸ナット下ネジとキーチェック(lng図形番号, strエラー内容, sng横断半径)
        If Not bln該当 Then
            bas共通変数.Result = MsgBox(strエラー内容, MsgBoxStyle.Information, stu軸チェック.strエラー場所)
            軸チェック = False
            Exit Function
        End If

        '全体の幅を求める
        If bln正面出力 Then
            sng計算横幅 = sng正面横幅
            sng計算縦幅 = sng正面縦幅
            sng正面基準までの幅 = sng正面基準までの幅 + sng最大径 * 0.5
        Else
            sng計算横幅 = 0
            sng計算縦幅 = 0
        End If

        ' The side view follows after the view gap, plus the extra length when either facing side
        ' lacks dimensions. Its reference is offset by everything to its left.
        If bln側面出力 Then
            If bln正面出力 Then
                sng計算横幅 = sng計算横幅 + sng図間距離
                If Not bln正面寸法B Or Not bln側面寸法B Then
                    sng計算横幅 = sng計算横幅 + sng余分長さ
                End If
            End If
            sng側面基準までの幅 = sng側面基準までの幅 + sng計算横幅
            sng計算横幅 = sng計算横幅 + sng側面横幅
            If sng計算縦幅 < sng側面縦幅 Then
                sng計算縦幅 = sng側面縦幅
            End If
        End If

        ' The back view is appended the same way, with its reference offset by the preceding width
        ' plus the largest radius. The overall height is the tallest view.
        If bln裏面出力 Then
            If bln正面出力 Or bln側面出力 Then
                sng計算横幅 = sng計算横幅 + sng図間距離
                If bln側面出力 And Not bln側面寸法A Or Not bln側面出力 And Not bln正面寸法B Or Not bln裏面寸法A Then
                    sng計算横幅 = sng計算横幅 + sng余分長さ
                End If
            End If
            sng裏面基準までの幅 = sng裏面基準までの幅 + sng計算横幅 + sng最大径 * 0.5
            sng計算横幅 = sng計算横幅 + sng裏面横幅
            If sng計算縦幅 < sng裏面縦幅 Then
                sng計算縦幅 = sng裏面縦幅
            End If
        End If

        ' A single-stage shaft, or an integral part with one outer stage, drops stage 1's width
        ' dimension.
        If stu軸チェック.blnシャフト And lng軸径数 = 1 Or stu軸チェック.bln一体成型 And byt外段数 = 1 Then
            bln幅寸法無し(1) = True
        End If

        ' Results are copied to the caller only after every check has passed.
        stu軸チェック.lng軸径数 = lng軸径数
        stu軸チェック.bln先端穴使用 = bln先端穴使用
        stu軸チェック.bln中繰り使用 = bln中繰り使用
        stu軸チェック.sng正面基準までの幅 = sng正面基準までの幅
        stu軸チェック.sng側面基準までの幅 = sng側面基準までの幅
        stu軸チェック.sng裏面基準までの幅 = sng裏面基準までの幅
        stu軸チェック.sng全長 = sng全長
        stu軸チェック.sngハメ外長 = sngハメ外長
        stu軸チェック.sngハメ内長 = sngハメ内長
        stu軸チェック.lng当たり位置 = lng当たり位置
        stu軸チェック.sngハメ軸径 = sngハメ軸径
        stu軸チェック.sngハメ軸長 = sngハメ軸長
        stu軸チェック.byt外段数 = byt外段数
        stu軸チェック.byt内段数 = byt内段数
        stu軸チェック.sng先端径 = stu現軸.sng先端側径
        ' The root diameter is rebuilt from the last stage's radius × 2, while the tip diameter
        ' comes straight from the table.
        stu軸チェック.sng根元径 = stu追加軸(byt作図段数 - 1).sng根元側径 * 2
        stu軸チェック.bln鍔形状 = bln鍔形状
        stu軸チェック.bln鍔適合 = bln鍔適合
        stu軸チェック.sng鍔径 = sng鍔径
        stu軸チェック.sng鍔長さ = sng鍔長さ
        stu軸チェック.sng最大径 = sng最大径
        stu軸チェック.sng最小径 = sng最小径
        stu軸チェック.sngバルーン横 = sngバルーン横
        stu軸チェック.sngバルーン縦 = sngバルーン縦
        If bln軸向き Then
            ' Reference side width: the horizontal width, minus the overall width when the
            ' direction is True.
            stu軸チェック.sng基準側寸法幅 = sng横方向寸法幅 - sng計算横幅
        Else
            stu軸チェック.sng基準側寸法幅 = sng横方向寸法幅
        End If
        stu軸チェック.bln先端穴許容差寸法使用 = bln先端穴許容差寸法使用
        stu軸チェック.bln中繰り許容差寸法使用 = bln中繰り許容差寸法使用
        stu軸チェック.bln最先端許容差寸法使用 = bln最先端許容差寸法使用
        stu軸チェック.bln最根元許容差寸法使用 = bln最根元許容差寸法使用
        stu軸チェック.byt最先端PCD数 = byt最先端PCD数
        stu軸チェック.byt最根元PCD数 = byt最根元PCD数
        ' Vertical centre correction = half the overall height − (top margin + largest radius).
        ' For example, 120, 15 and 60 give 15. The top margin is whichever view was laid out last.
        stu軸チェック.sng縦中心補正 = sng計算縦幅 * 0.5 - (sng上余分 + sng最大径 * 0.5)
        stu軸チェック.sng計算横幅 = sng計算横幅
        stu軸チェック.sng計算縦幅 = sng計算縦幅
        stu軸チェック.bln先端穴長さ寸法 = bln先端穴長さ寸法
        stu軸チェック.bln中繰り長さ寸法 = bln中繰り長さ寸法
        stu軸チェック.bln上小計寸法無し = bln上小計寸法無し
        stu軸チェック.bln下小計寸法無し = bln下小計寸法無し
        stu軸チェック.bln下スナップ寸法有り = bln下スナップ寸法有り
        stu軸チェック.bln下スナップ距離公差寸法 = bln下スナップ距離公差寸法

        ' Hole output choices, 11 entries indexed by hole 番号.
        For i = 0 To 10
            stu軸チェック.byt穴寸法出力(i) = byt穴寸法出力(i)
        Next

        ' Per-stage arrays, 31 entries indexed by stage 番号.
        For lng中央番号 = 0 To 30
            stu軸チェック.sng横断半径(lng中央番号) = sng横断半径(lng中央番号)
            stu軸チェック.bln径寸法無し(lng中央番号) = bln径寸法無し(lng中央番号)
            stu軸チェック.bln幅寸法無し(lng中央番号) = bln幅寸法無し(lng中央番号)
            stu軸チェック.bln先端側スナップリング溝有り(lng中央番号) = bln先端側スナップリング溝有り(lng中央番号)
            stu軸チェック.sng先端側スナップ距離(lng中央番号) = sng先端側スナップ距離(lng中央番号)
            stu軸チェック.sng先端側スナップ溝幅(lng中央番号) = sng先端側スナップ溝幅(lng中央番号)
            stu軸チェック.sng先端側スナップ溝底径(lng中央番号) = sng先端側スナップ溝底径(lng中央番号)
            stu軸チェック.bln先端側スナップリング有り(lng中央番号) = bln先端側スナップリング有り(lng中央番号)
            stu軸チェック.sng先端側スナップリング外径(lng中央番号) = sng先端側スナップリング外径(lng中央番号)
            stu軸チェック.sng先端側スナップリング幅(lng中央番号) = sng先端側スナップリング幅(lng中央番号)
            stu軸チェック.bln先端側ベアリング有り(lng中央番号) = bln先端側ベアリング有り(lng中央番号)
            stu軸チェック.sng先端側ベアリング外径(lng中央番号) = sng先端側ベアリング外径(lng中央番号)
            stu軸チェック.sng先端側ベアリング幅(lng中央番号) = sng先端側ベアリング幅(lng中央番号)
            stu軸チェック.bln根元側スナップリング溝有り(lng中央番号) = bln根元側スナップリング溝有り(lng中央番号)
            stu軸チェック.sng根元側スナップ距離(lng中央番号) = sng根元側スナップ距離(lng中央番号)
            stu軸チェック.sng根元側スナップ溝幅(lng中央番号) = sng根元側スナップ溝幅(lng中央番号)
            stu軸チェック.sng根元側スナップ溝底径(lng中央番号) = sng根元側スナップ溝底径(lng中央番号)
            stu軸チェック.bln根元側スナップリング有り(lng中央番号) = bln根元側スナップリング有り(lng中央番号)
            stu軸チェック.sng根元側スナップリング外径(lng中央番号) = sng根元側スナップリング外径(lng中央番号)
            stu軸チェック.sng根元側スナップリング幅(lng中央番号) = sng根元側スナップリング幅(lng中央番号)
            stu軸チェック.bln根元側ベアリング有り(lng中央番号) = bln根元側ベアリング有り(lng中央番号)
            stu軸チェック.sng根元側ベアリング外径(lng中央番号) = sng根元側ベアリング外径(lng中央番号)
            stu軸チェック.sng根元側ベアリング幅(lng中央番号) = sng根元側ベアリング幅(lng中央番号)
        Next

        stu軸チェック.byt下寸法数 = byt下寸法数
        stu軸チェック.byt下許容寸法数 = byt下許容寸法数
        ' The fitting-position width flag is always reported False here.
        stu軸チェック.blnハメ位置幅寸法無し = False
        stu軸チェック.sng先端側引出線飛び出し幅 = sng先端側引出線飛び出し幅
        stu軸チェック.sng根元側引出線飛び出し幅 = sng根元側引出線飛び出し幅
        ' Any groove row, valid or not, counts as having snap rings, since an invalid one would
        ' already have ended the check.
        If bytスナップ数 = 0 Then
            stu軸チェック.blnスナップ有り = False
        Else
            stu軸チェック.blnスナップ有り = True
        End If
        stu軸チェック.blnスナップ距離公差寸法有り = blnスナップ距離公差寸法有り
        stu軸チェック.blnシャフト左スナップリング有り = blnシャフト左スナップリング有り
        stu軸チェック.blnシャフト左ベアリング有り = blnシャフト左ベアリング有り
        stu軸チェック.sngシャフト左ベアリング外径 = sngシャフト左ベアリング外径
        stu軸チェック.sngシャフト左ベアリング幅 = sngシャフト左ベアリング幅
        stu軸チェック.sngシャフト左からの距離 = sngシャフト左からの距離
        stu軸チェック.blnシャフト右スナップリング有り = blnシャフト右スナップリング有り
        stu軸チェック.blnシャフト右ベアリング有り = blnシャフト右ベアリング有り
        stu軸チェック.sngシャフト右ベアリング外径 = sngシャフト右ベアリング外径
        stu軸チェック.sngシャフト右ベアリング幅 = sngシャフト右ベアリング幅
        stu軸チェック.sngシャフト右からの距離 = sngシャフト右からの距離
        stu軸チェック.blnシャフト中央径許容差寸法使用 = blnシャフト中央径許容差

        軸チェック = True
    End Function
End Module

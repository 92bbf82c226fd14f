' Draws the back-face view of a roll into a CAD window by sending command strings through MSG送信:
' concentric circles for the body, bevels and rubber wrap, then the holes from TM_ロール穴 with their
' centre lines, PCD circles, PCD dimensions and leader notes. Styles and shape data come from
' TM_ロール寸法 and TM_ロール for one figure number, while layout figures such as the overall maximum
' diameter arrive precomputed in the ロールチェック用 argument. A right shaft and right flange, when
' present, are drawn first by the 軸 and フランジ routines, and the largest and smallest diameters they
' cover then decide which circles and holes still need drawing here. Between stages the function
' pumps pending window messages and returns False as soon as gblnキャンセル is set, closing its helper
' form first once that form has been shown.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Module bas出力
    '------------------------------------------------------------------
    ' 機能      : ロール裏面図形の出力処理を行う
    '
    ' 返り値    : True（成功）False（失敗）
    '
    ' 機能説明  : ロール裏面図形の寸法・文字の出力処理を行う
    '
    ' 備考      : 
    '------------------------------------------------------------------
    Public Function ロール出力_裏面(ByVal LthWnd As Long, ByVal sng基準X As Single, ByVal sng基準Y As Single, ByVal lng図形番号 As Long, ByVal stuロールチェック As ロールチェック用) As Boolean
        ' One adapter variable serves both the style query and the roll query; each Fill adds its
        ' own named table to the shared DataSet ds, and drv履歴 is re-pointed at whichever table is
        ' being read.
        Dim adp履歴 As OleDb.OleDbDataAdapter
        Dim adpロール穴 As OleDb.OleDbDataAdapter
        Dim cmb履歴 As New OleDb.OleDbCommandBuilder
        Dim cnn As New OleDb.OleDbConnection
        Dim drv履歴 As New DataView
        Dim ロール穴 As New DataView
        Dim ds As New DataSet
        Dim dvw As DataRowView
        Dim fomダミー As frmダミー
        Dim bln成功 As Boolean
        Dim bln断面出力 As Boolean
        Dim bln断面図 As Boolean
        Dim blnシャフト As Boolean
        Dim bln断面ハッチング As Boolean
        Dim blnバルーン使用 As Boolean
        ' Marks which of the four leader quadrants already hold a hole note, so successive notes
        ' are spread over different quadrants before any quadrant is reused; only indexes 1 to 4
        ' are read or written.
        Dim bln象限表示済み() As Boolean
        Dim bln基準出力済 As Boolean
        Dim blnフランジ2面幅 As Boolean
        Dim bln反転して出力 As Boolean
        Dim bln右開先使用 As Boolean
        Dim bln右二段目開先使用 As Boolean
        Dim bln左開先使用 As Boolean
        Dim bln左二段目開先使用 As Boolean
        Dim bln基準線使用 As Boolean
        Dim bln寸法使用 As Boolean
        Dim bln片側出力 As Boolean
        Dim bln短縮表示 As Boolean
        Dim bln基準線表示 As Boolean
        Dim bln分数表示 As Boolean
        Dim bln寸法出力 As Boolean
        Dim bln向き As Boolean
        Dim bln溶接左パイプ As Boolean
        Dim bln溶接左外 As Boolean
        Dim bln溶接左内 As Boolean
        Dim bln溶接右パイプ As Boolean
        Dim bln溶接右外 As Boolean
        Dim bln溶接右内 As Boolean
        ' Records which text style was last sent to the CAD session: 0 after the dimension style,
        ' 1 after the leader style, so the style and dimension-setting commands are resent only
        ' when the next output needs the other one.
        Dim byt文字列数 As Byte
        Dim bytゴム巻出力 As Byte
        Dim bytゴム巻位置 As Byte
        Dim byt左ゴム巻角処理 As Byte
        Dim byt右ゴム巻角処理 As Byte
        ' byt穴出力カウンタ ends up holding the number of hole rows loaded into stuネジ穴; byt穴出力カウンタ2 walks
        ' those rows when they are drawn.
        Dim byt穴出力カウンタ As Byte
        Dim byt穴出力カウンタ2 As Byte
        Dim byt最大スロットNo As Byte
        Dim byt中央左角処理 As Byte
        Dim byt中央右角処理 As Byte
        Dim byt作図種類 As Byte
        Dim byt総数 As Byte
        Dim byt左開先奥角処理 As Byte
        Dim byt左二段目開先手前角処理 As Byte
        Dim byt左二段目開先奥角処理 As Byte
        Dim byt右開先奥角処理 As Byte
        Dim byt右二段目開先手前角処理 As Byte
        Dim byt右二段目開先奥角処理 As Byte
        Dim byt左軸角処理 As Byte
        Dim byt右軸角処理 As Byte
        Dim byt左鍔内角処理 As Byte
        Dim byt右鍔内角処理 As Byte
        Dim byt現象限 As Byte
        Dim int角度指定種類 As Integer
        Dim lngカウンタ As Long
        ' Despite their names, these two arrays collect the 番号 and the PCD of each drawn hole row
        ' whose 向き is True, in PCD order, and are read back by the dimension and leader pass;
        ' byt総数 counts the filled slots.
        Dim lng軸図形番号() As Long
        Dim lng左フランジ番号 As Long
        Dim lng右フランジ番号 As Long
        Dim lng左軸番号 As Long
        Dim lng右軸番号 As Long
        Dim strBAK As String
        Dim strBAK2 As String
        Dim strデータ As String
        Dim strPCD As String
        Dim strタップビス As String
        Dim strネジ径 As String
        Dim strピッチ出力 As String
        Dim strピッチ分離前 As String
        Dim strテープ幅上 As String
        Dim strテープ幅下 As String
        Dim strテーパパイプ As String
        Dim strテーパパイプ幅 As String
        Dim stu寸法 As 寸法
        Dim stu引出線 As 寸法
        Dim stuネジ穴() As ネジ穴出力
        Dim stuフランジ As フランジチェック用
        Dim stu軸 As 軸チェック用
        Dim eハッチング As ロールハッチング
        Dim sng軸径() As Single
        Dim sng外径 As Single
        Dim sng内径 As Single
        Dim sng長さ As Single
        Dim sng短縮長さ As Single
        Dim sngゴム巻径 As Single
        Dim sngゴム下巻径 As Single
        Dim sngゴム巻長さ As Single
        Dim sng左開先径 As Single
        Dim sng左開先長さ As Single
        Dim sng左二段目開先径 As Single
        Dim sng左二段目開先長さ As Single
        Dim sng左開先奥角の大きさ As Single
        Dim sng左二段目開先手前角の大きさ As Single
        Dim sng左二段目開先奥角の大きさ As Single
        Dim sng中央左角の大きさ As Single
        Dim sng右開先径 As Single
        Dim sng右開先長さ As Single
        Dim sng右二段目開先径 As Single
        Dim sng右二段目開先長さ As Single
        Dim sng右開先奥角の大きさ As Single
        Dim sng右二段目開先手前角の大きさ As Single
        Dim sng右二段目開先奥角の大きさ As Single
        Dim sng中央右角の大きさ As Single
        Dim sng寸法余分長さ As Single
        Dim sng寸法開始縦余分 As Single
        Dim sng寸法開始横余分 As Single
        Dim sng寸法間余分 As Single
        Dim sngバルーン余分 As Single
        Dim sng左軸角の大きさ As Single
        Dim sng右軸角の大きさ As Single
        Dim sng左鍔内角の大きさ As Single
        Dim sng右鍔内角の大きさ As Single
        Dim sng左ゴム巻角の大きさ As Single
        Dim sng右ゴム巻角の大きさ As Single
        Dim sng溶接半径 As Single
        Dim sng最小径 As Single
        Dim sng最大径 As Single
        Dim sng座標X As Single
        Dim sng座標Y As Single
        Dim sng寸法X As Single
        Dim sng拡大PCD As Single
        Dim sng拡大穴径 As Single
        Dim sng現象限水平角度 As Single
        Dim sng基準水平角度 As Single
        Dim sng丸棒数値1 As Single
        Dim sng丸棒数値2 As Single
        Dim sng2面幅寸法 As Single
        Dim sng2面幅終了 As Single
        Dim sng穴数半径 As Single
        Dim sng穴数終了半径 As Single
        Dim sng穴中心X As Single
        Dim sng穴中心Y As Single
        Dim sng穴数開始X As Single
        Dim sng穴数開始Y As Single
        Dim sng穴数終了X As Single
        Dim sng穴数終了Y As Single
        ' Holds the PCD of the last reference circle drawn, so consecutive rows that share a PCD,
        ' which the PCD sort keeps adjacent, draw that circle only once.
        Dim sng符号付PCD As Single
        Dim sng文字高さ As Single
        Dim sng文字幅 As Single
        Dim sng引出線始点X As Single
        Dim sng引出線始点Y As Single
        Dim sng文字始点X As Single
        Dim sng文字始点Y As Single
        ' These two values hold the measured widths of the first and second lines of a hole note;
        ' the shorter line is padded with spaces until both are as wide.
        Dim sng上テーパ穴数 As Single
        Dim sng下テーパ穴数 As Single

        '--------------------
        '変数の初期化
        '--------------------
        ReDim stuネジ穴(9)
        ' The hole arrays have ten slots, indexes 0 to 9. The fill loop writes one slot per
        ' TM_ロール穴 row, so a figure can have at most ten hole rows. bln象限表示済み is used only at
        ' indexes 1 to 4.
        ReDim lng軸図形番号(9)
        ReDim sng軸径(9)
        ReDim bln象限表示済み(4)

        strBAK = "_LINE" & Chr(13)

        '-----------------------
        ' 一般寸法の取得
        '-----------------------
        cnn.ConnectionString = gstr接続文字列

        ' The style row for this figure is read first; only row 0 is used, and an empty result
        ' shows an error box and returns False before anything is sent to the CAD window.
        adp履歴 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ロール寸法 WHERE 図形番号 = " & lng図形番号 & ";", cnn)
        adp履歴.Fill(ds, "TM_ロール寸法")
        drv履歴.Table = ds.Tables("TM_ロール寸法")

        If drv履歴.Count = 0 Then
            Result = VB.MsgBox("ロールテーブルに異常があります", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "異常終了")
            Return False
        End If

        ' Dimension settings go into stu寸法 and leader settings into stu引出線; both may be replaced
        ' below when the roll row selects a batch style through 一括寸法.
        dvw = drv履歴.Item(0)
        With stu寸法
            .str名称 = ""
            .sng文字サイズ = dvw.Item("寸法_文字サイズ")
            .sng文字サイズ尺度 = dvw.Item("寸法_文字サイズ尺度")
            .sng文字オフセット = dvw.Item("寸法_文字オフセット")
            .byt矢印種類 = dvw.Item("寸法_矢印種類")
            .sng寸法線延長長さ = dvw.Item("寸法_寸法線延長長さ")
            .sng矢印サイズ = dvw.Item("寸法_矢印サイズ")
            .sng起点オフセット = dvw.Item("寸法_起点オフセット")
            .sng延長線長さ = dvw.Item("寸法_延長線長さ")

        End With

        ' The leader structure takes only text and arrow settings; it has no extension-line or
        ' origin-offset values, unlike the dimension structure above.
        With stu引出線
            .str名称 = ""
            .sng文字サイズ = dvw.Item("引出線_文字サイズ")
            .sng文字サイズ尺度 = dvw.Item("引出線_文字サイズ尺度")
            .sng文字オフセット = dvw.Item("引出線_文字オフセット")
            .byt矢印種類 = dvw.Item("引出線_矢印種類")
            .sng矢印サイズ = dvw.Item("引出線_矢印サイズ")
        End With

        '-----------------------
        ' ロール寸法の取得
        '-----------------------

        adp履歴 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ロール WHERE 図形番号 = " & lng図形番号 & ";", cnn)
        ' The roll's shape row is loaded into its own table in the same DataSet; as with the style
        ' row, a missing row aborts with the same error box and False.
        adp履歴.Fill(ds, "TM_ロール")
        drv履歴.Table = ds.Tables("TM_ロール")

        If drv履歴.Count = 0 Then
            Result = VB.MsgBox("ロールテーブルに異常があります", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "異常終了")
            Return False
        End If

        dvw = drv履歴.Item(0)
        ' 基準点1 chooses the mirrored direction handled below; the other columns are copied
        ' unchanged into locals that drive the shaft, flange, circle, hatching and dimension
        ' steps.
        bln反転して出力 = dvw.Item("基準点1")
        byt作図種類 = dvw.Item("作図種類")
        bln片側出力 = dvw.Item("左半分出力")
        bln断面図 = dvw.Item("本体内部")
        blnシャフト = dvw.Item("軸形状")
        sng外径 = dvw.Item("外径")
        sng内径 = dvw.Item("内径")
        sng長さ = dvw.Item("長さ")
        bln短縮表示 = dvw.Item("短縮表示")
        sng短縮長さ = dvw.Item("短縮長さ")
        bytゴム巻出力 = dvw.Item("ゴム巻")
        sngゴム巻径 = dvw.Item("ゴム巻径")
        sngゴム下巻径 = dvw.Item("ゴム下巻径")
        sngゴム巻長さ = dvw.Item("ゴム巻長さ")
        bln断面ハッチング = dvw.Item("ハッチング")
        bln左開先使用 = dvw.Item("左開先使用")
        sng左開先径 = dvw.Item("左開先径")
        sng左開先長さ = dvw.Item("左開先長さ")
        bln左二段目開先使用 = dvw.Item("左二段目開先使用")
        sng左二段目開先径 = dvw.Item("左二段目開先径")
        sng左二段目開先長さ = dvw.Item("左二段目開先長さ")
        byt左開先奥角処理 = dvw.Item("左開先奥角処理")
        sng左開先奥角の大きさ = dvw.Item("左開先奥角の大きさ")
        byt左二段目開先手前角処理 = dvw.Item("左二段目開先手前角処理")
        sng左二段目開先手前角の大きさ = dvw.Item("左二段目開先手前角の大きさ")
        byt左二段目開先奥角処理 = dvw.Item("左二段目開先奥角処理")
        sng左二段目開先奥角の大きさ = dvw.Item("左二段目開先奥角の大きさ")
        byt中央左角処理 = dvw.Item("中央左角処理")
        sng中央左角の大きさ = dvw.Item("中央左角の大きさ")
        bln右開先使用 = dvw.Item("右開先使用")
        sng右開先径 = dvw.Item("右開先径")
        sng右開先長さ = dvw.Item("右開先長さ")
        bln右二段目開先使用 = dvw.Item("右二段目開先使用")
        sng右二段目開先径 = dvw.Item("右二段目開先径")
        sng右二段目開先長さ = dvw.Item("右二段目開先長さ")
        byt右開先奥角処理 = dvw.Item("右開先奥角処理")
        sng右開先奥角の大きさ = dvw.Item("右開先奥角の大きさ")
        byt右二段目開先手前角処理 = dvw.Item("右二段目開先手前角処理")
        sng右二段目開先手前角の大きさ = dvw.Item("右二段目開先手前角の大きさ")
        byt右二段目開先奥角処理 = dvw.Item("右二段目開先奥角処理")
        sng右二段目開先奥角の大きさ = dvw.Item("右二段目開先奥角の大きさ")
        byt中央右角処理 = dvw.Item("中央右角処理")
        sng中央右角の大きさ = dvw.Item("中央右角の大きさ")
        bln基準線使用 = dvw.Item("基準線使用")
        sng寸法余分長さ = dvw.Item("余分長さ")
        bln寸法使用 = dvw.Item("寸法使用")
        sng寸法開始縦余分 = dvw.Item("寸法開始縦余分")
        sng寸法開始横余分 = dvw.Item("寸法開始横余分")
        sng寸法間余分 = dvw.Item("寸法間余分")
        blnバルーン使用 = dvw.Item("バルーン使用")
        sngバルーン余分 = dvw.Item("バルーン余分")
        lng左フランジ番号 = dvw.Item("左フランジ番号")
        lng右フランジ番号 = dvw.Item("右フランジ番号")
        lng左軸番号 = dvw.Item("左軸番号")
        lng右軸番号 = dvw.Item("右軸番号")

        ' The table's 外角 and 内角 columns fill the 軸角 and 鍔内角 locals for the left and right sides.
        byt左軸角処理 = dvw.Item("左外角処理")
        sng左軸角の大きさ = dvw.Item("左外角の大きさ")
        byt左鍔内角処理 = dvw.Item("左内角処理")
        sng左鍔内角の大きさ = dvw.Item("左内角の大きさ")
        byt右軸角処理 = dvw.Item("右外角処理")
        sng右軸角の大きさ = dvw.Item("右外角の大きさ")
        byt右鍔内角処理 = dvw.Item("右内角処理")
        sng右鍔内角の大きさ = dvw.Item("右内角の大きさ")

        '-----------------------
        ' ゴム巻角の取得
        '-----------------------
        byt左ゴム巻角処理 = dvw.Item("ゴム巻左角処理")
        sng左ゴム巻角の大きさ = dvw.Item("ゴム巻左角の大きさ")
        byt右ゴム巻角処理 = dvw.Item("ゴム巻右角処理")
        sng右ゴム巻角の大きさ = dvw.Item("ゴム巻右角の大きさ")
        bln溶接左パイプ = dvw.Item("溶接左パイプ")
        bln溶接左外 = dvw.Item("溶接左外")
        bln溶接左内 = dvw.Item("溶接左内")
        bln溶接右パイプ = dvw.Item("溶接右パイプ")
        bln溶接右外 = dvw.Item("溶接右外")
        bln溶接右内 = dvw.Item("溶接右内")
        sng溶接半径 = dvw.Item("溶接半径")

        ' The first pattern, angle and scale hatch the rubber layer; the 下巻 set is used only for
        ' the second hatch of a two-layer wrap (ゴム巻 = 2).
        With eハッチング

            .bytパターン = dvw.Item("ハッチング_パターン")
            .sng角度 = dvw.Item("ハッチング_角度")
            .sng尺度 = dvw.Item("ハッチング_尺度")
            .byt下巻パターン = dvw.Item("下巻ハッチング_パターン")
            .sng下巻角度 = dvw.Item("下巻ハッチング_角度")
            .sng下巻尺度 = dvw.Item("下巻ハッチング_尺度")

        End With


        ' A positive 一括寸法 selects a shared style slot, counted from 1, in gstu一括寸法 that replaces
        ' every per-figure value just read; for example 一括寸法 = 2 reads slot 1, and 0 keeps the
        ' table values.
        If dvw.Item("一括寸法") > 0 Then
            stu寸法.sng文字サイズ = gstu一括寸法(dvw.Item("一括寸法") - 1).sng寸法_文字サイズ
            stu寸法.sng文字サイズ尺度 = gstu一括寸法(dvw.Item("一括寸法") - 1).sng寸法_文字サイズ尺度
            stu寸法.sng文字オフセット = gstu一括寸法(dvw.Item("一括寸法") - 1).sng寸法_文字オフセット
            stu寸法.byt矢印種類 = gstu一括寸法(dvw.Item("一括寸法") - 1).byt寸法_矢印種類
            stu寸法.sng寸法線延長長さ = gstu一括寸法(dvw.Item("一括寸法") - 1).sng寸法_寸法線延長長さ
            stu寸法.sng矢印サイズ = gstu一括寸法(dvw.Item("一括寸法") - 1).sng寸法_矢印サイズ
            stu寸法.sng起点オフセット = gstu一括寸法(dvw.Item("一括寸法") - 1).sng寸法_起点オフセット
            stu寸法.sng延長線長さ = gstu一括寸法(dvw.Item("一括寸法") - 1).sng寸法_延長線長さ
            stu引出線.sng文字サイズ = gstu一括寸法(dvw.Item("一括寸法") - 1).sng引出線_文字サイズ
            stu引出線.sng文字サイズ尺度 = gstu一括寸法(dvw.Item("一括寸法") - 1).sng引出線_文字サイズ尺度
            stu引出線.sng文字オフセット = gstu一括寸法(dvw.Item("一括寸法") - 1).sng引出線_文字オフセット
            stu引出線.byt矢印種類 = gstu一括寸法(dvw.Item("一括寸法") - 1).byt引出線_矢印種類
            stu引出線.sng矢印サイズ = gstu一括寸法(dvw.Item("一括寸法") - 1).sng引出線_矢印サイズ
        End If

        'ロール構造体の初期化
        stu軸.Initialize()
        ' The pitch strings start empty because the taper-plug branch of the note builder sets
        ' them only for known thread-direction codes.
        strピッチ出力 = ""
        strピッチ分離前 = ""

        'プレビュー中断チェック
        basWinAPI.SleepWait(0)
        ' SleepWait(0) yields, and when input is waiting GetInputState is nonzero and DoEvents
        ' lets the window process it, which is how a cancel request can set gblnキャンセル before the
        ' check that follows.
        If basWinAPI.GetInputState <> 0 Then
            Application.DoEvents()
        End If
        'キャンセルチェック
        If gblnキャンセル Then Return False

        ' The sign stored here shifts the view's base point left (-1) or right (+1) by the
        ' back-view offset and also marks the right-side shaft or flange as the left one when
        ' mirrored.
        If bln反転して出力 = True Then
            '反転の場合
            int角度指定種類 = -1
        Else
            '表面から出力
            int角度指定種類 = 1
        End If


        ' The rubber position code is 1 when the wrap spans the roll length exactly, 2 when it is
        ' longer and equals the flanged face length from the check data, otherwise 0; for example
        ' length 500, wrap 520, flanged face 520 gives 2, and no wrap always gives 0.
        If bytゴム巻出力 <> 0 Then
            If sngゴム巻長さ = sng長さ Then
                bytゴム巻位置 = 1
            ElseIf sngゴム巻長さ > sng長さ And sngゴム巻長さ = stuロールチェック.sng鍔付き面長 Then
                bytゴム巻位置 = 2
            Else
                bytゴム巻位置 = 0
            End If
        Else
            bytゴム巻位置 = 0
        End If

        bln断面出力 = False
        ' Only a section view keeps bevels, flanges and the bore; otherwise both bevels, both
        ' flange numbers and the inner diameter are cleared so none of them are drawn. bln断面出力 is
        ' True only for a section view that is not a shaft form.
        If bln断面図 Then
            If blnシャフト = False Then bln断面出力 = True
        Else
            bln左開先使用 = False
            bln右開先使用 = False
            lng左フランジ番号 = 0
            lng右フランジ番号 = 0
            sng内径 = 0
        End If

        '-----------------------
        ' 基準点の位置決定
        '  -1＝左
        '-----------------------
        sng座標X = sng基準X + int角度指定種類 * stuロールチェック.sng裏面基準までの幅
        sng座標Y = sng基準Y

        ' Both limits start at 0, which the circle and hole tests below treat as nothing drawn
        ' yet, so with no shaft or flange every circle is output.
        sng最大径 = 0
        sng最小径 = 0

        '-----------------------
        ' 軸側の最大径の算出
        '-----------------------
        If lng右フランジ番号 > 0 Or lng右軸番号 > 0 Then
            If lng右軸番号 > 0 Then
                'フランジ端面から最大径を求める

                stu軸.sngロール外径 = sng外径
                stu軸.sngロール内径 = sng内径
                stu軸.blnロール開先使用 = bln右開先使用
                stu軸.sngロール開先径 = sng右開先径
                stu軸.sngロール開先長さ = sng右開先長さ
                stu軸.sngロール最大径 = stuロールチェック.sng最大径 '軸の最大径がわからないので
                stu軸.strエラー場所 = stuロールチェック.strエラー場所
                stu軸.strエラー付加 = "右"

                '付属情報の設定
                stu軸.bln付属出力 = True
                stu軸.bln付属寸法出力 = bln寸法使用
                stu軸.bln付属基準線出力 = bln基準線使用
                stu軸.sng付属基準線余分長さ = sng寸法余分長さ
                stu軸.sng寸法開始縦余分 = sng寸法開始縦余分
                stu軸.sng寸法開始横余分 = sng寸法開始横余分
                ' The inner horizontal start margin passed to the shaft is always half of the
                ' outer one.
                stu軸.sng寸法開始内横余分 = sng寸法開始横余分 * 0.5
                stu軸.sng寸法間余分 = sng寸法間余分

                ' A mirrored view draws the right shaft as a left shaft.
                If bln反転して出力 Then
                    stu軸.bln左軸 = True
                Else
                    stu軸.bln左軸 = False
                End If
                stu軸.blnバルーン使用 = blnバルーン使用

                stu軸.sng上項目寸法位置 = stuロールチェック.sng右軸上項目寸法位置
                stu軸.sng上小計寸法位置 = stuロールチェック.sng右軸上小計寸法位置
                stu軸.sng下小計寸法位置 = stuロールチェック.sng右軸下小計寸法位置
                stu軸.sng下項目寸法位置 = stuロールチェック.sng右軸下項目寸法位置

                'ゴム巻位置
                stu軸.bytゴム巻位置 = bytゴム巻位置
                stu軸.sngゴム巻径 = sngゴム巻径
                stu軸.blnシャフト = False
                If lng右フランジ番号 > 0 Then
                    stu軸.blnハメ使用 = False
                    '右フランジ有りの場合   フランジと軸のつなぎ部分でのフランジ寸法の回避処理
                    stu軸.blnフランジ有り = True
                    ' A zero outer flange correction means no gap is reserved; otherwise the gap
                    ' runs from shaft offset minus flange offset minus correction minus spacing to
                    ' shaft offset minus flange offset plus spacing, widened by half of text
                    ' offset plus text size at each end. Example: 50, 30, 5, spacing 3 gives 12 to
                    ' 23; with offset 1 and size 3.5 it becomes 9.75 to 25.25.
                    If stuロールチェック.sng右フランジ外寸法補正 = 0 Then
                        stu軸.sng寸法回避開始幅 = 0
                        stu軸.sng寸法回避終了幅 = 0
                    Else
                        stu軸.sng寸法回避開始幅 = stuロールチェック.sng右軸横補正 - stuロールチェック.sng右フランジ横補正 - stuロールチェック.sng右フランジ外寸法補正 - sng寸法間余分
                        stu軸.sng寸法回避終了幅 = stuロールチェック.sng右軸横補正 - stuロールチェック.sng右フランジ横補正 + sng寸法間余分

                        '終了幅に文字のサイズを追加
                        stu軸.sng寸法回避開始幅 = stu軸.sng寸法回避開始幅 - (stu寸法.sng文字オフセット + stu寸法.sng文字サイズ) * 0.5
                        stu軸.sng寸法回避終了幅 = stu軸.sng寸法回避終了幅 + (stu寸法.sng文字オフセット + stu寸法.sng文字サイズ) * 0.5
                    End If

                Else
                    ' Without a right flange the shaft's fit flag follows the section-view
                    ' setting.
                    stu軸.blnハメ使用 = bln断面図
                    stu軸.blnフランジ有り = False
                End If

                ' A non-section view marks the shaft as formed in one piece with the roll.
                If bln断面図 = False Then
                    stu軸.bln一体成型 = True
                Else
                    stu軸.bln一体成型 = False
                End If

                ' The check must pass before drawing; a failed check returns False at once. The
                ' draw call itself fills the shaft's largest and smallest drawn diameters, which
                ' seed the range used below.
                bln成功 = 軸チェック(lng右軸番号, stu軸)
                If bln成功 = False Then Return False


                bln成功 = 軸出力_正面(LthWnd, sng座標X, sng座標Y, lng右軸番号, stu軸)
                'プレビュー中断チェック
                If basWinAPI.GetInputState <> 0 Then
                    Application.DoEvents()
                End If
                'キャンセルチェック
                If gblnキャンセル Then Return False
                ' These two values define the band already covered by the shaft; circles and holes
                ' lying wholly inside it are not drawn again.
                sng最大径 = stu軸.sng最大径
                sng最小径 = stu軸.sng最小径

            End If
            'プレビュー中断チェック
            basWinAPI.SleepWait(0)
            If basWinAPI.GetInputState <> 0 Then
                Application.DoEvents()
            End If
            'キャンセルチェック
            If gblnキャンセル Then Return False

            If lng右フランジ番号 > 0 Then
                'フランジのデータを全てセット

                stuフランジ.sngロール外径 = sng外径
                stuフランジ.sngロール内径 = sng内径
                stuフランジ.blnロール開先使用 = bln右開先使用
                stuフランジ.sngロール開先径 = sng右開先径
                stuフランジ.sngロール開先長さ = sng右開先長さ
                stuフランジ.sngロール最大径 = stuロールチェック.sng最大径
                stuフランジ.strエラー場所 = stuロールチェック.strエラー場所
                stuフランジ.strエラー付加 = "右"


                '付属情報の設定
                stuフランジ.bln付属出力 = True
                stuフランジ.bln付属寸法出力 = bln寸法使用
                stuフランジ.bln付属基準線出力 = bln基準線使用
                stuフランジ.sng付属基準線余分長さ = sng寸法余分長さ
                stuフランジ.sng寸法開始縦余分 = sng寸法開始縦余分
                stuフランジ.sng寸法開始横余分 = sng寸法開始横余分
                stuフランジ.sng寸法開始内横余分 = sng寸法開始横余分 * 0.5
                stuフランジ.sng寸法間余分 = sng寸法間余分

                '軸の出力が無いロールの場合
                stuフランジ.sng出力無し範囲外径 = sng最大径
                stuフランジ.sng出力無し範囲内径 = sng最小径
                If bln反転して出力 Then
                    stuフランジ.bln左フランジ = True
                Else
                    stuフランジ.bln左フランジ = False
                End If

                ' The flange is told no shaft is attached when there is no right shaft or when the
                ' view is a section without a shaft form.
                If lng右軸番号 = 0 Or bln断面出力 = True Then
                    stuフランジ.bln軸有り = False
                Else
                    stuフランジ.bln軸有り = True
                End If

                ' A failed flange check returns False. The dimension positions below are copied
                ' after the check, so these values from the check data are what reach フランジ出力_正面.
                bln成功 = フランジチェック(lng右フランジ番号, stuフランジ)
                If bln成功 = False Then Return False

                'フランジの上側寸法位置を変更
                '小計１点使用のフランジユニットに対する対応
                stuフランジ.sng上鍔長さ寸法位置 = stuロールチェック.sngフランジ上鍔長さ寸法位置
                stuフランジ.sng上余り長さ寸法位置 = stuロールチェック.sng右フランジ上余り長さ寸法位置
                stuフランジ.sng上項目寸法位置 = stuロールチェック.sng右フランジ上項目寸法位置
                stuフランジ.sng下項目寸法位置 = stuロールチェック.sngフランジ下項目寸法位置
                stuフランジ.sng内寸法補正 = stuロールチェック.sng右フランジ内寸法補正
                stuフランジ.sng端面軸径 = stuロールチェック.sng右フランジ軸径
                stuフランジ.sng内径寸法位置 = stuロールチェック.sng右フランジ内径寸法位置
                stuフランジ.sng2段目内径寸法位置 = stuロールチェック.sng右フランジ2段目内径寸法位置
                stuフランジ.sng中繰り径寸法位置 = stuロールチェック.sng右フランジ中繰り径寸法位置

                'ゴム巻位置
                stuフランジ.bytゴム巻位置 = bytゴム巻位置
                stuフランジ.sngゴム巻径 = sngゴム巻径

                bln成功 = フランジ出力_正面(LthWnd, sng座標X, sng座標Y, lng右フランジ番号, stuフランジ)
                'プレビュー中断チェック
                If basWinAPI.GetInputState <> 0 Then
                    Application.DoEvents()
                End If
                'キャンセルチェック
                If gblnキャンセル Then Return False

                ' The covered band grows to the union of shaft and flange: the larger maximum
                ' wins, and the flange minimum replaces a zero or larger shaft minimum. Example:
                ' shaft 20 to 80 and flange 30 to 120 give 20 to 120. Hole dimensions and notes
                ' are then switched off for this view.
                If sng最大径 < stuフランジ.sng最大径 Then sng最大径 = stuフランジ.sng最大径
                If sng最小径 = 0 Or sng最小径 > stuフランジ.sng最小径 Then sng最小径 = stuフランジ.sng最小径

            End If

            '付属寸法が複数出力されるため
            bln寸法使用 = False
        End If

        '-----------------------
        ' 穴寸法出力の初期設定
        '-----------------------
        sng拡大PCD = stu寸法.sng文字サイズ + stu寸法.sng文字オフセット
        sng拡大穴径 = ((stu寸法.sng文字サイズ * 2 + 3.3) * stu寸法.sng文字サイズ尺度) + stu寸法.sng文字オフセット

        'プレビュー中断チェック
        basWinAPI.SleepWait(0)
        If basWinAPI.GetInputState <> 0 Then
            Application.DoEvents()
        End If

        'キャンセルチェック
        If gblnキャンセル Then Return False

        '-----------------------
        ' 寸法出力初期設定
        '  →文字情報は中に入っている
        '-----------------------
        If bln寸法使用 = True Then
            ' When hole dimensions are wanted, the dimension text style and settings are sent up
            ' front and byt文字列数 is set to 0 to record that this style is active; any failure
            ' returns False.
            bln成功 = 文字スタイル設定(LthWnd, gconスタイル_寸法)
            If bln成功 = False Then Return False
            bln成功 = 設定出力_寸法サブ(LthWnd)
            If bln成功 = False Then Return False
            bln成功 = 設定出力_寸法(LthWnd, stu寸法, 設定出力寸法_寸法)
            If bln成功 = False Then Return False
            byt文字列数 = 0
        End If

        'レイヤー設定
        If gstuオプション.bln図形線レイヤー使用 Then
            ' When shape-line layering is enabled, the shape layer is made current and its
            ' linetype scale set before any circle is drawn.
            strBAK = "-LAYER" & Chr(13) & "S" & Chr(13) & gstuオプション.str図形線レイヤー名 & Chr(13) & Chr(13)
            MSG送信(LthWnd, strBAK)
            strBAK = "CELTSCALE" & Chr(13) & gstuオプション.sng図形線線種尺度.ToString("0.####") & Chr(13)
            MSG送信(LthWnd, strBAK)
        End If
        sng寸法X = sng座標X - stuロールチェック.sng最大径 * 0.5 - sng寸法開始横余分

        ' A circle is drawn only when nothing covers the band yet or it lies outside the
        ' shaft/flange band; for example with a band of 20 to 80 an outer diameter of 60 is
        ' skipped and 100 is drawn. Each circle command gives the centre and a point at half the
        ' diameter above it.
        If sng最大径 = 0 Or sng外径 > sng最大径 Or sng外径 < sng最小径 Then
            '外径
            strBAK = "_CIRCLE " & sng座標X.ToString("0.####") & "," & sng座標Y.ToString("0.####") & Chr(13) & sng座標X.ToString("0.####") & "," & (sng座標Y + sng外径 * 0.5).ToString("0.####") & Chr(13)
            MSG送信(LthWnd, strBAK)
        End If

        ' The bore circle needs a positive inner diameter, which a non-section view has already
        ' forced to 0.
        If sng内径 > 0 And (sng最大径 = 0 Or sng内径 > sng最大径 Or sng内径 < sng最小径) Then
            '内径
            strBAK = "_CIRCLE " & sng座標X.ToString("0.####") & "," & sng座標Y.ToString("0.####") & Chr(13) & sng座標X.ToString("0.####") & "," & (sng座標Y + sng内径 * 0.5).ToString("0.####") & Chr(13)
            MSG送信(LthWnd, strBAK)
        End If

        ' The second-step bevel circle is tested only inside the first-step branch, so it is never
        ' drawn without the first-step bevel circle.
        If bln右開先使用 = True And (sng最大径 = 0 Or sng右開先径 > sng最大径 Or sng右開先径 < sng最小径) Then  '開先
            strBAK = "_CIRCLE " & sng座標X.ToString("0.####") & "," & sng座標Y.ToString("0.####") & Chr(13) & sng座標X.ToString("0.####") & "," & (sng座標Y + sng右開先径 * 0.5).ToString("0.####") & Chr(13)
            MSG送信(LthWnd, strBAK)

            If bln右二段目開先使用 = True And (sng最大径 = 0 Or sng右二段目開先径 > sng最大径 Or sng右二段目開先径 < sng最小径) Then  '開先
                strBAK = "_CIRCLE " & sng座標X.ToString("0.####") & "," & sng座標Y.ToString("0.####") & Chr(13) & sng座標X.ToString("0.####") & "," & (sng座標Y + sng右二段目開先径 * 0.5).ToString("0.####") & Chr(13)
                MSG送信(LthWnd, strBAK)
            End If

        End If
        ' A rubber wrap draws its outer circle, and a two-layer wrap (ゴム巻 = 2) also draws the
        ' under-layer circle.
        If bytゴム巻出力 <> 0 And (sng最大径 = 0 Or sngゴム巻径 > sng最大径 Or sngゴム巻径 < sng最小径) Then  'ゴム巻
            strBAK = "_CIRCLE" & Chr(13) & sng座標X.ToString("0.####") & "," & sng座標Y.ToString("0.####") & Chr(13) & sng座標X.ToString("0.####") & "," & (sng座標Y + sngゴム巻径 * 0.5).ToString("0.####") & Chr(13)
            MSG送信(LthWnd, strBAK)

            If bytゴム巻出力 = 2 Then
                strBAK = "_CIRCLE" & Chr(13) & sng座標X.ToString("0.####") & "," & sng座標Y.ToString("0.####") & Chr(13) & sng座標X.ToString("0.####") & "," & (sng座標Y + sngゴム下巻径 * 0.5).ToString("0.####") & Chr(13)
                MSG送信(LthWnd, strBAK)
            End If

            If bln断面ハッチング Then

                ' The hatch fills the ring from the wrap diameter down to the under-layer diameter
                ' for a two-layer wrap, or down to the roll's outer diameter otherwise.
                If bytゴム巻出力 = 2 Then
                    sng丸棒数値1 = sngゴム下巻径
                Else
                    sng丸棒数値1 = sng外径
                End If

                ' Each boundary is a 359.9-degree arc about the centre, closed with CL, for the
                ' outer and then the inner edge; gbln2007以降 chooses between the -HATCH syntax with
                ' the P and W answers and the _HATCH syntax, which differ in the prompts they
                ' answer.
                If gbln2007以降 Then
                    strBAK = "-HATCH" & Chr(13) & "P" & Chr(13) & gstrハッチング出力(eハッチング.bytパターン) & Chr(13) & eハッチング.sng尺度.ToString("0.####") & Chr(13) & eハッチング.sng角度.ToString("0.####") & Chr(13) & "W" & Chr(13) & "N" & Chr(13) & sng座標X.ToString("0.####") & "," & (sng座標Y + sngゴム巻径 * 0.5).ToString("0.####") & Chr(13) & "A" & Chr(13) & "CE" & Chr(13) & sng座標X.ToString("0.####") & "," & sng座標Y.ToString("0.####") & Chr(13) & "A" & Chr(13) & "359.9" & Chr(13) & _
        "CL" & Chr(13) & sng座標X.ToString("0.####") & "," & (sng座標Y + sng丸棒数値1 * 0.5).ToString("0.####") & Chr(13) & "A" & Chr(13) & "CE" & Chr(13) & sng座標X.ToString("0.####") & "," & sng座標Y.ToString("0.####") & Chr(13) & "A" & Chr(13) & "359.9" & Chr(13) & "CL" & Chr(13) & Chr(13) & Chr(13)
                Else
                    strBAK = "_HATCH" & Chr(13) & gstrハッチング出力(eハッチング.bytパターン) & Chr(13) & eハッチング.sng尺度.ToString("0.####") & Chr(13) & eハッチング.sng角度.ToString("0.####") & Chr(13) & Chr(13) & "N" & Chr(13) & sng座標X.ToString("0.####") & "," & (sng座標Y + sngゴム巻径 * 0.5).ToString("0.####") & Chr(13) & "A" & Chr(13) & "CE" & Chr(13) & sng座標X.ToString("0.####") & "," & sng座標Y.ToString("0.####") & Chr(13) & "A" & Chr(13) & "359.9" & Chr(13) & _
             "CL" & Chr(13) & sng座標X.ToString("0.####") & "," & (sng座標Y + sng丸棒数値1 * 0.5).ToString("0.####") & Chr(13) & "A" & Chr(13) & "CE" & Chr(13) & sng座標X.ToString("0.####") & "," & sng座標Y.ToString("0.####") & Chr(13) & "A" & Chr(13) & "359.9" & Chr(13) & "CL" & Chr(13) & Chr(13)

                End If
                MSG送信(LthWnd, strBAK)

                ' A two-layer wrap adds a second hatch with the 下巻 pattern between the under-layer
                ' circle and the roll's outer diameter.
                If bytゴム巻出力 = 2 Then
                    If gbln2007以降 Then
                        strBAK = "-HATCH" & Chr(13) & "P" & Chr(13) & gstrハッチング出力(eハッチング.byt下巻パターン) & Chr(13) & eハッチング.sng下巻尺度.ToString("0.####") & Chr(13) & eハッチング.sng下巻角度.ToString("0.####") & Chr(13) & "W" & Chr(13) & "N" & Chr(13) & sng座標X.ToString("0.####") & "," & (sng座標Y + sngゴム下巻径 * 0.5).ToString("0.####") & Chr(13) & "A" & Chr(13) & "CE" & Chr(13) & sng座標X.ToString("0.####") & "," & sng座標Y.ToString("0.####") & Chr(13) & "A" & Chr(13) & "359.9" & Chr(13) & _
       "CL" & Chr(13) & sng座標X.ToString("0.####") & "," & (sng座標Y + sng外径 * 0.5).ToString("0.####") & Chr(13) & "A" & Chr(13) & "CE" & Chr(13) & sng座標X.ToString("0.####") & "," & sng座標Y.ToString("0.####") & Chr(13) & "A" & Chr(13) & "359.9" & Chr(13) & "CL" & Chr(13) & Chr(13) & Chr(13)
                    Else
                        strBAK = "_HATCH" & Chr(13) & gstrハッチング出力(eハッチング.byt下巻パターン) & Chr(13) & eハッチング.sng下巻尺度.ToString("0.####") & Chr(13) & eハッチング.sng下巻角度.ToString("0.####") & Chr(13) & Chr(13) & "N" & Chr(13) & sng座標X.ToString("0.####") & "," & (sng座標Y + sngゴム下巻径 * 0.5).ToString("0.####") & Chr(13) & "A" & Chr(13) & "CE" & Chr(13) & sng座標X.ToString("0.####") & "," & sng座標Y.ToString("0.####") & Chr(13) & "A" & Chr(13) & "359.9" & Chr(13) & _
                       "CL" & Chr(13) & sng座標X.ToString("0.####") & "," & (sng座標Y + sng外径 * 0.5).ToString("0.####") & Chr(13) & "A" & Chr(13) & "CE" & Chr(13) & sng座標X.ToString("0.####") & "," & sng座標Y.ToString("0.####") & Chr(13) & "A" & Chr(13) & "359.9" & Chr(13) & "CL" & Chr(13) & Chr(13)
                    End If
                    MSG送信(LthWnd, strBAK)
                End If
            End If

        End If
        'プレビュー中断チェック
        basWinAPI.SleepWait(0)
        If basWinAPI.GetInputState <> 0 Then
            Application.DoEvents()
        End If

        'キャンセルチェック
        If gblnキャンセル Then Return False

        '-----------------------
        ' 穴寸法出力
        '-----------------------

        fomダミー = New frmダミー
        ' The helper form stays open for the whole hole stage and is closed before each return
        ' from here on, including the cancel and style-failure exits.
        fomダミー.Show()

        byt穴出力カウンタ = 0

        ' Rows are sorted by PCD, so equal PCDs end up next to each other; the duplicate checks
        ' for reference circles and PCD dimensions rely on that ordering.
        adpロール穴 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ロール穴 WHERE 図形番号 = " & lng図形番号 & ";", cnn)
        adpロール穴.Fill(ds, "TM_ロール穴")
        ロール穴.Table = ds.Tables("TM_ロール穴")

        ロール穴.Sort = "PCD"
        If ロール穴.Count > 0 Then
            For lngカウンタ = 0 To ロール穴.Count - 1
                dvw = ロール穴.Item(lngカウンタ)
                With stuネジ穴(byt穴出力カウンタ)
                    .int番号 = dvw.Item("番号")
                    .bln向き = dvw.Item("向き")
                    .sngPCD = dvw.Item("PCD")
                    .byt穴数 = dvw.Item("穴数")
                    .sng開始角度 = dvw.Item("開始角度")
                    .byt種類 = dvw.Item("種類")
                    .byt形状 = dvw.Item("形状")
                    .byt基準サイズ = dvw.Item("基準サイズ")
                    .sng数値1 = dvw.Item("数値1")
                    .sng数値2 = dvw.Item("数値2")
                    .sng数値3 = dvw.Item("数値3")
                    .sng数値4 = dvw.Item("数値4")
                    .bytピッチ表記 = dvw.Item("ピッチ表記")
                    .bytピッチ選択 = dvw.Item("ピッチ選択")
                    .bytネジ方向表記 = dvw.Item("ネジ方向表記")
                    ' A centre hole is forced to PCD 0 and one hole, so it is drawn at the view
                    ' centre and receives no PCD dimension or reference circle.
                    If .byt種類 = gcon穴_センター穴 Then
                        .sngPCD = 0
                        .byt穴数 = 1
                    End If
                End With
                byt穴出力カウンタ = byt穴出力カウンタ + 1
            Next
        End If
        ' Each row first picks the diameters to draw from its type and direction, then, if any
        ' part shows outside the covered band, draws its holes, centre lines and reference circle
        ' and records it for the dimension pass.
        If byt穴出力カウンタ > 0 Then
            byt総数 = 0
            sng符号付PCD = 0
            For byt穴出力カウンタ2 = 0 To byt穴出力カウンタ - 1
                ' Per-row defaults: the row is drawn, a second circle is drawn, and no third
                ' circle is drawn, until the type rules below change them.
                bln向き = True
                bln基準出力済 = True
                blnフランジ2面幅 = False
                Select Case stuネジ穴(byt穴出力カウンタ2).byt種類
                    Case gcon穴_ネジ穴, gcon穴_貫通ネジ穴
                        '貫通及び皿以外
                        sng丸棒数値1 = stuネジ穴(byt穴出力カウンタ2).sng数値1
                        sng丸棒数値2 = stuネジ穴(byt穴出力カウンタ2).sng数値2
                        sng2面幅寸法 = sng丸棒数値1
                        ' Tapped holes draw the thread and tap-drill circles; a blind tapped hole
                        ' facing away (向き False) is not drawn, while a through-tapped hole always
                        ' is.
                        If stuネジ穴(byt穴出力カウンタ2).bln向き = False And stuネジ穴(byt穴出力カウンタ2).byt種類 = gcon穴_ネジ穴 Then
                            bln向き = False
                        End If
                    Case gcon穴_下穴, gcon穴_貫通穴
                        '深さ寸法以外
                        sng丸棒数値1 = stuネジ穴(byt穴出力カウンタ2).sng数値1
                        sng2面幅寸法 = stuネジ穴(byt穴出力カウンタ2).sng数値1
                        ' Drilled holes draw one circle; a blind drilled hole facing away is not
                        ' drawn.
                        bln基準出力済 = False
                        If stuネジ穴(byt穴出力カウンタ2).bln向き = False And stuネジ穴(byt穴出力カウンタ2).byt種類 = gcon穴_下穴 Then
                            bln向き = False
                        End If
                    Case gcon穴_沈め穴
                        ' A counterbore facing this side draws two circles, 数値1 and 数値3; facing
                        ' away it draws only 数値3 as a single circle.
                        If stuネジ穴(byt穴出力カウンタ2).bln向き = True Then
                            sng丸棒数値1 = stuネジ穴(byt穴出力カウンタ2).sng数値1
                            sng丸棒数値2 = stuネジ穴(byt穴出力カウンタ2).sng数値3
                        Else
                            sng丸棒数値1 = stuネジ穴(byt穴出力カウンタ2).sng数値3
                            bln基準出力済 = False
                        End If
                        sng2面幅寸法 = sng丸棒数値1
                    Case gcon穴_皿ビス沈め穴
                        If stuネジ穴(byt穴出力カウンタ2).bln向き = True Then
                            sng丸棒数値1 = stuネジ穴(byt穴出力カウンタ2).sng数値2
                            sng丸棒数値2 = stuネジ穴(byt穴出力カウンタ2).sng数値3
                        Else
                            sng丸棒数値1 = stuネジ穴(byt穴出力カウンタ2).sng数値3
                            bln基準出力済 = False
                        End If
                        sng2面幅寸法 = sng丸棒数値1
                    ' A taper plug facing this side draws 数値1 and 数値2, and later also 数値4; facing
                    ' away it draws only 数値4.
                    Case gcon穴_テーパプラグ
                        If stuネジ穴(byt穴出力カウンタ2).bln向き = True Then
                            sng丸棒数値1 = stuネジ穴(byt穴出力カウンタ2).sng数値1
                            sng丸棒数値2 = stuネジ穴(byt穴出力カウンタ2).sng数値2
                        Else
                            sng丸棒数値1 = stuネジ穴(byt穴出力カウンタ2).sng数値4
                            bln基準出力済 = False
                        End If
                        sng2面幅寸法 = sng丸棒数値1
                    Case gcon穴_センター穴
                        sng丸棒数値1 = stuネジ穴(byt穴出力カウンタ2).sng数値1
                        sng丸棒数値2 = stuネジ穴(byt穴出力カウンタ2).sng数値2
                        sng2面幅寸法 = sng丸棒数値1
                        ' For centre-hole shape 4 a third circle, looked up by 基準サイズ 0 to 10, is
                        ' drawn; any other size leaves sng2面幅終了 at its previous value.
                        Select Case stuネジ穴(byt穴出力カウンタ2).byt形状
                            Case 4
                                Select Case stuネジ穴(byt穴出力カウンタ2).byt基準サイズ
                                    Case 0
                                        sng2面幅終了 = 2.12
                                    Case 1
                                        sng2面幅終了 = 2.65
                                    Case 2
                                        sng2面幅終了 = 3.35
                                    Case 3
                                        sng2面幅終了 = 4.25
                                    Case 4
                                        sng2面幅終了 = 5.3
                                    Case 5
                                        sng2面幅終了 = 6.7
                                    Case 6
                                        sng2面幅終了 = 8.5
                                    Case 7
                                        sng2面幅終了 = 10.6
                                    Case 8
                                        sng2面幅終了 = 13.2
                                    Case 9
                                        sng2面幅終了 = 17.0
                                    Case 10
                                        sng2面幅終了 = 21.2
                                End Select
                                blnフランジ2面幅 = True
                        End Select
                        If stuネジ穴(byt穴出力カウンタ2).bln向き = False Then
                            bln向き = False
                        End If
                End Select

                '穴部分のみ出力
                If bln向き And (stuネジ穴(byt穴出力カウンタ2).sngPCD + sng2面幅寸法 > sng最大径 Or stuネジ穴(byt穴出力カウンタ2).sngPCD - sng2面幅寸法 < sng最小径) Then
                    ' Reached when the row faces this side and its hole ring pokes outside the
                    ' covered band, comparing diameters: PCD 100 with hole 10 against a band of 0
                    ' to 80 gives 110 > 80, so it is drawn. Holes are spaced 360/n degrees from
                    ' the start angle.
                    For lngカウンタ = 0 To stuネジ穴(byt穴出力カウンタ2).byt穴数 - 1

                        ' Example: 4 holes starting at 45 degrees give 45, 135, 225 and 315; one
                        ' wrap subtracts 360 when the sum reaches 360.
                        sng基準水平角度 = (360 * lngカウンタ) / stuネジ穴(byt穴出力カウンタ2).byt穴数
                        sng基準水平角度 = sng基準水平角度 + stuネジ穴(byt穴出力カウンタ2).sng開始角度
                        If sng基準水平角度 >= 360 Then
                            sng基準水平角度 = sng基準水平角度 - 360
                        End If


                        ' The back view mirrors each angle left to right (180 minus the angle,
                        ' kept in 0 to 360): 0 becomes 180, 30 becomes 150, 200 becomes 340, and
                        ' 270 stays 270.
                        If sng基準水平角度 = 0 Then
                            sng基準水平角度 = 180
                        ElseIf sng基準水平角度 = 180 Then
                            sng基準水平角度 = 0
                        ElseIf sng基準水平角度 < 180 Then
                            sng基準水平角度 = 180 - sng基準水平角度
                        Else
                            sng基準水平角度 = 360 - sng基準水平角度 + 180
                        End If

                        ' The hole centre lies on the pitch circle.
                        sng穴数半径 = stuネジ穴(byt穴出力カウンタ2).sngPCD * 0.5

                        ' gconPi / 180 converts degrees to radians for Math.Cos and Math.Sin.
                        sng穴中心X = sng座標X + sng穴数半径 * Math.Cos(sng基準水平角度 * (gconPi / 180))
                        sng穴中心Y = sng座標Y + sng穴数半径 * Math.Sin(sng基準水平角度 * (gconPi / 180))

                        '穴出力
                        平面穴出力(LthWnd, sng座標X, sng座標Y, sng最大径 * 0.5, sng最小径 * 0.5, sng穴中心X, sng穴中心Y, sng丸棒数値1 * 0.5, stuネジ穴(byt穴出力カウンタ2).sngPCD * 0.5)


                        ' The second circle is drawn only where the type rules left bln基準出力済 True.
                        If bln基準出力済 Then
                            平面穴出力(LthWnd, sng座標X, sng座標Y, sng最大径 * 0.5, sng最小径 * 0.5, sng穴中心X, sng穴中心Y, sng丸棒数値2 * 0.5, stuネジ穴(byt穴出力カウンタ2).sngPCD * 0.5)
                        End If

                        If blnフランジ2面幅 Then
                            平面穴出力(LthWnd, sng座標X, sng座標Y, sng最大径 * 0.5, sng最小径 * 0.5, sng穴中心X, sng穴中心Y, sng2面幅終了 * 0.5, stuネジ穴(byt穴出力カウンタ2).sngPCD * 0.5)
                        End If

                        'キリ径がある場合
                        If stuネジ穴(byt穴出力カウンタ2).byt種類 = gcon穴_テーパプラグ And stuネジ穴(byt穴出力カウンタ2).bln向き = True Then
                            平面穴出力(LthWnd, sng座標X, sng座標Y, sng最大径 * 0.5, sng最小径 * 0.5, sng穴中心X, sng穴中心Y, stuネジ穴(byt穴出力カウンタ2).sng数値4 * 0.5, stuネジ穴(byt穴出力カウンタ2).sngPCD * 0.5)
                        End If
                        '中心線の出力
                        bln基準線表示 = False
                        ' The radial centre line runs from PCD/2 minus half the width minus the
                        ' extra length to PCD/2 plus the same; PCD 100, width 10 and extra 3 give
                        ' 42 to 58. The first block handles an inner end lying outside the band.
                        sng穴数半径 = stuネジ穴(byt穴出力カウンタ2).sngPCD * 0.5 - sng2面幅寸法 * 0.5 - sng寸法余分長さ

                        If sng穴数半径 > sng最大径 * 0.5 Or sng穴数半径 < sng最小径 * 0.5 Then
                            sng穴数開始X = sng座標X + sng穴数半径 * Math.Cos(sng基準水平角度 * (gconPi / 180))
                            sng穴数開始Y = sng座標Y + sng穴数半径 * Math.Sin(sng基準水平角度 * (gconPi / 180))

                            sng穴数終了半径 = stuネジ穴(byt穴出力カウンタ2).sngPCD * 0.5 + sng2面幅寸法 * 0.5 + sng寸法余分長さ

                            ' If the line crosses the inner band edge it is cut there and the
                            ' outer part is left to the second block; example: band radius 45 to
                            ' 60 gives 42 to 45 here, and 58 lies inside the band so nothing more
                            ' is drawn. Otherwise the whole line is drawn and the second block is
                            ' skipped.
                            If sng穴数半径 < sng最小径 * 0.5 And sng穴数終了半径 > sng最小径 * 0.5 Then
                                sng穴数終了半径 = sng最小径 * 0.5
                            Else
                                bln基準線表示 = True
                            End If


                            sng穴数終了X = sng座標X + sng穴数終了半径 * Math.Cos(sng基準水平角度 * (gconPi / 180))
                            sng穴数終了Y = sng座標Y + sng穴数終了半径 * Math.Sin(sng基準水平角度 * (gconPi / 180))
                            If bln基準線使用 And stuネジ穴(byt穴出力カウンタ2).sngPCD > 0 Then

                                ' Lines at exactly 0, 90, 180 or 270 degrees are left out; they
                                ' lie on the cross lines drawn at the end of the function. Centre
                                ' lines also need reference lines enabled and a positive PCD.
                                Select Case sng基準水平角度
                                    Case 0, 90, 180, 270
                                    Case Else
                                        '任意の角度
                                        基準線出力(LthWnd, gcon基準線_直線, sng穴数開始X, sng穴数開始Y, sng穴数終了X, sng穴数終了Y, 0, 0)
                                End Select
                            End If
                        End If

                        ' Only when the first block drew nothing, or cut its line at the inner
                        ' edge: if the outer end lies outside the band the line is drawn inward,
                        ' cut at the outer band edge; example: band radius 0 to 50 with 42 to 58
                        ' gives 50 to 58.
                        If bln基準線表示 = False Then
                            sng穴数半径 = stuネジ穴(byt穴出力カウンタ2).sngPCD * 0.5 + sng2面幅寸法 * 0.5 + sng寸法余分長さ

                            If sng穴数半径 > sng最大径 * 0.5 Or sng穴数半径 < sng最小径 * 0.5 Then
                                sng穴数終了X = sng座標X + sng穴数半径 * Math.Cos(sng基準水平角度 * (gconPi / 180))
                                sng穴数終了Y = sng座標Y + sng穴数半径 * Math.Sin(sng基準水平角度 * (gconPi / 180))

                                sng穴数終了半径 = stuネジ穴(byt穴出力カウンタ2).sngPCD * 0.5 - sng2面幅寸法 * 0.5 - sng寸法余分長さ

                                If sng穴数半径 > sng最大径 * 0.5 And sng穴数終了半径 < sng最大径 * 0.5 Then
                                    sng穴数終了半径 = sng最大径 * 0.5
                                End If

                                sng穴数開始X = sng座標X + sng穴数終了半径 * Math.Cos(sng基準水平角度 * (gconPi / 180))
                                sng穴数開始Y = sng座標Y + sng穴数終了半径 * Math.Sin(sng基準水平角度 * (gconPi / 180))


                                If bln基準線使用 And stuネジ穴(byt穴出力カウンタ2).sngPCD > 0 Then

                                    Select Case sng基準水平角度
                                        Case 0, 90, 180, 270
                                        Case Else
                                            '任意の角度
                                            基準線出力(LthWnd, gcon基準線_直線, sng穴数開始X, sng穴数開始Y, sng穴数終了X, sng穴数終了Y, 0, 0)
                                    End Select
                                End If
                            End If
                        End If
                    Next
                    ' A reference circle at the PCD is drawn only when the PCD exceeds the covered
                    ' diameter and differs from the last one drawn.
                    If bln基準線使用 And stuネジ穴(byt穴出力カウンタ2).sngPCD > sng最大径 Then
                        If sng符号付PCD <> stuネジ穴(byt穴出力カウンタ2).sngPCD Then
                            基準線出力(LthWnd, gcon基準線_円, sng座標X, sng座標Y, sng座標X, sng座標Y + (stuネジ穴(byt穴出力カウンタ2).sngPCD * 0.5), 0, 0)
                            sng符号付PCD = stuネジ穴(byt穴出力カウンタ2).sngPCD
                        End If


                    End If

                    ' Only rows facing this side are recorded for dimensions and notes, and only
                    ' if they passed the visibility test above.
                    If stuネジ穴(byt穴出力カウンタ2).bln向き Then
                        lng軸図形番号(byt総数) = stuネジ穴(byt穴出力カウンタ2).int番号
                        sng軸径(byt総数) = stuネジ穴(byt穴出力カウンタ2).sngPCD
                        byt総数 = byt総数 + 1
                    End If


                End If

                'プレビュー中断チェック
                basWinAPI.SleepWait(0)
                If basWinAPI.GetInputState <> 0 Then
                    Application.DoEvents()
                End If

                'キャンセルチェック
                If gblnキャンセル Then
                    ' A cancel during hole drawing closes the helper form before returning False.
                    fomダミー.Close()
                    Return False
                End If

            Next
            '寸法出力
            If bln寸法使用 Then
                '文字高さの取得
                sng文字高さ = 文字高さ計算(gconスタイル_引出線, stu寸法.sng文字サイズ, "Cボ沈")
                ' The first PCD dimension sits right of the outline: centre X plus half the
                ' overall maximum diameter plus the horizontal margin plus the text space; centre
                ' 0, diameter 200, margin 15 and space 4.5 give 119.5. The text height is measured
                ' once from a sample string.
                sng寸法X = sng座標X + stuロールチェック.sng最大径 * 0.5 + sng寸法開始横余分 + sng拡大PCD

                '座標の初期化
                For lngカウンタ = 1 To 4
                    bln象限表示済み(lngカウンタ) = False

                Next


                ' DIMPOST puts PCD in front of each measured value, since <> stands for the
                ' measurement.
                strBAK = "_DIMPOST" & Chr(13) & "PCD<>" & Chr(13)
                MSG送信(LthWnd, strBAK)

                'レイヤー設定
                If gstuオプション.bln寸法線レイヤー使用 Then
                    strBAK = "-LAYER" & Chr(13) & "S" & Chr(13) & gstuオプション.str寸法線レイヤー名 & Chr(13) & Chr(13)
                    MSG送信(LthWnd, strBAK)
                    strBAK = "CELTSCALE" & Chr(13) & gstuオプション.sng寸法線線種尺度.ToString("0.####") & Chr(13)
                    MSG送信(LthWnd, strBAK)
                End If
                ' Each recorded row gets at most one vertical PCD dimension and one leader note.
                For lngカウンタ = 0 To byt総数 - 1
                    '総数が複数の場合同じPCDは出さない
                    ' →既に同じPCDの場合不出力
                    bln寸法出力 = True
                    ' Because rows are PCD-sorted, an equal PCD can only be the previous entry, so
                    ' each repeated PCD is dimensioned once; a PCD of 0 gets none.
                    If lngカウンタ > 0 Then
                        If sng軸径(lngカウンタ) = sng軸径(lngカウンタ - 1) Then
                            bln寸法出力 = False
                        End If
                    End If

                    If bln寸法出力 And sng軸径(lngカウンタ) > 0 Then
                        ' The dimension style is resent only when the leader style was active;
                        ' failures close the form and return False.
                        If byt文字列数 <> 0 Then
                            bln成功 = 文字スタイル設定(LthWnd, gconスタイル_寸法)
                            If bln成功 = False Then fomダミー.Close() : Return False
                            bln成功 = 設定出力_寸法(LthWnd, stu寸法, 設定出力寸法_寸法)
                            If bln成功 = False Then fomダミー.Close() : Return False
                            byt文字列数 = 0
                        End If


                        ' The vertical linear dimension spans from half the PCD below the centre
                        ' to half above it, placed at the current X; PCD 100 about (0,0) measures
                        ' from (0,-50) to (0,50).
                        strBAK = "_DIMLINEAR" & Chr(13) & sng座標X.ToString("0.####") & "," & (sng座標Y - sng軸径(lngカウンタ) * 0.5).ToString("0.####") & Chr(13) & sng座標X.ToString("0.####") & "," & (sng座標Y + sng軸径(lngカウンタ) * 0.5).ToString("0.####") & Chr(13) & "V" & Chr(13) & sng寸法X.ToString("0.####") & "," & sng座標Y.ToString("0.####") & Chr(13)
                        MSG送信(LthWnd, strBAK)

                        ' Each PCD dimension steps right by the spacing plus the text space, e.g.
                        ' 119.5 to 129 with spacing 5.
                        sng寸法X = sng寸法X + sng寸法間余分 + sng拡大PCD
                    End If
                    '-----------------------
                    ' 穴寸法
                    '-----------------------
                    If byt文字列数 <> 1 Then
                        ' Leader notes switch to the leader style, again only when not already
                        ' active.
                        bln成功 = 文字スタイル設定(LthWnd, gconスタイル_引出線)
                        If bln成功 = False Then fomダミー.Close() : Return False
                        bln成功 = 設定出力_寸法(LthWnd, stu引出線, 設定出力寸法_引出線)
                        If bln成功 = False Then fomダミー.Close() : Return False
                        byt文字列数 = 1
                    End If
                    byt現象限 = 1
                    bln寸法出力 = False

                    '軸径で番号を検索
                    For byt最大スロットNo = 0 To byt穴出力カウンタ - 1
                        ' The recorded 番号 locates the row's slot in stuネジ穴; the first slot with
                        ' that number is used.
                        If stuネジ穴(byt最大スロットNo).int番号 = lng軸図形番号(lngカウンタ) Then
                            Exit For
                        End If
                    Next byt最大スロットNo

                    'PCDが0の場合、開始角度を強制的に45度へ
                    If stuネジ穴(byt最大スロットNo).sngPCD = 0 Then
                        ' A centre hole (PCD 0) has its note angle forced to 45 degrees, which
                        ' mirrors to 135 below.
                        stuネジ穴(byt最大スロットNo).sng開始角度 = 45
                    End If

                    '水平角度の取得
                    If stuネジ穴(byt最大スロットNo).sng開始角度 = 0 Then
                        ' The start angle is mirrored with the same rule as the holes and written
                        ' back into the slot, so the quadrant search works in view angles.
                        stuネジ穴(byt最大スロットNo).sng開始角度 = 180
                    ElseIf stuネジ穴(byt最大スロットNo).sng開始角度 = 180 Then
                        stuネジ穴(byt最大スロットNo).sng開始角度 = 0
                    ElseIf stuネジ穴(byt最大スロットNo).sng開始角度 < 180 Then
                        stuネジ穴(byt最大スロットNo).sng開始角度 = 180 - stuネジ穴(byt最大スロットNo).sng開始角度
                    Else
                        stuネジ穴(byt最大スロットNo).sng開始角度 = 360 - stuネジ穴(byt最大スロットNo).sng開始角度 + 180
                    End If

                    '残りの象限を検索及び
                    '穴数の検索
                    Do Until byt現象限 > 4

                        ' Free quadrants are tried in the order 1, 2, 4, 3; the first for which
                        ' 象限指定角度取得 returns True is claimed and sng現象限水平角度 becomes the leader
                        ' angle.
                        If bln象限表示済み(byt現象限) = False Then
                            bln寸法出力 = 象限指定角度取得(stuネジ穴(byt最大スロットNo).byt穴数, stuネジ穴(byt最大スロットNo).sng開始角度, byt現象限, sng現象限水平角度)
                            If bln寸法出力 = True Then
                                bln象限表示済み(byt現象限) = True
                                Exit Do
                            End If
                        End If
                        ' Moving 1 to 2, 2 to 4, 4 to 3 and 3 to 5 produces that order; 5 ends the
                        ' loop.
                        Select Case byt現象限
                            Case 1
                                byt現象限 = 2
                            Case 2
                                byt現象限 = 4
                            Case 3
                                byt現象限 = 5
                            Case Else
                                byt現象限 = 3
                        End Select
                    Loop

                    ' If no quadrant yields a hole angle, the note uses the mirrored start angle
                    ' and the first free quadrant in 1, 2, 3, 4 order, or 4 when all are taken.
                    If bln寸法出力 = False Then
                        sng現象限水平角度 = stuネジ穴(byt最大スロットNo).sng開始角度
                        If bln象限表示済み(1) = False Then
                            byt現象限 = 1
                        ElseIf bln象限表示済み(2) = False Then
                            byt現象限 = 2
                        ElseIf bln象限表示済み(3) = False Then
                            byt現象限 = 3
                        Else
                            byt現象限 = 4
                        End If
                    End If

                    '穴表記文字列の作成
                    If stuネジ穴(byt最大スロットNo).byt穴数 > 1 Then
                        ' Notes for more than one hole begin with the count and a dash, e.g. 6-
                        ' for six holes.
                        strPCD = VB.Format(stuネジ穴(byt最大スロットNo).byt穴数, "") & "-"
                    Else
                        strPCD = ""
                    End If
                    strタップビス = ""

                    Select Case stuネジ穴(byt最大スロットNo).byt種類
                        Case gcon穴_ネジ穴, gcon穴_貫通ネジ穴, gcon穴_沈め穴, gcon穴_皿ビス沈め穴
                            ' Tapped and counterbored holes take their nominal diameter from the
                            ' screw-size table at 基準サイズ and are written as M plus that diameter.
                            strネジ径 = gstuネジサイズ(stuネジ穴(byt最大スロットNo).byt基準サイズ).sngネジ径
                            strPCD = strPCD & "M" & strネジ径
                            Select Case stuネジ穴(byt最大スロットNo).byt種類
                                Case gcon穴_ネジ穴, gcon穴_貫通ネジ穴
                                    strPCD = strPCD & "タップ"
                                    If stuネジ穴(byt最大スロットNo).bytピッチ表記 = gconピッチ表記_並目ネジ Then
                                        strPCD = strPCD & "×P" & ピッチ出力(stuネジ穴(byt最大スロットNo).byt基準サイズ, True, stuネジ穴(byt最大スロットNo).bytピッチ選択)
                                    ElseIf stuネジ穴(byt最大スロットNo).bytピッチ表記 = gconピッチ表記_細目ネジ Then
                                        strPCD = strPCD & "×P" & ピッチ出力(stuネジ穴(byt最大スロットNo).byt基準サイズ, False, stuネジ穴(byt最大スロットNo).bytピッチ選択)
                                    End If

                                    If stuネジ穴(byt最大スロットNo).bytネジ方向表記 = gconネジ切り表記_右ネジ Then
                                        strPCD = strPCD & " 右ネジ"
                                    ElseIf stuネジ穴(byt最大スロットNo).bytネジ方向表記 = gconネジ切り表記_左ネジ Then
                                        strPCD = strPCD & " 左ネジ"
                                    End If
                                    If stuネジ穴(byt最大スロットNo).byt種類 = gcon穴_ネジ穴 Then   'タップ部分
                                        strタップビス = "深さ" & VB.Format(stuネジ穴(byt最大スロットNo).sng数値3, "") & "mm"
                                    Else
                                        strタップビス = "貫通"
                                    End If
                                    ' The leader starts at the hole's outer edge: PCD/2 plus half
                                    ' the hole diameter, e.g. 100 and 10 give 55.
                                    sng穴数半径 = stuネジ穴(byt最大スロットNo).sngPCD * 0.5 + stuネジ穴(byt最大スロットNo).sng数値1 * 0.5

                                Case gcon穴_沈め穴
                                    strPCD = strPCD & " CSボルト沈め穴"
                                    strタップビス = "沈め深さ" & VB.Format(stuネジ穴(byt最大スロットNo).sng数値2, "") & "mm"
                                    sng穴数半径 = stuネジ穴(byt最大スロットNo).sngPCD * 0.5 + stuネジ穴(byt最大スロットNo).sng数値1 * 0.5

                                Case gcon穴_皿ビス沈め穴
                                    strPCD = strPCD & " 皿ビス沈め穴"
                                    If stuネジ穴(byt最大スロットNo).sng数値1 > 0 Then
                                        strタップビス = "沈め深さ" & VB.Format(stuネジ穴(byt最大スロットNo).sng数値1, "") & "mm"
                                    End If
                                    sng穴数半径 = stuネジ穴(byt最大スロットNo).sngPCD * 0.5 + stuネジ穴(byt最大スロットNo).sng数値2 * 0.5

                            End Select
                        Case gcon穴_下穴, gcon穴_貫通穴
                            '先に穴径、特殊穴の順
                            strPCD = strPCD & "φ" & VB.Format(stuネジ穴(byt最大スロットNo).sng数値1, "") & "キリ穴"

                            ' The second note line gives the depth from 数値2 for a blind hole, or
                            ' 貫通 for a through hole.
                            If stuネジ穴(byt最大スロットNo).byt種類 = gcon穴_下穴 Then   '深さ寸法
                                strタップビス = "深さ" & VB.Format(stuネジ穴(byt最大スロットNo).sng数値2, "") & "mm"
                            Else
                                strタップビス = "貫通"
                            End If
                            sng穴数半径 = stuネジ穴(byt最大スロットNo).sngPCD * 0.5 + stuネジ穴(byt最大スロットNo).sng数値1 * 0.5


                        Case gcon穴_テーパプラグ
                            ' Thread direction sets matching suffixes for the first note line and
                            ' the bracketed second line.
                            Select Case stuネジ穴(byt最大スロットNo).bytネジ方向表記
                                Case gconネジ切り表記_無し
                                    strピッチ出力 = ""
                                    strピッチ分離前 = ""
                                Case gconネジ切り表記_右ネジ
                                    strピッチ出力 = " 右ネジ"
                                    strピッチ分離前 = " 右"
                                Case gconネジ切り表記_左ネジ
                                    strピッチ出力 = " 左ネジ"
                                    strピッチ分離前 = " 左"
                            End Select
                            strテーパパイプ = gstuテーパプラグ(stuネジ穴(byt最大スロットNo).byt基準サイズ).str名称前文字
                            strテープ幅上 = gstuテーパプラグ(stuネジ穴(byt最大スロットNo).byt基準サイズ).str名称上文字
                            strテープ幅下 = gstuテーパプラグ(stuネジ穴(byt最大スロットNo).byt基準サイズ).str名称下文字
                            ' Sizes 6 and 9 use the plain name; other sizes use the MTEXT \S
                            ' stacking code to stack the upper and lower name parts.
                            Select Case stuネジ穴(byt最大スロットNo).byt基準サイズ
                                Case 6, 9
                                    strテーパパイプ幅 = strテーパパイプ
                                    bln分数表示 = True
                                Case Else
                                    strテーパパイプ幅 = strテーパパイプ & "\S" & strテープ幅上 & "#" & strテープ幅下 & ";"
                                    bln分数表示 = False
                            End Select

                            strPCD = strPCD & "Rc" & strテーパパイプ幅 & strピッチ出力
                            strタップビス = "(PT" & strテーパパイプ幅 & strピッチ分離前 & ")"


                            ' For stacked names the line width is the plain part at full text size
                            ' plus the stacked parts at the scaled size; plain names are measured
                            ' whole.
                            If Not bln分数表示 Then

                                sng上テーパ穴数 = 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ, If(stuネジ穴(byt最大スロットNo).byt穴数 > 1, VB.Format(stuネジ穴(byt最大スロットNo).byt穴数, "") & "-", "") & "Rc" & strテーパパイプ & strピッチ出力)
                                sng上テーパ穴数 = sng上テーパ穴数 + 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ * stu引出線.sng文字サイズ尺度, strテープ幅上 & strテープ幅下)
                                sng下テーパ穴数 = 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ, "(PT" & strテーパパイプ & strピッチ分離前 & ")")
                                sng下テーパ穴数 = sng下テーパ穴数 + 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ * stu引出線.sng文字サイズ尺度, strテープ幅上 & strテープ幅下)
                            Else
                                sng上テーパ穴数 = 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ, strPCD)
                                sng下テーパ穴数 = 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ, strタップビス)
                            End If
                            sng穴数半径 = stuネジ穴(byt最大スロットNo).sngPCD * 0.5 + stuネジ穴(byt最大スロットNo).sng数値1 * 0.5

                        Case gcon穴_センター穴
                            ' The centre-hole note names its form from the shape code 0 to 5;
                            ' other codes add no text after the count.
                            Select Case stuネジ穴(byt最大スロットNo).byt形状
                                Case 0
                                    strPCD = strPCD & "60°センター穴加工"
                                Case 1
                                    strPCD = strPCD & "70°センター穴加工"
                                Case 2
                                    strPCD = strPCD & "75°センター穴加工"
                                Case 3
                                    strPCD = strPCD & "90°センター穴加工"
                                Case 4
                                    strPCD = strPCD & "B型センター穴加工"
                                Case 5
                                    strPCD = strPCD & "C型センター穴加工"
                            End Select
                            ' With PCD 0 the leader starts at half of 数値1 from the centre.
                            sng穴数半径 = stuネジ穴(byt最大スロットNo).sng数値1 * 0.5

                    End Select

                    ' Leader start point lies on the hole's edge radius at the chosen quadrant
                    ' angle.
                    sng引出線始点X = sng座標X + sng穴数半径 * Math.Cos(sng現象限水平角度 * (gconPi / 180))
                    sng引出線始点Y = sng座標Y + sng穴数半径 * Math.Sin(sng現象限水平角度 * (gconPi / 180))
                    ' Quadrants 1 and 2 put the text above the outline, the others below; centre Y
                    ' 0, diameter 200, margin 20, height 3.5 and offset 1 give 115.5 above or
                    ' -113.5 below.
                    Select Case byt現象限
                        Case 1, 2
                            sng文字始点Y = sng座標Y + stuロールチェック.sng最大径 * 0.5 + sng寸法開始縦余分 * 0.5 + sng文字高さ + stu引出線.sng文字オフセット * 2
                        Case Else
                            sng文字始点Y = sng座標Y - stuロールチェック.sng最大径 * 0.5 - sng寸法開始縦余分 * 0.5 - sng文字高さ
                    End Select

                    Select Case byt現象限
                        ' Quadrants 1 and 4 put the text to the right of the leader start, the
                        ' others to the left.
                        Case 1, 4
                            sng文字始点X = sng引出線始点X + sng寸法開始横余分
                            If strタップビス <> "" Then

                                ' Taper plugs keep the widths worked out earlier; other types
                                ' measure both lines here.
                                If stuネジ穴(byt最大スロットNo).byt種類 <> gcon穴_テーパプラグ Then

                                    sng上テーパ穴数 = 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ, strPCD)
                                    sng下テーパ穴数 = 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ, strタップビス)
                                End If
                                ' Each pass measures spaces followed by an underscore so trailing
                                ' spaces count, adding one space until the first line reaches the
                                ' second line's width; e.g. widths 20 and 26 loop until 20 plus
                                ' the measured padding is at least 26.
                                If sng上テーパ穴数 < sng下テーパ穴数 Then
                                    strBAK2 = ""
                                    sng文字幅 = 0
                                    Do
                                        strBAK = strBAK2 & "_"
                                        strBAK2 = strBAK2 & " "

                                        sng文字幅 = 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ, strBAK)
                                        If sng上テーパ穴数 + sng文字幅 >= sng下テーパ穴数 Then
                                            Exit Do
                                        End If
                                    Loop
                                    If strBAK2 <> "" Then
                                        ' The last pad space is written as \~, the MTEXT
                                        ' non-breaking space, so it is not dropped at the line
                                        ' end.
                                        strPCD = strPCD & strBAK2.Substring(0, strBAK2.Length - 1) & "\~"
                                    End If
                                End If
                            End If
                        Case Else
                            sng文字始点X = sng引出線始点X - sng寸法開始横余分

                            If strタップビス <> "" Then


                                If stuネジ穴(byt最大スロットNo).byt種類 <> gcon穴_テーパプラグ Then
                                    sng上テーパ穴数 = 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ, strPCD)
                                    sng下テーパ穴数 = 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ, strタップビス)
                                End If
                                strBAK2 = ""
                                sng文字幅 = 0
                                ' On the left side either line may be the shorter one, so the
                                ' padding goes to whichever is narrower and both lines end up the
                                ' same width.
                                If sng上テーパ穴数 < sng下テーパ穴数 Then
                                    Do
                                        strBAK = strBAK2 & "_"
                                        strBAK2 = strBAK2 & " "

                                        sng文字幅 = 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ, strBAK)
                                        If sng上テーパ穴数 + sng文字幅 >= sng下テーパ穴数 Then
                                            Exit Do
                                        End If
                                    Loop

                                    If strBAK2 <> "" Then
                                        strPCD = strPCD & strBAK2.Substring(0, strBAK2.Length - 1) & "\~"

                                    End If

                                ElseIf sng上テーパ穴数 > sng下テーパ穴数 Then
                                    Do
                                        strBAK = strBAK2 & "_"
                                        strBAK2 = strBAK2 & " "

                                        sng文字幅 = 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ, strBAK)
                                        If sng下テーパ穴数 + sng文字幅 >= sng上テーパ穴数 Then
                                            Exit Do
                                        End If
                                    Loop

                                    If strBAK2 <> "" Then

                                        strタップビス = strタップビス & strBAK2.Substring(0, strBAK2.Length - 1) & "\~"

                                    End If
                                End If
                            End If
                    End Select

                    ' The leader runs from the hole edge to the text point, and its MTEXT first
                    ' line starts with \A1; for middle vertical alignment.
                    strデータ = "_LEADER" & Chr(13) & sng引出線始点X.ToString("0.####") & "," & sng引出線始点Y.ToString("0.####") & Chr(13) & sng文字始点X.ToString("0.####") & "," & sng文字始点Y.ToString("0.####") & Chr(13) & Chr(13) & "\A1;" & strPCD & Chr(13) & Chr(13)
                    MSG送信(LthWnd, strデータ)
                    ' The second line is placed one dimension text offset lower, and shifted
                    ' outward by the same offset.
                    sng文字始点Y = sng文字始点Y - stu寸法.sng文字オフセット

                    ' Right-side notes justify top-left (TL), left-side notes top-right (TR), so
                    ' both lines grow away from the roll.
                    Select Case byt現象限
                        Case 1, 4
                            strデータ = "TL"
                            sng文字始点X = sng文字始点X + stu寸法.sng文字オフセット
                        Case Else
                            strデータ = "TR"
                            sng文字始点X = sng文字始点X - stu寸法.sng文字オフセット
                    End Select

                    ' The second line is sent as separate MTEXT with the leader text height, using
                    ' the same point for both corners.
                    strデータ = "-MTEXT" & Chr(13) & sng文字始点X.ToString("0.####") & "," & sng文字始点Y.ToString("0.####") & Chr(13) & "J" & Chr(13) & strデータ & Chr(13) & "H" & Chr(13) & stu引出線.sng文字サイズ.ToString("0.####") & Chr(13) & sng文字始点X.ToString("0.####") & "," & sng文字始点Y.ToString("0.####") & Chr(13) & "\A1;" & strタップビス & Chr(13) & Chr(13)
                    MSG送信(LthWnd, strデータ)

                    'プレビュー中断チェック
                    basWinAPI.SleepWait(0)
                    If basWinAPI.GetInputState <> 0 Then
                        Application.DoEvents()
                    End If

                    'キャンセルチェック
                    If gblnキャンセル Then
                        fomダミー.Close()
                        Return False
                    End If


                Next

                'レイヤー設定
                If gstuオプション.bln図形線レイヤー使用 Then
                    ' After the notes, the shape layer and its linetype scale are restored when
                    ' shape-line layering is enabled.
                    strBAK = "-LAYER" & Chr(13) & "S" & Chr(13) & gstuオプション.str図形線レイヤー名 & Chr(13) & Chr(13)
                    MSG送信(LthWnd, strBAK)
                    strBAK = "CELTSCALE" & Chr(13) & gstuオプション.sng図形線線種尺度.ToString("0.####") & Chr(13)
                    MSG送信(LthWnd, strBAK)
                End If
            End If
        End If


        ' The helper form closes when hole output ends. Then, if reference lines are enabled, a
        ' vertical and a horizontal line through the centre span the back-view maximum diameter
        ' plus the extra length at each end.
        fomダミー.Close()

        '基準線の出力
        If bln基準線使用 Then


            基準線出力(LthWnd, gcon基準線_直線, sng座標X, sng座標Y + (stuロールチェック.sng裏面図最大径 * 0.5 + sng寸法余分長さ), sng座標X, sng座標Y - (stuロールチェック.sng裏面図最大径 * 0.5 + sng寸法余分長さ), 0, 0)

            基準線出力(LthWnd, gcon基準線_直線, sng座標X + (stuロールチェック.sng裏面図最大径 * 0.5 + sng寸法余分長さ), sng座標Y, sng座標X - (stuロールチェック.sng裏面図最大径 * 0.5 + sng寸法余分長さ), sng座標Y, 0, 0)

        End If

        ' True is returned only after every stage ran without a cancel or failed check.
        Return True

    End Function


End Module

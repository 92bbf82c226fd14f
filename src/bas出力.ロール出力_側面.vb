Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Module bas出力

    '--------------------------------------------------------------------------------
    '       機能: 側面図要素の出力
    '       引数: 1-ウィンドウハンドル
    '             2-基準X
    '             3-基準Y
    '             4-図形番号
    '             5-ロールチェック情報
    '      戻り値: (True-成功,False-失敗)
    '--------------------------------------------------------------------------------
    Public Function ロール出力_側面(ByVal LthWnd As Long, ByVal sng基準X As Single, ByVal sng基準Y As Single, ByVal lng図形番号 As Long, ByVal stuロールチェック As ロールチェック用) As Boolean

        ' Draws the roll's side view at the given base point by sending command strings to the CAD
        ' window handle. It draws, in this order: the outline and corners, the openings and
        ' snap-ring grooves, the rubber and its hatching, the flanges and shafts, the welds, the
        ' holes, the balloons and the dimensions. It returns False when a table is empty, a check
        ' or output step fails, or the user cancels. Anything already sent before that point stays
        ' in the drawing.
        Dim da As OleDb.OleDbDataAdapter
        ' da2 is reused. It first fills the dimension-style table and is then replaced by an
        ' adapter for the roll table. Both tables land in AdataSet, each under its own name, so
        ' neither fill overwrites the other.
        Dim da2 As OleDb.OleDbDataAdapter
        ' da3 serves only the hole query near the end, and da serves only the snap-ring query.
        ' Each fills one more table into the shared AdataSet.
        Dim da3 As OleDb.OleDbDataAdapter

        ' bln単独 marks a through shaft. That is a hollow roll without a shaft shape, where the left
        ' shaft runs through the bore and the right shaft number is cleared. It changes how the
        ' left flange, the right overhang, the baseline and the balloons are worked out.
        Dim bln単独 As Boolean
        Dim blnハッチング As Boolean
        Dim blnバルーン使用 As Boolean
        Dim bln基準点1 As Boolean
        Dim bln右二段目開先使用 As Boolean
        Dim bln右開先使用 As Boolean
        Dim bln基準線使用 As Boolean
        Dim bln寸法使用 As Boolean
        Dim bln左二段目開先使用 As Boolean
        Dim bln左開先使用 As Boolean
        Dim bln内部 As Boolean
        Dim bln後外角 As Boolean
        Dim bln前外角 As Boolean
        Dim bln溶接右パイプ As Boolean
        Dim bln溶接右内 As Boolean
        Dim bln溶接右外 As Boolean
        Dim bln溶接左パイプ As Boolean
        Dim bln溶接左内 As Boolean
        Dim bln溶接左外 As Boolean
        Dim bln短縮 As Boolean
        Dim bln付属有り As Boolean
        Dim bln軸 As Boolean
        Dim bln有効 As Boolean

        ' bytLoop is a Byte, which is enough for the 0 to 10 hole slots it walks at the start.
        Dim bytLoop As Byte
        Dim byt下巻 As Byte
        Dim byt下巻位置 As Byte
        Dim byt下巻右角処理 As Byte
        Dim byt下巻左角処理 As Byte
        ' bytスナップ個数 is a Byte set from the snap row count. Every groove loop below runs from 0 to
        ' this count minus 1, so a count of 0 skips those loops entirely.
        Dim bytスナップ個数 As Byte
        ' byt品番 is the running part number printed in the balloons. It starts at 1 and goes up by
        ' one after each balloon. A right part matching its left partner steps it back by one
        ' before drawing.
        Dim byt品番 As Byte
        Dim byt穴番号 As Byte
        Dim byt比較番号 As Byte
        Dim byt中央右角処理 As Byte
        Dim byt中央左角処理 As Byte
        Dim byt名称種類 As Byte
        Dim byt右二段目開先奥角処理 As Byte
        Dim byt右二段目開先手前角処理 As Byte
        Dim byt右内角処理 As Byte
        Dim byt右外角処理 As Byte
        Dim byt右開先奥角処理 As Byte
        Dim byt左二段目開先奥角処理 As Byte
        Dim byt左二段目開先手前角処理 As Byte
        Dim byt左内角処理 As Byte
        Dim byt左外角処理 As Byte
        Dim byt左開先奥角処理 As Byte
        Dim byt開始 As Byte
        Dim byt終了 As Byte
        ' byt穴数2 keeps the hole row count after the hole loop, for the baseline pass that merges
        ' shared lines.
        Dim byt穴数2 As Byte

        Dim strMSG As String
        Dim strハッチング As String
        Dim strハッチング境界 As String
        ' Fill opens and closes this connection by itself when it is closed, so it is never opened
        ' explicitly here.
        Dim ロール寸法ｄｂ As OleDb.OleDbConnection = New OleDb.OleDbConnection

        ' intZカウンタ is the sign used for one hole baseline. It equals intXカウンタ or its negative,
        ' depending on the direction stored for that hole.
        Dim intZカウンタ As Integer
        ' intXカウンタ is +1 for the normal drawing and -1 when bln基準点1 mirrors it. Every horizontal
        ' offset below is multiplied by it, so one set of formulas serves both directions.
        Dim intXカウンタ As Integer
        Dim j As Long
        Dim lng右フランジ番号 As Long
        Dim lng右軸番号 As Long
        Dim lng左フランジ番号 As Long
        Dim lng左軸番号 As Long

        Dim drvスナップ As DataRowView
        Dim drvロール As DataRowView
        Dim drv穴 As DataRowView
        ' AdataSet collects every table filled in this function: dimension style, roll, snap rings
        ' and holes. Each sits under its own table name.
        Dim AdataSet As DataSet = New DataSet

        Dim sng下巻径 As Single
        Dim sng下巻右角の大きさ As Single
        Dim sng下巻左角の大きさ As Single
        Dim sng巻径 As Single
        Dim sng下巻長さ As Single
        Dim sng断面手前幅 As Single
        Dim sng中心X As Single
        Dim sngバルーン引出Y As Single
        Dim sng品番余分 As Single
        Dim sngバルーン径 As Single
        Dim sng右面位置 As Single
        Dim sng左面位置 As Single
        Dim sng中央右角の大きさ As Single
        Dim sng中央左角の大きさ As Single
        Dim sng余分長さ As Single
        Dim sng内径 As Single
        Dim sng円弧X As Single
        Dim sng円弧上Y As Single
        Dim sng円弧下Y As Single
        Dim sng終点X As Single
        Dim sng終点Y As Single
        Dim sng始点X As Single
        Dim sng始点Y As Single
        Dim sng左基準位置 As Single
        Dim sng中心Y As Single
        Dim sng右基準位置 As Single
        Dim sng右二段目開先奥角の大きさ As Single
        Dim sng右二段目開先径 As Single
        Dim sng右二段目開先手前角の大きさ As Single
        Dim sng右二段目開先長さ As Single
        Dim sng右内角の大きさ As Single
        Dim sng右外角の大きさ As Single
        Dim sng右開先奥角の大きさ As Single
        Dim sng右開先径 As Single
        Dim sng右開先長さ As Single
        Dim sng外径 As Single
        Dim sng下巻表示長さ As Single
        Dim sng第2段目寸法被り As Single
        Dim sng第1段目寸法被り As Single
        Dim sng表示長さ As Single
        Dim sng寸法開始内横余分 As Single
        Dim sng開始横余分 As Single
        Dim sng開始縦余分 As Single
        Dim sng間余分 As Single
        Dim sng左二段目開先奥角の大きさ As Single
        Dim sng左二段目開先径 As Single
        Dim sng左二段目開先手前角の大きさ As Single
        Dim sng左二段目開先長さ As Single
        Dim sng左内角の大きさ As Single
        Dim sng左外角の大きさ As Single
        Dim sng左開先奥角の大きさ As Single
        Dim sng左開先径 As Single
        Dim sng左開先長さ As Single
        Dim sng中央位置 As Single
        ' sngWc is reused. It is first the left and right overhang, then the end of a rubber
        ' corner in the hatch boundaries, and later the flange balloon's outside part and the
        ' shaft balloon's clearance threshold.
        Dim sngWc As Single
        ' sngWd holds the flange length used to place a flange balloon, measured from the body
        ' face.
        Dim sngWd As Single
        Dim sngネジ線Y As Single
        Dim sngハッチング径 As Single
        Dim sng後溝終点 As Single
        Dim sng後溝始点 As Single
        Dim sng溝手前幅 As Single
        Dim sng断面終端位置 As Single
        Dim sng前溝終点 As Single
        Dim sng前溝始点 As Single
        Dim sng溶接半径除 As Single
        Dim sng溶接半径 As Single
        Dim sng短縮表示終了 As Single
        Dim sng短縮長さ As Single
        Dim sngWb As Single
        Dim sngYb As Single
        Dim sng長さ As Single
        Dim sngWa As Single
        Dim sngYa As Single

        ' stuネジ穴 is refilled from each hole row in turn and handed to ネジ穴出力.
        Dim stuネジ穴 As bas共通変数.ネジ穴出力
        Dim stuハッチング As ロールハッチング
        Dim stu寸法 As 寸法
        ' stu短縮線 holds the break line gap and overshoot and the section curve width and margin.
        ' The body outline and the shafts both use these values.
        Dim stu短縮線 As 特殊線
        'SNAPチェック用
        Dim stuSNAP(4) As スナップ渡し
        Dim stuバルーン As バルーン
        ' The four attachment structures are filled here, checked, drawn, and finally handed to
        ' the side dimension routine. Their order of filling matters, because the later steps read
        ' values that the checks set.
        Dim stu右フランジ As フランジチェック用
        Dim stu右軸 As 軸チェック用
        Dim stu左フランジ As フランジチェック用
        Dim stu左軸 As 軸チェック用
        '穴位置調整用
        Dim ha(10) As 穴基準線
        ' stu基準穴 is a working copy of one ha slot. The baseline pass merges later matching slots
        ' into it before drawing.
        Dim stu基準穴 As 穴基準線
        ' fl穴 views the hole table and is sorted by PCD before the loop.
        Dim fl穴 As DataView = New DataView
        ' fl is pointed first at the dimension-style table and then at the roll table.
        Dim fl As DataView = New DataView
        ' flスナップ views the snap rows, which are ordered by 番号 in the query.
        Dim flスナップ As DataView = New DataView

        ロール出力_側面 = False

        ' Every hole slot starts as already drawn on both sides. Slots that no hole row fills
        ' therefore produce no baseline in the pass near the end.
        For bytLoop = 0 To 10
            ha(bytLoop).bln向き = True
            ha(bytLoop).sngPCD = 0
            ha(bytLoop).sng開始X = 0
            ha(bytLoop).sng距離 = 0
            ha(bytLoop).bln上出力済み = True
            ha(bytLoop).bln下出力済み = True
        Next bytLoop

        ' bln単独 stays False unless the hollow-roll branch below finds no shaft shape.
        bln単独 = False

        'スナップ用
        ロール寸法ｄｂ.ConnectionString = gstr接続文字列
        ' The figure number is a Long, so it is joined into the SQL text directly without quotes.
        da2 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ロール寸法 WHERE 図形番号 = " & lng図形番号 & ";", ロール寸法ｄｂ)
        ' Fill adds the rows as a new table named TM_ロール寸法 in AdataSet.
        da2.Fill(AdataSet, "TM_ロール寸法")
        ' fl is pointed at each table in turn, and only its first row is used.
        fl.Table = AdataSet.Tables("TM_ロール寸法")
        ' An empty result shows an error and leaves with False before anything is sent to the CAD
        ' window.
        If fl.Count = 0 Then
            ' Result receives the message box return value. The function then leaves with its
            ' initial False.
            Result = MsgBox("ロールテーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            Exit Function
        Else
            ' This first row only supplies the dimension style; drvスナップ is reused later for the
            ' snap rows.
            drvスナップ = fl(0)
            ' The dimension style's name is left empty for the side view.
            stu寸法.str名称 = ""
            ' These eight values are the default dimension style. A nonzero 一括寸法 in the roll row
            ' replaces all of them further down.
            stu寸法.sng文字サイズ = drvスナップ("寸法_文字サイズ")
            stu寸法.sng文字サイズ尺度 = drvスナップ("寸法_文字サイズ尺度")
            stu寸法.sng文字オフセット = drvスナップ("寸法_文字オフセット")
            stu寸法.byt矢印種類 = drvスナップ("寸法_矢印種類")
            stu寸法.sng寸法線延長長さ = drvスナップ("寸法_寸法線延長長さ")
            stu寸法.sng矢印サイズ = drvスナップ("寸法_矢印サイズ")
            stu寸法.sng起点オフセット = drvスナップ("寸法_起点オフセット")
            stu寸法.sng延長線長さ = drvスナップ("寸法_延長線長さ")
        End If
        'ロールﾃｰﾌﾞﾙ呼び出し
        da2 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ロール WHERE 図形番号 = " & lng図形番号 & ";", ロール寸法ｄｂ)
        ' The roll row goes into the same DataSet as a second table, and fl is repointed to it on
        ' the next line.
        da2.Fill(AdataSet, "TM_ロール")
        fl.Table = AdataSet.Tables("TM_ロール")
        If fl.Count = 0 Then
            Result = MsgBox("ロールテーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            Exit Function
        Else
            ' Only the first roll row is used, even if several rows share the figure number.
            drvロール = fl(0)
            ' bln基準点1 True mirrors the drawing horizontally through intXカウンタ. It also swaps the
            ' side flags handed to shafts and flanges and the start and end points of every arc.
            bln基準点1 = drvロール("基準点1")
            byt名称種類 = drvロール("作図種類")
            ' bln内部 True means a hollow roll with a bore. False means a solid roll, and the branch
            ' below then switches off everything that needs a bore.
            bln内部 = drvロール("本体内部")
            ' bln軸 is checked only in the hollow branch, where False turns the left shaft into a
            ' through shaft.
            bln軸 = drvロール("軸形状")
            sng外径 = drvロール("外径")
            sng内径 = drvロール("内径")
            sng長さ = drvロール("長さ")
            bln短縮 = drvロール("短縮表示")
            sng短縮長さ = drvロール("短縮長さ")
            ' byt下巻 of 0 means no rubber. A value of 2 also draws and hatches an under layer at
            ' ゴム下巻径 between it and the outer diameter.
            byt下巻 = drvロール("ゴム巻")
            sng巻径 = drvロール("ゴム巻径")
            sng下巻径 = drvロール("ゴム下巻径")
            ' The rubber length may exceed the body length. That overhang is kept when the display
            ' is shortened.
            sng下巻長さ = drvロール("ゴム巻長さ")
            ' blnハッチング is only looked at inside the rubber block, so it has no effect without
            ' rubber.
            blnハッチング = drvロール("ハッチング")
            bln左開先使用 = drvロール("左開先使用")
            sng左開先径 = drvロール("左開先径")
            sng左開先長さ = drvロール("左開先長さ")
            bln左二段目開先使用 = drvロール("左二段目開先使用")
            sng左二段目開先径 = drvロール("左二段目開先径")
            sng左二段目開先長さ = drvロール("左二段目開先長さ")
            byt左開先奥角処理 = drvロール("左開先奥角処理")
            sng左開先奥角の大きさ = drvロール("左開先奥角の大きさ")
            byt左二段目開先手前角処理 = drvロール("左二段目開先手前角処理")
            sng左二段目開先手前角の大きさ = drvロール("左二段目開先手前角の大きさ")
            byt左二段目開先奥角処理 = drvロール("左二段目開先奥角処理")
            sng左二段目開先奥角の大きさ = drvロール("左二段目開先奥角の大きさ")
            byt中央左角処理 = drvロール("中央左角処理")
            sng中央左角の大きさ = drvロール("中央左角の大きさ")
            bln右開先使用 = drvロール("右開先使用")
            sng右開先径 = drvロール("右開先径")
            sng右開先長さ = drvロール("右開先長さ")
            bln右二段目開先使用 = drvロール("右二段目開先使用")
            sng右二段目開先径 = drvロール("右二段目開先径")
            sng右二段目開先長さ = drvロール("右二段目開先長さ")
            byt右開先奥角処理 = drvロール("右開先奥角処理")
            sng右開先奥角の大きさ = drvロール("右開先奥角の大きさ")
            byt右二段目開先手前角処理 = drvロール("右二段目開先手前角処理")
            sng右二段目開先手前角の大きさ = drvロール("右二段目開先手前角の大きさ")
            byt右二段目開先奥角処理 = drvロール("右二段目開先奥角処理")
            sng右二段目開先奥角の大きさ = drvロール("右二段目開先奥角の大きさ")
            byt中央右角処理 = drvロール("中央右角処理")
            sng中央右角の大きさ = drvロール("中央右角の大きさ")
            bln基準線使用 = drvロール("基準線使用")
            ' 余分長さ is how far the centre baseline and the hole baselines run past the part they
            ' belong to.
            sng余分長さ = drvロール("余分長さ")
            bln寸法使用 = drvロール("寸法使用")
            sng開始縦余分 = drvロール("寸法開始縦余分")
            sng開始横余分 = drvロール("寸法開始横余分")
            sng間余分 = drvロール("寸法間余分")
            ' blnバルーン使用 switches the part-number balloons and is also passed to each shaft so it
            ' can place its own balloon data.
            blnバルーン使用 = drvロール("バルーン使用")
            sng品番余分 = drvロール("バルーン余分")
            ' A part number of 0 means that flange or shaft is absent. Every attachment step below
            ' tests for > 0 or = 0.
            lng左フランジ番号 = drvロール("左フランジ番号")
            lng右フランジ番号 = drvロール("右フランジ番号")
            lng左軸番号 = drvロール("左軸番号")
            lng右軸番号 = drvロール("右軸番号")
            byt左外角処理 = drvロール("左外角処理")
            sng左外角の大きさ = drvロール("左外角の大きさ")
            byt左内角処理 = drvロール("左内角処理")
            sng左内角の大きさ = drvロール("左内角の大きさ")
            byt右外角処理 = drvロール("右外角処理")
            sng右外角の大きさ = drvロール("右外角の大きさ")
            byt右内角処理 = drvロール("右内角処理")
            sng右内角の大きさ = drvロール("右内角の大きさ")
            byt下巻左角処理 = drvロール("ゴム巻左角処理")
            sng下巻左角の大きさ = drvロール("ゴム巻左角の大きさ")
            byt下巻右角処理 = drvロール("ゴム巻右角処理")
            sng下巻右角の大きさ = drvロール("ゴム巻右角の大きさ")
            bln溶接左パイプ = drvロール("溶接左パイプ")
            bln溶接左外 = drvロール("溶接左外")
            bln溶接左内 = drvロール("溶接左内")
            bln溶接右パイプ = drvロール("溶接右パイプ")
            bln溶接右外 = drvロール("溶接右外")
            bln溶接右内 = drvロール("溶接右内")
            ' The weld radius is the starting value for every pipe weld, and each weld case caps
            ' it to fit the space it sits in.
            sng溶接半径 = drvロール("溶接半径")
            stuバルーン.str名称 = ""
            stuバルーン.sng文字サイズ = drvロール("バルーン_文字サイズ")
            stuバルーン.byt矢印種類 = drvロール("バルーン_矢印種類")
            stuバルーン.sng矢印サイズ = drvロール("バルーン_矢印サイズ")
            stuバルーン.bytバルーン形状 = drvロール("バルーン_バルーン形状")
            stuバルーン.sngバルーン半径 = drvロール("バルーン_バルーン半径")
            ' The main rubber hatch and the under layer hatch each have their own pattern, angle
            ' and scale.
            stuハッチング.bytパターン = drvロール("ハッチング_パターン")
            stuハッチング.sng角度 = drvロール("ハッチング_角度")
            stuハッチング.sng尺度 = drvロール("ハッチング_尺度")
            stuハッチング.byt下巻パターン = drvロール("下巻ハッチング_パターン")
            stuハッチング.sng下巻角度 = drvロール("下巻ハッチング_角度")
            stuハッチング.sng下巻尺度 = drvロール("下巻ハッチング_尺度")
            ' 短縮線_幅 is the gap between the two break lines. Every split line stops at either edge
            ' of this gap.
            stu短縮線.sng短縮線_幅 = drvロール("短縮線_幅")
            stu短縮線.sng短縮線_余分長さ = drvロール("短縮線_余分長さ")
            stu短縮線.sng断面曲線_幅 = drvロール("断面曲線_幅")
            stu短縮線.sng断面曲線_余分長さ = drvロール("断面曲線_余分長さ")
            ' 一括寸法 is a 1-based index into gstu一括寸法; 0 keeps the dimension and balloon settings
            ' read from the tables. Example: 一括寸法 = 2 takes every value from gstu一括寸法(1).
            If drvロール("一括寸法") > 0 Then
                stu寸法.sng文字サイズ = gstu一括寸法(drvロール("一括寸法") - 1).sng寸法_文字サイズ
                stu寸法.sng文字サイズ尺度 = gstu一括寸法(drvロール("一括寸法") - 1).sng寸法_文字サイズ尺度
                stu寸法.sng文字オフセット = gstu一括寸法(drvロール("一括寸法") - 1).sng寸法_文字オフセット
                stu寸法.byt矢印種類 = gstu一括寸法(drvロール("一括寸法") - 1).byt寸法_矢印種類
                stu寸法.sng寸法線延長長さ = gstu一括寸法(drvロール("一括寸法") - 1).sng寸法_寸法線延長長さ
                stu寸法.sng矢印サイズ = gstu一括寸法(drvロール("一括寸法") - 1).sng寸法_矢印サイズ
                stu寸法.sng起点オフセット = gstu一括寸法(drvロール("一括寸法") - 1).sng寸法_起点オフセット
                stu寸法.sng延長線長さ = gstu一括寸法(drvロール("一括寸法") - 1).sng寸法_延長線長さ
                stuバルーン.sng文字サイズ = gstu一括寸法(drvロール("一括寸法") - 1).sngバルーン_文字サイズ
                stuバルーン.byt矢印種類 = gstu一括寸法(drvロール("一括寸法") - 1).bytバルーン_矢印種類
                stuバルーン.sng矢印サイズ = gstu一括寸法(drvロール("一括寸法") - 1).sngバルーン_矢印サイズ
                stuバルーン.bytバルーン形状 = gstu一括寸法(drvロール("一括寸法") - 1).bytバルーン_バルーン形状
                stuバルーン.sngバルーン半径 = gstu一括寸法(drvロール("一括寸法") - 1).sngバルーン_バルーン半径
            End If
        End If

        ' Only the two shaft structures are initialised. The flange structures are filled field by
        ' field, and only when a flange exists.
        Call stu左軸.Initialize()
        Call stu右軸.Initialize()

        ' Half the horizontal start margin becomes the inner margin handed to the attachments.
        ' Example: 10 gives 5.
        sng寸法開始内横余分 = CSng(sng開始横余分 * 0.5)

        ' GetInputState reports pending mouse or keyboard input, so DoEvents runs only when there
        ' is some. That lets a cancel click set gblnキャンセル. Leaving here returns False and keeps
        ' whatever was already drawn. The same check recurs between the later stages.
        Call basWinAPI.SleepWait(0)
        If basWinAPI.GetInputState() <> 0 Then System.Windows.Forms.Application.DoEvents()
        If gblnキャンセル = True Then Exit Function
        '内外判別
        If bln内部 Then
            ' The overlap diameters are where each end face stops inside a hollow roll: the bore,
            ' or the first opening's diameter on that side. Example: bore 200 and left opening 240
            ' give 240 on the left and 200 on the right.
            sng第1段目寸法被り = sng内径
            sng第2段目寸法被り = sng内径
            If bln左開先使用 Then
                sng第1段目寸法被り = sng左開先径
            End If
            If bln右開先使用 Then
                sng第2段目寸法被り = sng右開先径
            End If
            ' A hollow roll without a shaft shape takes one shaft through the bore. The left shaft
            ' is drawn as that through shaft, and the right shaft number is cleared so no second
            ' shaft is drawn.
            If Not bln軸 Then
                bln単独 = True
                lng右軸番号 = 0
            End If
        Else
            ' A solid roll has no bore, openings, flanges or pipe welds, so they are switched off
            ' here. Shafts remain and are marked as one-piece further down.
            bln左開先使用 = False
            bln右開先使用 = False
            lng左フランジ番号 = 0
            lng右フランジ番号 = 0
            sng内径 = 0
            bln溶接左パイプ = False
            bln溶接左外 = False
            bln溶接左内 = False
            bln溶接右パイプ = False
            bln溶接右外 = False
            bln溶接右内 = False
        End If

        '引数調整・補正
        If sng下巻左角の大きさ = 0 Or byt下巻 = 0 Then
            ' A rubber corner keeps its type only with rubber and a nonzero size. The next line
            ' then zeroes the size when the type is 0. Type and size are therefore always cleared
            ' together, and later code can test either one.
            byt下巻左角処理 = 0
        End If
        If byt下巻左角処理 = 0 Then sng下巻左角の大きさ = 0
        If sng下巻右角の大きさ = 0 Or byt下巻 = 0 Then
            byt下巻右角処理 = 0
        End If
        If byt下巻右角処理 = 0 Then sng下巻右角の大きさ = 0
        ' Rubber at least as long as the body covers the outer edges, so the outer corners are
        ' dropped and the outer line then starts right at the end face.
        If sng左外角の大きさ = 0 Or (byt下巻 <> 0 And sng下巻長さ >= sng長さ) Then
            byt左外角処理 = 0
        End If
        If byt左外角処理 = 0 Then sng左外角の大きさ = 0
        If sng右外角の大きさ = 0 Or (byt下巻 <> 0 And sng下巻長さ >= sng長さ) Then
            byt右外角処理 = 0
        End If
        If byt右外角処理 = 0 Then sng右外角の大きさ = 0
        ' Inner corners exist only with a bore, so a solid roll loses them even if the row stores
        ' them.
        If sng左内角の大きさ = 0 Or Not bln内部 Then
            byt左内角処理 = 0
        End If
        If byt左内角処理 = 0 Then sng左内角の大きさ = 0
        If sng右内角の大きさ = 0 Or Not bln内部 Then
            byt右内角処理 = 0
        End If
        If byt右内角処理 = 0 Then sng右内角の大きさ = 0
        ' An opening's back corner needs both a bore and that opening.
        If sng左開先奥角の大きさ = 0 Or Not bln内部 Or Not bln左開先使用 Then
            byt左開先奥角処理 = 0
        End If
        If byt左開先奥角処理 = 0 Then sng左開先奥角の大きさ = 0
        ' The second opening's corners also need the first opening, since the second opening sits
        ' behind it.
        If sng左二段目開先手前角の大きさ = 0 Or Not bln内部 Or Not bln左開先使用 Or Not bln左二段目開先使用 Then
            byt左二段目開先手前角処理 = 0
        End If
        If byt左二段目開先手前角処理 = 0 Then sng左二段目開先手前角の大きさ = 0
        If sng左二段目開先奥角の大きさ = 0 Or Not bln内部 Or Not bln左開先使用 Or Not bln左二段目開先使用 Then
            byt左二段目開先奥角処理 = 0
        End If
        If byt左二段目開先奥角処理 = 0 Then sng左二段目開先奥角の大きさ = 0
        ' The central corner sits where the bore meets the last opening on that side, so it needs
        ' the opening.
        If sng中央左角の大きさ = 0 Or Not bln内部 Or Not bln左開先使用 Then
            byt中央左角処理 = 0
        End If
        If byt中央左角処理 = 0 Then sng中央左角の大きさ = 0
        ' The right-side corners follow the same rules as the left-side ones above.
        If sng右開先奥角の大きさ = 0 Or Not bln内部 Or Not bln右開先使用 Then
            byt右開先奥角処理 = 0
        End If
        If byt右開先奥角処理 = 0 Then sng右開先奥角の大きさ = 0
        If sng右二段目開先手前角の大きさ = 0 Or Not bln内部 Or Not bln右開先使用 Or Not bln右二段目開先使用 Then
            byt右二段目開先手前角処理 = 0
        End If
        If byt右二段目開先手前角処理 = 0 Then sng右二段目開先手前角の大きさ = 0
        If sng右二段目開先奥角の大きさ = 0 Or Not bln内部 Or Not bln右開先使用 Or Not bln右二段目開先使用 Then
            byt右二段目開先奥角処理 = 0
        End If
        If byt右二段目開先奥角処理 = 0 Then sng右二段目開先奥角の大きさ = 0
        If sng中央右角の大きさ = 0 Or Not bln内部 Or Not bln右開先使用 Then
            byt中央右角処理 = 0
        End If
        If byt中央右角処理 = 0 Then sng中央右角の大きさ = 0
        '作図方向
        If bln基準点1 Then
            intXカウンタ = -1
        Else
            intXカウンタ = 1
        End If

        '基準点指定
        sng左基準位置 = sng基準X + intXカウンタ * stuロールチェック.sng側面基準までの幅
        ' The left reference lies the check data's side width away from the base X, on the side
        ' that the mirror chooses. Example: base 0 and width 50 give 50, or -50 when mirrored.
        sng中心Y = sng基準Y
        '短縮
        If bln短縮 Then
            ' When shortened, the body shows only 短縮長さ, and the rubber keeps its overhang beyond
            ' the body. Example: body 1000, rubber 1020 and shortened length 300 give 300 and 320,
            ' and the hidden length is 700.
            sng表示長さ = sng短縮長さ
            sng下巻表示長さ = sng短縮長さ + (sng下巻長さ - sng長さ)
            sng短縮表示終了 = sng長さ - sng短縮長さ
        Else
            ' When not shortened, both lengths are shown in full and sng短縮表示終了 stays at its
            ' default 0.
            sng表示長さ = sng長さ
            sng下巻表示長さ = sng下巻長さ
        End If
        ' All X positions from here on derive from 左基準位置 and signed offsets. Example: left
        ' reference 100 and shown length 300 give centre 250 and right reference 400 without the
        ' mirror, and -50 and -200 with it.
        sng中央位置 = sng左基準位置 + intXカウンタ * (sng表示長さ * 0.5)
        sng右基準位置 = sng左基準位置 + intXカウンタ * sng表示長さ
        '左右面位置
        sng左面位置 = sng左基準位置
        ' The face positions start at the body faces. They are moved outward by the attachment
        ' overhang once the shafts and flanges are drawn, and the baseline and shaft balloons use
        ' them.
        sng右面位置 = sng右基準位置
        ' byt下巻位置 tells the shafts and flanges how far the rubber reaches. It is 1 when the rubber
        ' matches the body length, and 2 when it is longer and equals the flanged face length from
        ' the check data. It is 0 in every other case, including no rubber.
        If byt下巻 <> 0 Then
            If sng下巻長さ = sng長さ Then
                byt下巻位置 = 1
            ElseIf sng下巻長さ > sng長さ And sng下巻長さ = stuロールチェック.sng鍔付き面長 Then
                byt下巻位置 = 2
            Else
                byt下巻位置 = 0
            End If
        Else
            byt下巻位置 = 0
        End If
        ' bln付属有り is True when any flange or shaft is attached. In a hollow roll it shortens the
        ' end face and opening back lines so they stop at the step where the attachment fits,
        ' instead of running through the bore.
        If lng左フランジ番号 = 0 And lng左軸番号 = 0 And lng右フランジ番号 = 0 And lng右軸番号 = 0 Then
            bln付属有り = False
        Else
            bln付属有り = True
        End If
        If lng左軸番号 > 0 Then
            '左軸ロール寸法
            stu左軸.sngロール外径 = sng外径
            stu左軸.sngロール内径 = sng内径
            stu左軸.blnロール開先使用 = bln左開先使用
            stu左軸.sngロール開先径 = sng左開先径
            stu左軸.sngロール開先長さ = sng左開先長さ
            stu左軸.blnロール二段目開先使用 = bln左二段目開先使用
            stu左軸.sngロール二段目開先径 = sng左二段目開先径
            stu左軸.sngロール二段目開先長さ = sng左二段目開先長さ
            stu左軸.sngロール最大径 = stuロールチェック.sng最大径
            stu左軸.strエラー場所 = stuロールチェック.strエラー場所
            ' The side label 左 is passed along with the error location taken from the check data.
            stu左軸.strエラー付加 = "左"
            ' bln付属出力 True lets the shaft draw itself. Its dimension and baseline output follow
            ' the roll's own switches.
            stu左軸.bln付属出力 = True
            stu左軸.bln付属寸法出力 = bln寸法使用
            stu左軸.bln付属基準線出力 = bln基準線使用
            stu左軸.sng付属基準線余分長さ = sng余分長さ
            stu左軸.sng寸法開始縦余分 = sng開始縦余分
            stu左軸.sng寸法開始横余分 = sng開始横余分
            ' Both the full and the halved horizontal start margins are passed on.
            stu左軸.sng寸法開始内横余分 = sng寸法開始内横余分
            stu左軸.sng寸法間余分 = sng間余分
            stu左軸.sng短縮線幅 = stu短縮線.sng短縮線_幅
            stu左軸.sng断面線幅 = stu短縮線.sng断面曲線_幅
            stu左軸.sng断面線余分 = stu短縮線.sng断面曲線_余分長さ
            ' Each attachment is told which screen side it sits on, so under the mirror the roll's
            ' left shaft is flagged as not left. The right shaft below gets the opposite flag.
            If bln基準点1 Then
                stu左軸.bln左軸 = False
            Else
                stu左軸.bln左軸 = True
            End If
            stu左軸.blnバルーン使用 = blnバルーン使用
            stu左軸.sng上項目寸法位置 = stuロールチェック.sng左軸上項目寸法位置
            stu左軸.sng上小計寸法位置 = stuロールチェック.sng左軸上小計寸法位置
            stu左軸.sng下小計寸法位置 = stuロールチェック.sng左軸下小計寸法位置
            stu左軸.sng下項目寸法位置 = stuロールチェック.sng左軸下項目寸法位置
            ' The rubber reach code and the rubber diameter let the shaft take the rubber near the
            ' face into account.
            stu左軸.bytゴム巻位置 = byt下巻位置
            stu左軸.sngゴム巻径 = sng巻径
            stu左軸.blnシャフト = bln単独
            ' With a flange, the shaft's dimensions skip a band around the flange's outer
            ' dimension. Example: shaft offset 50, flange offset 20, outer correction 10, gap
            ' margin 5, text offset 1 and text size 3.5. The band starts at 50 - 20 - 10 - 5 -
            ' 2.25 = 12.75 and ends at 50 - 20 + 5 + 2.25 = 37.25. A zero correction means no
            ' band.
            If lng左フランジ番号 > 0 Then
                ' With a flange in place, the shaft does not fit into the bore itself.
                stu左軸.blnハメ使用 = False
                stu左軸.blnフランジ有り = True
                If stuロールチェック.sng左フランジ外寸法補正 = 0 Then
                    '左軸フランジ外寸法補正がゼロならば寸法回避なし
                    stu左軸.sng寸法回避開始幅 = 0
                    stu左軸.sng寸法回避終了幅 = 0
                Else
                    '寸法間余分回避
                    stu左軸.sng寸法回避開始幅 = stuロールチェック.sng左軸横補正 - stuロールチェック.sng左フランジ横補正 - stuロールチェック.sng左フランジ外寸法補正 - sng間余分
                    stu左軸.sng寸法回避終了幅 = stuロールチェック.sng左軸横補正 - stuロールチェック.sng左フランジ横補正 + sng間余分
                    stu左軸.sng寸法回避開始幅 = stu左軸.sng寸法回避開始幅 - (stu寸法.sng文字オフセット + stu寸法.sng文字サイズ) * 0.5
                    stu左軸.sng寸法回避終了幅 = stu左軸.sng寸法回避終了幅 + (stu寸法.sng文字オフセット + stu寸法.sng文字サイズ) * 0.5
                End If
            Else
                ' Without a flange, the shaft fits into the bore only in a hollow roll; a solid
                ' roll is marked one-piece on the next line.
                stu左軸.blnハメ使用 = bln内部
                stu左軸.blnフランジ有り = False
            End If
            ' A shaft on a solid roll is marked one-piece, and a shaft on a hollow roll is not.
            stu左軸.bln一体成型 = Not bln内部
            ' 先端径, 根元径, 全長 and the other values read from stu左軸 after this call are not set in
            ' this function, so this check must run before them. A failed check leaves with False.
            bln有効 = 軸チェック(lng左軸番号, stu左軸)
            If bln有効 = False Then
                Exit Function
            End If
            ' Without a flange, the shaft length dimension reaches to the rubber or outer diameter
            ' when the shaft sits flush with the face (offset 0). Otherwise it reaches to the
            ' shaft's own tip diameter.
            If lng左フランジ番号 = 0 Then
                If stuロールチェック.sng左軸横補正 = 0 Then
                    If byt下巻 <> 0 Then
                        stu左軸.sng長さ寸法用最先端径 = sng巻径
                    Else
                        stu左軸.sng長さ寸法用最先端径 = sng外径
                    End If
                Else
                    stu左軸.sng長さ寸法用最先端径 = stu左軸.sng先端径
                End If
                stu左軸.sng長さ寸法用最根元径 = stu左軸.sng根元径
            End If
        End If

        Call basWinAPI.SleepWait(0)
        If basWinAPI.GetInputState() <> 0 Then System.Windows.Forms.Application.DoEvents()
        If gblnキャンセル = True Then Exit Function
        ' The left flange is set up only after the left shaft's check, so the shaft values it
        ' needs below are already set.
        If lng左フランジ番号 > 0 Then
            stu左フランジ.sngロール外径 = sng外径
            stu左フランジ.sngロール内径 = sng内径
            stu左フランジ.blnロール開先使用 = bln左開先使用
            stu左フランジ.sngロール開先径 = sng左開先径
            stu左フランジ.sngロール開先長さ = sng左開先長さ
            stu左フランジ.blnロール二段目開先使用 = bln左二段目開先使用
            stu左フランジ.sngロール二段目開先径 = sng左二段目開先径
            stu左フランジ.sngロール二段目開先長さ = sng左二段目開先長さ
            stu左フランジ.sngロール最大径 = stuロールチェック.sng最大径
            stu左フランジ.strエラー場所 = stuロールチェック.strエラー場所
            stu左フランジ.strエラー付加 = "左"
            stu左フランジ.bln付属出力 = True
            stu左フランジ.bln付属寸法出力 = bln寸法使用
            stu左フランジ.bln付属基準線出力 = bln基準線使用
            stu左フランジ.sng付属基準線余分長さ = sng余分長さ
            stu左フランジ.sng寸法開始縦余分 = sng開始縦余分
            stu左フランジ.sng寸法開始横余分 = sng開始横余分
            stu左フランジ.sng寸法開始内横余分 = sng寸法開始内横余分
            stu左フランジ.sng寸法間余分 = sng間余分
            If bln基準点1 Then
                stu左フランジ.bln左フランジ = False
            Else
                stu左フランジ.bln左フランジ = True
            End If
            '軸情報
            If lng左軸番号 = 0 Or bln単独 Then
                stu左フランジ.bln軸有り = False
            Else
                stu左フランジ.bln軸有り = True
            End If
            ' This check must come before the position fields below are filled and before フランジ出力
            ' runs. The flange values copied to the shaft afterwards (全長, 外径, 開先幅 and others) are
            ' not set in this function.
            bln有効 = フランジチェック(lng左フランジ番号, stu左フランジ)
            If bln有効 = False Then
                Exit Function
            End If
            ' These flange dimension positions come from the check data. They are set after the
            ' flange check and just before the flange is drawn.
            stu左フランジ.sng上鍔長さ寸法位置 = stuロールチェック.sngフランジ上鍔長さ寸法位置
            stu左フランジ.sng上余り長さ寸法位置 = stuロールチェック.sng左フランジ上余り長さ寸法位置
            stu左フランジ.sng上項目寸法位置 = stuロールチェック.sng左フランジ上項目寸法位置
            stu左フランジ.sng下項目寸法位置 = stuロールチェック.sngフランジ下項目寸法位置
            stu左フランジ.sng内寸法補正 = stuロールチェック.sng左フランジ内寸法補正
            stu左フランジ.sng端面軸径 = stuロールチェック.sng左フランジ軸径
            stu左フランジ.sng内径寸法位置 = stuロールチェック.sng左フランジ内径寸法位置
            stu左フランジ.sng2段目内径寸法位置 = stuロールチェック.sng左フランジ2段目内径寸法位置
            stu左フランジ.sng中繰り径寸法位置 = stuロールチェック.sng左フランジ中繰り径寸法位置
            stu左フランジ.bytゴム巻位置 = byt下巻位置
            stu左フランジ.sngゴム巻径 = sng巻径
            If lng左軸番号 > 0 Then
                ' With both a flange and a shaft, the length dimension's tip diameter follows
                ' where they sit. Both flush with the face take the rubber or outer diameter.
                ' Equal offsets take the flange's largest diameter. Different offsets take the
                ' shaft's own tip.
                If stuロールチェック.sng左軸横補正 = 0 And _
                    stuロールチェック.sng左フランジ横補正 = 0 Then
                    If byt下巻 <> 0 Then
                        '軸とフランジ同位置でゴム巻きあるときは巻径
                        stu左軸.sng長さ寸法用最先端径 = sng巻径
                    Else
                        stu左軸.sng長さ寸法用最先端径 = sng外径
                    End If
                ElseIf stuロールチェック.sng左軸横補正 = stuロールチェック.sng左フランジ横補正 Then
                    stu左軸.sng長さ寸法用最先端径 = stu左フランジ.sng最大径
                Else
                    '軸とフランジ異位置なら軸の位置
                    stu左軸.sng長さ寸法用最先端径 = stu左軸.sng先端径
                End If
                ' When shaft and flange end at the same distance from the face, the length
                ' dimension's root uses the flange outer diameter. Example: shaft offset 30 with
                ' length 130, and flange offset 10 with length 110, both end at 100.
                If -stuロールチェック.sng左軸横補正 + stu左軸.sng全長 = -stuロールチェック.sng左フランジ横補正 + stu左フランジ.sng全長 Then
                    stu左軸.sng長さ寸法用最根元径 = stu左フランジ.sng外径
                Else
                    stu左軸.sng長さ寸法用最根元径 = stu左軸.sng根元径
                End If
            End If
            ' The flange origin moves outward from the face by its offset, so a positive offset
            ' places it outside the body.
            bln有効 = フランジ出力(LthWnd, sng左基準位置 - intXカウンタ * stuロールチェック.sng左フランジ横補正, sng中心Y, lng左フランジ番号, stu左フランジ)
            If bln有効 = False Then
                Exit Function
            End If
            If lng左軸番号 > 0 Then
                ' The 31 per-step suppress flags (0 to 30) and the flange sizes are copied only
                ' after the flange is drawn, for the shaft to place its own dimensions.
                For j = 0 To 30
                    stu左軸.bln径寸法無し(j) = stuロールチェック.bln左軸径寸法無し(j)
                    stu左軸.bln幅寸法無し(j) = stuロールチェック.bln左軸幅寸法無し(j)
                Next
                ' The flange's length, diameters, opening width and bore values go to the shaft.
                ' The shaft can then place its dimensions around the flange.
                stu左軸.sngフランジ全長 = stu左フランジ.sng全長
                stu左軸.sngフランジ外径 = stu左フランジ.sng外径
                stu左軸.sngフランジ開先幅 = stu左フランジ.sng開先幅
                stu左軸.sngフランジ開先最大径 = stu左フランジ.sng開先最大径
                stu左軸.sngフランジ中繰りまでの幅 = stu左フランジ.sng中繰りまでの幅
                stu左軸.sngフランジ中繰り最大径 = stu左フランジ.sng中繰り最大径
                ' The suppress flags for the shaft's subtotal and item dimensions are copied here.
                ' Without a flange, only the upper subtotal flag is set, later in the overhang
                ' step.
                stu左軸.bln上小計寸法無し = stuロールチェック.bln左軸上小計寸法無し
                stu左軸.bln下項目寸法無し = stuロールチェック.bln左軸下項目寸法無し
                stu左軸.bln下小計寸法無し = stuロールチェック.bln左軸下小計寸法無し
                stu左軸.blnハメ位置幅寸法無し = stuロールチェック.bln左軸ハメ位置幅寸法無し
            End If
        End If

        Call basWinAPI.SleepWait(0)
        If basWinAPI.GetInputState() <> 0 Then System.Windows.Forms.Application.DoEvents()
        If gblnキャンセル = True Then Exit Function
        'ﾛｰﾙ右軸位置
        If lng右軸番号 > 0 Then
            '右軸ロール寸法
            stu右軸.sngロール外径 = sng外径
            stu右軸.sngロール内径 = sng内径
            stu右軸.blnロール開先使用 = bln右開先使用
            stu右軸.sngロール開先径 = sng右開先径
            stu右軸.sngロール開先長さ = sng右開先長さ
            stu右軸.blnロール二段目開先使用 = bln右二段目開先使用
            stu右軸.sngロール二段目開先径 = sng右二段目開先径
            stu右軸.sngロール二段目開先長さ = sng右二段目開先長さ
            stu右軸.sngロール最大径 = stuロールチェック.sng最大径
            stu右軸.strエラー場所 = stuロールチェック.strエラー場所
            stu右軸.strエラー付加 = "右"
            stu右軸.bln付属出力 = True
            stu右軸.bln付属寸法出力 = bln寸法使用
            stu右軸.bln付属基準線出力 = bln基準線使用
            stu右軸.sng付属基準線余分長さ = sng余分長さ
            stu右軸.sng寸法開始縦余分 = sng開始縦余分
            stu右軸.sng寸法開始横余分 = sng開始横余分
            stu右軸.sng寸法開始内横余分 = sng寸法開始内横余分
            stu右軸.sng寸法間余分 = sng間余分
            stu右軸.sng短縮線幅 = stu短縮線.sng短縮線_幅
            stu右軸.sng断面線幅 = stu短縮線.sng断面曲線_幅
            stu右軸.sng断面線余分 = stu短縮線.sng断面曲線_余分長さ
            If bln基準点1 Then
                ' This flag is the reverse of the left shaft's, because under the mirror the right
                ' shaft sits on the screen's left.
                stu右軸.bln左軸 = True
            Else
                stu右軸.bln左軸 = False
            End If
            stu右軸.blnバルーン使用 = blnバルーン使用
            stu右軸.sng上項目寸法位置 = stuロールチェック.sng右軸上項目寸法位置
            stu右軸.sng上小計寸法位置 = stuロールチェック.sng右軸上小計寸法位置
            stu右軸.sng下小計寸法位置 = stuロールチェック.sng右軸下小計寸法位置
            stu右軸.sng下項目寸法位置 = stuロールチェック.sng右軸下項目寸法位置
            stu右軸.bytゴム巻位置 = byt下巻位置
            stu右軸.sngゴム巻径 = sng巻径
            ' Only the left shaft can be the through shaft, so the right one is never flagged as
            ' such.
            stu右軸.blnシャフト = False
            If lng右フランジ番号 > 0 Then
                stu右軸.blnハメ使用 = False
                stu右軸.blnフランジ有り = True
                If stuロールチェック.sng右フランジ外寸法補正 = 0 Then
                    '右軸フランジ外寸法補正がゼロならば寸法回避なし
                    stu右軸.sng寸法回避開始幅 = 0
                    stu右軸.sng寸法回避終了幅 = 0
                Else
                    '寸法間余分回避
                    stu右軸.sng寸法回避開始幅 = stuロールチェック.sng右軸横補正 - stuロールチェック.sng右フランジ横補正 - stuロールチェック.sng右フランジ外寸法補正 - sng間余分
                    stu右軸.sng寸法回避終了幅 = stuロールチェック.sng右軸横補正 - stuロールチェック.sng右フランジ横補正 + sng間余分
                    stu右軸.sng寸法回避開始幅 = stu右軸.sng寸法回避開始幅 - (stu寸法.sng文字オフセット + stu寸法.sng文字サイズ) * 0.5
                    stu右軸.sng寸法回避終了幅 = stu右軸.sng寸法回避終了幅 + (stu寸法.sng文字オフセット + stu寸法.sng文字サイズ) * 0.5
                End If
            Else
                stu右軸.blnハメ使用 = bln内部
                stu右軸.blnフランジ有り = False
            End If
            stu右軸.bln一体成型 = Not bln内部
            ' A failed right shaft check leaves with False, and anything on the left side may
            ' already be drawn.
            bln有効 = 軸チェック(lng右軸番号, stu右軸)
            If bln有効 = False Then
                Exit Function
            End If
            ' Without a right flange, the right shaft's length dimension diameters follow the same
            ' rule as on the left.
            If lng右フランジ番号 = 0 Then
                If stuロールチェック.sng右軸横補正 = 0 Then
                    If byt下巻 <> 0 Then
                        stu右軸.sng長さ寸法用最先端径 = sng巻径
                    Else
                        stu右軸.sng長さ寸法用最先端径 = sng外径
                    End If
                Else
                    stu右軸.sng長さ寸法用最先端径 = stu右軸.sng先端径
                End If
                stu右軸.sng長さ寸法用最根元径 = stu右軸.sng根元径
            End If
        End If

        Call basWinAPI.SleepWait(0)
        If basWinAPI.GetInputState() <> 0 Then System.Windows.Forms.Application.DoEvents()
        If gblnキャンセル = True Then Exit Function
        ' The right flange block mirrors the left flange block field for field.
        If lng右フランジ番号 > 0 Then
            '右フランジロール寸法
            stu右フランジ.sngロール外径 = sng外径
            stu右フランジ.sngロール内径 = sng内径
            stu右フランジ.blnロール開先使用 = bln右開先使用
            stu右フランジ.sngロール開先径 = sng右開先径
            stu右フランジ.sngロール開先長さ = sng右開先長さ
            stu右フランジ.blnロール二段目開先使用 = bln右二段目開先使用
            stu右フランジ.sngロール二段目開先径 = sng右二段目開先径
            stu右フランジ.sngロール二段目開先長さ = sng右二段目開先長さ
            stu右フランジ.sngロール最大径 = stuロールチェック.sng最大径
            stu右フランジ.strエラー場所 = stuロールチェック.strエラー場所
            stu右フランジ.strエラー付加 = "右"
            stu右フランジ.bln付属出力 = True
            stu右フランジ.bln付属寸法出力 = bln寸法使用
            stu右フランジ.bln付属基準線出力 = bln基準線使用
            stu右フランジ.sng付属基準線余分長さ = sng余分長さ
            stu右フランジ.sng寸法開始縦余分 = sng開始縦余分
            stu右フランジ.sng寸法開始横余分 = sng開始横余分
            stu右フランジ.sng寸法開始内横余分 = sng寸法開始内横余分
            stu右フランジ.sng寸法間余分 = sng間余分
            If bln基準点1 Then
                ' This flag is also reversed: under the mirror, the right flange is flagged as the
                ' left one.
                stu右フランジ.bln左フランジ = True
            Else
                stu右フランジ.bln左フランジ = False
            End If
            '軸情報
            If lng右軸番号 = 0 Or bln単独 Then
                stu右フランジ.bln軸有り = False
            Else
                stu右フランジ.bln軸有り = True
            End If
            ' The right flange check must succeed before its position fields are set and before it
            ' is drawn.
            bln有効 = フランジチェック(lng右フランジ番号, stu右フランジ)
            If bln有効 = False Then
                Exit Function
            End If
            stu右フランジ.sng上鍔長さ寸法位置 = stuロールチェック.sngフランジ上鍔長さ寸法位置
            stu右フランジ.sng上余り長さ寸法位置 = stuロールチェック.sng右フランジ上余り長さ寸法位置
            stu右フランジ.sng上項目寸法位置 = stuロールチェック.sng右フランジ上項目寸法位置
            stu右フランジ.sng下項目寸法位置 = stuロールチェック.sngフランジ下項目寸法位置
            stu右フランジ.sng内寸法補正 = stuロールチェック.sng右フランジ内寸法補正
            stu右フランジ.sng端面軸径 = stuロールチェック.sng右フランジ軸径
            stu右フランジ.sng内径寸法位置 = stuロールチェック.sng右フランジ内径寸法位置
            stu右フランジ.sng2段目内径寸法位置 = stuロールチェック.sng右フランジ2段目内径寸法位置
            stu右フランジ.sng中繰り径寸法位置 = stuロールチェック.sng右フランジ中繰り径寸法位置
            stu右フランジ.bytゴム巻位置 = byt下巻位置
            stu右フランジ.sngゴム巻径 = sng巻径
            ' The tip and root diameters for the right shaft's length dimension follow the same
            ' three cases as on the left.
            If lng右軸番号 > 0 Then
                If stuロールチェック.sng右軸横補正 = 0 And _
                    stuロールチェック.sng右フランジ横補正 = 0 Then
                    If byt下巻 <> 0 Then
                        '軸とフランジ同位置でゴム巻きあるときは巻径
                        stu右軸.sng長さ寸法用最先端径 = sng巻径
                    Else
                        stu右軸.sng長さ寸法用最先端径 = sng外径
                    End If
                ElseIf stuロールチェック.sng右軸横補正 = stuロールチェック.sng右フランジ横補正 Then
                    stu右軸.sng長さ寸法用最先端径 = stu右フランジ.sng最大径
                Else
                    '軸とフランジ異位置なら軸の位置
                    stu右軸.sng長さ寸法用最先端径 = stu右軸.sng先端径
                End If
                If -stuロールチェック.sng右軸横補正 + stu右軸.sng全長 = -stuロールチェック.sng右フランジ横補正 + stu右フランジ.sng全長 Then
                    stu右軸.sng長さ寸法用最根元径 = stu右フランジ.sng外径
                Else
                    stu右軸.sng長さ寸法用最根元径 = stu右軸.sng根元径
                End If
            End If
            ' This mirrors the left flange: the right flange origin moves outward on the right
            ' side by its offset.
            bln有効 = フランジ出力(LthWnd, sng右基準位置 + intXカウンタ * stuロールチェック.sng右フランジ横補正, sng中心Y, lng右フランジ番号, stu右フランジ)
            If bln有効 = False Then
                Exit Function
            End If
            ' As on the left, these copies run only after the right flange has been drawn.
            If lng右軸番号 > 0 Then
                For j = 0 To 30
                    stu右軸.bln径寸法無し(j) = stuロールチェック.bln右軸径寸法無し(j)
                    stu右軸.bln幅寸法無し(j) = stuロールチェック.bln右軸幅寸法無し(j)
                Next
                stu右軸.sngフランジ全長 = stu右フランジ.sng全長
                stu右軸.sngフランジ外径 = stu右フランジ.sng外径
                stu右軸.sngフランジ開先幅 = stu右フランジ.sng開先幅
                stu右軸.sngフランジ開先最大径 = stu右フランジ.sng開先最大径
                stu右軸.sngフランジ中繰りまでの幅 = stu右フランジ.sng中繰りまでの幅
                stu右軸.sngフランジ中繰り最大径 = stu右フランジ.sng中繰り最大径
                stu右軸.bln上小計寸法無し = stuロールチェック.bln右軸上小計寸法無し
                stu右軸.bln下項目寸法無し = stuロールチェック.bln右軸下項目寸法無し
                stu右軸.bln下小計寸法無し = stuロールチェック.bln右軸下小計寸法無し
                stu右軸.blnハメ位置幅寸法無し = stuロールチェック.bln右軸ハメ位置幅寸法無し
            End If
        End If

        Call basWinAPI.SleepWait(0)
        If basWinAPI.GetInputState() <> 0 Then System.Windows.Forms.Application.DoEvents()
        If gblnキャンセル = True Then Exit Function

        'snap位置読込
        bytスナップ個数 = 0
        ' Snap-ring grooves exist only in a hollow roll. The rows are taken in 番号 order.
        If bln内部 Then
            da = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ロールスナップ WHERE 図形番号 = " & lng図形番号 & " ORDER BY 番号;", ロール寸法ｄｂ)
            ' The snap rows become a third table in AdataSet.
            da.Fill(AdataSet, "TM_ロールスナップ")
            flスナップ.Table = AdataSet.Tables("TM_ロールスナップ")
            ' The count sets how many stuSNAP entries are filled below.
            bytスナップ個数 = flスナップ.Count
            ' Snap rows go into stuSNAP by position, and stuSNAP holds indices 0 to 4, so a figure
            ' may have at most five snap rows. With no rows the count is 0 and the loop does not
            ' run.
            For j = 0 To bytスナップ個数 - 1
                drvスナップ = flスナップ(j)
                ' 基準位置 picks which diameter the groove is cut into. 基準方向 picks which end its
                ' distance is measured from.
                stuSNAP(j).byt基準位置 = drvスナップ("基準位置")
                stuSNAP(j).bln基準方向 = drvスナップ("基準方向")
                stuSNAP(j).sng距離 = drvスナップ("距離")
                ' The distance tolerance type and its upper and lower values are stored with each
                ' row.
                stuSNAP(j).byt公差 = drvスナップ("距離_公差")
                stuSNAP(j).sng上数値 = drvスナップ("距離_上数値")
                stuSNAP(j).sng下数値 = drvスナップ("距離_下数値")
                stuSNAP(j).blnスナップリング使用 = drvスナップ("スナップリング使用")
                stuSNAP(j).blnベアリング使用 = drvスナップ("ベアリング使用")
                ' A bearing is drawn only together with its snap ring.
                If stuSNAP(j).blnスナップリング使用 = False Then
                    stuSNAP(j).blnベアリング使用 = False
                End If
                '径位置基準データの読み込み
                Select Case stuSNAP(j).byt基準位置
                    ' 0 is the bore, 1 and 2 are the left first and second openings, and 3 is the
                    ' right first opening. Any other value takes the right second opening.
                    Case 0
                        stuSNAP(j).sng基準径 = sng内径
                    Case 1
                        stuSNAP(j).sng基準径 = sng左開先径
                    Case 2
                        stuSNAP(j).sng基準径 = sng左二段目開先径
                    Case 3
                        stuSNAP(j).sng基準径 = sng右開先径
                    Case Else
                        stuSNAP(j).sng基準径 = sng右二段目開先径
                End Select
                'スナップリング、ベアリングと溝幅・溝底径検索
                bln有効 = 穴用スナップ検索(stuSNAP(j).sng基準径, stuSNAP(j).sng溝底径, stuSNAP(j).sng溝底径_上数値, stuSNAP(j).sng溝底径_下数値, stuSNAP(j).sng溝幅, stuSNAP(j).sng溝幅_上数値, stuSNAP(j).sng溝幅_下数値, stuSNAP(j).sngスナップリング径, stuSNAP(j).sngスナップリング幅)
                If stuSNAP(j).blnベアリング使用 Then
                    'ベアリング名と幅寸法
                    stuSNAP(j).sngベアリング幅 = stuSNAP(j).sng距離 - stuSNAP(j).sngスナップリング幅
                    ' The bearing name and diameter fields follow the width. The diameter is later
                    ' handed to the groove drawing.
                    bln有効 = ベアリング検索(True, stuSNAP(j).sng基準径, stuSNAP(j).sngベアリング幅, stuSNAP(j).strベアリング呼び, stuSNAP(j).sngベアリング径)
                End If
            Next
        End If

        '左側の張り出し幅
        sngWc = 0
        ' The left overhang is the larger of the shaft offset and the flange offset. Example:
        ' shaft 40 and flange 10 give 40, so the left face position moves 40 outward.
        If lng左軸番号 > 0 Then
            If lng左フランジ番号 > 0 Then
                If stu左フランジ.bln鍔使用 Then
                    ' The collar diameter is copied only when the flange has a collar. The collar
                    ' flag itself is copied on the next lines either way.
                    stu左軸.sngフランジ鍔径 = stu左フランジ.sng鍔径
                End If
                stu左軸.sngフランジ端面軸径 = stuロールチェック.sng左フランジ軸径
                stu左軸.blnフランジ鍔有り = stu左フランジ.bln鍔使用
                stu左軸.sngフランジまでの距離 = stuロールチェック.sng左軸からフランジ横補正
            Else
                ' Without a flange, the shaft takes the collar-fit flag and the upper subtotal
                ' flag straight from the check data.
                stu左軸.bln鍔適合 = stuロールチェック.bln鍔付き
                stu左軸.bln上小計寸法無し = stuロールチェック.bln左軸上小計寸法無し
            End If
            ' The shaft's outside fit length equals its offset from the face.
            stu左軸.sngハメ外長 = stuロールチェック.sng左軸横補正
            ' A through shaft needs the distance to the far end face, which is its offset plus the
            ' body length. It also needs the right flange's data so it can show that flange.
            If bln単独 Then
                stu左軸.sngシャフト逆端面距離 = stuロールチェック.sng左軸横補正 + sng長さ
                stu左軸.sngシャフト中央径寸法位置 = stuロールチェック.sngシャフト中央径寸法位置
                '逆フランジ有り時表示
                If lng右フランジ番号 > 0 Then
                    stu左軸.bln逆フランジ有り = True
                    ' The reverse flange lies beyond the far face by the right flange offset.
                    ' Example: far face at 1040 and offset 10 give 1050.
                    stu左軸.sngシャフト逆フランジまでの距離 = stu左軸.sngシャフト逆端面距離 + stuロールチェック.sng右フランジ横補正
                    stu左軸.bln逆フランジ鍔有り = stu右フランジ.bln鍔使用
                    stu左軸.sng逆フランジ外径 = stu右フランジ.sng外径
                    stu左軸.sng逆フランジ鍔径 = stu右フランジ.sng鍔径
                Else
                    stu左軸.bln逆フランジ有り = False
                End If
                ' The through shaft gets its own break window, in its own coordinates. Example:
                ' offset 40, length 1000 and shortened length 300 give a break from 190 to 890.
                If bln短縮 Then
                    stu左軸.bln短縮表示 = True
                    stu左軸.sng短縮表示開始 = stuロールチェック.sng左軸横補正 + sng短縮長さ * 0.5
                    stu左軸.sng短縮表示終了 = stu左軸.sng短縮表示開始 + (sng長さ - sng短縮長さ)
                    stu左軸.sng短縮線幅 = stu短縮線.sng短縮線_幅
                    stu左軸.sng断面線幅 = stu短縮線.sng断面曲線_幅
                    stu左軸.sng断面線余分 = stu短縮線.sng断面曲線_余分長さ
                End If
            End If

            ' 軸出力
            bln有効 = 軸出力(LthWnd, sng左基準位置 - intXカウンタ * stuロールチェック.sng左軸横補正, sng中心Y, lng左軸番号, stu左軸)
            ' A failed shaft output leaves with False, and the left flange may already have been
            ' drawn.
            If bln有効 = False Then
                Exit Function
            End If
            If sngWc < stuロールチェック.sng左軸横補正 Then
                sngWc = stuロールチェック.sng左軸横補正
            End If
        End If
        If lng左フランジ番号 > 0 Then
            If sngWc < stuロールチェック.sng左フランジ横補正 Then
                sngWc = stuロールチェック.sng左フランジ横補正
            End If
        End If
        ' The left face position now marks the outermost left point of the roll and its
        ' attachments.
        sng左面位置 = sng左面位置 - intXカウンタ * sngWc

        Call basWinAPI.SleepWait(0)
        If basWinAPI.GetInputState() <> 0 Then System.Windows.Forms.Application.DoEvents()
        If gblnキャンセル = True Then Exit Function
        '右側の張り出し幅
        sngWc = 0
        ' For a through shaft, the right overhang is whatever part of the shaft lies beyond the
        ' body. Example: shaft length 1100, offset 40 and body 1000 give 60. The right shaft
        ' number was cleared, so no right shaft is drawn.
        If bln単独 Then
            If sngWc < stu左軸.sng全長 - stuロールチェック.sng左軸横補正 - sng長さ Then
                sngWc = stu左軸.sng全長 - stuロールチェック.sng左軸横補正 - sng長さ
            End If
        ElseIf lng右軸番号 > 0 Then
            ' The right shaft block has no through-shaft case, because bln単独 took the branch
            ' above.
            If lng右フランジ番号 > 0 Then
                If stu右フランジ.bln鍔使用 Then
                    stu右軸.sngフランジ鍔径 = stu右フランジ.sng鍔径
                End If
                stu右軸.sngフランジ端面軸径 = stuロールチェック.sng右フランジ軸径
                stu右軸.blnフランジ鍔有り = stu右フランジ.bln鍔使用
                stu右軸.sngフランジまでの距離 = stuロールチェック.sng右軸からフランジ横補正
                stu右軸.sngハメ外長 = stuロールチェック.sng右軸横補正
            Else
                stu右軸.bln鍔適合 = stuロールチェック.bln鍔付き
                stu右軸.bln上小計寸法無し = stuロールチェック.bln右軸上小計寸法無し
            End If
            ' The right shaft's origin moves outward from the right face by its offset.
            bln有効 = 軸出力(LthWnd, sng右基準位置 + intXカウンタ * stuロールチェック.sng右軸横補正, sng中心Y, lng右軸番号, stu右軸)
            If bln有効 = False Then
                Exit Function
            End If
            If sngWc < stuロールチェック.sng右軸横補正 Then
                sngWc = stuロールチェック.sng右軸横補正
            End If
        End If
        If lng右フランジ番号 > 0 Then
            If sngWc < stuロールチェック.sng右フランジ横補正 Then
                sngWc = stuロールチェック.sng右フランジ横補正
            End If
        End If
        ' The right face position moves outward by the right overhang, mirroring the left side.
        sng右面位置 = sng右面位置 + intXカウンタ * sngWc

        Call basWinAPI.SleepWait(0)
        If basWinAPI.GetInputState() <> 0 Then System.Windows.Forms.Application.DoEvents()
        If gblnキャンセル = True Then Exit Function

        ' vbCr acts as Enter in the command line, and the trailing empty Enter finishes the
        ' command. Layer and linetype scale are set before any geometry, so every line below lands
        ' on the figure layer.
        If gstuオプション.bln図形線レイヤー使用 = True Then
            strMSG = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
            Call MSG送信(LthWnd, strMSG)
            ' CELTSCALE sets the linetype scale for new objects and is written with at most four
            ' decimals.
            strMSG = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
            Call MSG送信(LthWnd, strMSG)
        End If

        '基準線作図
        If bln基準線使用 Then
            ' With a left shaft, the baseline starts 余分長さ past the shaft's outer end. Example:
            ' reference 100, offset 40 and margin 5 give 55.
            If lng左軸番号 > 0 Then
                sngWa = sng左基準位置 - intXカウンタ * (stuロールチェック.sng左軸横補正 + sng余分長さ)
            Else
                ' Without a left shaft, it starts 余分長さ past the left face position, which already
                ' includes any flange overhang.
                sngWa = sng左面位置 - intXカウンタ * sng余分長さ
            End If
            If bln単独 Then
                ' For a through shaft, the right end is the left reference plus (shaft length -
                ' offset + 余分長さ), less the hidden length when shortened. Example: reference 0,
                ' offset 40, shaft 1100 and margin 5 give 1065. Shortening the body from 1000 to
                ' 300 brings it to 365.
                sngWb = sng左基準位置 - intXカウンタ * (stuロールチェック.sng左軸横補正 - stu左軸.sng全長 - sng余分長さ)
                If bln短縮 Then
                    sngWb = sngWb - intXカウンタ * (sng長さ - sng短縮長さ)
                End If
            ElseIf lng右軸番号 > 0 Then
                ' A right shaft ends the baseline 余分長さ past its outer end, mirroring the left
                ' side.
                sngWb = sng右基準位置 + intXカウンタ * (stuロールチェック.sng右軸横補正 + sng余分長さ)
            Else
                sngWb = sng右面位置 + intXカウンタ * sng余分長さ
            End If
            ' The baseline runs horizontally along the axis at sng中心Y.
            Call 基準線出力(LthWnd, 0, sngWa, sng中心Y, sngWb, sng中心Y, 0, 0)
        End If

        '短縮線
        If bln短縮 Then
            ' The break lines sit symmetrically about the centre, so this ± needs no intXカウンタ.
            ' They overshoot the outermost radius (the rubber when present) by 短縮線_余分長さ.
            sngWa = sng中央位置 - stu短縮線.sng短縮線_幅 * 0.5
            sngWb = sng中央位置 + stu短縮線.sng短縮線_幅 * 0.5
            If byt下巻 <> 0 Then
                ' The break lines reach half the rubber diameter when there is rubber, otherwise
                ' half the outer diameter, plus the overshoot.
                sngYa = sng巻径 * 0.5 + stu短縮線.sng短縮線_余分長さ
            Else
                sngYa = sng外径 * 0.5 + stu短縮線.sng短縮線_余分長さ
            End If
            sngYb = sng中心Y - sngYa
            sngYa = sng中心Y + sngYa
            ' Two vertical break lines are drawn, one on each edge of the gap.
            Call 短縮線出力(LthWnd, 0, sngWa, sngYa, sngWa, sngYb)
            Call 短縮線出力(LthWnd, 0, sngWb, sngYa, sngWb, sngYb)
        End If

        '外径線
        sngWa = sng左基準位置 + intXカウンタ * sng左外角の大きさ
        ' When shortened, the left part of the outer line stops at the left edge of the break gap.
        ' Otherwise it runs on to the start of the right outer corner.
        If bln短縮 Then
            sngWb = sng中央位置 - intXカウンタ * (stu短縮線.sng短縮線_幅 * 0.5)
        Else
            sngWb = sng右基準位置 - intXカウンタ * sng右外角の大きさ
        End If
        sngYa = sng外径 * 0.5
        ' Equal ends would give a zero-length line, so that line is skipped.
        If sngWa <> sngWb Then
            ' Each LINE command gets a start point, an end point and an empty Enter. The top line
            ' comes first, and the bottom line mirrors it about the axis.
            strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & sng中心Y + sngYa & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
            Call MSG送信(LthWnd, strMSG)
            strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
            Call MSG送信(LthWnd, strMSG)
        End If
        ' The right part of a shortened outer line runs from the right corner back to the right
        ' edge of the gap.
        If bln短縮 Then
            sngWa = sng右基準位置 - intXカウンタ * sng右外角の大きさ
            sngWb = sng中央位置 + intXカウンタ * (stu短縮線.sng短縮線_幅 * 0.5)
            If sngWa <> sngWb Then
                strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
                Call MSG送信(LthWnd, strMSG)
                strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                Call MSG送信(LthWnd, strMSG)
            End If
        End If
        '左端面線
        sngYa = sng外径 * 0.5 - sng左外角の大きさ
        ' A solid roll, or a hollow roll with nothing attached, gets a full end face across the
        ' axis. Otherwise the face runs only from the corner down to the left overlap diameter,
        ' and nothing is drawn when those heights coincide.
        If Not bln内部 Or Not bln付属有り Then
            strMSG = "_LINE" & vbCr & sng左基準位置.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sng左基準位置.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
            Call MSG送信(LthWnd, strMSG)
        Else
            ' With something attached to a hollow roll, the face stops at the left overlap radius.
            sngYb = sng第1段目寸法被り * 0.5
            If sngYa <> sngYb Then
                strMSG = "_LINE" & vbCr & sng左基準位置.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sng左基準位置.ToString("0.####") & "," & (sng中心Y + sngYb).ToString("0.####") & vbCr & vbCr
                Call MSG送信(LthWnd, strMSG)
                strMSG = "_LINE" & vbCr & sng左基準位置.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sng左基準位置.ToString("0.####") & "," & (sng中心Y - sngYb).ToString("0.####") & vbCr & vbCr
                Call MSG送信(LthWnd, strMSG)
            End If
        End If
        '右端面線
        sngYa = sng外径 * 0.5 - sng右外角の大きさ
        ' Same as the left face, using the right overlap diameter.
        If Not bln内部 Or Not bln付属有り Then
            strMSG = "_LINE" & vbCr & sng右基準位置.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sng右基準位置.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
            Call MSG送信(LthWnd, strMSG)
        Else
            ' The right face stops at the right overlap radius.
            sngYb = sng第2段目寸法被り * 0.5
            If sngYa <> sngYb Then
                strMSG = "_LINE" & vbCr & sng右基準位置.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sng右基準位置.ToString("0.####") & "," & (sng中心Y + sngYb).ToString("0.####") & vbCr & vbCr
                Call MSG送信(LthWnd, strMSG)
                strMSG = "_LINE" & vbCr & sng右基準位置.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sng右基準位置.ToString("0.####") & "," & (sng中心Y - sngYb).ToString("0.####") & vbCr & vbCr
                Call MSG送信(LthWnd, strMSG)
            End If
        End If
        '左外角
        If byt左外角処理 > 0 Then
            ' Wa is the face X and Wb is one corner size inward. Yb is the outer radius and Ya is
            ' one corner size below it.
            sngWa = sng左基準位置
            sngWb = sngWa + intXカウンタ * sng左外角の大きさ
            sngYb = sng外径 * 0.5
            sngYa = sngYb - sng左外角の大きさ
            ' Corner type 1 is a straight chamfer from the face to the outer line; any other
            ' nonzero type is drawn rounded. Type 0 never reaches here, because type and size were
            ' cleared together above.
            If byt左外角処理 = 1 Then
                ' The chamfer runs from the face at height Ya to the outer line at Wb, once above
                ' the axis and once below it.
                strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYb).ToString("0.####") & vbCr & vbCr
                Call MSG送信(LthWnd, strMSG)
                strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & sng中心Y - sngYa & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYb).ToString("0.####") & vbCr & vbCr
                Call MSG送信(LthWnd, strMSG)
            Else
                ' For a rounded corner the centre lies one corner size in from both the end face
                ' and the outer line, so the radius equals the corner size. Example: outer
                ' diameter 300 and size 5 put the centre 5 in from the face at height 145. The arc
                ' then runs from height 145 on the face to 150 on the outer line.
                sng円弧X = sngWb
                sng円弧上Y = sng中心Y + sngYa
                sng円弧下Y = sng中心Y - sngYa
                ' The arc command with the C option reads a centre, a start point and an end
                ' point, and sweeps counterclockwise from start to end. When bln基準点1 mirrors the
                ' drawing, the wanted quarter turns the other way, so start and end are swapped
                ' here. Swapping them the wrong way draws the other three quarters of the circle.
                ' Every rounded corner below follows this same rule.
                If bln基準点1 Then
                    sng始点X = sngWa
                    sng始点Y = sng中心Y + sngYa
                    sng終点X = sngWb
                    sng終点Y = sng中心Y + sngYb
                Else
                    sng始点X = sngWb
                    sng始点Y = sng中心Y + sngYb
                    sng終点X = sngWa
                    sng終点Y = sng中心Y + sngYa
                End If
                ' The upper arc is centred at Wb, at height axis + Ya.
                strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧上Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                Call MSG送信(LthWnd, strMSG)
                If bln基準点1 Then
                    sng始点X = sngWb
                    sng始点Y = sng中心Y - sngYb
                    sng終点X = sngWa
                    sng終点Y = sng中心Y - sngYa
                Else
                    sng始点X = sngWa
                    sng始点Y = sng中心Y - sngYa
                    sng終点X = sngWb
                    sng終点Y = sng中心Y - sngYb
                End If
                ' The lower arc uses the mirrored centre below the axis. Reflection reverses the
                ' turn, so its start and end order is the opposite of the upper arc's.
                strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧下Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                Call MSG送信(LthWnd, strMSG)
            End If
        End If
        '右外角
        If byt右外角処理 > 0 Then
            ' The right outer corner mirrors the left one, with the corner measured back toward
            ' the centre from the right face.
            sngWa = sng右基準位置
            sngWb = sngWa - intXカウンタ * sng右外角の大きさ
            sngYb = sng外径 * 0.5
            sngYa = sngYb - sng右外角の大きさ
            If byt右外角処理 = 1 Then
                strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYb).ToString("0.####") & vbCr & vbCr
                Call MSG送信(LthWnd, strMSG)
                strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYb).ToString("0.####") & vbCr & vbCr
                Call MSG送信(LthWnd, strMSG)
            Else
                ' The arc centre lies one corner size in from the right face and below the outer
                ' line. Its start and end orders are the reverse of the left corner's.
                sng円弧X = sngWb
                sng円弧上Y = sng中心Y + sngYa
                sng円弧下Y = sng中心Y - sngYa
                If bln基準点1 Then
                    sng始点X = sngWb
                    sng始点Y = sng中心Y + sngYb
                    sng終点X = sngWa
                    sng終点Y = sng中心Y + sngYa
                Else
                    sng始点X = sngWa
                    sng始点Y = sng中心Y + sngYa
                    sng終点X = sngWb
                    sng終点Y = sng中心Y + sngYb
                End If
                strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧上Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                Call MSG送信(LthWnd, strMSG)
                If bln基準点1 Then
                    sng始点X = sngWa
                    sng始点Y = sng中心Y - sngYa
                    sng終点X = sngWb
                    sng終点Y = sng中心Y - sngYb
                Else
                    sng始点X = sngWb
                    sng始点Y = sng中心Y - sngYb
                    sng終点X = sngWa
                    sng終点Y = sng中心Y - sngYa
                End If
                strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧下Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                Call MSG送信(LthWnd, strMSG)
            End If
        End If
        '**********************************************************************
        If bln内部 Then
            ' The groove flags are reset before the grooves of each diameter are scanned.
            bln前外角 = False
            bln後外角 = False
            ' These grooves are cut into the bore. 基準方向 True measures 距離 from the inner end of the
            ' left openings, and False from the inner end of the right ones. One front and one
            ' rear groove are recorded to split the bore line. If several grooves share a side,
            ' only the last one's positions remain.
            For j = 0 To bytスナップ個数 - 1
                ' Only grooves in the bore (基準位置 0) are handled in this loop.
                If stuSNAP(j).byt基準位置 = 0 Then
                    If stuSNAP(j).bln基準方向 Then
                        sng中心X = sng左基準位置
                        If bln左開先使用 Then
                            ' A groove measured from the left starts from the inner end of the
                            ' left opening and of any second opening.
                            sng中心X = sng中心X + intXカウンタ * sng左開先長さ
                            If bln左二段目開先使用 Then
                                sng中心X = sng中心X + intXカウンタ * sng左二段目開先長さ
                            End If
                        End If
                        ' Example: step at 30, distance 50, groove width 2 and ring width 1.6 give
                        ' a groove end at 80, a groove start at 78 and a ring start at 78.4.
                        sng断面終端位置 = sng中心X + intXカウンタ * stuSNAP(j).sng距離
                        sng溝手前幅 = sng断面終端位置 - intXカウンタ * stuSNAP(j).sng溝幅
                        sng断面手前幅 = sng断面終端位置 - intXカウンタ * stuSNAP(j).sngスナップリング幅
                        bln前外角 = True
                        sng前溝始点 = sng溝手前幅
                        sng前溝終点 = sng断面終端位置
                    Else
                        ' Measured from the right, the distance runs back toward the centre from
                        ' the inner end of the right openings, so the groove end lies on the
                        ' centre side.
                        sng中心X = sng右基準位置
                        If bln右開先使用 Then
                            sng中心X = sng中心X - intXカウンタ * sng右開先長さ
                            If bln右二段目開先使用 Then
                                sng中心X = sng中心X - intXカウンタ * sng右二段目開先長さ
                            End If
                        End If
                        sng断面終端位置 = sng中心X - intXカウンタ * stuSNAP(j).sng距離
                        sng溝手前幅 = sng断面終端位置 + intXカウンタ * stuSNAP(j).sng溝幅
                        sng断面手前幅 = sng断面終端位置 + intXカウンタ * stuSNAP(j).sngスナップリング幅
                        bln後外角 = True
                        sng後溝始点 = sng断面終端位置
                        sng後溝終点 = sng溝手前幅
                    End If
                    ' Each groove is drawn as soon as it is positioned, at its reference diameter,
                    ' with bln付属有り passed on.
                    Call 内径スナップリング溝出力(LthWnd, sng中心X, sng中心Y, sng断面終端位置, sng溝手前幅, sng断面手前幅, stuSNAP(j).sng基準径, stuSNAP(j).sng溝底径, stuSNAP(j).sngスナップリング径, stuSNAP(j).sngベアリング径, bln付属有り, stuSNAP(j).blnスナップリング使用, stuSNAP(j).blnベアリング使用)
                End If
            Next
            '内径線作図
            If bln左開先使用 Then
                ' The bore line starts past the left openings and the central left corner.
                ' Example: opening 30, second opening 20 and corner 2 give 52 from the left face.
                sngWa = sng左基準位置 + intXカウンタ * (sng左開先長さ + sng中央左角の大きさ)
                If bln左二段目開先使用 Then
                    sngWa = sngWa + intXカウンタ * sng左二段目開先長さ
                End If
            Else
                ' Without an opening, the bore line starts past the left inner corner.
                sngWa = sng左基準位置 + intXカウンタ * sng左内角の大きさ
            End If
            If bln短縮 Then
                ' When shortened, the first bore segment ends at the left edge of the break gap.
                sngWb = sng中央位置 - intXカウンタ * (stu短縮線.sng短縮線_幅 * 0.5)
            ElseIf bln右開先使用 Then
                sngWb = sng右基準位置 - intXカウンタ * (sng右開先長さ + sng中央右角の大きさ)
                If bln右二段目開先使用 Then
                    sngWb = sngWb - intXカウンタ * sng右二段目開先長さ
                End If
            Else
                sngWb = sng右基準位置 - intXカウンタ * sng右内角の大きさ
            End If
            ' A front groove ends the segment at the groove's start. A rear groove does so only
            ' when there is no break, because the break already splits the line.
            If bln前外角 Then
                sngWb = sng前溝始点
            ElseIf Not bln短縮 And bln後外角 Then
                sngWb = sng後溝始点
            End If
            ' The bore line is drawn at half the inner diameter, above and below the axis.
            sngYa = sng内径 * 0.5
            If sngWa <> sngWb Then
                strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
                Call MSG送信(LthWnd, strMSG)
                strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                Call MSG送信(LthWnd, strMSG)
            End If
            ' A second segment starts at the end of the groove that split the first one.
            If bln前外角 Or (Not bln短縮 And bln後外角) Then
                If bln前外角 Then
                    sngWa = sng前溝終点
                Else
                    sngWa = sng後溝終点
                End If
                If bln短縮 Then
                    sngWb = sng中央位置 - intXカウンタ * (stu短縮線.sng短縮線_幅 * 0.5)
                ElseIf bln前外角 And bln後外角 Then
                    sngWb = sng後溝始点
                ElseIf bln右開先使用 Then
                    sngWb = sng右基準位置 - intXカウンタ * (sng右開先長さ + sng中央右角の大きさ)
                    If bln右二段目開先使用 Then
                        sngWb = sngWb - intXカウンタ * sng右二段目開先長さ
                    End If
                Else
                    sngWb = sng右基準位置 - intXカウンタ * sng右内角の大きさ
                End If
                If sngWa <> sngWb Then
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                End If
                ' The third segment runs from the rear groove's end to the right inner step.
                If Not bln短縮 And bln前外角 And bln後外角 Then
                    sngWa = sng後溝終点
                    If bln右開先使用 Then
                        sngWb = sng右基準位置 - intXカウンタ * (sng右開先長さ + sng中央右角の大きさ)
                        If bln右二段目開先使用 Then
                            sngWb = sngWb - intXカウンタ * sng右二段目開先長さ
                        End If
                    Else
                        sngWb = sng右基準位置 - intXカウンタ * sng右内角の大きさ
                    End If
                    If sngWa <> sngWb Then
                        strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
                        Call MSG送信(LthWnd, strMSG)
                        strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                        Call MSG送信(LthWnd, strMSG)
                    End If
                End If
            End If
            ' The right half of a shortened bore line runs from the right inner step to the break
            ' gap, split by the rear groove when there is one.
            If bln短縮 Then
                '短縮ある場合右側の内径線を出力
                If bln右開先使用 Then
                    ' This part starts at the right inner step, past any right openings and the
                    ' central right corner.
                    sngWa = sng右基準位置 - intXカウンタ * (sng右開先長さ + sng中央右角の大きさ)
                    If bln右二段目開先使用 Then
                        sngWa = sngWa - intXカウンタ * sng右二段目開先長さ
                    End If
                Else
                    sngWa = sng右基準位置 - intXカウンタ * sng右内角の大きさ
                End If
                sngWb = sng中央位置 + intXカウンタ * (stu短縮線.sng短縮線_幅 * 0.5)
                ' A rear groove cuts this half short at the groove's end.
                If bln後外角 Then
                    sngWb = sng後溝終点
                End If
                If sngWa <> sngWb Then
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                End If
                ' The rest of the line runs from the rear groove's start to the right edge of the
                ' gap.
                If bln後外角 Then
                    sngWa = sng後溝始点
                    sngWb = sng中央位置 + intXカウンタ * (stu短縮線.sng短縮線_幅 * 0.5)
                    If sngWa <> sngWb Then
                        strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
                        Call MSG送信(LthWnd, strMSG)
                        strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                        Call MSG送信(LthWnd, strMSG)
                    End If
                End If
            End If
            '左開先
            If bln左開先使用 Then
                ' Grooves in the left opening use 基準位置 1. 基準方向 True measures from the left face,
                ' and False measures back from the opening's inner end.
                bln前外角 = False
                bln後外角 = False
                For j = 0 To bytスナップ個数 - 1
                    If stuSNAP(j).byt基準位置 = 1 Then
                        If stuSNAP(j).bln基準方向 Then
                            sng中心X = sng左基準位置
                            sng断面終端位置 = sng中心X + intXカウンタ * stuSNAP(j).sng距離
                            sng溝手前幅 = sng断面終端位置 - intXカウンタ * stuSNAP(j).sng溝幅
                            sng断面手前幅 = sng断面終端位置 - intXカウンタ * stuSNAP(j).sngスナップリング幅
                            bln前外角 = True
                            sng前溝始点 = sng溝手前幅
                            sng前溝終点 = sng断面終端位置
                        Else
                            sng中心X = sng左基準位置 + intXカウンタ * sng左開先長さ
                            sng断面終端位置 = sng中心X - intXカウンタ * stuSNAP(j).sng距離
                            sng溝手前幅 = sng断面終端位置 + intXカウンタ * stuSNAP(j).sng溝幅
                            sng断面手前幅 = sng断面終端位置 + intXカウンタ * stuSNAP(j).sngスナップリング幅
                            bln後外角 = True
                            sng後溝始点 = sng断面終端位置
                            sng後溝終点 = sng溝手前幅
                        End If
                        Call 内径スナップリング溝出力(LthWnd, sng中心X, sng中心Y, sng断面終端位置, sng溝手前幅, sng断面手前幅, stuSNAP(j).sng基準径, stuSNAP(j).sng溝底径, stuSNAP(j).sngスナップリング径, stuSNAP(j).sngベアリング径, bln付属有り, stuSNAP(j).blnスナップリング使用, stuSNAP(j).blnベアリング使用)
                    End If
                Next
                ' The opening line runs from past the left inner corner to the start of the
                ' opening's back corner.
                sngWa = sng左基準位置 + intXカウンタ * sng左内角の大きさ
                sngWb = sng左基準位置 + intXカウンタ * (sng左開先長さ - sng左開先奥角の大きさ)
                sngYa = sng左開先径 * 0.5
                ' A groove splits the opening line in the same way as it splits the bore line,
                ' into up to three segments.
                If bln前外角 Then
                    sngWb = sng前溝始点
                ElseIf bln後外角 Then
                    sngWb = sng後溝始点
                End If
                If sngWa <> sngWb Then
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                End If
                If bln前外角 Or bln後外角 Then
                    If bln前外角 Then
                        sngWa = sng前溝終点
                    Else
                        sngWa = sng後溝終点
                    End If
                    If bln前外角 And bln後外角 Then
                        sngWb = sng後溝始点
                    Else
                        sngWb = sng左基準位置 + intXカウンタ * (sng左開先長さ - sng左開先奥角の大きさ)
                    End If
                    If sngWa <> sngWb Then
                        strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
                        Call MSG送信(LthWnd, strMSG)
                        strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                        Call MSG送信(LthWnd, strMSG)
                    End If
                    If bln前外角 And bln後外角 Then
                        sngWa = sng後溝終点
                        sngWb = sng左基準位置 + intXカウンタ * (sng左開先長さ - sng左開先奥角の大きさ)
                        If sngWa <> sngWb Then
                            strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
                            Call MSG送信(LthWnd, strMSG)
                            strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                            Call MSG送信(LthWnd, strMSG)
                        End If
                    End If
                End If
                '左開先奥の縦線
                sngWa = sng左基準位置 + intXカウンタ * sng左開先長さ
                ' The opening's back wall stands at the opening's inner end and starts below the
                ' back corner.
                sngYa = sng左開先径 * 0.5 - sng左開先奥角の大きさ
                ' With nothing attached, the wall crosses the whole axis.
                If Not bln付属有り Then
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                Else
                    ' With something attached, the wall stops at the second opening's radius plus
                    ' its front corner, or at the bore radius plus the central corner. Nothing is
                    ' drawn when those heights coincide.
                    If bln左二段目開先使用 Then
                        sngYb = sng左二段目開先径 * 0.5 + sng左二段目開先手前角の大きさ
                    Else
                        sngYb = sng内径 * 0.5 + sng中央左角の大きさ
                    End If
                    If sngYa <> sngYb Then
                        strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYb).ToString("0.####") & vbCr & vbCr
                        Call MSG送信(LthWnd, strMSG)
                        strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYb).ToString("0.####") & vbCr & vbCr
                        Call MSG送信(LthWnd, strMSG)
                    End If
                End If
                '左二段目開先
                If bln左二段目開先使用 Then
                    ' Grooves in the left second opening use 基準位置 2. They are measured from its
                    ' front, at the end of the first opening, or back from its inner end.
                    bln前外角 = False
                    bln後外角 = False
                    For j = 0 To bytスナップ個数 - 1
                        If stuSNAP(j).byt基準位置 = 2 Then
                            If stuSNAP(j).bln基準方向 Then
                                sng中心X = sng左基準位置 + intXカウンタ * sng左開先長さ
                                sng断面終端位置 = sng中心X + intXカウンタ * stuSNAP(j).sng距離
                                sng溝手前幅 = sng断面終端位置 - intXカウンタ * stuSNAP(j).sng溝幅
                                sng断面手前幅 = sng断面終端位置 - intXカウンタ * stuSNAP(j).sngスナップリング幅
                                bln前外角 = True
                                sng前溝始点 = sng溝手前幅
                                sng前溝終点 = sng断面終端位置
                            Else
                                sng中心X = sng左基準位置 + intXカウンタ * (sng左開先長さ + sng左二段目開先長さ)
                                sng断面終端位置 = sng中心X - intXカウンタ * stuSNAP(j).sng距離
                                sng溝手前幅 = sng断面終端位置 + intXカウンタ * stuSNAP(j).sng溝幅
                                sng断面手前幅 = sng断面終端位置 + intXカウンタ * stuSNAP(j).sngスナップリング幅
                                bln後外角 = True
                                sng後溝始点 = sng断面終端位置
                                sng後溝終点 = sng溝手前幅
                            End If
                            Call 内径スナップリング溝出力(LthWnd, sng中心X, sng中心Y, sng断面終端位置, sng溝手前幅, sng断面手前幅, stuSNAP(j).sng基準径, stuSNAP(j).sng溝底径, stuSNAP(j).sngスナップリング径, stuSNAP(j).sngベアリング径, bln付属有り, stuSNAP(j).blnスナップリング使用, stuSNAP(j).blnベアリング使用)
                        End If
                    Next
                    ' The second opening line starts past its front corner and ends where its back
                    ' corner begins.
                    sngWa = sng左基準位置 + intXカウンタ * (sng左開先長さ + sng左二段目開先手前角の大きさ)
                    sngWb = sng左基準位置 + intXカウンタ * (sng左開先長さ + sng左二段目開先長さ - sng左二段目開先奥角の大きさ)
                    sngYa = sng左二段目開先径 * 0.5
                    If bln前外角 Then
                        sngWb = sng前溝始点
                    ElseIf bln後外角 Then
                        sngWb = sng後溝始点
                    End If
                    If sngWa <> sngWb Then
                        strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
                        Call MSG送信(LthWnd, strMSG)
                        strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                        Call MSG送信(LthWnd, strMSG)
                    End If
                    If bln前外角 Or bln後外角 Then
                        If bln前外角 Then
                            sngWa = sng前溝終点
                        Else
                            sngWa = sng後溝終点
                        End If
                        If bln前外角 And bln後外角 Then
                            sngWb = sng後溝始点
                        Else
                            sngWb = sng左基準位置 + intXカウンタ * (sng左開先長さ + sng左二段目開先長さ - sng左二段目開先奥角の大きさ)
                        End If
                        If sngWa <> sngWb Then
                            strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
                            Call MSG送信(LthWnd, strMSG)
                            strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                            Call MSG送信(LthWnd, strMSG)
                        End If
                        If bln前外角 And bln後外角 Then
                            sngWa = sng後溝終点
                            sngWb = sng左基準位置 + intXカウンタ * (sng左開先長さ + sng左二段目開先長さ - sng左二段目開先奥角の大きさ)
                            If sngWa <> sngWb Then
                                strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
                                Call MSG送信(LthWnd, strMSG)
                                strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                                Call MSG送信(LthWnd, strMSG)
                            End If
                        End If
                    End If
                    '左二段目開先奥の縦線
                    sngWa = sng左基準位置 + intXカウンタ * (sng左開先長さ + sng左二段目開先長さ)
                    ' When anything is attached, the second opening's back wall stops at the bore
                    ' radius plus the central corner.
                    sngYa = sng左二段目開先径 * 0.5 - sng左二段目開先奥角の大きさ
                    If Not bln付属有り Then
                        strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                        Call MSG送信(LthWnd, strMSG)
                    Else
                        sngYb = sng内径 * 0.5 + sng中央左角の大きさ
                        If sngYa <> sngYb Then
                            strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYb).ToString("0.####") & vbCr & vbCr
                            Call MSG送信(LthWnd, strMSG)
                            strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYb).ToString("0.####") & vbCr & vbCr
                            Call MSG送信(LthWnd, strMSG)
                        End If
                    End If
                End If
            End If
            '右開先
            If bln右開先使用 Then
                ' Right opening grooves use 基準位置 3. Here 基準方向 True measures from the right face
                ' toward the centre.
                bln前外角 = False
                bln後外角 = False
                For j = 0 To bytスナップ個数 - 1
                    If stuSNAP(j).byt基準位置 = 3 Then
                        If stuSNAP(j).bln基準方向 Then
                            sng中心X = sng右基準位置
                            sng断面終端位置 = sng中心X - intXカウンタ * stuSNAP(j).sng距離
                            sng溝手前幅 = sng断面終端位置 + intXカウンタ * stuSNAP(j).sng溝幅
                            sng断面手前幅 = sng断面終端位置 + intXカウンタ * stuSNAP(j).sngスナップリング幅
                            bln前外角 = True
                            sng前溝始点 = sng溝手前幅
                            sng前溝終点 = sng断面終端位置
                        Else
                            ' False measures from the right opening's inner end back toward the
                            ' right face.
                            sng中心X = sng右基準位置 - intXカウンタ * sng右開先長さ
                            sng断面終端位置 = sng中心X + intXカウンタ * stuSNAP(j).sng距離
                            sng溝手前幅 = sng断面終端位置 - intXカウンタ * stuSNAP(j).sng溝幅
                            sng断面手前幅 = sng断面終端位置 - intXカウンタ * stuSNAP(j).sngスナップリング幅
                            bln後外角 = True
                            sng後溝始点 = sng断面終端位置
                            sng後溝終点 = sng溝手前幅
                        End If
                        Call 内径スナップリング溝出力(LthWnd, sng中心X, sng中心Y, sng断面終端位置, sng溝手前幅, sng断面手前幅, stuSNAP(j).sng基準径, stuSNAP(j).sng溝底径, stuSNAP(j).sngスナップリング径, stuSNAP(j).sngベアリング径, bln付属有り, stuSNAP(j).blnスナップリング使用, stuSNAP(j).blnベアリング使用)
                    End If
                Next
                ' The right opening line runs from the right inner corner to the right opening's
                ' back corner, measured toward the centre.
                sngWa = sng右基準位置 - intXカウンタ * sng右内角の大きさ
                sngWb = sng右基準位置 - intXカウンタ * (sng右開先長さ - sng右開先奥角の大きさ)
                sngYa = sng右開先径 * 0.5
                If bln前外角 Then
                    sngWb = sng前溝始点
                ElseIf bln後外角 Then
                    sngWb = sng後溝始点
                End If
                If sngWa <> sngWb Then
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                End If
                If bln前外角 Or bln後外角 Then
                    If bln前外角 Then
                        sngWa = sng前溝終点
                    Else
                        sngWa = sng後溝終点
                    End If
                    If bln前外角 And bln後外角 Then
                        sngWb = sng後溝始点
                    Else
                        sngWb = sng右基準位置 - intXカウンタ * (sng右開先長さ - sng右開先奥角の大きさ)
                    End If
                    If sngWa <> sngWb Then
                        strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
                        Call MSG送信(LthWnd, strMSG)
                        strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                        Call MSG送信(LthWnd, strMSG)
                    End If
                    If bln前外角 And bln後外角 Then
                        sngWa = sng後溝終点
                        sngWb = sng右基準位置 - intXカウンタ * (sng右開先長さ - sng右開先奥角の大きさ)
                        If sngWa <> sngWb Then
                            strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
                            Call MSG送信(LthWnd, strMSG)
                            strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                            Call MSG送信(LthWnd, strMSG)
                        End If
                    End If
                End If
                '右開先奥の縦線
                sngWa = sng右基準位置 - intXカウンタ * sng右開先長さ
                ' The right opening's back wall mirrors the left one.
                sngYa = sng右開先径 * 0.5 - sng右開先奥角の大きさ
                If Not bln付属有り Then
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                Else
                    If bln右二段目開先使用 Then
                        sngYb = sng右二段目開先径 * 0.5 + sng右二段目開先手前角の大きさ
                    Else
                        sngYb = sng内径 * 0.5 + sng中央右角の大きさ
                    End If
                    If sngYa <> sngYb Then
                        strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYb).ToString("0.####") & vbCr & vbCr
                        Call MSG送信(LthWnd, strMSG)
                        strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYb).ToString("0.####") & vbCr & vbCr
                        Call MSG送信(LthWnd, strMSG)
                    End If
                End If
                '右二段目開先
                If bln右二段目開先使用 Then
                    ' Grooves in the right second opening use 基準位置 4, the Case Else value from the
                    ' diameter lookup.
                    bln前外角 = False
                    bln後外角 = False
                    For j = 0 To bytスナップ個数 - 1
                        If stuSNAP(j).byt基準位置 = 4 Then
                            If stuSNAP(j).bln基準方向 Then
                                sng中心X = sng右基準位置 - intXカウンタ * sng右開先長さ
                                sng断面終端位置 = sng中心X - intXカウンタ * stuSNAP(j).sng距離
                                sng溝手前幅 = sng断面終端位置 + intXカウンタ * stuSNAP(j).sng溝幅
                                sng断面手前幅 = sng断面終端位置 + intXカウンタ * stuSNAP(j).sngスナップリング幅
                                bln前外角 = True
                                sng前溝始点 = sng溝手前幅
                                sng前溝終点 = sng断面終端位置
                            Else
                                sng中心X = sng右基準位置 - intXカウンタ * (sng右開先長さ + sng右二段目開先長さ)
                                sng断面終端位置 = sng中心X + intXカウンタ * stuSNAP(j).sng距離
                                sng溝手前幅 = sng断面終端位置 - intXカウンタ * stuSNAP(j).sng溝幅
                                sng断面手前幅 = sng断面終端位置 - intXカウンタ * stuSNAP(j).sngスナップリング幅
                                bln後外角 = True
                                sng後溝始点 = sng断面終端位置
                                sng後溝終点 = sng溝手前幅
                            End If
                            Call 内径スナップリング溝出力(LthWnd, sng中心X, sng中心Y, sng断面終端位置, sng溝手前幅, sng断面手前幅, stuSNAP(j).sng基準径, stuSNAP(j).sng溝底径, stuSNAP(j).sngスナップリング径, stuSNAP(j).sngベアリング径, bln付属有り, stuSNAP(j).blnスナップリング使用, stuSNAP(j).blnベアリング使用)
                        End If
                    Next
                    ' The right second opening line mirrors the left one, measured from the right
                    ' face.
                    sngWa = sng右基準位置 - intXカウンタ * (sng右開先長さ + sng右二段目開先手前角の大きさ)
                    sngWb = sng右基準位置 - intXカウンタ * (sng右開先長さ + sng右二段目開先長さ - sng右二段目開先奥角の大きさ)
                    sngYa = sng右二段目開先径 * 0.5
                    If bln前外角 Then
                        sngWb = sng前溝始点
                    ElseIf bln後外角 Then
                        sngWb = sng後溝始点
                    End If
                    If sngWa <> sngWb Then
                        strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
                        Call MSG送信(LthWnd, strMSG)
                        strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                        Call MSG送信(LthWnd, strMSG)
                    End If
                    If bln前外角 Or bln後外角 Then
                        If bln前外角 Then
                            sngWa = sng前溝終点
                        Else
                            sngWa = sng後溝終点
                        End If
                        If bln前外角 And bln後外角 Then
                            sngWb = sng後溝始点
                        Else
                            sngWb = sng右基準位置 - intXカウンタ * (sng右開先長さ + sng右二段目開先長さ - sng右二段目開先奥角の大きさ)
                        End If
                        If sngWa <> sngWb Then
                            strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
                            Call MSG送信(LthWnd, strMSG)
                            strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                            Call MSG送信(LthWnd, strMSG)
                        End If
                        If bln前外角 And bln後外角 Then
                            sngWa = sng後溝終点
                            sngWb = sng右基準位置 - intXカウンタ * (sng右開先長さ + sng右二段目開先長さ - sng右二段目開先奥角の大きさ)
                            If sngWa <> sngWb Then
                                strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
                                Call MSG送信(LthWnd, strMSG)
                                strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                                Call MSG送信(LthWnd, strMSG)
                            End If
                        End If
                    End If
                    '右二段目開先奥の縦線
                    sngWa = sng右基準位置 - intXカウンタ * (sng右開先長さ + sng右二段目開先長さ)
                    ' The right second opening's back wall mirrors the left one.
                    sngYa = sng右二段目開先径 * 0.5 - sng右二段目開先奥角の大きさ
                    If Not bln付属有り Then
                        strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                        Call MSG送信(LthWnd, strMSG)
                    Else
                        sngYb = sng内径 * 0.5 + sng中央右角の大きさ
                        If sngYa <> sngYb Then
                            strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYb).ToString("0.####") & vbCr & vbCr
                            Call MSG送信(LthWnd, strMSG)
                            strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYb).ToString("0.####") & vbCr & vbCr
                            Call MSG送信(LthWnd, strMSG)
                        End If
                    End If
                End If
            End If
            '左内角
            If byt左内角処理 > 0 Then
                ' The inner corner sits at the face. Yb is the overlap radius and Ya is one corner
                ' size above it, so the corner cuts into the material above the bore or opening.
                sngWa = sng左基準位置
                sngWb = sngWa + intXカウンタ * sng左内角の大きさ
                sngYb = sng第1段目寸法被り * 0.5
                sngYa = sngYb + sng左内角の大きさ
                If byt左内角処理 = 1 Then
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                Else
                    sng円弧X = sngWb
                    sng円弧上Y = sng中心Y + sngYa
                    sng円弧下Y = sng中心Y - sngYa
                    If bln基準点1 Then
                        sng始点X = sngWb
                        sng始点Y = sng中心Y + sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y + sngYa
                    Else
                        sng始点X = sngWa
                        sng始点Y = sng中心Y + sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y + sngYb
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧上Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    If bln基準点1 Then
                        sng始点X = sngWa
                        sng始点Y = sng中心Y - sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y - sngYb
                    Else
                        sng始点X = sngWb
                        sng始点Y = sng中心Y - sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y - sngYa
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧下Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                End If
            End If
            '右内角
            If byt右内角処理 > 0 Then
                ' The right inner corner mirrors the left one, measured from the right face toward
                ' the centre and using the right overlap radius.
                sngWa = sng右基準位置
                sngWb = sngWa - intXカウンタ * sng右内角の大きさ
                sngYb = sng第2段目寸法被り * 0.5
                sngYa = sngYb + sng右内角の大きさ
                If byt右内角処理 = 1 Then
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                Else
                    sng円弧X = sngWb
                    sng円弧上Y = sng中心Y + sngYa
                    sng円弧下Y = sng中心Y - sngYa
                    If bln基準点1 Then
                        sng始点X = sngWa
                        sng始点Y = sng中心Y + sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y + sngYb
                    Else
                        sng始点X = sngWb
                        sng始点Y = sng中心Y + sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y + sngYa
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧上Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    If bln基準点1 Then
                        sng始点X = sngWb
                        sng始点Y = sng中心Y - sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y - sngYa
                    Else
                        sng始点X = sngWa
                        sng始点Y = sng中心Y - sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y - sngYb
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧下Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                End If
            End If
            '左開先奥角
            If byt左開先奥角処理 > 0 Then
                ' The opening's back corner sits at the opening's inner end and reaches back
                ' toward the face. Ya is one corner size below the opening radius.
                sngWa = sng左基準位置 + intXカウンタ * sng左開先長さ
                sngWb = sngWa - intXカウンタ * sng左開先奥角の大きさ
                sngYb = sng左開先径 * 0.5
                sngYa = sngYb - sng左開先奥角の大きさ
                If byt左開先奥角処理 = 1 Then
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                Else
                    sng円弧X = sngWb
                    sng円弧上Y = sng中心Y + sngYa
                    sng円弧下Y = sng中心Y - sngYa
                    If bln基準点1 Then
                        sng始点X = sngWb
                        sng始点Y = sng中心Y + sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y + sngYa
                    Else
                        sng始点X = sngWa
                        sng始点Y = sng中心Y + sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y + sngYb
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧上Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    If bln基準点1 Then
                        sng始点X = sngWa
                        sng始点Y = sng中心Y - sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y - sngYb
                    Else
                        sng始点X = sngWb
                        sng始点Y = sng中心Y - sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y - sngYa
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧下Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                End If
            End If
            '右開先奥角
            If byt右開先奥角処理 > 0 Then
                ' The right opening's back corner mirrors the left one.
                sngWa = sng右基準位置 - intXカウンタ * sng右開先長さ
                sngWb = sngWa + intXカウンタ * sng右開先奥角の大きさ
                sngYb = sng右開先径 * 0.5
                sngYa = sngYb - sng右開先奥角の大きさ
                If byt右開先奥角処理 = 1 Then
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                Else
                    sng円弧X = sngWb
                    sng円弧上Y = sng中心Y + sngYa
                    sng円弧下Y = sng中心Y - sngYa
                    If bln基準点1 Then
                        sng始点X = sngWa
                        sng始点Y = sng中心Y + sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y + sngYb
                    Else
                        sng始点X = sngWb
                        sng始点Y = sng中心Y + sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y + sngYa
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧上Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    If bln基準点1 Then
                        sng始点X = sngWb
                        sng始点Y = sng中心Y - sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y - sngYa
                    Else
                        sng始点X = sngWa
                        sng始点Y = sng中心Y - sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y - sngYb
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧下Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                End If
            End If
            '左二段目開先手前角
            If byt左二段目開先手前角処理 > 0 Then
                ' The second opening's front corner sits where the first opening ends and reaches
                ' inward. Ya is one corner size above the second opening's radius.
                sngWa = sng左基準位置 + intXカウンタ * sng左開先長さ
                sngWb = sngWa + intXカウンタ * sng左二段目開先手前角の大きさ
                sngYb = sng左二段目開先径 * 0.5
                sngYa = sngYb + sng左二段目開先手前角の大きさ
                If byt左二段目開先手前角処理 = 1 Then
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                Else
                    sng円弧X = sngWb
                    sng円弧上Y = sng中心Y + sngYa
                    sng円弧下Y = sng中心Y - sngYa
                    If bln基準点1 Then
                        sng始点X = sngWb
                        sng始点Y = sng中心Y + sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y + sngYa
                    Else
                        sng始点X = sngWa
                        sng始点Y = sng中心Y + sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y + sngYb
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧上Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    If bln基準点1 Then
                        sng始点X = sngWa
                        sng始点Y = sng中心Y - sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y - sngYb
                    Else
                        sng始点X = sngWb
                        sng始点Y = sng中心Y - sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y - sngYa
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧下Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                End If
            End If
            '右二段目開先手前角
            If byt右二段目開先手前角処理 > 0 Then
                ' The right second opening's front corner mirrors the left one.
                sngWa = sng右基準位置 - intXカウンタ * sng右開先長さ
                sngWb = sngWa - intXカウンタ * sng右二段目開先手前角の大きさ
                sngYb = sng右二段目開先径 * 0.5
                sngYa = sngYb + sng右二段目開先手前角の大きさ
                If byt右二段目開先手前角処理 = 1 Then
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                Else
                    sng円弧X = sngWb
                    sng円弧上Y = sng中心Y + sngYa
                    sng円弧下Y = sng中心Y - sngYa
                    If bln基準点1 Then
                        sng始点X = sngWa
                        sng始点Y = sng中心Y + sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y + sngYb
                    Else
                        sng始点X = sngWb
                        sng始点Y = sng中心Y + sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y + sngYa
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧上Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    If bln基準点1 Then
                        sng始点X = sngWb
                        sng始点Y = sng中心Y - sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y - sngYa
                    Else
                        sng始点X = sngWa
                        sng始点Y = sng中心Y - sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y - sngYb
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧下Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                End If
            End If
            '左二段目開先奥角
            If byt左二段目開先奥角処理 > 0 Then
                ' The second opening's back corner sits at its inner end, reaching back toward the
                ' face below the second opening's radius.
                sngWa = sng左基準位置 + intXカウンタ * (sng左開先長さ + sng左二段目開先長さ)
                sngWb = sngWa - intXカウンタ * sng左二段目開先奥角の大きさ
                sngYb = sng左二段目開先径 * 0.5
                sngYa = sngYb - sng左二段目開先奥角の大きさ
                If byt左二段目開先奥角処理 = 1 Then
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                Else
                    sng円弧X = sngWb
                    sng円弧上Y = sng中心Y + sngYa
                    sng円弧下Y = sng中心Y - sngYa
                    If bln基準点1 Then
                        sng始点X = sngWb
                        sng始点Y = sng中心Y + sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y + sngYa
                    Else
                        sng始点X = sngWa
                        sng始点Y = sng中心Y + sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y + sngYb
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧上Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    If bln基準点1 Then
                        sng始点X = sngWa
                        sng始点Y = sng中心Y - sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y - sngYb
                    Else
                        sng始点X = sngWb
                        sng始点Y = sng中心Y - sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y - sngYa
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧下Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                End If
            End If
            '右二段目開先奥角
            If byt右二段目開先奥角処理 > 0 Then
                ' The right second opening's back corner mirrors the left one.
                sngWa = sng右基準位置 - intXカウンタ * (sng右開先長さ + sng右二段目開先長さ)
                sngWb = sngWa + intXカウンタ * sng右二段目開先奥角の大きさ
                sngYb = sng右二段目開先径 * 0.5
                sngYa = sngYb - sng右二段目開先奥角の大きさ
                If byt右二段目開先奥角処理 = 1 Then
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                Else
                    sng円弧X = sngWb
                    sng円弧上Y = sng中心Y + sngYa
                    sng円弧下Y = sng中心Y - sngYa
                    If bln基準点1 Then
                        sng始点X = sngWa
                        sng始点Y = sng中心Y + sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y + sngYb
                    Else
                        sng始点X = sngWb
                        sng始点Y = sng中心Y + sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y + sngYa
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧上Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    If bln基準点1 Then
                        sng始点X = sngWb
                        sng始点Y = sng中心Y - sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y - sngYa
                    Else
                        sng始点X = sngWa
                        sng始点Y = sng中心Y - sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y - sngYb
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧下Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                End If
            End If
            '中央左角
            If byt中央左角処理 > 0 Then
                ' The central corner sits at the inner end of the last left opening and reaches
                ' inward along the bore radius. Ya is one corner size above the bore radius.
                sngWa = sng左基準位置 + intXカウンタ * sng左開先長さ
                If bln左二段目開先使用 Then
                    sngWa = sngWa + intXカウンタ * sng左二段目開先長さ
                End If
                sngWb = sngWa + intXカウンタ * sng中央左角の大きさ
                sngYb = sng内径 * 0.5
                sngYa = sngYb + sng中央左角の大きさ
                If byt中央左角処理 = 1 Then
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                Else
                    sng円弧X = sngWb
                    sng円弧上Y = sng中心Y + sngYa
                    sng円弧下Y = sng中心Y - sngYa
                    If bln基準点1 Then
                        sng始点X = sngWb
                        sng始点Y = sng中心Y + sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y + sngYa
                    Else
                        sng始点X = sngWa
                        sng始点Y = sng中心Y + sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y + sngYb
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧上Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    If bln基準点1 Then
                        sng始点X = sngWa
                        sng始点Y = sng中心Y - sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y - sngYb
                    Else
                        sng始点X = sngWb
                        sng始点Y = sng中心Y - sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y - sngYa
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧下Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                End If
            End If
            '中央右角
            If byt中央右角処理 > 0 Then
                ' The central right corner mirrors the left one.
                sngWa = sng右基準位置 - intXカウンタ * sng右開先長さ
                If bln右二段目開先使用 Then
                    sngWa = sngWa - intXカウンタ * sng右二段目開先長さ
                End If
                sngWb = sngWa - intXカウンタ * sng中央右角の大きさ
                sngYb = sng内径 * 0.5
                sngYa = sngYb + sng中央右角の大きさ
                If byt中央右角処理 = 1 Then
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                Else
                    sng円弧X = sngWb
                    sng円弧上Y = sng中心Y + sngYa
                    sng円弧下Y = sng中心Y - sngYa
                    If bln基準点1 Then
                        sng始点X = sngWa
                        sng始点Y = sng中心Y + sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y + sngYb
                    Else
                        sng始点X = sngWb
                        sng始点Y = sng中心Y + sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y + sngYa
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧上Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    If bln基準点1 Then
                        sng始点X = sngWb
                        sng始点Y = sng中心Y - sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y - sngYa
                    Else
                        sng始点X = sngWa
                        sng始点Y = sng中心Y - sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y - sngYb
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧下Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                End If
            End If
        End If

        'ゴム巻
        If byt下巻 <> 0 Then
            ' The rubber is centred on 中央位置, so both its ends follow from half its shown length.
            ' Its top line begins past the left rubber corner.
            sngWa = sng中央位置 - intXカウンタ * (sng下巻表示長さ * 0.5 - sng下巻左角の大きさ)
            ' When shortened, the rubber's top line stops at the break gap, and a second piece is
            ' drawn on the right.
            If bln短縮 Then
                sngWb = sng中央位置 - intXカウンタ * (stu短縮線.sng短縮線_幅 * 0.5)
            Else
                sngWb = sng中央位置 + intXカウンタ * (sng下巻表示長さ * 0.5 - sng下巻右角の大きさ)
            End If
            ' The rubber outline lies at half the rubber diameter.
            sngYa = sng巻径 * 0.5
            If sngWa <> sngWb Then
                strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
                Call MSG送信(LthWnd, strMSG)
                strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                Call MSG送信(LthWnd, strMSG)
            End If
            If bln短縮 Then
                sngWa = sng中央位置 + intXカウンタ * (sng下巻表示長さ * 0.5 - sng下巻右角の大きさ)
                sngWb = sng中央位置 + intXカウンタ * (stu短縮線.sng短縮線_幅 * 0.5)
                If sngWa <> sngWb Then
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                End If
            End If
            '下巻
            If byt下巻 = 2 Then
                ' The under layer line runs the full shown rubber length at half the under layer
                ' diameter, with no corners.
                sngWa = sng中央位置 - intXカウンタ * (sng下巻表示長さ * 0.5)
                If bln短縮 Then
                    sngWb = sng中央位置 - intXカウンタ * (stu短縮線.sng短縮線_幅 * 0.5)
                Else
                    sngWb = sng中央位置 + intXカウンタ * (sng下巻表示長さ * 0.5)
                End If
                sngYa = sng下巻径 * 0.5
                If sngWa <> sngWb Then
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                End If
                If bln短縮 Then
                    sngWa = sng中央位置 + intXカウンタ * (sng下巻表示長さ * 0.5)
                    sngWb = sng中央位置 + intXカウンタ * (stu短縮線.sng短縮線_幅 * 0.5)
                    If sngWa <> sngWb Then
                        strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & vbCr
                        Call MSG送信(LthWnd, strMSG)
                        strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & vbCr
                        Call MSG送信(LthWnd, strMSG)
                    End If
                End If
            End If
            'ゴム巻左端面
            sngWa = sng中央位置 - intXカウンタ * (sng下巻表示長さ * 0.5)
            ' The rubber end face runs from just below its corner down to the outer diameter.
            ' Example: rubber 520, outer 500 and corner 3 give a face from 257 down to 250 above
            ' the axis.
            sngYa = sng巻径 * 0.5 - sng下巻左角の大きさ
            sngYb = sng外径 * 0.5
            If sngYa <> sngYb Then
                strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYb).ToString("0.####") & vbCr & vbCr
                Call MSG送信(LthWnd, strMSG)
                strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYb).ToString("0.####") & vbCr & vbCr
                Call MSG送信(LthWnd, strMSG)
            End If
            'ゴム巻右端面
            sngWa = sng中央位置 + intXカウンタ * (sng下巻表示長さ * 0.5)
            ' The right rubber end face mirrors the left one.
            sngYa = sng巻径 * 0.5 - sng下巻右角の大きさ
            sngYb = sng外径 * 0.5
            If sngYa <> sngYb Then
                strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYb).ToString("0.####") & vbCr & vbCr
                Call MSG送信(LthWnd, strMSG)
                strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYb).ToString("0.####") & vbCr & vbCr
                Call MSG送信(LthWnd, strMSG)
            End If
            'ゴム巻左角
            If byt下巻左角処理 > 0 Then
                ' Rubber corners follow the same chamfer and arc rules as the body corners, placed
                ' at the rubber end and the rubber radius.
                sngWa = sng中央位置 - intXカウンタ * (sng下巻表示長さ * 0.5)
                sngWb = sngWa + intXカウンタ * sng下巻左角の大きさ
                sngYb = sng巻径 * 0.5
                sngYa = sngYb - sng下巻左角の大きさ
                If byt下巻左角処理 = 1 Then
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                Else
                    sng円弧X = sngWb
                    sng円弧上Y = sng中心Y + sngYa
                    sng円弧下Y = sng中心Y - sngYa
                    If bln基準点1 Then
                        sng始点X = sngWa
                        sng始点Y = sng中心Y + sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y + sngYb
                    Else
                        sng始点X = sngWb
                        sng始点Y = sng中心Y + sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y + sngYa
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧上Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    If bln基準点1 Then
                        sng始点X = sngWb
                        sng始点Y = sng中心Y - sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y - sngYa
                    Else
                        sng始点X = sngWa
                        sng始点Y = sng中心Y - sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y - sngYb
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧下Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                End If
            End If
            'ゴム巻右角
            If byt下巻右角処理 > 0 Then
                ' The right rubber corner mirrors the left one.
                sngWa = sng中央位置 + intXカウンタ * (sng下巻表示長さ * 0.5)
                sngWb = sngWa - intXカウンタ * sng下巻右角の大きさ
                sngYb = sng巻径 * 0.5
                sngYa = sngYb - sng下巻右角の大きさ
                If byt下巻右角処理 = 1 Then
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y + sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y + sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    strMSG = "_LINE" & vbCr & sngWa.ToString("0.####") & "," & (sng中心Y - sngYa).ToString("0.####") & vbCr & sngWb.ToString("0.####") & "," & (sng中心Y - sngYb).ToString("0.####") & vbCr & vbCr
                    Call MSG送信(LthWnd, strMSG)
                Else
                    sng円弧X = sngWb
                    sng円弧上Y = sng中心Y + sngYa
                    sng円弧下Y = sng中心Y - sngYa
                    If bln基準点1 Then
                        sng始点X = sngWb
                        sng始点Y = sng中心Y + sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y + sngYa
                    Else
                        sng始点X = sngWa
                        sng始点Y = sng中心Y + sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y + sngYb
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧上Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    If bln基準点1 Then
                        sng始点X = sngWa
                        sng始点Y = sng中心Y - sngYa
                        sng終点X = sngWb
                        sng終点Y = sng中心Y - sngYb
                    Else
                        sng始点X = sngWb
                        sng始点Y = sng中心Y - sngYb
                        sng終点X = sngWa
                        sng終点Y = sng中心Y - sngYa
                    End If
                    strMSG = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧下Y.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    Call MSG送信(LthWnd, strMSG)
                End If
            End If
            'ハッチング
            If blnハッチング Then
                ' Each rubber hatch covers one quarter: left or right of the centre, above or
                ' below the axis. Wa is the rubber end, Wc is the end of its corner, and Wb is the
                ' centre or the edge of the gap.
                sngWa = sng中央位置 - intXカウンタ * (sng下巻表示長さ * 0.5)
                sngWc = sngWa + intXカウンタ * sng下巻左角の大きさ
                If bln短縮 Then
                    sngWb = sng中央位置 - intXカウンタ * (stu短縮線.sng短縮線_幅 * 0.5)
                Else
                    sngWb = sng中央位置
                End If
                ' The hatch lies between the rubber radius and the under layer radius, or the
                ' outer radius when there is no under layer.
                If byt下巻 = 2 Then
                    sngハッチング径 = sng下巻径
                Else
                    sngハッチング径 = sng外径
                End If
                ' gbln2007以降 picks between two forms of the hatch command. The pattern, scale,
                ' angle and point list that follow are the same for both, and the newer form needs
                ' one more Enter at the end.
                If gbln2007以降 Then
                    strハッチング = "-HATCH" & vbCr & "P" & vbCr
                    strハッチング境界 = "W" & vbCr
                Else
                    strハッチング = "_HATCH" & vbCr
                    strハッチング境界 = vbCr
                End If
                '左上
                strMSG = strハッチング & gstrハッチング出力(stuハッチング.bytパターン) & vbCr & stuハッチング.sng尺度.ToString("0.####") & vbCr & stuハッチング.sng角度.ToString("0.####") & vbCr & strハッチング境界 & "N" & vbCr & _
                         sngWc.ToString("0.####") & "," & (sng中心Y + sng巻径 * 0.5).ToString("0.####") & vbCr & _
                         sngWb.ToString("0.####") & "," & (sng中心Y + sng巻径 * 0.5).ToString("0.####") & vbCr & _
                         sngWb.ToString("0.####") & "," & (sng中心Y + sngハッチング径 * 0.5).ToString("0.####") & vbCr & _
                         sngWa.ToString("0.####") & "," & (sng中心Y + sngハッチング径 * 0.5).ToString("0.####") & vbCr
                ' With no rubber corner the boundary closes straight. With a corner, an extra
                ' point on the end face is added only when the rubber is thicker than the corner.
                ' A chamfer then closes straight, and a rounded corner closes with an arc ('A'
                ' then 'CL'). Example: rubber 520 over base 500 gives a thickness of 10, which is
                ' more than a corner of 3, so the point is added.
                If byt下巻左角処理 = 0 Then
                    strMSG = strMSG & "C" & vbCr & vbCr
                Else
                    If (sng巻径 - sngハッチング径) * 0.5 > sng下巻左角の大きさ Then
                        strMSG = strMSG & sngWa.ToString("0.####") & "," & (sng中心Y + sng巻径 * 0.5 - sng下巻左角の大きさ).ToString("0.####") & vbCr
                    End If
                    If byt下巻左角処理 = 1 Then
                        strMSG = strMSG & "C" & vbCr & vbCr
                    Else
                        strMSG = strMSG & "A" & vbCr & "CL" & vbCr & vbCr
                    End If
                End If
                If gbln2007以降 Then strMSG = strMSG & vbCr
                Call MSG送信(LthWnd, strMSG)
                '左下
                strMSG = strハッチング & gstrハッチング出力(stuハッチング.bytパターン) & vbCr & stuハッチング.sng尺度.ToString("0.####") & vbCr & stuハッチング.sng角度.ToString("0.####") & vbCr & strハッチング境界 & "N" & vbCr & _
                         sngWc.ToString("0.####") & "," & (sng中心Y - sng巻径 * 0.5).ToString("0.####") & vbCr & _
                         sngWb.ToString("0.####") & "," & (sng中心Y - sng巻径 * 0.5).ToString("0.####") & vbCr & _
                         sngWb.ToString("0.####") & "," & (sng中心Y - sngハッチング径 * 0.5).ToString("0.####") & vbCr & _
                         sngWa.ToString("0.####") & "," & (sng中心Y - sngハッチング径 * 0.5).ToString("0.####") & vbCr
                ' The lower-left quarter uses the same boundary, mirrored below the axis.
                If byt下巻左角処理 = 0 Then
                    strMSG = strMSG & "C" & vbCr & vbCr
                Else
                    If (sng巻径 - sngハッチング径) * 0.5 > sng下巻左角の大きさ Then
                        strMSG = strMSG & sngWa.ToString("0.####") & "," & (sng中心Y - sng巻径 * 0.5 + sng下巻左角の大きさ).ToString("0.####") & vbCr
                    End If
                    If byt下巻左角処理 = 1 Then
                        strMSG = strMSG & "C" & vbCr & vbCr
                    Else
                        strMSG = strMSG & "A" & vbCr & "CL" & vbCr & vbCr
                    End If
                End If
                If gbln2007以降 Then strMSG = strMSG & vbCr
                Call MSG送信(LthWnd, strMSG)
                ' The right quarters mirror the left ones, starting from the right rubber end.
                sngWa = sng中央位置 + intXカウンタ * (sng下巻表示長さ * 0.5)
                sngWc = sngWa - intXカウンタ * sng下巻右角の大きさ
                If bln短縮 Then
                    sngWb = sng中央位置 + intXカウンタ * (stu短縮線.sng短縮線_幅 * 0.5)
                Else
                    sngWb = sng中央位置
                End If
                '右上
                strMSG = strハッチング & gstrハッチング出力(stuハッチング.bytパターン) & vbCr & stuハッチング.sng尺度.ToString("0.####") & vbCr & stuハッチング.sng角度.ToString("0.####") & vbCr & strハッチング境界 & "N" & vbCr & _
                         sngWc.ToString("0.####") & "," & (sng中心Y + sng巻径 * 0.5).ToString("0.####") & vbCr & _
                         sngWb.ToString("0.####") & "," & (sng中心Y + sng巻径 * 0.5).ToString("0.####") & vbCr & _
                         sngWb.ToString("0.####") & "," & (sng中心Y + sngハッチング径 * 0.5).ToString("0.####") & vbCr & _
                         sngWa.ToString("0.####") & "," & (sng中心Y + sngハッチング径 * 0.5).ToString("0.####") & vbCr
                If byt下巻右角処理 = 0 Then
                    strMSG = strMSG & "C" & vbCr & vbCr
                Else
                    If (sng巻径 - sngハッチング径) * 0.5 > sng下巻右角の大きさ Then
                        strMSG = strMSG & sngWa.ToString("0.####") & "," & (sng中心Y + sng巻径 * 0.5 - sng下巻右角の大きさ).ToString("0.####") & vbCr
                    End If
                    If byt下巻右角処理 = 1 Then
                        strMSG = strMSG & "C" & vbCr & vbCr
                    Else
                        strMSG = strMSG & "A" & vbCr & "CL" & vbCr & vbCr
                    End If
                End If
                If gbln2007以降 Then strMSG = strMSG & vbCr
                Call MSG送信(LthWnd, strMSG)
                '右下
                strMSG = strハッチング & gstrハッチング出力(stuハッチング.bytパターン) & vbCr & stuハッチング.sng尺度.ToString("0.####") & vbCr & stuハッチング.sng角度.ToString("0.####") & vbCr & strハッチング境界 & "N" & vbCr & _
                         sngWc.ToString("0.####") & "," & (sng中心Y - sng巻径 * 0.5).ToString("0.####") & vbCr & _
                         sngWb.ToString("0.####") & "," & (sng中心Y - sng巻径 * 0.5).ToString("0.####") & vbCr & _
                         sngWb.ToString("0.####") & "," & (sng中心Y - sngハッチング径 * 0.5).ToString("0.####") & vbCr & _
                         sngWa.ToString("0.####") & "," & (sng中心Y - sngハッチング径 * 0.5).ToString("0.####") & vbCr
                If byt下巻右角処理 = 0 Then
                    strMSG = strMSG & "C" & vbCr & vbCr
                Else
                    If (sng巻径 - sngハッチング径) * 0.5 > sng下巻右角の大きさ Then
                        strMSG = strMSG & sngWa.ToString("0.####") & "," & (sng中心Y - sng巻径 * 0.5 + sng下巻右角の大きさ).ToString("0.####") & vbCr
                    End If
                    If byt下巻右角処理 = 1 Then
                        strMSG = strMSG & "C" & vbCr & vbCr
                    Else
                        strMSG = strMSG & "A" & vbCr & "CL" & vbCr & vbCr
                    End If
                End If
                If gbln2007以降 Then strMSG = strMSG & vbCr
                Call MSG送信(LthWnd, strMSG)
                '下巻ハッチング
                If byt下巻 = 2 Then
                    ' The under layer hatch fills between the under layer and the outer radius. It
                    ' is closed straight with C, above and below the axis.
                    sngWa = sng中央位置 - intXカウンタ * (sng下巻表示長さ * 0.5)
                    If bln短縮 Then
                        sngWb = sng中央位置 - intXカウンタ * (stu短縮線.sng短縮線_幅 * 0.5)
                    Else
                        sngWb = sng中央位置 + intXカウンタ * (sng下巻表示長さ * 0.5)
                    End If
                    strMSG = strハッチング & gstrハッチング出力(stuハッチング.byt下巻パターン) & vbCr & stuハッチング.sng下巻尺度.ToString("0.####") & vbCr & stuハッチング.sng下巻角度.ToString("0.####") & vbCr & strハッチング境界 & "N" & vbCr & _
                             sngWa.ToString("0.####") & "," & (sng中心Y + sng下巻径 * 0.5).ToString("0.####") & vbCr & _
                             sngWb.ToString("0.####") & "," & (sng中心Y + sng下巻径 * 0.5).ToString("0.####") & vbCr & _
                             sngWb.ToString("0.####") & "," & (sng中心Y + sng外径 * 0.5).ToString("0.####") & vbCr & _
                             sngWa.ToString("0.####") & "," & (sng中心Y + sng外径 * 0.5).ToString("0.####") & vbCr & "C" & vbCr & vbCr
                    If gbln2007以降 Then strMSG = strMSG & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    strMSG = strハッチング & gstrハッチング出力(stuハッチング.byt下巻パターン) & vbCr & stuハッチング.sng下巻尺度.ToString("0.####") & vbCr & stuハッチング.sng下巻角度.ToString("0.####") & vbCr & strハッチング境界 & "N" & vbCr & _
                             sngWa.ToString("0.####") & "," & (sng中心Y - sng下巻径 * 0.5).ToString("0.####") & vbCr & _
                             sngWb.ToString("0.####") & "," & (sng中心Y - sng下巻径 * 0.5).ToString("0.####") & vbCr & _
                             sngWb.ToString("0.####") & "," & (sng中心Y - sng外径 * 0.5).ToString("0.####") & vbCr & _
                             sngWa.ToString("0.####") & "," & (sng中心Y - sng外径 * 0.5).ToString("0.####") & vbCr & "C" & vbCr & vbCr
                    If gbln2007以降 Then strMSG = strMSG & vbCr
                    Call MSG送信(LthWnd, strMSG)
                    ' When shortened, the right part of the under layer is hatched separately, on
                    ' the far side of the gap.
                    If bln短縮 Then
                        sngWa = sng中央位置 + intXカウンタ * (sng下巻表示長さ * 0.5)
                        sngWb = sng中央位置 + intXカウンタ * (stu短縮線.sng短縮線_幅 * 0.5)
                        strMSG = strハッチング & gstrハッチング出力(stuハッチング.byt下巻パターン) & vbCr & stuハッチング.sng下巻尺度.ToString("0.####") & vbCr & stuハッチング.sng下巻角度.ToString("0.####") & vbCr & strハッチング境界 & "N" & vbCr & _
                                 sngWa.ToString("0.####") & "," & (sng中心Y + sng下巻径 * 0.5).ToString("0.####") & vbCr & _
                                 sngWb.ToString("0.####") & "," & (sng中心Y + sng下巻径 * 0.5).ToString("0.####") & vbCr & _
                                 sngWb.ToString("0.####") & "," & (sng中心Y + sng外径 * 0.5).ToString("0.####") & vbCr & _
                                 sngWa.ToString("0.####") & "," & (sng中心Y + sng外径 * 0.5).ToString("0.####") & vbCr & "C" & vbCr & vbCr
                        If gbln2007以降 Then strMSG = strMSG & vbCr
                        Call MSG送信(LthWnd, strMSG)
                        strMSG = strハッチング & gstrハッチング出力(stuハッチング.byt下巻パターン) & vbCr & stuハッチング.sng下巻尺度.ToString("0.####") & vbCr & stuハッチング.sng下巻角度.ToString("0.####") & vbCr & strハッチング境界 & "N" & vbCr & _
                                 sngWa.ToString("0.####") & "," & (sng中心Y - sng下巻径 * 0.5).ToString("0.####") & vbCr & _
                                 sngWb.ToString("0.####") & "," & (sng中心Y - sng下巻径 * 0.5).ToString("0.####") & vbCr & _
                                 sngWb.ToString("0.####") & "," & (sng中心Y - sng外径 * 0.5).ToString("0.####") & vbCr & _
                                 sngWa.ToString("0.####") & "," & (sng中心Y - sng外径 * 0.5).ToString("0.####") & vbCr & "C" & vbCr & vbCr
                        If gbln2007以降 Then strMSG = strMSG & vbCr
                        Call MSG送信(LthWnd, strMSG)
                    End If
                End If
            End If
        End If

        Call basWinAPI.SleepWait(0)
        If basWinAPI.GetInputState() <> 0 Then System.Windows.Forms.Application.DoEvents()
        If gblnキャンセル = True Then Exit Function
        '左パイプ溶接
        If bln溶接左パイプ And (lng左フランジ番号 > 0 Or lng左軸番号 > 0) Then
            ' Each pipe weld starts from the stored weld radius and is then capped to the space in
            ' the case chosen.
            sng溶接半径除 = sng溶接半径
            If lng左フランジ番号 > 0 Then
                If stu左フランジ.bln鍔使用 Then
                    ' This is the collar-over-face case: the flange collar is larger than the
                    ' overlap diameter and exactly as wide as the fitting part outside the face.
                    If stu左フランジ.sng鍔径 > sng第1段目寸法被り And stu左フランジ.sngハメ外長 = stu左フランジ.sng鍔幅 Then
                        '溶接半径
                        If sng溶接半径除 > stu左フランジ.sng鍔幅 Then sng溶接半径除 = stu左フランジ.sng鍔幅
                        ' A collar exactly the size of the outer diameter gets a weld at each
                        ' outer edge, above and below, with fixed codes.
                        If stu左フランジ.sng鍔径 = sng外径 Then
                            ' The weld is capped at a quarter of the wall between the overlap and
                            ' outer diameters. Example: outer 300 and overlap 260 give 10.
                            If sng溶接半径除 > (sng外径 - sng第1段目寸法被り) * 0.25 Then sng溶接半径除 = (sng外径 - sng第1段目寸法被り) * 0.25
                            Call 溶接出力(LthWnd, sng左基準位置, sng中心Y + sng外径 * 0.5, 3, 3, sng溶接半径除)
                            Call 溶接出力(LthWnd, sng左基準位置, sng中心Y - sng外径 * 0.5, 3, 1, sng溶接半径除)
                        Else
                            ' The cap is half the step between the collar and the outer diameter.
                            ' Example: collar 320 and outer 300 give 10.
                            If sng溶接半径除 > Math.Abs(stu左フランジ.sng鍔径 - sng外径) * 0.5 Then sng溶接半径除 = Math.Abs(stu左フランジ.sng鍔径 - sng外径) * 0.5
                            ' The start and end codes passed to 溶接出力 swap with bln基準点1, and differ
                            ' with whether the collar lies above or below the outer diameter.
                            If stu左フランジ.sng鍔径 > sng外径 Then
                                If bln基準点1 Then
                                    byt開始 = 1
                                    byt終了 = 2
                                Else
                                    byt開始 = 0
                                    byt終了 = 3
                                End If
                                Call 溶接出力(LthWnd, sng左基準位置, sng中心Y + sng外径 * 0.5, 8, byt開始, sng溶接半径除)
                                Call 溶接出力(LthWnd, sng左基準位置, sng中心Y - sng外径 * 0.5, 8, byt終了, sng溶接半径除)
                            Else
                                If bln基準点1 Then
                                    byt開始 = 0
                                    byt終了 = 3
                                Else
                                    byt開始 = 1
                                    byt終了 = 2
                                End If
                                ' A collar smaller than the outer diameter gets the weld on the
                                ' collar radius.
                                Call 溶接出力(LthWnd, sng左基準位置, sng中心Y + stu左フランジ.sng鍔径 * 0.5, 8, byt開始, sng溶接半径除)
                                Call 溶接出力(LthWnd, sng左基準位置, sng中心Y - stu左フランジ.sng鍔径 * 0.5, 8, byt終了, sng溶接半径除)
                            End If
                        End If
                    ElseIf stu左フランジ.sng鍔径 = sng第1段目寸法被り And stu左フランジ.sngハメ外長 < stu左フランジ.sng鍔幅 Then
                        ' A collar matching the overlap diameter and flush with the face is welded
                        ' at the overlap radius, with the same code above and below.
                        If stu左フランジ.sngハメ外長 = 0 Then
                            ' The caps are half the wall and half the collar width. Example: outer
                            ' 300, overlap 260 and collar width 12 give 20, then 6.
                            If sng溶接半径除 > (sng外径 - sng第1段目寸法被り) * 0.5 Then sng溶接半径除 = (sng外径 - sng第1段目寸法被り) * 0.5
                            If sng溶接半径除 > stu左フランジ.sng鍔幅 * 0.5 Then sng溶接半径除 = stu左フランジ.sng鍔幅 * 0.5
                            If bln基準点1 Then
                                byt開始 = 2
                            Else
                                byt開始 = 0
                            End If
                            Call 溶接出力(LthWnd, sng左基準位置, sng中心Y + sng第1段目寸法被り * 0.5, 3, byt開始, sng溶接半径除)
                            Call 溶接出力(LthWnd, sng左基準位置, sng中心Y - sng第1段目寸法被り * 0.5, 3, byt開始, sng溶接半径除)
                        Else
                            ' The weld is capped at half the fitting length outside the face,
                            ' whichever way the fitting is offset.
                            If sng溶接半径除 > Math.Abs(stu左フランジ.sngハメ外長) * 0.5 Then sng溶接半径除 = Math.Abs(stu左フランジ.sngハメ外長) * 0.5
                            ' A fitting that stands out of the face is also capped by half the
                            ' wall.
                            If stu左フランジ.sngハメ外長 > 0 Then
                                If sng溶接半径除 > (sng外径 - sng第1段目寸法被り) * 0.5 Then sng溶接半径除 = (sng外径 - sng第1段目寸法被り) * 0.5
                                If bln基準点1 Then
                                    byt開始 = 0
                                    byt終了 = 3
                                Else
                                    byt開始 = 1
                                    byt終了 = 2
                                End If
                                Call 溶接出力(LthWnd, sng左基準位置, sng中心Y + sng第1段目寸法被り * 0.5, 8, byt開始, sng溶接半径除)
                                Call 溶接出力(LthWnd, sng左基準位置, sng中心Y - sng第1段目寸法被り * 0.5, 8, byt終了, sng溶接半径除)
                            Else
                                ' A recessed fitting is capped by the overlap radius instead of
                                ' the wall.
                                If sng溶接半径除 > sng第1段目寸法被り * 0.5 Then sng溶接半径除 = sng第1段目寸法被り * 0.5
                                If bln基準点1 Then
                                    byt開始 = 3
                                    byt終了 = 0
                                Else
                                    byt開始 = 2
                                    byt終了 = 1
                                End If
                                Call 溶接出力(LthWnd, sng左基準位置, sng中心Y + sng第1段目寸法被り * 0.5, 8, byt開始, sng溶接半径除)
                                Call 溶接出力(LthWnd, sng左基準位置, sng中心Y - sng第1段目寸法被り * 0.5, 8, byt終了, sng溶接半径除)
                            End If
                        End If
                    End If
                ElseIf stu左フランジ.sng外径 = sng第1段目寸法被り Then
                    ' A flange without a collar is welded where its outer diameter equals the
                    ' overlap diameter.
                    If stu左フランジ.sngハメ外長 = 0 Then
                        If sng溶接半径除 > (sng外径 - sng第1段目寸法被り) * 0.5 Then sng溶接半径除 = (sng外径 - sng第1段目寸法被り) * 0.5
                        ' When the flange is flush with the face, the cap also includes half of
                        ' ハメ内長.
                        If sng溶接半径除 > stu左フランジ.sngハメ内長 * 0.5 Then sng溶接半径除 = stu左フランジ.sngハメ内長 * 0.5
                        If bln基準点1 Then
                            byt開始 = 2
                        Else
                            byt開始 = 0
                        End If
                        Call 溶接出力(LthWnd, sng左基準位置, sng中心Y + sng第1段目寸法被り * 0.5, 3, byt開始, sng溶接半径除)
                        Call 溶接出力(LthWnd, sng左基準位置, sng中心Y - sng第1段目寸法被り * 0.5, 3, byt開始, sng溶接半径除)
                    Else
                        If sng溶接半径除 > Math.Abs(stu左フランジ.sngハメ外長) * 0.5 Then sng溶接半径除 = Math.Abs(stu左フランジ.sngハメ外長) * 0.5
                        If stu左フランジ.sngハメ外長 > 0 Then
                            If sng溶接半径除 > (sng外径 - sng第1段目寸法被り) * 0.5 Then sng溶接半径除 = (sng外径 - sng第1段目寸法被り) * 0.5
                            If bln基準点1 Then
                                byt開始 = 0
                                byt終了 = 3
                            Else
                                byt開始 = 1
                                byt終了 = 2
                            End If
                            Call 溶接出力(LthWnd, sng左基準位置, sng中心Y + sng第1段目寸法被り * 0.5, 8, byt開始, sng溶接半径除)
                            Call 溶接出力(LthWnd, sng左基準位置, sng中心Y - sng第1段目寸法被り * 0.5, 8, byt終了, sng溶接半径除)
                        Else
                            If sng溶接半径除 > sng第1段目寸法被り * 0.5 Then sng溶接半径除 = sng第1段目寸法被り * 0.5
                            If bln基準点1 Then
                                byt開始 = 3
                                byt終了 = 0
                            Else
                                byt開始 = 2
                                byt終了 = 1
                            End If
                            ' Here the weld sits at the end of the fitting, moved out from the
                            ' face by ハメ外長.
                            Call 溶接出力(LthWnd, sng左基準位置 - intXカウンタ * stu左フランジ.sngハメ外長, sng中心Y + sng第1段目寸法被り * 0.5, 8, byt開始, sng溶接半径除)
                            Call 溶接出力(LthWnd, sng左基準位置 - intXカウンタ * stu左フランジ.sngハメ外長, sng中心Y - sng第1段目寸法被り * 0.5, 8, byt終了, sng溶接半径除)
                        End If
                    End If
                End If
            ElseIf stu左軸.bln鍔形状 Then
                ' Without a flange, a shaft collar or a fitting of the overlap diameter decides
                ' where the weld goes.
                If sng溶接半径除 > stu左軸.sng鍔長さ Then sng溶接半径除 = stu左軸.sng鍔長さ
                ' This is the shaft collar case. A fitting collar is welded at the outer edges;
                ' any other collar is welded at the collar radius.
                If stu左軸.bln鍔適合 Then
                    If sng溶接半径除 > (sng外径 - sng第1段目寸法被り) * 0.25 Then sng溶接半径除 = (sng外径 - sng第1段目寸法被り) * 0.25
                    Call 溶接出力(LthWnd, sng左基準位置, sng中心Y + sng外径 * 0.5, 3, 3, sng溶接半径除)
                    Call 溶接出力(LthWnd, sng左基準位置, sng中心Y - sng外径 * 0.5, 3, 1, sng溶接半径除)
                Else
                    If sng溶接半径除 > Math.Abs(stu左軸.sng鍔径 - sng外径) * 0.5 Then sng溶接半径除 = Math.Abs(stu左軸.sng鍔径 - sng外径) * 0.5
                    If bln基準点1 Then
                        byt開始 = 0
                        byt終了 = 3
                    Else
                        byt開始 = 1
                        byt終了 = 2
                    End If
                    Call 溶接出力(LthWnd, sng左基準位置, sng中心Y + stu左軸.sng鍔径 * 0.5, 8, byt開始, sng溶接半径除)
                    Call 溶接出力(LthWnd, sng左基準位置, sng中心Y - stu左軸.sng鍔径 * 0.5, 8, byt終了, sng溶接半径除)
                End If
            ElseIf stu左軸.sngハメ軸径 = sng第1段目寸法被り Then
                ' A fitting as long as the opening is welded at the face, on the overlap radius.
                If stu左軸.sngハメ軸長 = sng左開先長さ Then
                    If sng溶接半径除 > (sng外径 - sng第1段目寸法被り) * 0.5 Then sng溶接半径除 = (sng外径 - sng第1段目寸法被り) * 0.5
                    If sng溶接半径除 > sng左開先長さ * 0.5 Then sng溶接半径除 = sng左開先長さ * 0.5
                    If bln基準点1 Then
                        byt開始 = 2
                    Else
                        byt開始 = 0
                    End If
                    Call 溶接出力(LthWnd, sng左基準位置, sng中心Y + sng第1段目寸法被り * 0.5, 3, byt開始, sng溶接半径除)
                    Call 溶接出力(LthWnd, sng左基準位置, sng中心Y - sng第1段目寸法被り * 0.5, 3, byt開始, sng溶接半径除)
                Else
                    ' The cap is the difference between the fitting length and the opening length.
                    ' Example: fitting 40 and opening 30 give 10.
                    If sng溶接半径除 > Math.Abs(stu左軸.sngハメ軸長 - sng左開先長さ) Then sng溶接半径除 = Math.Abs(stu左軸.sngハメ軸長 - sng左開先長さ)
                    ' A fitting longer than the opening is welded at the face.
                    If stu左軸.sngハメ軸長 > sng左開先長さ Then
                        If sng溶接半径除 > (sng外径 - sng第1段目寸法被り) * 0.5 Then sng溶接半径除 = (sng外径 - sng第1段目寸法被り) * 0.5
                        If bln基準点1 Then
                            byt開始 = 0
                            byt終了 = 3
                        Else
                            byt開始 = 1
                            byt終了 = 2
                        End If
                        Call 溶接出力(LthWnd, sng左基準位置, sng中心Y + sng第1段目寸法被り * 0.5, 8, byt開始, sng溶接半径除)
                        Call 溶接出力(LthWnd, sng左基準位置, sng中心Y - sng第1段目寸法被り * 0.5, 8, byt終了, sng溶接半径除)
                    Else
                        If bln基準点1 Then
                            byt開始 = 3
                            byt終了 = 0
                        Else
                            byt開始 = 2
                            byt終了 = 1
                        End If
                        ' A fitting shorter than the opening is welded inside the opening, at the
                        ' fitting's end.
                        Call 溶接出力(LthWnd, sng左基準位置 + intXカウンタ * (sng左開先長さ - stu左軸.sngハメ軸長), sng中心Y + sng第1段目寸法被り * 0.5, 8, byt開始, sng溶接半径除)
                        Call 溶接出力(LthWnd, sng左基準位置 + intXカウンタ * (sng左開先長さ - stu左軸.sngハメ軸長), sng中心Y - sng第1段目寸法被り * 0.5, 8, byt終了, sng溶接半径除)
                    End If
                End If
            End If
        End If
        Call basWinAPI.SleepWait(0)
        If basWinAPI.GetInputState() <> 0 Then System.Windows.Forms.Application.DoEvents()
        If gblnキャンセル = True Then Exit Function
        '右パイプ溶接
        If bln溶接右パイプ And (lng右フランジ番号 > 0 Or lng右軸番号 > 0) Then
            ' The right pipe weld mirrors the left one, using the right overlap diameter and
            ' flipped start and end codes.
            sng溶接半径除 = sng溶接半径
            If lng右フランジ番号 > 0 Then
                If stu右フランジ.bln鍔使用 Then
                    ' This is the right collar-over-face case, checked against the right overlap
                    ' diameter.
                    If stu右フランジ.sng鍔径 > sng第2段目寸法被り And stu右フランジ.sngハメ外長 = stu右フランジ.sng鍔幅 Then
                        '溶接半径
                        If sng溶接半径除 > stu右フランジ.sng鍔幅 Then sng溶接半径除 = stu右フランジ.sng鍔幅
                        If stu右フランジ.sng鍔径 = sng外径 Then
                            If sng溶接半径除 > (sng外径 - sng第2段目寸法被り) * 0.25 Then sng溶接半径除 = (sng外径 - sng第2段目寸法被り) * 0.25
                            Call 溶接出力(LthWnd, sng右基準位置, sng中心Y + sng外径 * 0.5, 3, 3, sng溶接半径除)
                            Call 溶接出力(LthWnd, sng右基準位置, sng中心Y - sng外径 * 0.5, 3, 1, sng溶接半径除)
                        Else
                            If sng溶接半径除 > Math.Abs(stu右フランジ.sng鍔径 - sng外径) * 0.5 Then sng溶接半径除 = Math.Abs(stu右フランジ.sng鍔径 - sng外径) * 0.5
                            ' The start and end codes here are the reverse of the matching left
                            ' case.
                            If stu右フランジ.sng鍔径 > sng外径 Then
                                If bln基準点1 Then
                                    byt開始 = 0
                                    byt終了 = 3
                                Else
                                    byt開始 = 1
                                    byt終了 = 2
                                End If
                                Call 溶接出力(LthWnd, sng右基準位置, sng中心Y + sng外径 * 0.5, 8, byt開始, sng溶接半径除)
                                Call 溶接出力(LthWnd, sng右基準位置, sng中心Y - sng外径 * 0.5, 8, byt終了, sng溶接半径除)
                            Else
                                If bln基準点1 Then
                                    byt開始 = 1
                                    byt終了 = 2
                                Else
                                    byt開始 = 0
                                    byt終了 = 3
                                End If
                                Call 溶接出力(LthWnd, sng右基準位置, sng中心Y + stu右フランジ.sng鍔径 * 0.5, 8, byt開始, sng溶接半径除)
                                Call 溶接出力(LthWnd, sng右基準位置, sng中心Y - stu右フランジ.sng鍔径 * 0.5, 8, byt終了, sng溶接半径除)
                            End If
                        End If
                    ElseIf stu右フランジ.sng鍔径 = sng第2段目寸法被り And stu右フランジ.sngハメ外長 < stu右フランジ.sng鍔幅 Then
                        ' The flush right fitting uses code 0 when mirrored and 2 otherwise, which
                        ' is the reverse of the left side.
                        If stu右フランジ.sngハメ外長 = 0 Then
                            If sng溶接半径除 > (sng外径 - sng第2段目寸法被り) * 0.5 Then sng溶接半径除 = (sng外径 - sng第2段目寸法被り) * 0.5
                            If sng溶接半径除 > stu右フランジ.sng鍔幅 * 0.5 Then sng溶接半径除 = stu右フランジ.sng鍔幅 * 0.5
                            If bln基準点1 Then
                                byt開始 = 0
                            Else
                                byt開始 = 2
                            End If
                            Call 溶接出力(LthWnd, sng右基準位置, sng中心Y + sng第2段目寸法被り * 0.5, 3, byt開始, sng溶接半径除)
                            Call 溶接出力(LthWnd, sng右基準位置, sng中心Y - sng第2段目寸法被り * 0.5, 3, byt開始, sng溶接半径除)
                        Else
                            If sng溶接半径除 > Math.Abs(stu右フランジ.sngハメ外長) * 0.5 Then sng溶接半径除 = Math.Abs(stu右フランジ.sngハメ外長) * 0.5
                            If stu右フランジ.sngハメ外長 > 0 Then
                                If sng溶接半径除 > (sng外径 - sng第2段目寸法被り) * 0.5 Then sng溶接半径除 = (sng外径 - sng第2段目寸法被り) * 0.5
                                If bln基準点1 Then
                                    byt開始 = 1
                                    byt終了 = 2
                                Else
                                    byt開始 = 0
                                    byt終了 = 3
                                End If
                                Call 溶接出力(LthWnd, sng右基準位置, sng中心Y + sng第2段目寸法被り * 0.5, 8, byt開始, sng溶接半径除)
                                Call 溶接出力(LthWnd, sng右基準位置, sng中心Y - sng第2段目寸法被り * 0.5, 8, byt終了, sng溶接半径除)
                            Else
                                If sng溶接半径除 > sng第2段目寸法被り * 0.5 Then sng溶接半径除 = sng第2段目寸法被り * 0.5
                                If bln基準点1 Then
                                    byt開始 = 2
                                    byt終了 = 1
                                Else
                                    byt開始 = 3
                                    byt終了 = 0
                                End If
                                Call 溶接出力(LthWnd, sng右基準位置, sng中心Y + sng第2段目寸法被り * 0.5, 8, byt開始, sng溶接半径除)
                                Call 溶接出力(LthWnd, sng右基準位置, sng中心Y - sng第2段目寸法被り * 0.5, 8, byt終了, sng溶接半径除)
                            End If
                        End If
                    End If
                ElseIf stu右フランジ.sng外径 = sng第2段目寸法被り Then
                    ' The right flange without a collar mirrors the left case.
                    If stu右フランジ.sngハメ外長 = 0 Then
                        If sng溶接半径除 > (sng外径 - sng第2段目寸法被り) * 0.5 Then sng溶接半径除 = (sng外径 - sng第2段目寸法被り) * 0.5
                        If sng溶接半径除 > stu右フランジ.sngハメ内長 * 0.5 Then sng溶接半径除 = stu右フランジ.sngハメ内長 * 0.5
                        If bln基準点1 Then
                            byt開始 = 0
                        Else
                            byt開始 = 2
                        End If
                        Call 溶接出力(LthWnd, sng右基準位置, sng中心Y + sng第2段目寸法被り * 0.5, 3, byt開始, sng溶接半径除)
                        Call 溶接出力(LthWnd, sng右基準位置, sng中心Y - sng第2段目寸法被り * 0.5, 3, byt開始, sng溶接半径除)
                    Else
                        If sng溶接半径除 > Math.Abs(stu右フランジ.sngハメ外長) * 0.5 Then sng溶接半径除 = Math.Abs(stu右フランジ.sngハメ外長) * 0.5
                        If stu右フランジ.sngハメ外長 > 0 Then
                            If sng溶接半径除 > (sng外径 - sng第2段目寸法被り) * 0.5 Then sng溶接半径除 = (sng外径 - sng第2段目寸法被り) * 0.5
                            If bln基準点1 Then
                                byt開始 = 1
                                byt終了 = 2
                            Else
                                byt開始 = 0
                                byt終了 = 3
                            End If
                            Call 溶接出力(LthWnd, sng右基準位置, sng中心Y + sng第2段目寸法被り * 0.5, 8, byt開始, sng溶接半径除)
                            Call 溶接出力(LthWnd, sng右基準位置, sng中心Y - sng第2段目寸法被り * 0.5, 8, byt終了, sng溶接半径除)
                        Else
                            If sng溶接半径除 > sng第2段目寸法被り * 0.5 Then sng溶接半径除 = sng第2段目寸法被り * 0.5
                            If bln基準点1 Then
                                byt開始 = 2
                                byt終了 = 1
                            Else
                                byt開始 = 3
                                byt終了 = 0
                            End If
                            ' The right weld point is offset from the right face by ハメ外長, with the
                            ' sign that mirrors the left case.
                            Call 溶接出力(LthWnd, sng右基準位置 + intXカウンタ * stu右フランジ.sngハメ外長, sng中心Y + sng第2段目寸法被り * 0.5, 8, byt開始, sng溶接半径除)
                            Call 溶接出力(LthWnd, sng右基準位置 + intXカウンタ * stu右フランジ.sngハメ外長, sng中心Y - sng第2段目寸法被り * 0.5, 8, byt終了, sng溶接半径除)
                        End If
                    End If
                End If
            ElseIf stu右軸.bln鍔形状 Then
                ' The right shaft collar case mirrors the left one.
                If sng溶接半径除 > stu右軸.sng鍔長さ Then sng溶接半径除 = stu右軸.sng鍔長さ
                If stu右軸.bln鍔適合 Then
                    If sng溶接半径除 > (sng外径 - sng第2段目寸法被り) * 0.25 Then sng溶接半径除 = (sng外径 - sng第2段目寸法被り) * 0.25
                    Call 溶接出力(LthWnd, sng右基準位置, sng中心Y + sng外径 * 0.5, 3, 3, sng溶接半径除)
                    Call 溶接出力(LthWnd, sng右基準位置, sng中心Y - sng外径 * 0.5, 3, 1, sng溶接半径除)
                Else
                    If sng溶接半径除 > Math.Abs(stu右軸.sng鍔径 - sng外径) * 0.5 Then sng溶接半径除 = Math.Abs(stu右軸.sng鍔径 - sng外径) * 0.5
                    If bln基準点1 Then
                        byt開始 = 1
                        byt終了 = 2
                    Else
                        byt開始 = 0
                        byt終了 = 3
                    End If
                    Call 溶接出力(LthWnd, sng右基準位置, sng中心Y + stu右軸.sng鍔径 * 0.5, 8, byt開始, sng溶接半径除)
                    Call 溶接出力(LthWnd, sng右基準位置, sng中心Y - stu右軸.sng鍔径 * 0.5, 8, byt終了, sng溶接半径除)
                End If
            ElseIf stu右軸.sngハメ軸径 = sng第2段目寸法被り Then
                If stu右軸.sngハメ軸長 = sng右開先長さ Then
                    If sng溶接半径除 > (sng外径 - sng第2段目寸法被り) * 0.5 Then sng溶接半径除 = (sng外径 - sng第2段目寸法被り) * 0.5
                    If sng溶接半径除 > sng右開先長さ * 0.5 Then sng溶接半径除 = sng右開先長さ * 0.5
                    If bln基準点1 Then
                        byt開始 = 0
                    Else
                        byt開始 = 2
                    End If
                    Call 溶接出力(LthWnd, sng右基準位置, sng中心Y + sng第2段目寸法被り * 0.5, 3, byt開始, sng溶接半径除)
                    Call 溶接出力(LthWnd, sng右基準位置, sng中心Y - sng第2段目寸法被り * 0.5, 3, byt開始, sng溶接半径除)
                Else
                    If sng溶接半径除 > Math.Abs(stu右軸.sngハメ軸長 - sng右開先長さ) Then sng溶接半径除 = Math.Abs(stu右軸.sngハメ軸長 - sng右開先長さ)
                    If stu右軸.sngハメ軸長 > sng右開先長さ Then
                        If sng溶接半径除 > (sng外径 - sng第2段目寸法被り) * 0.5 Then sng溶接半径除 = (sng外径 - sng第2段目寸法被り) * 0.5
                        If bln基準点1 Then
                            byt開始 = 1
                            byt終了 = 2
                        Else
                            byt開始 = 0
                            byt終了 = 3
                        End If
                        Call 溶接出力(LthWnd, sng右基準位置, sng中心Y + sng第2段目寸法被り * 0.5, 8, byt開始, sng溶接半径除)
                        Call 溶接出力(LthWnd, sng右基準位置, sng中心Y - sng第2段目寸法被り * 0.5, 8, byt終了, sng溶接半径除)
                    Else
                        If bln基準点1 Then
                            byt開始 = 2
                            byt終了 = 1
                        Else
                            byt開始 = 3
                            byt終了 = 0
                        End If
                        ' A short fitting is welded inside the right opening, at the fitting's
                        ' end.
                        Call 溶接出力(LthWnd, sng右基準位置 - intXカウンタ * (sng右開先長さ - stu右軸.sngハメ軸長), sng中心Y + sng第2段目寸法被り * 0.5, 8, byt開始, sng溶接半径除)
                        Call 溶接出力(LthWnd, sng右基準位置 - intXカウンタ * (sng右開先長さ - stu右軸.sngハメ軸長), sng中心Y - sng第2段目寸法被り * 0.5, 8, byt終了, sng溶接半径除)
                    End If
                End If
            End If
        End If
        '軸とフランジの溶接
        Call basWinAPI.SleepWait(0)
        If basWinAPI.GetInputState() <> 0 Then System.Windows.Forms.Application.DoEvents()
        If gblnキャンセル = True Then Exit Function
        ' A shaft-to-flange weld needs both parts on that side. The horizontal distance passed is
        ' the shaft offset less the flange offset.
        If (bln溶接左外 Or bln溶接左内) And lng左フランジ番号 > 0 And lng左軸番号 > 0 Then
            Call 軸とフランジ溶接(LthWnd, lng左軸番号, lng左フランジ番号, stuロールチェック.sng左軸横補正 - stuロールチェック.sng左フランジ横補正, stu左軸, stu左フランジ, sng左基準位置 - intXカウンタ * stuロールチェック.sng左フランジ横補正, sng中心Y, True, bln溶接左外, bln溶接左内, sng溶接半径)
        End If
        If (bln溶接右外 Or bln溶接右内) And lng右フランジ番号 > 0 And lng右軸番号 > 0 Then
            ' The right side passes False and the right flange's origin.
            Call 軸とフランジ溶接(LthWnd, lng右軸番号, lng右フランジ番号, stuロールチェック.sng右軸横補正 - stuロールチェック.sng右フランジ横補正, stu右軸, stu右フランジ, sng右基準位置 + intXカウンタ * stuロールチェック.sng右フランジ横補正, sng中心Y, False, bln溶接右外, bln溶接右内, sng溶接半径)
        End If
        Call basWinAPI.SleepWait(0)
        If basWinAPI.GetInputState() <> 0 Then System.Windows.Forms.Application.DoEvents()
        If gblnキャンセル = True Then Exit Function

        '穴出力
        da3 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ロール穴 WHERE 図形番号 = " & lng図形番号 & ";", ロール寸法ｄｂ)
        ' The hole rows become the last table added to AdataSet.
        da3.Fill(AdataSet, "TM_ロール穴")
        fl穴.Table = AdataSet.Tables("TM_ロール穴")
        ' Holes are processed in PCD order.
        fl穴.Sort = "PCD"
        ' The row count is kept for the baseline pass.
        byt穴数2 = fl穴.Count
        If fl穴.Count > 0 Then
            For j = 0 To fl穴.Count - 1
                drv穴 = fl穴(j)
                ' 番号 also selects the ha slot below, and ha has slots 0 to 10.
                stuネジ穴.int番号 = drv穴("番号")
                stuネジ穴.bln向き = drv穴("向き")
                stuネジ穴.sngPCD = drv穴("PCD")
                stuネジ穴.byt穴数 = drv穴("穴数")
                stuネジ穴.sng開始角度 = drv穴("開始角度")
                stuネジ穴.byt種類 = drv穴("種類")
                stuネジ穴.byt形状 = drv穴("形状")
                stuネジ穴.byt基準サイズ = drv穴("基準サイズ")
                stuネジ穴.sng数値1 = drv穴("数値1")
                stuネジ穴.sng数値2 = drv穴("数値2")
                stuネジ穴.sng数値3 = drv穴("数値3")
                stuネジ穴.sng数値4 = drv穴("数値4")
                ' 向き False measures the hole from the left face across the body length, and True
                ' from the right face. In a hollow roll, a hole whose PCD lies inside an opening
                ' starts past that opening, and past the second opening too when the PCD is
                ' smaller than it. Example: PCD 150, left opening 200 with length 30, and second
                ' opening 160 with length 20 make the hole start 50 in.
                If stuネジ穴.bln向き = False Then
                    sngWa = sng左基準位置
                    ' The far end lies one body length away from the left face.
                    sngWb = sng左基準位置 + intXカウンタ * sng長さ
                    If bln内部 Then
                        If bln左開先使用 And stuネジ穴.sngPCD < sng左開先径 Then
                            If bln左二段目開先使用 And stuネジ穴.sngPCD < sng左二段目開先径 Then
                                ' A PCD inside the left openings moves the hole start past them.
                                sngWa = sngWa + intXカウンタ * (sng左開先長さ + sng左二段目開先長さ)
                            Else
                                sngWa = sngWa + intXカウンタ * sng左開先長さ
                            End If
                        End If
                        ' A PCD inside the right openings pulls the far end back in front of them.
                        If bln右開先使用 And stuネジ穴.sngPCD < sng右開先径 Then
                            If bln右二段目開先使用 And stuネジ穴.sngPCD < sng右二段目開先径 Then
                                sngWb = sngWb - intXカウンタ * (sng右開先長さ + sng右二段目開先長さ)
                            Else
                                sngWb = sngWb - intXカウンタ * sng右開先長さ
                            End If
                        End If
                    End If
                Else
                    ' When measured from the right face, the same rules run with the sides
                    ' swapped.
                    sngWa = sng右基準位置
                    sngWb = sng右基準位置 - intXカウンタ * sng長さ
                    If bln内部 Then
                        If bln右開先使用 And stuネジ穴.sngPCD < sng右開先径 Then
                            If bln右二段目開先使用 And stuネジ穴.sngPCD < sng右二段目開先径 Then
                                sngWa = sngWa - intXカウンタ * (sng右開先長さ + sng右二段目開先長さ)
                            Else
                                sngWa = sngWa - intXカウンタ * sng右開先長さ
                            End If
                        End If
                        If bln左開先使用 And stuネジ穴.sngPCD < sng左開先径 Then
                            If bln左二段目開先使用 And stuネジ穴.sngPCD < sng左二段目開先径 Then
                                sngWb = sngWb + intXカウンタ * (sng左開先長さ + sng左二段目開先長さ)
                            Else
                                sngWb = sngWb + intXカウンタ * sng左開先長さ
                            End If
                        End If
                    End If
                End If
                ' The direction is flipped under the mirror only after both ends were computed,
                ' because those ends already carry intXカウンタ.
                If bln基準点1 = True Then
                    If stuネジ穴.bln向き Then stuネジ穴.bln向き = False Else stuネジ穴.bln向き = True
                End If
                ' The drawn flags and distance held in ha for this hole number are handed over
                ' here, and they are what the baseline pass reads afterwards. The hole number also
                ' picks the ha slot, so a later row with the same number replaces an earlier one.
                Call ネジ穴出力(LthWnd, stuネジ穴, sngWa, sng中心Y, Math.Abs(sngWa - sngWb), bln短縮, sng短縮表示終了, stu短縮線.sng短縮線_幅, sng中央位置, bln基準線使用, sng余分長さ, ha(stuネジ穴.int番号).bln上出力済み, ha(stuネジ穴.int番号).bln下出力済み, ha(stuネジ穴.int番号).sng距離, False)
                ' ha keeps the direction after the mirror flip, the PCD and the start X, which the
                ' baseline pass compares.
                ha(stuネジ穴.int番号).bln向き = stuネジ穴.bln向き
                ha(stuネジ穴.int番号).sngPCD = stuネジ穴.sngPCD
                ha(stuネジ穴.int番号).sng開始X = sngWa
                Call basWinAPI.SleepWait(0)
                If basWinAPI.GetInputState() <> 0 Then System.Windows.Forms.Application.DoEvents()
                If gblnキャンセル = True Then Exit Function
            Next
        End If

        '穴基準線出力
        If byt穴数2 > 0 Then
            ' Slots 1 up to the row count are compared pairwise. A later slot with the same start
            ' X and PCD lies on the same line.
            For byt穴番号 = 1 To byt穴数2
                stu基準穴.bln向き = ha(byt穴番号).bln向き
                stu基準穴.sngPCD = ha(byt穴番号).sngPCD
                stu基準穴.sng開始X = ha(byt穴番号).sng開始X
                stu基準穴.sng距離 = ha(byt穴番号).sng距離
                stu基準穴.bln上出力済み = ha(byt穴番号).bln上出力済み
                stu基準穴.bln下出力済み = ha(byt穴番号).bln下出力済み
                If byt穴番号 < byt穴数2 Then
                    For byt比較番号 = byt穴番号 + 1 To byt穴数2
                        If stu基準穴.sng開始X = ha(byt比較番号).sng開始X And stu基準穴.sngPCD = ha(byt比較番号).sngPCD Then
                            ' When the later slot's top line is already drawn, this slot is marked
                            ' drawn too. Otherwise the later slot is marked drawn, and this slot,
                            ' if still undrawn, takes the longer distance, so the shared line is
                            ' drawn once. Example: distances 40 and 60 give one line for 60.
                            If stu基準穴.bln上出力済み = False Or ha(byt比較番号).bln上出力済み = False Then
                                If ha(byt比較番号).bln上出力済み Then
                                    stu基準穴.bln上出力済み = True
                                Else
                                    If stu基準穴.bln上出力済み = False And stu基準穴.sng距離 < ha(byt比較番号).sng距離 Then
                                        stu基準穴.sng距離 = ha(byt比較番号).sng距離
                                    End If
                                    ha(byt比較番号).bln上出力済み = True
                                End If
                            End If
                            ' The bottom line is merged by the same rule.
                            If stu基準穴.bln下出力済み = False Or ha(byt比較番号).bln下出力済み = False Then
                                If ha(byt比較番号).bln下出力済み Then
                                    stu基準穴.bln下出力済み = True
                                Else
                                    If stu基準穴.bln下出力済み = False And stu基準穴.sng距離 < ha(byt比較番号).sng距離 Then
                                        stu基準穴.sng距離 = ha(byt比較番号).sng距離
                                    End If
                                    ha(byt比較番号).bln下出力済み = True
                                End If
                            End If
                        End If
                    Next
                End If
                ' Only lines still marked undrawn are drawn here.
                If stu基準穴.bln上出力済み = False Or stu基準穴.bln下出力済み = False Then
                    If stu基準穴.bln向き = False Then
                        ' The baseline points away from the face it was measured from, so 向き True
                        ' reverses it. It starts 余分長さ before the hole and ends 余分長さ past its
                        ' distance. Example: start 100, margin 5 and distance 60 give a line from
                        ' 95 to 165.
                        intZカウンタ = intXカウンタ
                    Else
                        intZカウンタ = -1 * intXカウンタ
                    End If
                    sngWa = stu基準穴.sng開始X - intZカウンタ * sng余分長さ
                    sngWb = stu基準穴.sng開始X + intZカウンタ * (stu基準穴.sng距離 + sng余分長さ)
                    If stu基準穴.bln上出力済み = False Then
                        ' sng基準Y equals sng中心Y, so these lines sit half the PCD above and below
                        ' the axis.
                        sngネジ線Y = sng基準Y + stu基準穴.sngPCD * 0.5
                        ' The top line is drawn at that height from Wa to Wb, with the hole's
                        ' start X passed in.
                        Call ネジ線出力(LthWnd, stu基準穴.sng開始X, sngネジ線Y, sngWa, 0, sngWb, 0, False, False, 0, 0, 0, 1)
                    End If
                    If stu基準穴.bln下出力済み = False Then
                        sngネジ線Y = sng基準Y - stu基準穴.sngPCD * 0.5
                        Call ネジ線出力(LthWnd, stu基準穴.sng開始X, sngネジ線Y, sngWa, 0, sngWb, 0, False, False, 0, 0, 0, 1)
                    End If
                End If
            Next
        End If

        '品番出力
        If blnバルーン使用 Then
            '文字スタイル設定
            bln有効 = 文字スタイル設定(LthWnd, 0)
            If bln有効 = False Then
                Exit Function
            End If
            bln有効 = 設定出力_バルーン(LthWnd, stuバルーン)
            If bln有効 = False Then
                Exit Function
            End If
            ' Shape 1 spaces balloons by the radius times 1.732; other shapes use the radius
            ' alone. Example: radius 5 gives 8.66 for shape 1.
            If stuバルーン.bytバルーン形状 = gconバルーン形状_三角 Then
                sngバルーン径 = stuバルーン.sngバルーン半径 * gcon三角横幅倍率
            Else
                sngバルーン径 = stuバルーン.sngバルーン半径
            End If
            ' Part numbers run in drawing order: rubber, under layer, body, left flange, right
            ' flange, left shaft, right shaft. A right part with the same number as its left
            ' partner reuses that part number.
            byt品番 = 1
            If byt下巻 <> 0 Then
                ' The first balloon sits a quarter of the shown length from the centre, toward the
                ' left face. Example: centre 500 and shown rubber 320 give 420. It is pushed past
                ' the left opening so it does not land over it.
                sngWa = sng中央位置 - intXカウンタ * (sng下巻表示長さ * 0.25)
                If bln左開先使用 Then
                    If bln基準点1 Then
                        ' Under the mirror the left opening extends toward smaller X, so the
                        ' balloon is pushed further that way.
                        If sngWa + sngバルーン径 + sng開始横余分 > sng左基準位置 - sng左開先長さ Then
                            sngWa = sng左基準位置 - sng左開先長さ - sng開始横余分 - sngバルーン径
                        End If
                    ElseIf sngWa - sngバルーン径 - sng開始横余分 < sng左基準位置 + sng左開先長さ Then
                        sngWa = sng左基準位置 + sng左開先長さ + sng開始横余分 + sngバルーン径
                    End If
                End If
                ' The rubber balloon points at the rubber's top, and its lead rises by 品番余分.
                sngYa = sng中心Y + sng巻径 * 0.5
                sngYb = sngYa + sng品番余分
                Call バルーン出力(LthWnd, stuバルーン, sngWa, sngYa, sngWa, sngYb, CStr(byt品番))
                byt品番 = byt品番 + 1
                If byt下巻 = 2 Then
                    ' Each next balloon moves on by twice the balloon size plus the gap margin.
                    ' Example: size 8.66 and gap 5 give 22.32.
                    sngWa = sngWa + intXカウンタ * (sngバルーン径 * 2 + sng間余分)
                    ' The under layer balloon points at the under layer radius but shares the
                    ' rubber balloon's lead height.
                    sngYa = sng中心Y + sng下巻径 * 0.5
                    Call バルーン出力(LthWnd, stuバルーン, sngWa, sngYa, sngWa, sngYb, CStr(byt品番))
                    byt品番 = byt品番 + 1
                End If
                ' The body balloon goes one more step along and points at the outer diameter,
                ' again with the same lead height.
                sngWa = sngWa + intXカウンタ * (sngバルーン径 * 2 + sng間余分)
                sngYa = sng中心Y + sng外径 * 0.5
            Else
                ' With no rubber, the body balloon uses the shown body length for the quarter
                ' offset and keeps the same opening clearance.
                sngWa = sng中央位置 - intXカウンタ * (sng表示長さ * 0.25)
                If bln左開先使用 Then
                    If bln基準点1 Then
                        If sngWa + sngバルーン径 + sng開始横余分 > sng左基準位置 - sng左開先長さ Then
                            sngWa = sng左基準位置 - sng左開先長さ - sng開始横余分 - sngバルーン径
                        End If
                    ElseIf sngWa - sngバルーン径 - sng開始横余分 < sng左基準位置 + sng左開先長さ Then
                        sngWa = sng左基準位置 + sng左開先長さ + sng開始横余分 + sngバルーン径
                    End If
                End If
                sngYa = sng中心Y + sng外径 * 0.5
                sngYb = sngYa + sng品番余分
            End If
            ' The body balloon is drawn here for both branches.
            Call バルーン出力(LthWnd, stuバルーン, sngWa, sngYa, sngWa, sngYb, CStr(byt品番))
            byt品番 = byt品番 + 1
            ' The body balloon's lead end height is kept for the right shaft balloon.
            sngバルーン引出Y = sngYb
            ' Flange and shaft balloons are drawn only in a hollow roll.
            If bln内部 Then
                '左フランジ
                If lng左フランジ番号 > 0 Then
                    ' The flange balloon points at the flange's outer diameter.
                    sngYa = sng中心Y + stu左フランジ.sng外径 * 0.5
                    sngWc = 0
                    sngWd = 0
                    ' A flange standing out past its collar gets its balloon over the part
                    ' outside. Otherwise the balloon goes over the middle of the part inside,
                    ' capped at the flange length less the collar. Example: offset 30, collar 10
                    ' and length 80 give 20 outside and 50 inside, so the balloon sits 25 in from
                    ' the face.
                    If stuロールチェック.sng左フランジ横補正 > 0 Then
                        sngWc = stuロールチェック.sng左フランジ横補正 - stu左フランジ.sng鍔幅
                        If sngWc < 0 Then sngWc = 0
                        sngWd = stu左フランジ.sng全長 - stuロールチェック.sng左フランジ横補正
                    Else
                        ' A flange that is set back or flush is measured over its full length plus
                        ' the setback.
                        sngWd = System.Math.Abs(stuロールチェック.sng左フランジ横補正) + stu左フランジ.sng全長
                    End If
                    If sngWc > sngWd Then
                        '鍔位置が全長より大きい場合
                        sngWa = sng左基準位置 - intXカウンタ * (sngWc * 0.5)
                    Else
                        '全長が鍔位置より大きい場合
                        sngWa = sng左基準位置 + intXカウンタ * sngWd
                        ' The inside part is capped at the flange length less the collar before it
                        ' is halved.
                        If sngWd > (stu左フランジ.sng全長 - stu左フランジ.sng鍔幅) Then
                            sngWd = (stu左フランジ.sng全長 - stu左フランジ.sng鍔幅)
                        End If
                        sngWa = sngWa - intXカウンタ * (sngWd * 0.5)
                    End If
                    Call バルーン出力(LthWnd, stuバルーン, sngWa, sngYa, sngWa, sngYb, CStr(byt品番))
                    byt品番 = byt品番 + 1
                End If
                '右フランジ
                If lng右フランジ番号 > 0 Then
                    ' The right flange balloon mirrors the left one, measured from the right face.
                    sngYa = sng中心Y + stu右フランジ.sng外径 * 0.5
                    sngWc = 0
                    sngWd = 0
                    If stuロールチェック.sng右フランジ横補正 > 0 Then
                        sngWc = stuロールチェック.sng右フランジ横補正 - stu右フランジ.sng鍔幅
                        If sngWc < 0 Then sngWc = 0
                        sngWd = stu右フランジ.sng全長 - stuロールチェック.sng右フランジ横補正
                    Else
                        sngWd = System.Math.Abs(stuロールチェック.sng右フランジ横補正) + stu右フランジ.sng全長
                    End If
                    If sngWc > sngWd Then
                        '鍔位置が全長より大きい場合
                        sngWa = sng右基準位置 + intXカウンタ * (sngWc * 0.5)
                    Else
                        '全長が鍔位置より大きい場合
                        sngWa = sng右基準位置 - intXカウンタ * sngWd
                        If sngWd > (stu右フランジ.sng全長 - stu右フランジ.sng鍔幅) Then
                            sngWd = (stu右フランジ.sng全長 - stu右フランジ.sng鍔幅)
                        End If
                        sngWa = sngWa + intXカウンタ * (sngWd * 0.5)
                    End If
                    ' Matching left and right flanges share one part number.
                    If lng右フランジ番号 = lng左フランジ番号 Then byt品番 = byt品番 - 1
                    Call バルーン出力(LthWnd, stuバルーン, sngWa, sngYa, sngWa, sngYb, CStr(byt品番))
                    byt品番 = byt品番 + 1
                End If
                '左軸
                If lng左軸番号 > 0 Then
                    ' For a shortened through shaft, the balloon goes a quarter of the shortened
                    ' length past the centre.
                    If bln単独 And bln短縮 Then
                        sngWa = sng中央位置 + intXカウンタ * (sng短縮長さ * 0.25)
                    Else
                        ' Otherwise the balloon goes the shaft's balloon offset in from the left
                        ' face position.
                        sngWa = sng左面位置 + intXカウンタ * stu左軸.sngバルーン横
                    End If
                    sngYa = sng中心Y + stu左軸.sngバルーン縦
                    sngWb = sngWa
                    If Not bln単独 Then
                        ' The clearance is the balloon size plus the left flange collar, when
                        ' there is one.
                        sngWc = sngバルーン径
                        If lng左フランジ番号 > 0 And stu左フランジ.bln鍔使用 Then
                            sngWc = sngWc + stu左フランジ.sng鍔幅
                        End If
                        ' The lead is raised only when the shaft sticks out past the balloon
                        ' position by at least the balloon size plus any flange collar. Otherwise
                        ' the previous lead end height is reused.
                        If stuロールチェック.sng左軸横補正 - stu左軸.sngバルーン横 >= sngWc Then
                            sngYb = sngYa + sng品番余分
                        End If
                    End If
                    ' The shaft balloon's lead starts at the same X it points at, so it runs
                    ' straight up.
                    Call バルーン出力(LthWnd, stuバルーン, sngWa, sngYa, sngWb, sngYb, CStr(byt品番))
                    byt品番 = byt品番 + 1
                End If
                '右軸
                If lng右軸番号 > 0 Then
                    ' The right shaft balloon goes inward from the right face position, and its
                    ' lead height defaults to the body balloon's.
                    sngWa = sng右面位置 - intXカウンタ * stu右軸.sngバルーン横
                    sngYa = sng中心Y + stu右軸.sngバルーン縦
                    sngWb = sngWa
                    sngYb = sngバルーン引出Y
                    sngWc = sngバルーン径
                    If lng右フランジ番号 > 0 And stu右フランジ.bln鍔使用 Then
                        sngWc = sngWc + stu右フランジ.sng鍔幅
                    End If
                    If stuロールチェック.sng右軸横補正 - stu右軸.sngバルーン横 >= sngWc Then
                        sngYb = sngYa + sng品番余分
                    End If
                    ' Matching left and right shafts share one part number.
                    If lng右軸番号 = lng左軸番号 Then
                        byt品番 = byt品番 - 1
                    End If
                    Call バルーン出力(LthWnd, stuバルーン, sngWa, sngYa, sngWb, sngYb, CStr(byt品番))
                    ' Each balloon drawn advances the part number by one.
                    byt品番 = byt品番 + 1
                End If
            End If
        End If

        '側面寸法
        If bln寸法使用 Then
            ' Dimensions come last because they need all four attachment structures filled by the
            ' steps above.
            bln有効 = ロール出力_側面寸法(LthWnd, sng基準X, sng中心Y, lng図形番号, stuロールチェック, stu左軸, stu右軸, stu左フランジ, stu右フランジ)
        End If

        ロール出力_側面 = True

    End Function

End Module

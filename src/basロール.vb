Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Partial Module bas出力

    '******************************************************************************
    '機能      : ロールのチェックをして作図の配置と寸法位置を計算する
    '
    '返り値    : 正常に終了した場合(True),中断の場合(False)
    '
    '引数      : lng図形番号       - ロールの図形番号
    '          : stuロールチェック - strエラー場所とstrエラー付加を受け取り、
    '                                配置と寸法位置を返す
    '
    '備考      : 左右の軸とフランジは側面図と同じ設定で軸チェック・フランジチェックし、
    '            ロール出力で使う寸法設定(gstuロール寸法など)もここで決める
    '******************************************************************************
    Public Function ロールチェック(ByVal lng図形番号 As Long, ByRef stuロールチェック As bas共通変数.ロールチェック用) As Boolean

        ' ロールチェック works in stages. It reads the roll row and its dimension-settings row, then
        ' normalises and validates the body. It checks the snap-ring grooves, checks each end's
        ' flange and shaft through フランジチェック and 軸チェック, and checks the holes. Finally it stacks the
        ' dimension rows and sums the view widths. stuロールチェック is written only in the final block,
        ' so a False return leaves it as the caller passed it. The connection is never opened
        ' here; each adapter's Fill opens and closes it.
        Dim cnn As New OleDb.OleDbConnection
        Dim dst As New DataSet
        Dim dadt As OleDb.OleDbDataAdapter
        Dim dvwロール As New DataView
        Dim dvw寸法 As New DataView
        Dim dvwスナップ As New DataView
        Dim dvw穴 As New DataView
        Dim drv As DataRowView

        Dim i As Integer
        Dim j As Integer
        Dim bln結果 As Boolean
        Dim strエラー As String
        Dim str付加(1) As String

        'ロール
        Dim bln基準点1 As Boolean
        Dim byt作図種類 As Byte
        Dim bln左半分出力 As Boolean
        Dim bln本体内部 As Boolean
        Dim bln軸形状 As Boolean
        Dim bln単独 As Boolean
        Dim sng図間距離 As Single
        Dim sng外径 As Single
        Dim sng内径 As Single
        Dim sng長さ As Single
        Dim bln短縮表示 As Boolean
        Dim sng短縮長さ As Single
        Dim sng表示長さ As Single
        Dim bytゴム巻 As Byte
        Dim sngゴム巻径 As Single
        Dim sngゴム下巻径 As Single
        Dim sngゴム巻長さ As Single
        Dim bln基準線使用 As Boolean
        Dim sng余分長さ As Single
        Dim bln寸法使用 As Boolean
        Dim sng寸法開始縦余分 As Single
        Dim sng寸法開始横余分 As Single
        Dim sng寸法間余分 As Single
        Dim blnバルーン使用 As Boolean
        Dim byt一括寸法 As Byte
        Dim sng短縮線幅 As Single
        Dim sng断面線幅 As Single
        Dim sng断面線余分 As Single

        '左右別(0:左 1:右)
        Dim lngフランジ番号(1) As Long
        Dim lng軸番号(1) As Long
        Dim bln開先使用(1) As Boolean
        Dim sng開先径(1) As Single
        Dim sng開先長さ(1) As Single
        Dim bln二段目開先使用(1) As Boolean
        Dim sng二段目開先径(1) As Single
        Dim sng二段目開先長さ(1) As Single
        Dim byt外角処理(1) As Byte
        Dim sng外角の大きさ(1) As Single
        Dim byt内角処理(1) As Byte
        Dim sng内角の大きさ(1) As Single
        Dim bytゴム巻角処理(1) As Byte
        Dim sngゴム巻角の大きさ(1) As Single
        Dim sng面内径(1) As Single
        Dim stu軸(1) As bas共通変数.軸チェック用
        Dim stuフランジ(1) As bas共通変数.フランジチェック用
        Dim sng軸横補正(1) As Single
        Dim sngフランジ横補正(1) As Single
        Dim sng軸からフランジ横補正(1) As Single
        Dim sngフランジ軸径(1) As Single
        Dim sngフランジ外寸法補正(1) As Single
        Dim sngフランジ内寸法補正(1) As Single
        Dim bln鍔適合(1) As Boolean
        Dim sng鍔長さ(1) As Single
        Dim sng張り出し(1) As Single
        Dim sng位置 As Single
        Dim sng端面軸径 As Single
        Dim bln軸最根元径寸法無し As Boolean
        Dim stuシャフト As bas共通変数.軸チェック用

        '寸法設定
        Dim stu寸法 As bas共通変数.寸法
        Dim stu引出線 As bas共通変数.寸法
        Dim stu面取り寸法 As bas共通変数.寸法
        Dim stu仕上記号 As bas共通変数.仕上記号

        'スナップ
        Dim byt基準位置 As Byte
        Dim sngスナップ基準径 As Single
        Dim sngスナップ範囲 As Single
        Dim strスナップ範囲 As String
        Dim sngスナップ値(7) As Single
        Dim sngスナップ溝幅 As Single
        Dim strベアリング呼び As String
        Dim sngベアリング径 As Single

        '穴
        Dim stu穴 As bas共通変数.ネジ穴出力
        Dim sngハメ径(1) As Single

        '大きさ
        Dim sng本体最大径 As Single
        Dim sng最大径 As Single
        Dim sng正面図最大径 As Single
        Dim sng裏面図最大径 As Single
        Dim bln鍔付き As Boolean
        Dim sng鍔付き面長 As Single

        '寸法位置
        Dim sng文字幅 As Single
        Dim sng段間隔 As Single
        Dim sng上位置 As Single
        Dim sng下位置 As Single
        Dim sng軸下位置 As Single
        Dim bln軸有り As Boolean
        Dim blnフランジ有り As Boolean
        Dim bln鍔有り As Boolean
        Dim bln軸スナップ有り As Boolean
        Dim sngパイプ寸法位置 As Single
        Dim blnゴム巻寸法出力 As Boolean
        Dim sngゴム巻寸法位置 As Single
        Dim bln鍔付き寸法出力 As Boolean
        Dim sng鍔付き寸法位置 As Single
        Dim bln合計寸法出力 As Boolean
        Dim sng合計寸法位置 As Single
        Dim sng開先寸法位置 As Single
        Dim sngフランジ上鍔長さ寸法位置 As Single
        Dim sngフランジ上余り長さ寸法位置 As Single
        Dim sngフランジ上項目寸法位置 As Single
        Dim sngフランジ下項目寸法位置 As Single
        Dim sng軸上項目寸法位置 As Single
        Dim sng軸上小計寸法位置 As Single
        Dim sng軸下項目寸法位置 As Single
        Dim sng軸下スナップ幅寸法位置(1) As Single
        Dim sng軸下スナップ距離寸法位置(1) As Single
        Dim sng軸下先端穴長さ寸法位置(1) As Single
        Dim sng軸下小計寸法位置(1) As Single
        Dim sngシャフト中央径寸法位置 As Single

        '図の幅
        Dim bln正面出力 As Boolean
        Dim bln側面出力 As Boolean
        Dim bln裏面出力 As Boolean
        Dim sng正面左幅 As Single
        Dim sng正面右幅 As Single
        Dim sng側面左幅 As Single
        Dim sng側面右幅 As Single
        Dim sng裏面左幅 As Single
        Dim sng裏面右幅 As Single
        Dim sng引出線幅 As Single
        Dim bytPCD数 As Byte
        Dim sng正面基準までの幅 As Single
        Dim sng側面基準までの幅 As Single
        Dim sng裏面基準までの幅 As Single
        Dim sng計算横幅 As Single
        Dim sng計算縦幅 As Single
        Dim sng上側幅 As Single
        Dim sng下側幅 As Single

        ' Every query in the module reads the same shared connection string, so the roll, its
        ' shafts and its flanges all come from one database.
        cnn.ConnectionString = bas共通変数.gstr接続文字列

        'ロールテーブル
        dadt = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ロール WHERE 図形番号 = ?;", cnn)
        ' OLE DB binds parameters by position to the ? markers, so the parameter name is not used
        ' for matching; every query below follows the same pattern.
        dadt.SelectCommand.Parameters.Add("@図形番号", OleDb.OleDbType.Integer).Value = lng図形番号
        dadt.Fill(dst, "TM_ロール")
        dvwロール.Table = dst.Tables("TM_ロール")
        ' Only the first matching row is used; no row at all means the figure number has no roll
        ' record, reported as a broken table before anything else is read.
        If dvwロール.Count = 0 Then
            bas共通変数.Result = MsgBox("ロールテーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            Return False
        End If
        drv = dvwロール(0)

        ' The columns are assigned through implicit conversion under Option Strict Off, so each of
        ' these columns must hold a value convertible to its target; a DBNull would raise an
        ' exception here instead of producing a message.
        bln基準点1 = drv("基準点1")
        byt作図種類 = drv("作図種類")
        bln左半分出力 = drv("左半分出力")
        bln本体内部 = drv("本体内部")
        bln軸形状 = drv("軸形状")
        sng図間距離 = drv("図間距離")
        sng外径 = drv("外径")
        sng内径 = drv("内径")
        sng長さ = drv("長さ")
        bln短縮表示 = drv("短縮表示")
        sng短縮長さ = drv("短縮長さ")
        bytゴム巻 = drv("ゴム巻")
        sngゴム巻径 = drv("ゴム巻径")
        sngゴム下巻径 = drv("ゴム下巻径")
        sngゴム巻長さ = drv("ゴム巻長さ")
        bln基準線使用 = drv("基準線使用")
        sng余分長さ = drv("余分長さ")
        bln寸法使用 = drv("寸法使用")
        sng寸法開始縦余分 = drv("寸法開始縦余分")
        sng寸法開始横余分 = drv("寸法開始横余分")
        sng寸法間余分 = drv("寸法間余分")
        blnバルーン使用 = drv("バルーン使用")
        byt一括寸法 = drv("一括寸法")
        sng短縮線幅 = drv("短縮線_幅")
        sng断面線幅 = drv("断面曲線_幅")
        sng断面線余分 = drv("断面曲線_余分長さ")
        lngフランジ番号(0) = drv("左フランジ番号")
        lngフランジ番号(1) = drv("右フランジ番号")
        lng軸番号(0) = drv("左軸番号")
        lng軸番号(1) = drv("右軸番号")
        bln開先使用(0) = drv("左開先使用")
        sng開先径(0) = drv("左開先径")
        sng開先長さ(0) = drv("左開先長さ")
        bln二段目開先使用(0) = drv("左二段目開先使用")
        sng二段目開先径(0) = drv("左二段目開先径")
        sng二段目開先長さ(0) = drv("左二段目開先長さ")
        bln開先使用(1) = drv("右開先使用")
        sng開先径(1) = drv("右開先径")
        sng開先長さ(1) = drv("右開先長さ")
        bln二段目開先使用(1) = drv("右二段目開先使用")
        sng二段目開先径(1) = drv("右二段目開先径")
        sng二段目開先長さ(1) = drv("右二段目開先長さ")
        byt外角処理(0) = drv("左外角処理")
        sng外角の大きさ(0) = drv("左外角の大きさ")
        byt内角処理(0) = drv("左内角処理")
        sng内角の大きさ(0) = drv("左内角の大きさ")
        byt外角処理(1) = drv("右外角処理")
        sng外角の大きさ(1) = drv("右外角の大きさ")
        byt内角処理(1) = drv("右内角処理")
        sng内角の大きさ(1) = drv("右内角の大きさ")
        bytゴム巻角処理(0) = drv("ゴム巻左角処理")
        sngゴム巻角の大きさ(0) = drv("ゴム巻左角の大きさ")
        bytゴム巻角処理(1) = drv("ゴム巻右角処理")
        sngゴム巻角の大きさ(1) = drv("ゴム巻右角の大きさ")

        'ロール寸法テーブル(寸法・引出線・面取り寸法・仕上記号の設定)
        dadt = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ロール寸法 WHERE 図形番号 = ?;", cnn)
        dadt.SelectCommand.Parameters.Add("@図形番号", OleDb.OleDbType.Integer).Value = lng図形番号
        dadt.Fill(dst, "TM_ロール寸法")
        dvw寸法.Table = dst.Tables("TM_ロール寸法")
        If dvw寸法.Count = 0 Then
            bas共通変数.Result = MsgBox("ロールテーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            Return False
        End If
        drv = dvw寸法(0)

        stu寸法.str名称 = ""
        stu寸法.sng文字サイズ = drv("寸法_文字サイズ")
        stu寸法.sng文字サイズ尺度 = drv("寸法_文字サイズ尺度")
        stu寸法.sng文字オフセット = drv("寸法_文字オフセット")
        stu寸法.byt矢印種類 = drv("寸法_矢印種類")
        stu寸法.sng寸法線延長長さ = drv("寸法_寸法線延長長さ")
        stu寸法.sng矢印サイズ = drv("寸法_矢印サイズ")
        stu寸法.sng起点オフセット = drv("寸法_起点オフセット")
        stu寸法.sng延長線長さ = drv("寸法_延長線長さ")
        stu引出線.str名称 = ""
        stu引出線.sng文字サイズ = drv("引出線_文字サイズ")
        stu引出線.sng文字サイズ尺度 = drv("引出線_文字サイズ尺度")
        stu引出線.sng文字オフセット = drv("引出線_文字オフセット")
        stu引出線.byt矢印種類 = drv("引出線_矢印種類")
        stu引出線.sng矢印サイズ = drv("引出線_矢印サイズ")
        stu面取り寸法.str名称 = ""
        stu面取り寸法.sng文字サイズ = drv("面取り寸法_文字サイズ")
        stu面取り寸法.sng文字オフセット = drv("面取り寸法_文字オフセット")
        stu面取り寸法.byt矢印種類 = drv("面取り寸法_矢印種類")
        stu面取り寸法.sng矢印サイズ = drv("面取り寸法_矢印サイズ")
        stu仕上記号.str名称 = ""
        stu仕上記号.sng文字サイズ = drv("仕上_文字サイズ")
        stu仕上記号.sng文字オフセット = drv("仕上_文字オフセット")
        stu仕上記号.sng記号サイズ = drv("仕上_記号サイズ")

        ' 一括寸法 is 1-based: a value n replaces the table's text, arrow and finish settings with
        ' entry n−1 of gstu一括寸法 (1 selects entry 0), while 0 keeps the per-roll columns just read.
        ' The names stay empty either way.
        If byt一括寸法 > 0 Then
            stu寸法.sng文字サイズ = bas共通変数.gstu一括寸法(byt一括寸法 - 1).sng寸法_文字サイズ
            stu寸法.sng文字サイズ尺度 = bas共通変数.gstu一括寸法(byt一括寸法 - 1).sng寸法_文字サイズ尺度
            stu寸法.sng文字オフセット = bas共通変数.gstu一括寸法(byt一括寸法 - 1).sng寸法_文字オフセット
            stu寸法.byt矢印種類 = bas共通変数.gstu一括寸法(byt一括寸法 - 1).byt寸法_矢印種類
            stu寸法.sng寸法線延長長さ = bas共通変数.gstu一括寸法(byt一括寸法 - 1).sng寸法_寸法線延長長さ
            stu寸法.sng矢印サイズ = bas共通変数.gstu一括寸法(byt一括寸法 - 1).sng寸法_矢印サイズ
            stu寸法.sng起点オフセット = bas共通変数.gstu一括寸法(byt一括寸法 - 1).sng寸法_起点オフセット
            stu寸法.sng延長線長さ = bas共通変数.gstu一括寸法(byt一括寸法 - 1).sng寸法_延長線長さ

            stu引出線.sng文字サイズ = bas共通変数.gstu一括寸法(byt一括寸法 - 1).sng引出線_文字サイズ
            stu引出線.sng文字サイズ尺度 = bas共通変数.gstu一括寸法(byt一括寸法 - 1).sng引出線_文字サイズ尺度
            stu引出線.sng文字オフセット = bas共通変数.gstu一括寸法(byt一括寸法 - 1).sng引出線_文字オフセット
            stu引出線.byt矢印種類 = bas共通変数.gstu一括寸法(byt一括寸法 - 1).byt引出線_矢印種類
            stu引出線.sng矢印サイズ = bas共通変数.gstu一括寸法(byt一括寸法 - 1).sng引出線_矢印サイズ

            stu面取り寸法.sng文字サイズ = bas共通変数.gstu一括寸法(byt一括寸法 - 1).sng面取り寸法_文字サイズ
            stu面取り寸法.sng文字オフセット = bas共通変数.gstu一括寸法(byt一括寸法 - 1).sng面取り寸法_文字オフセット
            stu面取り寸法.byt矢印種類 = bas共通変数.gstu一括寸法(byt一括寸法 - 1).byt面取り寸法_矢印種類
            stu面取り寸法.sng矢印サイズ = bas共通変数.gstu一括寸法(byt一括寸法 - 1).sng面取り寸法_矢印サイズ

            stu仕上記号.sng文字サイズ = bas共通変数.gstu一括寸法(byt一括寸法 - 1).sng仕上_文字サイズ
            stu仕上記号.sng文字オフセット = bas共通変数.gstu一括寸法(byt一括寸法 - 1).sng仕上_文字オフセット
            stu仕上記号.sng記号サイズ = bas共通変数.gstu一括寸法(byt一括寸法 - 1).sng仕上_記号サイズ
        End If

        ' The attached shafts and flanges take these instead of their own settings when they are
        ' checked and drawn as part of the roll, so they are set before any of them is checked.
        bas共通変数.gstuロール寸法 = stu寸法
        bas共通変数.gstuロール引出線 = stu引出線
        bas共通変数.gstuロール面取り寸法 = stu面取り寸法
        bas共通変数.gstuロール仕上記号 = stu仕上記号

        ' Messages are pumped only when input is waiting, so a cancel click can set gblnキャンセル
        ' before it is tested; the same pair recurs between the later stages.
        If basWinAPI.GetInputState() <> 0 Then Application.DoEvents()
        If bas共通変数.gblnキャンセル Then Return False

        '形状による補正(側面図と同じ)
        bln単独 = False
        ' A solid body (本体内部 False) can have no bore, flanges or openings, so those are cleared
        ' before any check reads them. Every later comparison and sum then sees zeros rather than
        ' stale table values.
        If bln本体内部 Then
            ' A hollow roll without a shaft shape takes one shaft through the bore. The left shaft
            ' is that through shaft and the right shaft number is ignored.
            If Not bln軸形状 Then
                bln単独 = True
                lng軸番号(1) = 0
            End If
        Else
            sng内径 = 0
            lngフランジ番号(0) = 0
            lngフランジ番号(1) = 0
            For i = 0 To 1
                bln開先使用(i) = False
            Next
        End If
        For i = 0 To 1
            If Not bln開先使用(i) Then bln二段目開先使用(i) = False
            ' An outer corner is dropped when its size is 0 or when the rubber covers at least the
            ' full body length. A dropped treatment has its size zeroed too, so later sums count
            ' only live treatments. The inner corner is also dropped on a solid body, and the
            ' rubber corner when there is no rubber.
            If sng外角の大きさ(i) = 0 Or (bytゴム巻 <> 0 And sngゴム巻長さ >= sng長さ) Then byt外角処理(i) = 0
            If byt外角処理(i) = 0 Then sng外角の大きさ(i) = 0
            If sng内角の大きさ(i) = 0 Or Not bln本体内部 Then byt内角処理(i) = 0
            If byt内角処理(i) = 0 Then sng内角の大きさ(i) = 0
            If sngゴム巻角の大きさ(i) = 0 Or bytゴム巻 = 0 Then bytゴム巻角処理(i) = 0
            If bytゴム巻角処理(i) = 0 Then sngゴム巻角の大きさ(i) = 0
            ' The bore diameter at the end face: the opening when there is one.
            If bln開先使用(i) Then
                sng面内径(i) = sng開先径(i)
            Else
                sng面内径(i) = sng内径
            End If
        Next
        str付加(0) = "左"
        str付加(1) = "右"

        '本体のチェック
        If bln本体内部 And sng内径 >= sng外径 Then
            ' Every message starts with the caller's strエラー付加 and uses strエラー場所 as its title, so
            ' the same checks report in the caller's terms.
            bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & "内径を外径より小さくして下さい", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
            Return False
        End If
        ' Opening diameters must nest strictly: bore < second opening < opening < outer diameter.
        ' For example, with 外径 100 and 内径 40, an opening of 80 with a second step of 60 passes,
        ' while a second step of 80 fails.
        For i = 0 To 1
            If bln開先使用(i) Then
                If sng開先径(i) >= sng外径 Then
                    bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & str付加(i) & "開先径を外径より小さくして下さい", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                    Return False
                End If
                If sng開先径(i) <= sng内径 Then
                    bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & str付加(i) & "開先径を内径より大きくして下さい", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                    Return False
                End If
                If bln二段目開先使用(i) Then
                    If sng二段目開先径(i) >= sng開先径(i) Then
                        bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & str付加(i) & "二段目開先径を" & str付加(i) & "開先径より小さくして下さい", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                        Return False
                    End If
                    If sng二段目開先径(i) <= sng内径 Then
                        bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & str付加(i) & "二段目開先径を内径より大きくして下さい", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                        Return False
                    End If
                End If
            End If
        Next
        ' Both ends' openings share the body length.
        sng位置 = 0
        For i = 0 To 1
            If bln開先使用(i) Then
                sng位置 = sng位置 + sng開先長さ(i)
                If bln二段目開先使用(i) Then sng位置 = sng位置 + sng二段目開先長さ(i)
            End If
        Next
        ' Example: a left opening of 20 plus its second step of 10 and a right opening of 15 give
        ' 45, which must be strictly less than the body length so that some plain bore remains.
        If sng位置 >= sng長さ Then
            bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & "開先長さの合計を長さより短くして下さい", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
            Return False
        End If
        ' 短縮長さ is the length actually drawn when the view is shortened, so it must be shorter than
        ' the real length; the difference is the part hidden by the break.
        If bln短縮表示 And sng短縮長さ >= sng長さ Then
            bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & "短縮長さを長さより短くして下さい", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
            Return False
        End If
        ' With rubber (ゴム巻 not 0) the rubber diameter must exceed the outer diameter. Type 2 adds
        ' an under layer, and then 外径 < ゴム下巻径 < ゴム巻径 must hold.
        If bytゴム巻 <> 0 Then
            If sngゴム巻径 <= sng外径 Then
                bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & "ゴム巻径を外径より大きくして下さい", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                Return False
            End If
            If bytゴム巻 = 2 Then
                If sngゴム下巻径 <= sng外径 Then
                    bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & "ゴム下巻径を外径より大きくして下さい", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                    Return False
                End If
                If sngゴム下巻径 >= sngゴム巻径 Then
                    bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & "ゴム下巻径をゴム巻径より小さくして下さい", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                    Return False
                End If
            End If
            ' A shortened view hides 長さ − 短縮長さ of the rubber too, so a shorter rubber would
            ' vanish.
            If bln短縮表示 And sngゴム巻長さ <= sng長さ - sng短縮長さ Then
                bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & "ゴム巻長さが短縮表示で表示できない長さになっています", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                Return False
            End If
            ' Each rubber corner may be at most the rubber thickness: (ゴム巻径 − ゴム下巻径)/2 for a
            ' two-layer wrap, otherwise (ゴム巻径 − 外径)/2. For example, 120 over an outer diameter of
            ' 100 allows corners up to 10. 位置 is reused here as scratch space.
            For i = 0 To 1
                If bytゴム巻角処理(i) > 0 Then
                    If bytゴム巻 = 2 Then
                        sng位置 = (sngゴム巻径 - sngゴム下巻径) * 0.5
                    Else
                        sng位置 = (sngゴム巻径 - sng外径) * 0.5
                    End If
                    If sngゴム巻角の大きさ(i) > sng位置 Then
                        bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & "ゴム巻" & str付加(i) & "角処理がゴム巻の厚さを越えています", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                        Return False
                    End If
                End If
            Next
            ' The two rubber corners together must fit in the rubber length; a corner cleared
            ' during normalisation contributes 0.
            If sngゴム巻角の大きさ(0) + sngゴム巻角の大きさ(1) > sngゴム巻長さ Then
                bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & "ゴム巻左角処理とゴム巻右角処理がゴム巻長さを越えています", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                Return False
            End If
        End If
        ' The wall at an end face runs from the face bore (面内径, the opening when there is one) to
        ' the outer diameter, so each corner is limited to (外径 − 面内径)/2. For 外径 100 and an opening
        ' of 80 that is 10. The outer corner must also fit the body length, and the inner corner
        ' the length of the bore it cuts.
        For i = 0 To 1
            If byt外角処理(i) > 0 Then
                If sng外角の大きさ(i) > (sng外径 - sng面内径(i)) * 0.5 Then
                    If bln開先使用(i) Then
                        bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & str付加(i) & "外角処理が" & str付加(i) & "開先径にかかっています", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                    Else
                        bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & str付加(i) & "外角処理が内径にかかっています", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                    End If
                    Return False
                End If
                If sng外角の大きさ(i) > sng長さ Then
                    bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & str付加(i) & "外角処理が長さを越えています", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                    Return False
                End If
            End If
            If byt内角処理(i) > 0 Then
                If sng内角の大きさ(i) > (sng外径 - sng面内径(i)) * 0.5 Then
                    bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & str付加(i) & "内角処理が外径にかかっています", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                    Return False
                End If
                If bln開先使用(i) Then
                    sng位置 = sng開先長さ(i)
                Else
                    sng位置 = sng長さ
                End If
                If sng内角の大きさ(i) > sng位置 Then
                    If bln開先使用(i) Then
                        bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & str付加(i) & "内角処理が" & str付加(i) & "開先長さを越えています", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                    Else
                        bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & str付加(i) & "内角処理が長さを越えています", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                    End If
                    Return False
                End If
            End If
            ' When both corners of one end are used they share the same wall, so their sum is held
            ' to the same half-difference: 6 + 5 fails on a wall of 10.
            If byt外角処理(i) > 0 And byt内角処理(i) > 0 Then
                If sng外角の大きさ(i) + sng内角の大きさ(i) > (sng外径 - sng面内径(i)) * 0.5 Then
                    bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & str付加(i) & "外角処理と" & str付加(i) & "内角処理が径範囲を越えています", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                    Return False
                End If
            End If
        Next
        ' The two ends' outer corners share the body length, so their sum must not exceed it.
        If byt外角処理(0) > 0 And byt外角処理(1) > 0 And sng外角の大きさ(0) + sng外角の大きさ(1) > sng長さ Then
            bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & "左外角処理と右外角処理が長さを越えています", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
            Return False
        End If

        If basWinAPI.GetInputState() <> 0 Then Application.DoEvents()
        If bas共通変数.gblnキャンセル Then Return False

        'スナップリング溝(中空のロールのみ)
        If bln本体内部 Then
            ' Grooves exist only in a hollow body and are read in 番号 order, so the first failing
            ' groove is the one reported, quoted by its 番号.
            dadt = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ロールスナップ WHERE 図形番号 = ? ORDER BY 番号;", cnn)
            dadt.SelectCommand.Parameters.Add("@図形番号", OleDb.OleDbType.Integer).Value = lng図形番号
            dadt.Fill(dst, "TM_ロールスナップ")
            dvwスナップ.Table = dst.Tables("TM_ロールスナップ")
            ' The side view keeps the grooves in five slots.
            If dvwスナップ.Count > 5 Then
                bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & "スナップリング溝は五つまでにして下さい", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                Return False
            End If
            For j = 0 To dvwスナップ.Count - 1
                drv = dvwスナップ(j)
                byt基準位置 = drv("基準位置")
                ' 基準位置: 0 the bore, 1 the left opening, 2 the left second opening, 3 the right
                ' opening, 4 the right second opening; each is measured over its own length.
                Select Case byt基準位置
                    ' Reference 0 is the plain bore, whose usable length is the body length less
                    ' every opening step, e.g. 500 − (20 + 10) − 15 = 455. bln結果 here means the
                    ' chosen surface exists, which the plain bore always does.
                    Case 0
                        sngスナップ基準径 = sng内径
                        sngスナップ範囲 = sng長さ
                        For i = 0 To 1
                            If bln開先使用(i) Then
                                sngスナップ範囲 = sngスナップ範囲 - sng開先長さ(i)
                                If bln二段目開先使用(i) Then sngスナップ範囲 = sngスナップ範囲 - sng二段目開先長さ(i)
                            End If
                        Next
                        strスナップ範囲 = "内径"
                        bln結果 = True
                    ' Cases 1/3 and 2/4 pick the end from the code: 1 and 2 are the left end, 3
                    ' and 4 the right. Any code above 4 also lands in the second-opening branch
                    ' and takes the right end.
                    Case 1, 3
                        i = IIf(byt基準位置 = 1, 0, 1)
                        sngスナップ基準径 = sng開先径(i)
                        sngスナップ範囲 = sng開先長さ(i)
                        strスナップ範囲 = str付加(i) & "開先"
                        bln結果 = bln開先使用(i)
                    Case Else
                        i = IIf(byt基準位置 = 2, 0, 1)
                        sngスナップ基準径 = sng二段目開先径(i)
                        sngスナップ範囲 = sng二段目開先長さ(i)
                        strスナップ範囲 = str付加(i) & "二段目開先"
                        bln結果 = bln二段目開先使用(i)
                End Select
                If Not bln結果 Then
                    bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & drv("番号") & "番スナップリング溝の基準位置の" & strスナップ範囲 & "が存在しません", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                    Return False
                End If
                ' The groove's 距離 must lie strictly inside the chosen surface's length; the row
                ' value is compared after implicit conversion.
                If drv("距離") >= sngスナップ範囲 Then
                    bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & drv("番号") & "番スナップリング溝の距離が" & strスナップ範囲 & "の範囲を越えています", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                    Return False
                End If
                ' 穴用スナップ検索 looks the groove up by the surface diameter and fills sngスナップ値(0) to
                ' (6) and the groove width; False means no ring fits that diameter. The groove
                ' must then be narrower than its 距離.
                bln結果 = bas共通処理.穴用スナップ検索(sngスナップ基準径, sngスナップ値(0), sngスナップ値(1), sngスナップ値(2), sngスナップ溝幅, sngスナップ値(3), sngスナップ値(4), sngスナップ値(5), sngスナップ値(6))
                If Not bln結果 Then
                    bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & drv("番号") & "番スナップリングは溝に適合しない径です", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                    Return False
                End If
                If sngスナップ溝幅 >= drv("距離") Then
                    bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & drv("番号") & "番スナップリングの溝幅が距離以上になっています", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                    Return False
                End If
                ' As in the side view, a bearing goes only with its snap ring, and its width is
                ' 距離 less the ring width.
                If drv("スナップリング使用") And drv("ベアリング使用") Then
                    strベアリング呼び = ""
                    ' The call is used here only for its True/False result. The 呼び and diameter it
                    ' returns stay in locals.
                    bln結果 = bas共通処理.ベアリング検索(True, sngスナップ基準径, drv("距離") - sngスナップ値(6), strベアリング呼び, sngベアリング径)
                    If Not bln結果 Then
                        bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & drv("番号") & "番スナップリング溝に適合するベアリングがありません", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                        Return False
                    End If
                End If
            Next
        End If

        If basWinAPI.GetInputState() <> 0 Then Application.DoEvents()
        If bas共通変数.gblnキャンセル Then Return False

        ' The largest body diameter includes the rubber and goes to both the flange and the shaft
        ' checks as ロール最大径, so it is settled before the end loop.
        sng本体最大径 = sng外径
        If bytゴム巻 <> 0 And sngゴム巻径 > sng本体最大径 Then sng本体最大径 = sngゴム巻径

        '軸とフランジのチェックと位置(側面図と同じ設定でチェックする)
        For i = 0 To 1
            ' Each end checks its flange before its shaft, because the shaft's settings depend on
            ' whether a flange exists, and 軸とフランジの位置 needs the checked flange. All corrections
            ' start at 0, so an end with neither part contributes nothing.
            sng軸横補正(i) = 0
            sngフランジ横補正(i) = 0
            sng軸からフランジ横補正(i) = 0
            sngフランジ軸径(i) = 0
            sngフランジ外寸法補正(i) = 0
            sngフランジ内寸法補正(i) = 0

            If lngフランジ番号(i) > 0 Then
                With stuフランジ(i)
                    .sngロール外径 = sng外径
                    .sngロール内径 = sng内径
                    .blnロール開先使用 = bln開先使用(i)
                    .sngロール開先径 = sng開先径(i)
                    .sngロール開先長さ = sng開先長さ(i)
                    .blnロール二段目開先使用 = bln二段目開先使用(i)
                    .sngロール二段目開先径 = sng二段目開先径(i)
                    .sngロール二段目開先長さ = sng二段目開先長さ(i)
                    .sngロール最大径 = sng本体最大径
                    .strエラー場所 = stuロールチェック.strエラー場所
                    .strエラー付加 = str付加(i)
                    ' The part is marked as belonging to a roll and receives the roll's margins.
                    ' The inner horizontal margin is half the outer one, so 10 gives 5.
                    .bln付属出力 = True
                    .bln付属寸法出力 = bln寸法使用
                    .bln付属基準線出力 = bln基準線使用
                    .sng付属基準線余分長さ = sng余分長さ
                    .sng寸法開始縦余分 = sng寸法開始縦余分
                    .sng寸法開始横余分 = sng寸法開始横余分
                    .sng寸法開始内横余分 = sng寸法開始横余分 * 0.5
                    .sng寸法間余分 = sng寸法間余分
                    ' The screen side: under 基準点1 the roll's left flange is drawn on the right.
                    If i = 0 Then
                        .bln左フランジ = Not bln基準点1
                    Else
                        .bln左フランジ = bln基準点1
                    End If
                    ' The flange is told of a shaft only when a shaft is seated in it at its own
                    ' end; the through shaft of a 単独 roll does not count, even though it passes
                    ' the flange.
                    .bln軸有り = lng軸番号(i) > 0 And Not bln単独
                End With
                ' Either a failed check or a pending cancel ends the whole roll check without any
                ' further message here.
                bln結果 = フランジチェック(lngフランジ番号(i), stuフランジ(i))
                If Not bln結果 Or bas共通変数.gblnキャンセル Then Return False
                ' The flange's origin is its outer face, ハメ外長 out from the roll face.
                sngフランジ横補正(i) = stuフランジ(i).sngハメ外長
            End If

            If lng軸番号(i) > 0 Then
                ' Initialize runs before the fields are filled, so anything it sets is overwritten
                ' by the assignments below where they overlap.
                stu軸(i).Initialize()
                With stu軸(i)
                    .sngロール外径 = sng外径
                    .sngロール内径 = sng内径
                    .blnロール開先使用 = bln開先使用(i)
                    .sngロール開先径 = sng開先径(i)
                    .sngロール開先長さ = sng開先長さ(i)
                    .blnロール二段目開先使用 = bln二段目開先使用(i)
                    .sngロール二段目開先径 = sng二段目開先径(i)
                    .sngロール二段目開先長さ = sng二段目開先長さ(i)
                    .sngロール最大径 = sng本体最大径
                    .strエラー場所 = stuロールチェック.strエラー場所
                    .strエラー付加 = str付加(i)
                    .bln付属出力 = True
                    .bln付属寸法出力 = bln寸法使用
                    .bln付属基準線出力 = bln基準線使用
                    .sng付属基準線余分長さ = sng余分長さ
                    .sng寸法開始縦余分 = sng寸法開始縦余分
                    .sng寸法開始横余分 = sng寸法開始横余分
                    .sng寸法開始内横余分 = sng寸法開始横余分 * 0.5
                    .sng寸法間余分 = sng寸法間余分
                    .sng短縮線幅 = sng短縮線幅
                    .sng断面線幅 = sng断面線幅
                    .sng断面線余分 = sng断面線余分
                    If i = 0 Then
                        .bln左軸 = Not bln基準点1
                    Else
                        .bln左軸 = bln基準点1
                    End If
                    .blnバルーン使用 = blnバルーン使用
                    .sngゴム巻径 = sngゴム巻径
                    ' Only the left shaft of a 単独 roll is the through shaft; the right shaft
                    ' number was already zeroed for that case.
                    .blnシャフト = (i = 0 And bln単独)
                    ' With a flange the shaft fits into the flange, not the body, so body fitting
                    ' is off. Without one it fits the body bore only when the body is hollow, and
                    ' a solid body makes shaft and body one piece (一体成型).
                    If lngフランジ番号(i) > 0 Then
                        .blnハメ使用 = False
                        .blnフランジ有り = True
                    Else
                        .blnハメ使用 = bln本体内部
                        .blnフランジ有り = False
                    End If
                    .bln一体成型 = Not bln本体内部
                End With
                bln結果 = 軸チェック(lng軸番号(i), stu軸(i))
                If Not bln結果 Or bas共通変数.gblnキャンセル Then Return False

                If i = 0 And bln単独 Then
                    ' The through shaft has no seat in the body, so it is placed centred on it.
                    If stu軸(0).sng全長 <= sng長さ Then
                        bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & "シャフトの全長をロールの長さより長くして下さい", MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                        Return False
                    End If
                    ' Example: a 600 shaft through a 500 body is offset 50, so 50 stands out past
                    ' each face.
                    sng軸横補正(0) = (stu軸(0).sng全長 - sng長さ) * 0.5
                ElseIf lngフランジ番号(i) > 0 Then
                    ' The shaft seats in the flange bore. 軸とフランジの位置 reads the TP_軸径 rows the
                    ' shaft check just wrote, and sets the shaft's dimension flags and the flange's
                    ' bore dimension positions.
                    sng位置 = 0
                    sng端面軸径 = 0
                    bln結果 = 軸とフランジの位置(lngフランジ番号(i), sng位置, stu軸(i), stuフランジ(i), bln軸最根元径寸法無し, sng端面軸径)
                    If Not bln結果 Then Return False
                    sng軸からフランジ横補正(i) = sng位置
                    ' The shaft tip lies outward of the roll face by the flange's own offset plus
                    ' the shaft's position within the flange: for ハメ外長 30 and 位置 40 that is 70.
                    sng軸横補正(i) = sngフランジ横補正(i) + sng位置
                    sngフランジ軸径(i) = sng端面軸径
                Else
                    ' Fitted in the bore, or outside a solid body: the part outside the face.
                    sng軸横補正(i) = stu軸(i).sngハメ外長
                End If
            End If
        Next

        ' The through shaft also passes the flanges; its distances to them and its diameters at
        ' their faces follow from where it was placed.
        If bln単独 And lng軸番号(0) > 0 Then
            For i = 0 To 1
                If lngフランジ番号(i) > 0 Then
                    If i = 0 Then
                        ' On the left, the flange's outer face lies at the shaft offset less the
                        ' flange offset from the tip, e.g. 50 − 30 = 20. On the right, it lies
                        ' past the tip by the shaft offset, the body length and the flange offset,
                        ' e.g. 50 + 500 + 30 = 580. ロール軸径 then reads the shaft diameter at that
                        ' point.
                        sng位置 = sng軸横補正(0) - sngフランジ横補正(0)
                        sng軸からフランジ横補正(0) = sng位置
                    Else
                        sng位置 = sng軸横補正(0) + sng長さ + sngフランジ横補正(1)
                    End If
                    sngフランジ軸径(i) = ロール軸径(lng軸番号(0), sng位置)
                End If
            Next
            If bln短縮表示 Then
                ' The break window of the through shaft, in its own coordinates, as the side view
                ' sets it.
                stuシャフト = stu軸(0)
                ' Example: offset 50, body 500 and drawn length 300 put the break from 50 + 150 =
                ' 200 to 200 + 200 = 400 along the shaft, hiding the same 200 that the body hides.
                stuシャフト.bln短縮表示 = True
                stuシャフト.sng短縮表示開始 = sng軸横補正(0) + sng短縮長さ * 0.5
                stuシャフト.sng短縮表示終了 = stuシャフト.sng短縮表示開始 + (sng長さ - sng短縮長さ)
                stuシャフト.strエラー場所 = stuロールチェック.strエラー場所
                bln結果 = シャフト短縮チェック(lng軸番号(0), stuシャフト)
                If Not bln結果 Or bas共通変数.gblnキャンセル Then Return False
            End If
        End If

        For i = 0 To 1
            If lngフランジ番号(i) > 0 Then
                ' Without a seated shaft the flange's bore dimensions go in the middle of each
                ' bore section, as 軸とフランジの位置 puts them.
                If Not (lng軸番号(i) > 0 And Not bln単独) Then
                    ' Example: 開先幅 20 puts the bore dimension at 10. A second section of 15 puts
                    ' its dimension at 20 + 7.5 = 27.5. With 全長 60 and the counterbore starting at
                    ' 40, the counterbore dimension goes at 60 − 10 = 50.
                    stuフランジ(i).sng内径寸法位置 = stuフランジ(i).sng開先幅 * 0.5
                    stuフランジ(i).sng2段目内径寸法位置 = 0
                    stuフランジ(i).sng中繰り径寸法位置 = 0
                    If stuフランジ(i).sng2段目幅 > 0 Then
                        stuフランジ(i).sng2段目内径寸法位置 = stuフランジ(i).sng開先幅 + stuフランジ(i).sng2段目幅 * 0.5
                    End If
                    If stuフランジ(i).sng中繰りまでの幅 < stuフランジ(i).sng全長 Then
                        stuフランジ(i).sng中繰り径寸法位置 = stuフランジ(i).sng全長 - (stuフランジ(i).sng全長 - stuフランジ(i).sng中繰りまでの幅) * 0.5
                    End If
                End If
                ' The outer face carries the largest diameter (and the front-facing hole PCDs). The
                ' width of that column of dimensions is what a shaft's own diameter dimensions
                ' keep clear of.
                j = 0
                If stuフランジ(i).bln鍔使用 Then
                    If stuフランジ(i).bln鍔径寸法使用 Then j = j + 1
                ElseIf stuフランジ(i).bln外径寸法使用 Then
                    j = j + 1
                End If
                ' 穴PCD数 adds the PCDs of the flange's front-facing holes, which are dimensioned in
                ' the same outer column as the largest diameter.
                j = j + 穴PCD数("TM_フランジ穴", lngフランジ番号(i), False, False, 0)
                If bln寸法使用 And j > 0 Then
                    ' Example: 文字サイズ 3.5, 尺度 1 and 文字オフセット 1 give a text width of (7 + 3.3) + 1 =
                    ' 11.3. With two dimensions, 横余分 10 and 間余分 5 the correction is 10 + 22.6 + 5
                    ' = 37.6. With no dimensions, or with dimensions off, it stays 0.
                    sng文字幅 = (stu寸法.sng文字サイズ * 2 + 3.3) * stu寸法.sng文字サイズ尺度 + stu寸法.sng文字オフセット
                    sngフランジ外寸法補正(i) = sng寸法開始横余分 + j * sng文字幅 + (j - 1) * sng寸法間余分
                End If
                ' The 外径 of a flanged flange is dimensioned where it shows outside the roll face,
                ' otherwise in the middle of the 外径 part.
                With stuフランジ(i)
                    ' Example: 鍔幅 10 and ハメ外長 30 within 全長 60 give (10 + 30)/2 = 20. When ハメ外長 is
                    ' not between the collar width and the full length, the position is (10 +
                    ' 60)/2 = 35.
                    If .sngハメ外長 > .sng鍔幅 And .sngハメ外長 < .sng全長 Then
                        sngフランジ内寸法補正(i) = (.sng鍔幅 + .sngハメ外長) * 0.5
                    Else
                        sngフランジ内寸法補正(i) = (.sng鍔幅 + .sng全長) * 0.5
                    End If
                End With
            End If
        Next

        '鍔付き(ロール外径に合う鍔が面に当たる)
        For i = 0 To 1
            ' Only a flange or a seated shaft can put a collar on a face. A flange takes
            ' precedence over a shaft at the same end, and the through shaft's collar is never
            ' considered.
            bln鍔適合(i) = False
            sng鍔長さ(i) = 0
            If lngフランジ番号(i) > 0 Then
                bln鍔適合(i) = stuフランジ(i).bln鍔適合
                sng鍔長さ(i) = stuフランジ(i).sng鍔幅
            ElseIf lng軸番号(i) > 0 And Not (i = 0 And bln単独) Then
                bln鍔適合(i) = stu軸(i).bln鍔適合
                sng鍔長さ(i) = stu軸(i).sng鍔長さ
            End If
        Next
        ' The flag is one for the roll: set only when every end that has a shaft or flange has a
        ' fitting collar, so a shaft is never told of a collar it does not have.
        bln鍔付き = (bln鍔適合(0) Or bln鍔適合(1))
        For i = 0 To 1
            If (lngフランジ番号(i) > 0 Or (lng軸番号(i) > 0 And Not (i = 0 And bln単独))) And Not bln鍔適合(i) Then
                bln鍔付き = False
            End If
        Next
        ' The collared face length adds each fitting collar's width to the body, e.g. 500 + 10 +
        ' 10 = 520 with both ends collared. It is computed even when bln鍔付き ends False.
        sng鍔付き面長 = sng長さ
        For i = 0 To 1
            If bln鍔適合(i) Then sng鍔付き面長 = sng鍔付き面長 + sng鍔長さ(i)
        Next

        '最大径
        sng正面図最大径 = sng本体最大径
        ' The front view looks at the left end and the back view at the right. Each takes the
        ' largest of the body and that end's flange and shaft, and the through shaft counts for
        ' both. 最大径, the larger of the two, sizes the side view.
        sng裏面図最大径 = sng本体最大径
        If lngフランジ番号(0) > 0 AndAlso stuフランジ(0).sng最大径 > sng正面図最大径 Then sng正面図最大径 = stuフランジ(0).sng最大径
        If lng軸番号(0) > 0 AndAlso stu軸(0).sng最大径 > sng正面図最大径 Then sng正面図最大径 = stu軸(0).sng最大径
        If lngフランジ番号(1) > 0 AndAlso stuフランジ(1).sng最大径 > sng裏面図最大径 Then sng裏面図最大径 = stuフランジ(1).sng最大径
        If lng軸番号(1) > 0 AndAlso stu軸(1).sng最大径 > sng裏面図最大径 Then sng裏面図最大径 = stu軸(1).sng最大径
        If bln単独 And lng軸番号(0) > 0 AndAlso stu軸(0).sng最大径 > sng裏面図最大径 Then sng裏面図最大径 = stu軸(0).sng最大径
        sng最大径 = sng正面図最大径
        If sng最大径 < sng裏面図最大径 Then sng最大径 = sng裏面図最大径

        If basWinAPI.GetInputState() <> 0 Then Application.DoEvents()
        If bas共通変数.gblnキャンセル Then Return False

        '穴(フランジチェックの穴判定と同じ組み合わせで判定する)
        For i = 0 To 1
            ' Each end's shaft root diameter is passed with every hole to ロール穴判定; an end without a
            ' shaft passes 0.
            sngハメ径(i) = 0
            If lng軸番号(i) > 0 Then sngハメ径(i) = stu軸(i).sng根元径
        Next
        dadt = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ロール穴 WHERE 図形番号 = ? ORDER BY PCD;", cnn)
        dadt.SelectCommand.Parameters.Add("@図形番号", OleDb.OleDbType.Integer).Value = lng図形番号
        dadt.Fill(dst, "TM_ロール穴")
        dvw穴.Table = dst.Tables("TM_ロール穴")
        For j = 0 To dvw穴.Count - 1
            drv = dvw穴(j)
            stu穴.int番号 = drv("番号")
            stu穴.bln向き = drv("向き")
            stu穴.sngPCD = drv("PCD")
            stu穴.byt穴数 = drv("穴数")
            stu穴.byt種類 = drv("種類")
            stu穴.sng数値1 = drv("数値1")
            stu穴.sng数値2 = drv("数値2")
            stu穴.sng数値3 = drv("数値3")
            stu穴.sng数値4 = drv("数値4")
            ' Type 7 is forced onto the axis as a single hole, so the PCD-0 hole-count rule below
            ' cannot reject it.
            If stu穴.byt種類 = 7 Then
                stu穴.sngPCD = 0
                stu穴.byt穴数 = 1
            End If
            strエラー = ""
            bln結果 = True
            ' Each type first checks the order of its own diameters, then calls ロール穴判定 once per
            ' diameter, the second call only after the first passes. strエラー ends up holding the
            ' text of whichever step failed.
            Select Case stu穴.byt種類
                Case 0, 1
                    If stu穴.sng数値1 <= stu穴.sng数値2 Then
                        strエラー = "のネジ径を下穴径より大きくして下さい"
                        bln結果 = False
                    Else
                        bln結果 = ロール穴判定(lng図形番号, sngハメ径(0), sngハメ径(1), stu穴.sngPCD, stu穴.bln向き, stu穴.sng数値1, stu穴.byt種類 = 1, stu穴.sng数値3, "ネジ穴", strエラー)
                        If bln結果 Then
                            bln結果 = ロール穴判定(lng図形番号, sngハメ径(0), sngハメ径(1), stu穴.sngPCD, stu穴.bln向き, stu穴.sng数値2, stu穴.byt種類 = 1, stu穴.sng数値4, "下穴", strエラー)
                        End If
                    End If
                Case 2, 3
                    bln結果 = ロール穴判定(lng図形番号, sngハメ径(0), sngハメ径(1), stu穴.sngPCD, stu穴.bln向き, stu穴.sng数値1, stu穴.byt種類 = 3, stu穴.sng数値2, "下穴", strエラー)
                Case 4
                    If stu穴.sng数値3 >= stu穴.sng数値1 Then
                        strエラー = "の下穴径をヘッド径より小さくして下さい"
                        bln結果 = False
                    Else
                        bln結果 = ロール穴判定(lng図形番号, sngハメ径(0), sngハメ径(1), stu穴.sngPCD, stu穴.bln向き, stu穴.sng数値1, False, stu穴.sng数値2, "ヘッド穴", strエラー)
                        If bln結果 Then
                            bln結果 = ロール穴判定(lng図形番号, sngハメ径(0), sngハメ径(1), stu穴.sngPCD, stu穴.bln向き, stu穴.sng数値3, True, 0, "下穴", strエラー)
                        End If
                    End If
                Case 5
                    If stu穴.sng数値3 >= stu穴.sng数値2 Then
                        strエラー = "の下穴径をテーパ穴径より小さくして下さい"
                        bln結果 = False
                    Else
                        ' Example for type 5: 数値2 20 and 数値3 10 pass (20 − 10)/2 = 5 together with
                        ' the larger diameter.
                        bln結果 = ロール穴判定(lng図形番号, sngハメ径(0), sngハメ径(1), stu穴.sngPCD, stu穴.bln向き, stu穴.sng数値2, False, (stu穴.sng数値2 - stu穴.sng数値3) * 0.5, "テーパ穴", strエラー)
                        If bln結果 Then
                            bln結果 = ロール穴判定(lng図形番号, sngハメ径(0), sngハメ径(1), stu穴.sngPCD, stu穴.bln向き, stu穴.sng数値3, True, 0, "下穴", strエラー)
                        End If
                    End If
                Case 6
                    If stu穴.sng数値3 >= stu穴.sng数値1 Then
                        strエラー = "のネジ底径をテーパ穴径より小さくして下さい"
                        bln結果 = False
                    Else
                        bln結果 = ロール穴判定(lng図形番号, sngハメ径(0), sngハメ径(1), stu穴.sngPCD, stu穴.bln向き, stu穴.sng数値1, False, stu穴.sng数値3, "テーパ穴", strエラー)
                        If bln結果 Then
                            bln結果 = ロール穴判定(lng図形番号, sngハメ径(0), sngハメ径(1), stu穴.sngPCD, stu穴.bln向き, stu穴.sng数値4, True, 0, "下穴", strエラー)
                        End If
                    End If
                Case 7
                    If stu穴.sng数値1 <= stu穴.sng数値2 Then
                        strエラー = "のテーパ穴径をドリル径より大きくして下さい"
                        bln結果 = False
                    ElseIf stu穴.sng数値3 <= stu穴.sng数値4 Then
                        strエラー = "の深さをドリル長さより大きくして下さい"
                        bln結果 = False
                    Else
                        ' Example for type 7: 数値3 30 and 数値4 25 pass 5 with the first diameter and
                        ' the full 30 with the second.
                        bln結果 = ロール穴判定(lng図形番号, sngハメ径(0), sngハメ径(1), stu穴.sngPCD, stu穴.bln向き, stu穴.sng数値1, False, stu穴.sng数値3 - stu穴.sng数値4, "テーパ穴", strエラー)
                        If bln結果 Then
                            bln結果 = ロール穴判定(lng図形番号, sngハメ径(0), sngハメ径(1), stu穴.sngPCD, stu穴.bln向き, stu穴.sng数値2, False, stu穴.sng数値3, "ドリル穴", strエラー)
                        End If
                    End If
            End Select
            ' A hole on the axis (PCD 0) can only be a single hole, whatever its type.
            If bln結果 And stu穴.sngPCD = 0 And stu穴.byt穴数 > 1 Then
                strエラー = "の穴数を1にして下さい"
                bln結果 = False
            End If
            If Not bln結果 Then
                ' ロール穴判定 reports a missing roll row itself and leaves the text empty.
                If strエラー <> "" Then
                    bas共通変数.Result = MsgBox(stuロールチェック.strエラー付加 & "穴" & CStr(stu穴.int番号) & strエラー, MsgBoxStyle.Information, stuロールチェック.strエラー場所)
                End If
                Return False
            End If
            If basWinAPI.GetInputState() <> 0 Then Application.DoEvents()
            If bas共通変数.gblnキャンセル Then Return False
        Next

        '寸法位置
        ' Every row of dimensions, counted from the centre line, takes the height of a toleranced
        ' text and the gap between rows. Rows above: the shafts' groove rows and items, the flange
        ' collar and remainder, the shafts' subtotals, the flanges' full lengths, then the roll's
        ' own lengths, the longest outside. Rows below: the openings, the flanges' bore lengths,
        ' then the shafts' parts inside the roll.
        sng文字幅 = (stu寸法.sng文字サイズ * 2 + 3.3) * stu寸法.sng文字サイズ尺度 + stu寸法.sng文字オフセット
        ' Each row takes the text height plus the gap: with a text height of 11.3 and 間余分 5, every
        ' row is 16.3.
        sng段間隔 = sng寸法間余分 + sng文字幅
        bln軸有り = lng軸番号(0) > 0 Or lng軸番号(1) > 0
        blnフランジ有り = lngフランジ番号(0) > 0 Or lngフランジ番号(1) > 0
        bln鍔有り = False
        bln軸スナップ有り = False
        For i = 0 To 1
            If lngフランジ番号(i) > 0 AndAlso stuフランジ(i).bln鍔使用 Then bln鍔有り = True
            If lng軸番号(i) > 0 AndAlso stu軸(i).blnスナップ有り Then bln軸スナップ有り = True
        Next
        ' The rubber length is dimensioned only when it differs from the body length. The collared
        ' length needs a collar on every fitted end and a value different from the body length. It
        ' is also skipped when it would repeat the rubber length.
        blnゴム巻寸法出力 = bytゴム巻 <> 0 And sngゴム巻長さ <> sng長さ
        bln鍔付き寸法出力 = bln鍔付き And sng鍔付き面長 <> sng長さ And Not (bytゴム巻 <> 0 And sngゴム巻長さ = sng鍔付き面長)
        ' The overall length is given when anything stands out past the end faces.
        For i = 0 To 1
            sng張り出し(i) = 0
            If lngフランジ番号(i) > 0 And sngフランジ横補正(i) > sng張り出し(i) Then sng張り出し(i) = sngフランジ横補正(i)
            If lng軸番号(i) > 0 And sng軸横補正(i) > sng張り出し(i) Then sng張り出し(i) = sng軸横補正(i)
        Next
        If bln単独 And lng軸番号(0) > 0 Then
            ' The through shaft's right overhang is whatever remains past the right face: 600 − 50
            ' − 500 = 50.
            If stu軸(0).sng全長 - sng軸横補正(0) - sng長さ > sng張り出し(1) Then sng張り出し(1) = stu軸(0).sng全長 - sng軸横補正(0) - sng長さ
        End If
        bln合計寸法出力 = sng張り出し(0) > 0 Or sng張り出し(1) > 0

        ' Example with 最大径 200, 縦余分 10 and 16.3 rows, a grooved shaft and a collared flange: rows
        ' start at 110. The shaft item row goes to 142.6 after two groove rows, then collar 158.9,
        ' remainder 175.2, shaft subtotal 191.5, flange length 207.8 and body length 224.1. 上位置
        ' ends one row further out, at 240.4.
        sng上位置 = sng最大径 * 0.5 + sng寸法開始縦余分
        sng軸上項目寸法位置 = 0
        sng軸上小計寸法位置 = 0
        sngフランジ上鍔長さ寸法位置 = 0
        sngフランジ上余り長さ寸法位置 = 0
        sngフランジ上項目寸法位置 = 0
        If bln軸有り Then
            ' A shaft puts its groove rows below its item row, towards the part.
            If bln軸スナップ有り Then sng上位置 = sng上位置 + sng段間隔 * 2
            sng軸上項目寸法位置 = sng上位置
            sng上位置 = sng上位置 + sng段間隔
        End If
        If bln鍔有り Then
            sngフランジ上鍔長さ寸法位置 = sng上位置
            sng上位置 = sng上位置 + sng段間隔
        End If
        If blnフランジ有り Then
            sngフランジ上余り長さ寸法位置 = sng上位置
            sng上位置 = sng上位置 + sng段間隔
        End If
        If bln軸有り Then
            sng軸上小計寸法位置 = sng上位置
            sng上位置 = sng上位置 + sng段間隔
        End If
        If blnフランジ有り Then
            sngフランジ上項目寸法位置 = sng上位置
            sng上位置 = sng上位置 + sng段間隔
        End If
        ' The body length row is always present; the rows after it exist only when their flags are
        ' set, and an unused row keeps position 0.
        sngパイプ寸法位置 = sng上位置
        sng上位置 = sng上位置 + sng段間隔
        sngゴム巻寸法位置 = 0
        If blnゴム巻寸法出力 Then
            sngゴム巻寸法位置 = sng上位置
            sng上位置 = sng上位置 + sng段間隔
        End If
        sng鍔付き寸法位置 = 0
        If bln鍔付き寸法出力 Then
            sng鍔付き寸法位置 = sng上位置
            sng上位置 = sng上位置 + sng段間隔
        End If
        sng合計寸法位置 = 0
        If bln合計寸法出力 Then
            sng合計寸法位置 = sng上位置
            sng上位置 = sng上位置 + sng段間隔
        End If

        ' Rows below the centre line start at the same distance from the axis as those above.
        sng下位置 = sng最大径 * 0.5 + sng寸法開始縦余分
        sng開先寸法位置 = 0
        If bln開先使用(0) Or bln開先使用(1) Then
            sng開先寸法位置 = sng下位置
            sng下位置 = sng下位置 + sng段間隔
        End If
        ' The flanges' bore lengths take one row, and a flange groove (only one is allowed in a
        ' roll) one more below it.
        sngフランジ下項目寸法位置 = 0
        bln結果 = False
        For i = 0 To 1
            If lngフランジ番号(i) > 0 AndAlso stuフランジ(i).bln下寸法必要 Then bln結果 = True
        Next
        If bln結果 Then
            sngフランジ下項目寸法位置 = sng下位置
            sng下位置 = sng下位置 + sng段間隔
        End If
        For i = 0 To 1
            ' If no flange needs a bore-length row, a flange groove takes that first row itself.
            ' Either way one row is added, and Exit For limits the groove rows to one.
            If lngフランジ番号(i) > 0 AndAlso (stuフランジ(i).sngスナップ開始までの距離 <> 0 Or stuフランジ(i).sngスナップ終了までの距離 <> 0) Then
                If Not bln結果 Then sngフランジ下項目寸法位置 = sng下位置
                sng下位置 = sng下位置 + sng段間隔
                Exit For
            End If
        Next
        sng軸下項目寸法位置 = 0
        If bln軸有り Then
            ' All shafts share the start row, then each stacks outwards from the same 下位置, and
            ' 軸下位置 keeps the furthest. Example from 下位置 D with row height s, for a shaft with
            ' grooves and a tip hole: groove width at D, distance D + s, tip hole D + 2s, subtotal
            ' D + 4s. 軸下位置 becomes D + 5s.
            sng軸下項目寸法位置 = sng下位置
            sng軸下位置 = sng下位置
            ' Below the start row each shaft stacks, outwards, its groove width and distance rows,
            ' its tip hole or counterbore row, its item row and its subtotal row.
            For i = 0 To 1
                sng軸下スナップ幅寸法位置(i) = 0
                sng軸下スナップ距離寸法位置(i) = 0
                sng軸下先端穴長さ寸法位置(i) = 0
                sng軸下小計寸法位置(i) = 0
                If lng軸番号(i) > 0 Then
                    sng位置 = sng下位置
                    If stu軸(i).bln下スナップ寸法有り Then
                        sng軸下スナップ幅寸法位置(i) = sng位置
                        sng位置 = sng位置 + sng段間隔
                        sng軸下スナップ距離寸法位置(i) = sng位置
                        sng位置 = sng位置 + sng段間隔
                    End If
                    If stu軸(i).bln先端穴使用 Or stu軸(i).bln中繰り使用 Then
                        sng軸下先端穴長さ寸法位置(i) = sng位置
                        sng位置 = sng位置 + sng段間隔
                    End If
                    sng位置 = sng位置 + sng段間隔
                    sng軸下小計寸法位置(i) = sng位置
                    If sng軸下位置 < sng位置 + sng段間隔 Then sng軸下位置 = sng位置 + sng段間隔
                End If
            Next
            sng下位置 = sng軸下位置
        End If

        ' The through shaft's middle diameter is dimensioned in the middle of the body, or in the
        ' middle of the shown left half when the body is shortened.
        sngシャフト中央径寸法位置 = 0
        If bln単独 And lng軸番号(0) > 0 Then
            If bln短縮表示 Then
                ' Example: offset 50 and drawn length 300 put it 50 + 75 = 125 from the shaft tip;
                ' unshortened, a 500 body puts it at 50 + 250 = 300.
                sngシャフト中央径寸法位置 = sng軸横補正(0) + sng短縮長さ * 0.25
            Else
                sngシャフト中央径寸法位置 = sng軸横補正(0) + sng長さ * 0.5
            End If
        End If

        If basWinAPI.GetInputState() <> 0 Then Application.DoEvents()
        If bas共通変数.gblnキャンセル Then Return False

        '図の幅(正面・側面・裏面を左から並べる)
        bln正面出力 = False
        bln側面出力 = False
        bln裏面出力 = False
        ' 作図種類 selects the views: front for 0, 3, 5 and 6, side for 1, 3, 4 and 6, back for 2, 4,
        ' 5 and 6, so 6 draws all three. A left-half drawing never has a back view.
        Select Case byt作図種類
            Case 0, 3, 5, 6
                bln正面出力 = True
        End Select
        Select Case byt作図種類
            Case 1, 3, 4, 6
                bln側面出力 = True
        End Select
        Select Case byt作図種類
            Case 2, 4, 5, 6
                bln裏面出力 = True
        End Select
        If bln左半分出力 Then bln裏面出力 = False

        ' The side view is as long as the body is drawn, so a shortened body narrows it.
        If bln短縮表示 Then
            sng表示長さ = sng短縮長さ
        Else
            sng表示長さ = sng長さ
        End If

        sng正面左幅 = 0
        sng正面右幅 = 0
        sng側面左幅 = 0
        sng側面右幅 = 0
        sng裏面左幅 = 0
        sng裏面右幅 = 0
        sng上側幅 = 0
        sng下側幅 = 0
        ' With dimensions off, every margin stays 0 and each view takes only its own outline.
        If bln寸法使用 Then
            ' Hole leaders may point either way; the PCD dimensions stand to the right of the front
            ' view and to the left of the back view.
            sng引出線幅 = ロール穴引出線幅(lng図形番号, False, stu引出線, sng最大径, sng寸法開始横余分)
            sng正面左幅 = sng引出線幅
            sng正面右幅 = sng引出線幅
            bytPCD数 = 穴PCD数("TM_ロール穴", lng図形番号, False, False, 0)
            If bytPCD数 > 0 Then
                ' Example: 横余分 10, two PCDs, 間余分 5, 文字サイズ 3.5, 文字オフセット 1 and 延長線長さ 2 give 10 + 2 ×
                ' 9.5 − 5 + 2 = 26. The right margin takes this only when it exceeds the leader
                ' margin.
                sng位置 = sng寸法開始横余分 + bytPCD数 * (sng寸法間余分 + stu寸法.sng文字サイズ + stu寸法.sng文字オフセット) - sng寸法間余分 + stu寸法.sng延長線長さ
                If sng正面右幅 < sng位置 Then sng正面右幅 = sng位置
            End If
            sng引出線幅 = ロール穴引出線幅(lng図形番号, True, stu引出線, sng最大径, sng寸法開始横余分)
            sng裏面左幅 = sng引出線幅
            sng裏面右幅 = sng引出線幅
            bytPCD数 = 穴PCD数("TM_ロール穴", lng図形番号, True, False, 0)
            If bytPCD数 > 0 Then
                sng位置 = sng寸法開始横余分 + bytPCD数 * (sng寸法間余分 + stu寸法.sng文字サイズ + stu寸法.sng文字オフセット) - sng寸法間余分 + stu寸法.sng延長線長さ
                If sng裏面左幅 < sng位置 Then sng裏面左幅 = sng位置
            End If
            ' Each end of the side view keeps room for the diameters dimensioned past the end.
            sng側面左幅 = sng寸法開始横余分 + sng段間隔 * 2
            sng側面右幅 = sng寸法開始横余分 + sng段間隔 * 2
            ' 上位置 stands one row past the last used row, so one row is taken back and the text
            ' height added; removing the radius leaves the margin above the outline. Example:
            ' 240.4 − 16.3 + 11.3 − 100 = 135.4.
            sng上側幅 = sng上位置 - sng段間隔 + sng文字幅 - sng最大径 * 0.5
            sng下側幅 = sng下位置 - sng段間隔 + sng文字幅 - sng最大径 * 0.5
        End If

        sng計算横幅 = 0
        sng計算縦幅 = 0
        sng正面基準までの幅 = 0
        sng側面基準までの幅 = 0
        sng裏面基準までの幅 = 0
        ' Example: with a right margin of 26 and a front diameter of 220, the front view's
        ' reference lies 26 + 110 = 136 from the start of the layout under 基準点1.
        If bln正面出力 Then
            ' The margin on the reference point's side comes first.
            If bln基準点1 Then
                sng正面基準までの幅 = sng正面右幅 + sng正面図最大径 * 0.5
            Else
                sng正面基準までの幅 = sng正面左幅 + sng正面図最大径 * 0.5
            End If
            sng計算横幅 = sng正面左幅 + sng正面図最大径 + sng正面右幅
            sng計算縦幅 = sng正面図最大径
        End If
        ' The side view follows after 図間距離, plus 余分長さ when base lines are drawn. Its reference is
        ' the left face, past the left margin and the left overhang. Example: 180 so far, a margin
        ' of 42.6 and an overhang of 70 put it at 292.6.
        If bln側面出力 Then
            If bln正面出力 Then
                sng計算横幅 = sng計算横幅 + sng図間距離
                If bln基準線使用 Then sng計算横幅 = sng計算横幅 + sng余分長さ
            End If
            sng側面基準までの幅 = sng計算横幅 + sng側面左幅 + sng張り出し(0)
            sng計算横幅 = sng計算横幅 + sng側面左幅 + sng張り出し(0) + sng表示長さ + sng張り出し(1) + sng側面右幅
            ' The side view's height is the outline plus the margins above and below; the front
            ' and back views contribute only their diameters.
            If sng計算縦幅 < sng最大径 + sng上側幅 + sng下側幅 Then sng計算縦幅 = sng最大径 + sng上側幅 + sng下側幅
        End If
        If bln裏面出力 Then
            If bln正面出力 Or bln側面出力 Then
                sng計算横幅 = sng計算横幅 + sng図間距離
                If bln基準線使用 Then sng計算横幅 = sng計算横幅 + sng余分長さ
            End If
            If bln基準点1 Then
                sng裏面基準までの幅 = sng計算横幅 + sng裏面右幅 + sng裏面図最大径 * 0.5
            Else
                sng裏面基準までの幅 = sng計算横幅 + sng裏面左幅 + sng裏面図最大径 * 0.5
            End If
            sng計算横幅 = sng計算横幅 + sng裏面左幅 + sng裏面図最大径 + sng裏面右幅
            If sng計算縦幅 < sng裏面図最大径 Then sng計算縦幅 = sng裏面図最大径
        End If

        '結果
        With stuロールチェック
            .sng最大径 = sng最大径
            .sng正面図最大径 = sng正面図最大径
            .sng裏面図最大径 = sng裏面図最大径
            .sng左フランジ横補正 = sngフランジ横補正(0)
            .sng右フランジ横補正 = sngフランジ横補正(1)
            .sng左軸横補正 = sng軸横補正(0)
            .sng右軸横補正 = sng軸横補正(1)
            .sng左軸からフランジ横補正 = sng軸からフランジ横補正(0)
            .sng右軸からフランジ横補正 = sng軸からフランジ横補正(1)
            .sng正面基準までの幅 = sng正面基準までの幅
            .sng側面基準までの幅 = sng側面基準までの幅
            .sng裏面基準までの幅 = sng裏面基準までの幅
            ' This correction moves from the middle of the total height to the side view's centre
            ' line. Example: a height of 385.4 (200 + 135.4 + 50) gives 192.7 − (135.4 + 100) =
            ' −42.7.
            .sng縦中心補正 = sng計算縦幅 * 0.5 - (sng上側幅 + sng最大径 * 0.5)
            .sng計算横幅 = sng計算横幅
            .sng計算縦幅 = sng計算縦幅
            .sng左フランジ外寸法補正 = sngフランジ外寸法補正(0)
            .sng左フランジ内寸法補正 = sngフランジ内寸法補正(0)
            .sng左フランジ軸径 = sngフランジ軸径(0)
            .sng右フランジ外寸法補正 = sngフランジ外寸法補正(1)
            .sng右フランジ内寸法補正 = sngフランジ内寸法補正(1)
            .sng右フランジ軸径 = sngフランジ軸径(1)
            If lngフランジ番号(0) > 0 Then
                .sng左フランジ内径寸法位置 = stuフランジ(0).sng内径寸法位置
                .sng左フランジ2段目内径寸法位置 = stuフランジ(0).sng2段目内径寸法位置
                .sng左フランジ中繰り径寸法位置 = stuフランジ(0).sng中繰り径寸法位置
            Else
                .sng左フランジ内径寸法位置 = 0
                .sng左フランジ2段目内径寸法位置 = 0
                .sng左フランジ中繰り径寸法位置 = 0
            End If
            If lngフランジ番号(1) > 0 Then
                .sng右フランジ内径寸法位置 = stuフランジ(1).sng内径寸法位置
                .sng右フランジ2段目内径寸法位置 = stuフランジ(1).sng2段目内径寸法位置
                .sng右フランジ中繰り径寸法位置 = stuフランジ(1).sng中繰り径寸法位置
            Else
                .sng右フランジ内径寸法位置 = 0
                .sng右フランジ2段目内径寸法位置 = 0
                .sng右フランジ中繰り径寸法位置 = 0
            End If
            .bln鍔付き = bln鍔付き
            .sng鍔付き面長 = sng鍔付き面長
            .sngパイプ寸法位置 = sngパイプ寸法位置
            ' The chain of part lengths is already given by the shafts' and flanges' own
            ' subtotals, so the roll adds no item row.
            .bln項目寸法出力 = False
            .sng項目寸法位置 = 0
            .blnゴム巻寸法出力 = blnゴム巻寸法出力
            .sngゴム巻寸法位置 = sngゴム巻寸法位置
            .bln鍔付き寸法出力 = bln鍔付き寸法出力
            .sng鍔付き寸法位置 = sng鍔付き寸法位置
            .sng開先寸法位置 = sng開先寸法位置
            .sngフランジ上鍔長さ寸法位置 = sngフランジ上鍔長さ寸法位置
            ' Both flanges share their upper rows, and both shafts share theirs; only the shafts'
            ' rows below are set per end.
            .sng左フランジ上余り長さ寸法位置 = sngフランジ上余り長さ寸法位置
            .sng右フランジ上余り長さ寸法位置 = sngフランジ上余り長さ寸法位置
            .sng左フランジ上項目寸法位置 = sngフランジ上項目寸法位置
            .sng右フランジ上項目寸法位置 = sngフランジ上項目寸法位置
            .sngフランジ下項目寸法位置 = sngフランジ下項目寸法位置
            .sng左軸上項目寸法位置 = sng軸上項目寸法位置
            .sng左軸上小計寸法位置 = sng軸上小計寸法位置
            .sng左軸下小計寸法位置 = sng軸下小計寸法位置(0)
            .sng左軸下項目寸法位置 = sng軸下項目寸法位置
            .sng左軸下スナップ幅寸法位置 = sng軸下スナップ幅寸法位置(0)
            .sng左軸下スナップ距離寸法位置 = sng軸下スナップ距離寸法位置(0)
            .sng左軸下先端穴長さ寸法位置 = sng軸下先端穴長さ寸法位置(0)
            .sng右軸上項目寸法位置 = sng軸上項目寸法位置
            .sng右軸上小計寸法位置 = sng軸上小計寸法位置
            .sng右軸下小計寸法位置 = sng軸下小計寸法位置(1)
            .sng右軸下項目寸法位置 = sng軸下項目寸法位置
            .sng右軸下スナップ幅寸法位置 = sng軸下スナップ幅寸法位置(1)
            .sng右軸下スナップ距離寸法位置 = sng軸下スナップ距離寸法位置(1)
            .sng右軸下先端穴長さ寸法位置 = sng軸下先端穴長さ寸法位置(1)
            ' The shafts' own flags, as set by 軸チェック or, for a shaft in a flange, by
            ' 軸とフランジの位置. Nothing reads the fitting-position width flag, which 軸チェック also
            ' leaves False.
            If lng軸番号(0) > 0 Then
                .bln左軸上小計寸法無し = stu軸(0).bln上小計寸法無し
                .bln左軸下項目寸法無し = stu軸(0).bln下項目寸法無し
                .bln左軸下小計寸法無し = stu軸(0).bln下小計寸法無し
                ' 31 entries are copied from each shaft's per-step arrays, so both arrays on both
                ' sides must hold at least indices 0 to 30.
                For j = 0 To 30
                    .bln左軸径寸法無し(j) = stu軸(0).bln径寸法無し(j)
                    .bln左軸幅寸法無し(j) = stu軸(0).bln幅寸法無し(j)
                Next
            Else
                .bln左軸上小計寸法無し = False
                .bln左軸下項目寸法無し = False
                .bln左軸下小計寸法無し = False
            End If
            .bln左軸ハメ位置幅寸法無し = False
            If lng軸番号(1) > 0 Then
                .bln右軸上小計寸法無し = stu軸(1).bln上小計寸法無し
                .bln右軸下項目寸法無し = stu軸(1).bln下項目寸法無し
                .bln右軸下小計寸法無し = stu軸(1).bln下小計寸法無し
                For j = 0 To 30
                    .bln右軸径寸法無し(j) = stu軸(1).bln径寸法無し(j)
                    .bln右軸幅寸法無し(j) = stu軸(1).bln幅寸法無し(j)
                Next
            Else
                .bln右軸上小計寸法無し = False
                .bln右軸下項目寸法無し = False
                .bln右軸下小計寸法無し = False
            End If
            .bln右軸ハメ位置幅寸法無し = False
            .sngシャフト中央径寸法位置 = sngシャフト中央径寸法位置
            .bln合計寸法出力 = bln合計寸法出力
            .sng合計寸法位置 = sng合計寸法位置
        End With

        Return True

    End Function

    '******************************************************************************
    '機能      : ロール穴の引出線が図の最大径から張り出す幅を求める
    '返り値    : 張り出し幅(引出線が無ければ0)
    '******************************************************************************
    Private Function ロール穴引出線幅(ByVal lng図形番号 As Long, ByVal bln向き As Boolean, ByVal stu引出線 As bas共通変数.寸法, ByVal sng最大径 As Single, ByVal sng寸法開始横余分 As Single) As Single

        ' Each hole facing the requested way (False the front, True the back) gets a leader width
        ' beyond the outline. That width is the hole's outer edge plus the start margin plus the
        ' wider leader text, less the outline radius, and the largest value wins. The result
        ' starts at 0, so leaders that stay inside the outline give 0. Example: PCD 160 and 数値1 20
        ' reach 90, and with margin 10, text 40 and a 200 outline the width is 90 + 10 + 40 − 100
        ' = 40.
        Dim cnn As New OleDb.OleDbConnection
        Dim dst As New DataSet
        Dim dadt As OleDb.OleDbDataAdapter
        Dim dvw As New DataView
        Dim drv As DataRowView
        Dim stu穴 As bas共通変数.ネジ穴出力
        Dim str文字1 As String
        Dim str文字2 As String
        Dim sng文字幅1 As Single
        Dim sng文字幅2 As Single
        Dim sng穴外端 As Single
        Dim sng幅 As Single
        Dim j As Integer

        ロール穴引出線幅 = 0
        cnn.ConnectionString = bas共通変数.gstr接続文字列
        dadt = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ロール穴 WHERE 図形番号 = ?;", cnn)
        dadt.SelectCommand.Parameters.Add("@図形番号", OleDb.OleDbType.Integer).Value = lng図形番号
        dadt.Fill(dst, "TM_ロール穴")
        dvw.Table = dst.Tables("TM_ロール穴")
        For j = 0 To dvw.Count - 1
            drv = dvw(j)
            ' Rows of the other face are skipped before any other column is read.
            If drv("向き") <> bln向き Then Continue For
            stu穴.int番号 = drv("番号")
            stu穴.bln向き = drv("向き")
            stu穴.sngPCD = drv("PCD")
            stu穴.byt穴数 = drv("穴数")
            stu穴.sng開始角度 = drv("開始角度")
            stu穴.byt種類 = drv("種類")
            stu穴.byt形状 = drv("形状")
            stu穴.byt基準サイズ = drv("基準サイズ")
            stu穴.sng数値1 = drv("数値1")
            stu穴.sng数値2 = drv("数値2")
            stu穴.sng数値3 = drv("数値3")
            stu穴.sng数値4 = drv("数値4")
            stu穴.bytピッチ表記 = drv("ピッチ表記")
            stu穴.bytピッチ選択 = drv("ピッチ選択")
            stu穴.bytネジ方向表記 = drv("ネジ方向表記")
            str文字1 = ""
            str文字2 = ""
            ネジ穴引出線(stu穴, stu引出線, str文字1, str文字2, sng文字幅1, sng文字幅2)
            ' ネジ穴引出線 returns two text widths; only the wider decides how far the leader reaches.
            If sng文字幅1 < sng文字幅2 Then sng文字幅1 = sng文字幅2
            ' Type 5 reaches out by half its 数値2 around the PCD. Type 7 sits on the axis, so only
            ' half its 数値1 counts. Every other type reaches out by half its 数値1 around the PCD.
            Select Case stu穴.byt種類
                Case 5
                    sng穴外端 = stu穴.sngPCD * 0.5 + stu穴.sng数値2 * 0.5
                Case 7
                    sng穴外端 = stu穴.sng数値1 * 0.5
                Case Else
                    sng穴外端 = stu穴.sngPCD * 0.5 + stu穴.sng数値1 * 0.5
            End Select
            sng幅 = sng穴外端 + sng寸法開始横余分 + sng文字幅1 - sng最大径 * 0.5
            If ロール穴引出線幅 < sng幅 Then ロール穴引出線幅 = sng幅
        Next

    End Function

    '******************************************************************************
    '機能      : 軸の先端からの位置での軸径を求める(位置が段の境目なら根元側の段)
    '返り値    : 軸径(位置が軸の外なら0)
    '******************************************************************************
    Private Function ロール軸径(ByVal lng軸番号 As Long, ByVal sng位置 As Single) As Single

        ' The shaft's steps are read from TM_軸径, sorted by 番号 from the tip, with their lengths
        ' summed as the loop goes. The step containing the position gives the diameter by linear
        ' interpolation between its tip and root diameters. A position before the tip, or a shaft
        ' with no rows, gives 0.
        Dim cnn As New OleDb.OleDbConnection
        Dim dst As New DataSet
        Dim dadt As OleDb.OleDbDataAdapter
        Dim dvw As New DataView
        Dim sng累積 As Single
        Dim j As Integer

        ロール軸径 = 0
        cnn.ConnectionString = bas共通変数.gstr接続文字列
        dadt = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸径 WHERE 図形番号 = ?;", cnn)
        dadt.SelectCommand.Parameters.Add("@図形番号", OleDb.OleDbType.Integer).Value = lng軸番号
        dadt.Fill(dst, "TM_軸径")
        dvw.Table = dst.Tables("TM_軸径")
        dvw.Sort = "番号"
        sng累積 = 0
        ' Example: steps of 30 (20 to 20) and 50 (25 to 35). At 55 the first step ends at 30, so
        ' the second step is used at 25/50 of its length: 25 + 10 × 0.5 = 30. At exactly 30 the
        ' second step is already chosen and gives 25.
        For j = 0 To dvw.Count - 1
            If sng位置 >= sng累積 And sng位置 < sng累積 + dvw(j)("長さ") Then
                ' A straight step, or a taper read off at that point.
                ロール軸径 = dvw(j)("先端側径") + (dvw(j)("根元側径") - dvw(j)("先端側径")) * (sng位置 - sng累積) / dvw(j)("長さ")
                Exit For
            End If
            ' When no step matched, the completed For loop leaves j at dvw.Count, which is how the
            ' following test knows the position lies past every step.
            sng累積 = sng累積 + dvw(j)("長さ")
        Next
        ' At or past the root end, the root-most diameter.
        If j >= dvw.Count And dvw.Count > 0 And sng位置 >= sng累積 Then
            ロール軸径 = dvw(dvw.Count - 1)("根元側径")
        End If

    End Function

    '******************************************************************************
    '機能      : ロールの側面図の寸法を出力する
    '
    '返り値    : True-正常終了、False-異常終了
    '
    '引数      : LthWnd            - 作図先のハンドル
    '          : sng基準X          - 作図の基準X(側面図はロールチェックの側面基準までの幅だけ離れる)
    '          : sng中心Y          - 側面図の中心線のY
    '          : lng図形番号       - ロールの図形番号
    '          : stuロールチェック - ロールチェックの結果(寸法位置)
    '          : stu左軸～stu右フランジ - 側面図で出力した軸とフランジのチェック結果
    '
    '備考      : 長さは中心線の上(パイプ・ゴム巻・鍔付き・合計)と下(開先)に、径は本体の中に出す
    '******************************************************************************
    Public Function ロール出力_側面寸法(ByVal LthWnd As Long, ByVal sng基準X As Single, ByVal sng中心Y As Single, ByVal lng図形番号 As Long, ByVal stuロールチェック As ロールチェック用, ByVal stu左軸 As 軸チェック用, ByVal stu右軸 As 軸チェック用, ByVal stu左フランジ As フランジチェック用, ByVal stu右フランジ As フランジチェック用) As Boolean

        ' The roll and its dimension settings are read again and given the same shape
        ' normalisation as ロールチェック. The side-view dimensions then go at the rows that check
        ' placed: lengths above the centre line, opening lengths below, diameters inside the body,
        ' then finish symbols. The stuロールチェック and part results must come from the same roll's
        ' check. intXカウンタ mirrors every X, so the same code draws either orientation.
        Dim cnn As New OleDb.OleDbConnection
        Dim dst As New DataSet
        Dim dadt As OleDb.OleDbDataAdapter
        Dim dvwロール As New DataView
        Dim dvw寸法 As New DataView
        Dim drv As DataRowView
        Dim drv寸法 As DataRowView
        Dim preView As frmダミー

        Dim i As Integer
        Dim intXカウンタ As Integer
        Dim str送信文字列 As String
        Dim bln処理継続 As Boolean

        Dim bln基準点1 As Boolean
        Dim bln本体内部 As Boolean
        Dim bln単独 As Boolean
        Dim sng外径 As Single
        Dim sng内径 As Single
        Dim sng長さ As Single
        Dim bln短縮 As Boolean
        Dim sng短縮長さ As Single
        Dim sng短縮線幅 As Single
        Dim bytゴム巻 As Byte
        Dim sngゴム巻径 As Single
        Dim sngゴム下巻径 As Single
        Dim sngゴム巻長さ As Single
        Dim sng寸法開始横余分 As Single
        Dim sng寸法間余分 As Single
        Dim byt一括寸法 As Byte
        Dim lng左軸番号 As Long
        Dim lng右軸番号 As Long
        Dim lng左フランジ番号 As Long
        Dim lng右フランジ番号 As Long
        Dim bln開先使用(1) As Boolean
        Dim sng開先径(1) As Single
        Dim sng開先長さ(1) As Single
        Dim bln二段目開先使用(1) As Boolean
        Dim sng二段目開先径(1) As Single
        Dim sng二段目開先長さ(1) As Single
        Dim sng外角の大きさ(1) As Single
        Dim str開先(1) As String
        Dim str二段目開先(1) As String
        Dim str側面(1) As String

        Dim stu寸法 As 寸法
        Dim stu仕上 As 仕上渡し
        Dim stu公差 As 寸法公差
        Dim sng尺度 As Single
        Dim sng引出線位置 As Single
        Dim sng引出線終了点 As Single
        Dim sng文字幅 As Single

        Dim sng左基準位置 As Single
        Dim sng右基準位置 As Single
        Dim sng中央位置 As Single
        Dim sng表示長さ As Single
        Dim sngゴム巻表示長さ As Single
        Dim sng端位置(1) As Single
        Dim int面向き(1) As Integer
        Dim sng張り出し(1) As Single
        Dim sng端径(1) As Single
        Dim bln鍔適合(1) As Boolean
        Dim sng鍔長さ(1) As Single
        Dim sngX1 As Single
        Dim sngX2 As Single
        Dim sngY As Single
        Dim sng位置 As Single
        Dim sng径 As Single
        Dim sng面内径 As Single

        ロール出力_側面寸法 = False

        cnn.ConnectionString = gstr接続文字列
        dadt = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ロール寸法 WHERE 図形番号 = ?;", cnn)
        dadt.SelectCommand.Parameters.Add("@図形番号", OleDb.OleDbType.Integer).Value = lng図形番号
        dadt.Fill(dst, "TM_ロール寸法")
        dvw寸法.Table = dst.Tables("TM_ロール寸法")
        If dvw寸法.Count = 0 Then
            Result = MsgBox("ロールテーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            Exit Function
        End If
        drv寸法 = dvw寸法(0)
        dadt = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ロール WHERE 図形番号 = ?;", cnn)
        dadt.SelectCommand.Parameters.Add("@図形番号", OleDb.OleDbType.Integer).Value = lng図形番号
        dadt.Fill(dst, "TM_ロール")
        dvwロール.Table = dst.Tables("TM_ロール")
        If dvwロール.Count = 0 Then
            Result = MsgBox("ロールテーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            Exit Function
        End If
        drv = dvwロール(0)

        bln基準点1 = drv("基準点1")
        bln本体内部 = drv("本体内部")
        sng外径 = drv("外径")
        sng内径 = drv("内径")
        sng長さ = drv("長さ")
        bln短縮 = drv("短縮表示")
        sng短縮長さ = drv("短縮長さ")
        sng短縮線幅 = drv("短縮線_幅")
        bytゴム巻 = drv("ゴム巻")
        sngゴム巻径 = drv("ゴム巻径")
        sngゴム下巻径 = drv("ゴム下巻径")
        sngゴム巻長さ = drv("ゴム巻長さ")
        sng寸法開始横余分 = drv("寸法開始横余分")
        sng寸法間余分 = drv("寸法間余分")
        byt一括寸法 = drv("一括寸法")
        lng左フランジ番号 = drv("左フランジ番号")
        lng右フランジ番号 = drv("右フランジ番号")
        lng左軸番号 = drv("左軸番号")
        lng右軸番号 = drv("右軸番号")
        bln開先使用(0) = drv("左開先使用")
        sng開先径(0) = drv("左開先径")
        sng開先長さ(0) = drv("左開先長さ")
        bln二段目開先使用(0) = drv("左二段目開先使用")
        sng二段目開先径(0) = drv("左二段目開先径")
        sng二段目開先長さ(0) = drv("左二段目開先長さ")
        bln開先使用(1) = drv("右開先使用")
        sng開先径(1) = drv("右開先径")
        sng開先長さ(1) = drv("右開先長さ")
        bln二段目開先使用(1) = drv("右二段目開先使用")
        sng二段目開先径(1) = drv("右二段目開先径")
        sng二段目開先長さ(1) = drv("右二段目開先長さ")
        sng外角の大きさ(0) = drv("左外角の大きさ")
        sng外角の大きさ(1) = drv("右外角の大きさ")
        str開先(0) = "左開先"
        str開先(1) = "右開先"
        str二段目開先(0) = "左二開先"
        str二段目開先(1) = "右二開先"
        str側面(0) = "左側面"
        str側面(1) = "右側面"

        '寸法と仕上記号の設定(側面図と同じく表と一括寸法から)
        stu寸法.str名称 = ""
        stu寸法.sng文字サイズ = drv寸法("寸法_文字サイズ")
        stu寸法.sng文字サイズ尺度 = drv寸法("寸法_文字サイズ尺度")
        stu寸法.sng文字オフセット = drv寸法("寸法_文字オフセット")
        stu寸法.byt矢印種類 = drv寸法("寸法_矢印種類")
        stu寸法.sng寸法線延長長さ = drv寸法("寸法_寸法線延長長さ")
        stu寸法.sng矢印サイズ = drv寸法("寸法_矢印サイズ")
        stu寸法.sng起点オフセット = drv寸法("寸法_起点オフセット")
        stu寸法.sng延長線長さ = drv寸法("寸法_延長線長さ")
        stu仕上.sng文字サイズ = drv寸法("仕上_文字サイズ")
        stu仕上.sng文字オフセット = drv寸法("仕上_文字オフセット")
        stu仕上.sng記号サイズ = drv寸法("仕上_記号サイズ")
        If byt一括寸法 > 0 Then
            stu寸法.sng文字サイズ = gstu一括寸法(byt一括寸法 - 1).sng寸法_文字サイズ
            stu寸法.sng文字サイズ尺度 = gstu一括寸法(byt一括寸法 - 1).sng寸法_文字サイズ尺度
            stu寸法.sng文字オフセット = gstu一括寸法(byt一括寸法 - 1).sng寸法_文字オフセット
            stu寸法.byt矢印種類 = gstu一括寸法(byt一括寸法 - 1).byt寸法_矢印種類
            stu寸法.sng寸法線延長長さ = gstu一括寸法(byt一括寸法 - 1).sng寸法_寸法線延長長さ
            stu寸法.sng矢印サイズ = gstu一括寸法(byt一括寸法 - 1).sng寸法_矢印サイズ
            stu寸法.sng起点オフセット = gstu一括寸法(byt一括寸法 - 1).sng寸法_起点オフセット
            stu寸法.sng延長線長さ = gstu一括寸法(byt一括寸法 - 1).sng寸法_延長線長さ
            stu仕上.sng文字サイズ = gstu一括寸法(byt一括寸法 - 1).sng仕上_文字サイズ
            stu仕上.sng文字オフセット = gstu一括寸法(byt一括寸法 - 1).sng仕上_文字オフセット
            stu仕上.sng記号サイズ = gstu一括寸法(byt一括寸法 - 1).sng仕上_記号サイズ
        End If
        stu仕上.bln記号で出力 = gstuオプション.bln仕上記号で出力
        ' 引出線位置 is the one-line text height and 引出線終了点 the height ロールチェック used for its rows.
        ' Example: 3.5 + 1 = 4.5, and (7 + 3.3) × 1 + 1 = 11.3.
        sng尺度 = stu寸法.sng文字サイズ尺度
        sng引出線位置 = stu寸法.sng文字サイズ + stu寸法.sng文字オフセット
        sng引出線終了点 = (stu寸法.sng文字サイズ * 2 + 3.3) * stu寸法.sng文字サイズ尺度 + stu寸法.sng文字オフセット

        '形状による補正(側面図と同じ)
        bln単独 = False
        ' This normalisation has to match ロールチェック's, or the overhangs and rows computed there
        ' would not fit what is drawn here.
        If bln本体内部 Then
            If Not drv("軸形状") Then
                bln単独 = True
                lng右軸番号 = 0
            End If
        Else
            sng内径 = 0
            lng左フランジ番号 = 0
            lng右フランジ番号 = 0
            bln開先使用(0) = False
            bln開先使用(1) = False
        End If
        For i = 0 To 1
            If Not bln開先使用(i) Then bln二段目開先使用(i) = False
        Next

        ' Under 基準点1 the view is mirrored: X runs leftwards from the reference, so every offset
        ' below is multiplied by intXカウンタ.
        If bln基準点1 Then
            intXカウンタ = -1
        Else
            intXカウンタ = 1
        End If
        If bln短縮 Then
            sng表示長さ = sng短縮長さ
            ' The shortened rubber loses the same hidden stretch as the body: drawing 300 of 500
            ' with 450 of rubber leaves 250 of rubber drawn. The rubber check in ロールチェック keeps
            ' this value positive.
            sngゴム巻表示長さ = sng短縮長さ + (sngゴム巻長さ - sng長さ)
        Else
            sng表示長さ = sng長さ
            sngゴム巻表示長さ = sngゴム巻長さ
        End If
        ' Example: reference 0, 側面基準までの幅 292.6 and drawn length 300 put the left face at 292.6,
        ' the right face at 592.6 and the middle at 442.6. Under 基準点1 these become −292.6, −592.6
        ' and −442.6.
        sng左基準位置 = sng基準X + intXカウンタ * stuロールチェック.sng側面基準までの幅
        sng右基準位置 = sng左基準位置 + intXカウンタ * sng表示長さ
        sng中央位置 = sng左基準位置 + intXカウンタ * (sng表示長さ * 0.5)
        ' Per end: the face position and the direction pointing into the body.
        sng端位置(0) = sng左基準位置
        sng端位置(1) = sng右基準位置
        int面向き(0) = intXカウンタ
        int面向き(1) = -intXカウンタ

        ' How far the shafts and flanges stand out past each face, and the diameter at that outer
        ' end, for the overall length.
        For i = 0 To 1
            ' Each end takes the furthest part, flange first then shaft, as the overhang in
            ' ロールチェック does. A shaft's tip diameter is read at position 0. The through shaft's far
            ' end is read at its full length, which lies past its last step, so ロール軸径 returns the
            ' root-most diameter.
            sng張り出し(i) = 0
            sng端径(i) = sng外径
        Next
        If lng左フランジ番号 > 0 And stuロールチェック.sng左フランジ横補正 > sng張り出し(0) Then
            sng張り出し(0) = stuロールチェック.sng左フランジ横補正
            sng端径(0) = stu左フランジ.sng最大径
        End If
        If lng左軸番号 > 0 And stuロールチェック.sng左軸横補正 > sng張り出し(0) Then
            sng張り出し(0) = stuロールチェック.sng左軸横補正
            sng端径(0) = ロール軸径(lng左軸番号, 0)
        End If
        If lng右フランジ番号 > 0 And stuロールチェック.sng右フランジ横補正 > sng張り出し(1) Then
            sng張り出し(1) = stuロールチェック.sng右フランジ横補正
            sng端径(1) = stu右フランジ.sng最大径
        End If
        If bln単独 And lng左軸番号 > 0 Then
            If stu左軸.sng全長 - stuロールチェック.sng左軸横補正 - sng長さ > sng張り出し(1) Then
                sng張り出し(1) = stu左軸.sng全長 - stuロールチェック.sng左軸横補正 - sng長さ
                sng端径(1) = ロール軸径(lng左軸番号, stu左軸.sng全長)
            End If
        ElseIf lng右軸番号 > 0 And stuロールチェック.sng右軸横補正 > sng張り出し(1) Then
            sng張り出し(1) = stuロールチェック.sng右軸横補正
            sng端径(1) = ロール軸径(lng右軸番号, 0)
        End If
        ' Collars that fit the roll's outer diameter and sit on the faces.
        bln鍔適合(0) = False
        bln鍔適合(1) = False
        ' The collars follow ロールチェック's rule: a flange before a shaft, and the through shaft's
        ' collar ignored.
        If lng左フランジ番号 > 0 Then
            bln鍔適合(0) = stu左フランジ.bln鍔適合
            sng鍔長さ(0) = stu左フランジ.sng鍔幅
        ElseIf lng左軸番号 > 0 And Not bln単独 Then
            bln鍔適合(0) = stu左軸.bln鍔適合
            sng鍔長さ(0) = stu左軸.sng鍔長さ
        End If
        If lng右フランジ番号 > 0 Then
            bln鍔適合(1) = stu右フランジ.bln鍔適合
            sng鍔長さ(1) = stu右フランジ.sng鍔幅
        ElseIf lng右軸番号 > 0 Then
            bln鍔適合(1) = stu右軸.bln鍔適合
            sng鍔長さ(1) = stu右軸.sng鍔長さ
        End If

        If GetInputState() <> 0 Then Application.DoEvents()
        If gblnキャンセル Then Exit Function

        ' The dummy form stays open while dimensions are sent and is closed on every exit from
        ' here on; 側面寸法準備 closes it itself when it fails.
        preView = New frmダミー
        preView.Show()
        If Not 側面寸法準備(LthWnd, stu寸法, preView) Then Exit Function

        '長さ(パイプ)
        ' Where the rubber covers the whole body its ends stand on the faces, so the extension
        ' lines start at the rubber's top.
        If bytゴム巻 <> 0 And sngゴム巻長さ >= sng長さ Then
            sngY = sng中心Y + sngゴム巻径 * 0.5
        Else
            sngY = sng中心Y + sng外径 * 0.5
        End If
        ' The last argument writes the real length as the text when the body is shortened, because
        ' the drawn distance is then only 短縮長さ, e.g. 300 drawn with 500 written. 0 lets the
        ' measured value stand.
        stu公差 = ロール寸法公差取得(drv寸法, "長さ寸法", -1, sng長さ)
        Call ロール寸法線出力(LthWnd, stu公差, sng尺度, sng左基準位置, sngY, sng右基準位置, sngY, False, sng左基準位置, sng中心Y + stuロールチェック.sngパイプ寸法位置, IIf(bln短縮, sng長さ, 0))

        'ゴム巻長さ
        If stuロールチェック.blnゴム巻寸法出力 Then
            ' The rubber is drawn centred on the body, so its ends sit half its drawn length
            ' either side of the middle, e.g. 442.6 ± 125.
            sngX1 = sng中央位置 - intXカウンタ * (sngゴム巻表示長さ * 0.5)
            sngX2 = sng中央位置 + intXカウンタ * (sngゴム巻表示長さ * 0.5)
            sngY = sng中心Y + sngゴム巻径 * 0.5
            stu公差 = ロール寸法公差取得(drv寸法, "ゴム巻長さ寸法", -1, sngゴム巻長さ)
            Call ロール寸法線出力(LthWnd, stu公差, sng尺度, sngX1, sngY, sngX2, sngY, False, sngX1, sng中心Y + stuロールチェック.sngゴム巻寸法位置, IIf(bln短縮, sngゴム巻長さ, 0))
        End If

        '鍔付き面長(鍔から鍔まで)
        If stuロールチェック.bln鍔付き寸法出力 Then
            sngX1 = sng左基準位置
            sngX2 = sng右基準位置
            ' Each fitting collar extends the dimension outward from its face by the collar's
            ' width.
            If bln鍔適合(0) Then sngX1 = sngX1 - intXカウンタ * sng鍔長さ(0)
            If bln鍔適合(1) Then sngX2 = sngX2 + intXカウンタ * sng鍔長さ(1)
            sngY = sng中心Y + sng外径 * 0.5
            ' The collared and overall lengths have no columns in TM_ロール寸法, so they are sent with
            ' no extra text and no tolerance.
            stu公差 = ロール寸法公差取得(Nothing, "", -1, 0)
            Call ロール寸法線出力(LthWnd, stu公差, sng尺度, sngX1, sngY, sngX2, sngY, False, sngX1, sng中心Y + stuロールチェック.sng鍔付き寸法位置, IIf(bln短縮, stuロールチェック.sng鍔付き面長, 0))
        End If

        '合計(軸・フランジの端から端まで)
        If stuロールチェック.bln合計寸法出力 Then
            sngX1 = sng左基準位置 - intXカウンタ * sng張り出し(0)
            sngX2 = sng右基準位置 + intXカウンタ * sng張り出し(1)
            stu公差 = ロール寸法公差取得(Nothing, "", -1, 0)
            ' The extension lines start at each outer end's top: the flange's largest diameter or
            ' the shaft's diameter at its end, as found above.
            Call ロール寸法線出力(LthWnd, stu公差, sng尺度, sngX1, sng中心Y + sng端径(0) * 0.5, sngX2, sng中心Y + sng端径(1) * 0.5, False, sngX1, sng中心Y + stuロールチェック.sng合計寸法位置, IIf(bln短縮, sng張り出し(0) + sng長さ + sng張り出し(1), 0))
        End If

        If GetInputState() <> 0 Then Application.DoEvents()
        If gblnキャンセル Then
            preView.Close()
            Exit Function
        End If

        '開先長さ(中心線の下に、端面から続けて)
        For i = 0 To 1
            ' Each opening is chained inward from its own face below the centre line, with
            ' extension lines at the opening's lower edge. The second step starts where the first
            ' ends, and both ends share the one row that ロールチェック added when any opening exists.
            If bln開先使用(i) Then
                sngY = sng中心Y - stuロールチェック.sng開先寸法位置
                sngX1 = sng端位置(i)
                sngX2 = sngX1 + int面向き(i) * sng開先長さ(i)
                stu公差 = ロール寸法公差取得(drv寸法, str開先(i) & "長さ寸法", -1, sng開先長さ(i))
                Call ロール寸法線出力(LthWnd, stu公差, sng尺度, sngX1, sng中心Y - sng開先径(i) * 0.5, sngX2, sng中心Y - sng開先径(i) * 0.5, False, sngX1, sngY, 0)
                If bln二段目開先使用(i) Then
                    sngX1 = sngX2
                    sngX2 = sngX1 + int面向き(i) * sng二段目開先長さ(i)
                    stu公差 = ロール寸法公差取得(drv寸法, str二段目開先(i) & "長さ寸法", -1, sng二段目開先長さ(i))
                    Call ロール寸法線出力(LthWnd, stu公差, sng尺度, sngX1, sng中心Y - sng二段目開先径(i) * 0.5, sngX2, sng中心Y - sng二段目開先径(i) * 0.5, False, sngX1, sngY, 0)
                End If
            End If
        Next

        '径(本体の中、右の開先の奥から左へ並べる)
        sng位置 = sng右基準位置
        ' The diameters stack from the deepest end of the right opening, half the horizontal
        ' margin further in, and move toward the left face. Example: right face 592.6, opening 20
        ' and margin 10 give a start of 567.6. The bore dimension then sits at 565.35, and the
        ' next one starts at 558.1.
        If bln開先使用(1) Then
            sng位置 = sng位置 - intXカウンタ * sng開先長さ(1)
            If bln二段目開先使用(1) Then sng位置 = sng位置 - intXカウンタ * sng二段目開先長さ(1)
        End If
        sng位置 = sng位置 - intXカウンタ * sng寸法開始横余分 * 0.5
        ' The order is bore (hollow only), outer diameter, under rubber (type 2 only), then rubber
        ' (any wrap). Bores pass class 1 to the standard tolerance and outside surfaces pass class
        ' 0.
        For i = 0 To 3
            Select Case i
                Case 0
                    If Not bln本体内部 Then Continue For
                    sng径 = sng内径
                    stu公差 = ロール寸法公差取得(drv寸法, "内径寸法", 1, sng内径)
                Case 1
                    sng径 = sng外径
                    stu公差 = ロール寸法公差取得(drv寸法, "外径寸法", 0, sng外径)
                Case 2
                    If bytゴム巻 <> 2 Then Continue For
                    sng径 = sngゴム下巻径
                    stu公差 = ロール寸法公差取得(drv寸法, "ゴム下巻径寸法", 0, sngゴム下巻径)
                Case Else
                    If bytゴム巻 = 0 Then Continue For
                    sng径 = sngゴム巻径
                    stu公差 = ロール寸法公差取得(drv寸法, "ゴム巻径寸法", 0, sngゴム巻径)
            End Select
            ' A tolerance code of 2 reserves the taller 引出線終了点; any other code reserves the
            ' one-line width.
            If stu公差.byt公差 = 2 Then
                sng文字幅 = sng引出線終了点
            Else
                sng文字幅 = sng引出線位置
            End If
            sng位置 = sng位置 - intXカウンタ * sng文字幅 * 0.5
            Call ロール寸法線出力(LthWnd, stu公差, sng尺度, sng位置, sng中心Y - sng径 * 0.5, sng位置, sng中心Y + sng径 * 0.5, True, sng位置, sng中心Y, 0)
            sng位置 = sng位置 - intXカウンタ * (sng文字幅 * 0.5 + sng寸法間余分)
        Next
        ' The openings' diameters in the middle of each opening.
        For i = 0 To 1
            ' Each opening diameter sits midway along its own step, e.g. a 20-long opening at 10
            ' from its face and a 10-long second step at 20 + 5 = 25.
            If bln開先使用(i) Then
                sngX1 = sng端位置(i) + int面向き(i) * (sng開先長さ(i) * 0.5)
                stu公差 = ロール寸法公差取得(drv寸法, str開先(i) & "径寸法", 1, sng開先径(i))
                Call ロール寸法線出力(LthWnd, stu公差, sng尺度, sngX1, sng中心Y - sng開先径(i) * 0.5, sngX1, sng中心Y + sng開先径(i) * 0.5, True, sngX1, sng中心Y, 0)
                If bln二段目開先使用(i) Then
                    sngX1 = sng端位置(i) + int面向き(i) * (sng開先長さ(i) + sng二段目開先長さ(i) * 0.5)
                    stu公差 = ロール寸法公差取得(drv寸法, str二段目開先(i) & "径寸法", 1, sng二段目開先径(i))
                    Call ロール寸法線出力(LthWnd, stu公差, sng尺度, sngX1, sng中心Y - sng二段目開先径(i) * 0.5, sngX1, sng中心Y + sng二段目開先径(i) * 0.5, True, sngX1, sng中心Y, 0)
                End If
            End If
        Next
        ' DIMPOST is reset to a bare <>, so later dimensions carry none of the last prefix or
        ' suffix.
        MSG送信(LthWnd, "_DIMPOST" & vbCr & "<>" & vbCr)

        If GetInputState() <> 0 Then Application.DoEvents()
        If gblnキャンセル Then
            preView.Close()
            Exit Function
        End If

        '仕上記号
        bln処理継続 = 文字スタイル設定(LthWnd, 5)
        ' Finish symbols use text style 5; if setting it fails, the dummy form is closed and
        ' output stops.
        If bln処理継続 = False Then
            preView.Close()
            Exit Function
        End If
        ' The outer surface shows only where the rubber does not cover the whole body.
        If Not (bytゴム巻 <> 0 And sngゴム巻長さ >= sng長さ) Then
            stu仕上 = ロール仕上取得(drv寸法, "外径", stu仕上)
            ' The outer-surface symbol sits three eighths along the drawn body on its top edge:
            ' 0.375 × 300 = 112.5 from the left face.
            If stu仕上.bln使用 Then Call ロール仕上記号出力(LthWnd, sng左基準位置 + intXカウンタ * (sng表示長さ * 0.375), sng中心Y + sng外径 * 0.5, stu仕上, 0)
        End If
        If bytゴム巻 <> 0 Then
            stu仕上 = ロール仕上取得(drv寸法, "ゴム巻径", stu仕上)
            ' Rubber symbols sit one eighth of the drawn rubber length before the middle: the
            ' rubber surface on top, and the under layer on the bottom edge turned 180°.
            If stu仕上.bln使用 Then Call ロール仕上記号出力(LthWnd, sng中央位置 - intXカウンタ * (sngゴム巻表示長さ * 0.125), sng中心Y + sngゴム巻径 * 0.5, stu仕上, 0)
            If bytゴム巻 = 2 Then
                stu仕上 = ロール仕上取得(drv寸法, "ゴム下巻径", stu仕上)
                If stu仕上.bln使用 Then Call ロール仕上記号出力(LthWnd, sng中央位置 - intXカウンタ * (sngゴム巻表示長さ * 0.125), sng中心Y - sngゴム下巻径 * 0.5, stu仕上, 180)
            End If
        End If
        If bln本体内部 Then
            stu仕上 = ロール仕上取得(drv寸法, "内径", stu仕上)
            If stu仕上.bln使用 Then Call ロール仕上記号出力(LthWnd, sng左基準位置 + intXカウンタ * (sng表示長さ * 0.375), sng中心Y - sng内径 * 0.5, stu仕上, 0)
        End If
        For i = 0 To 1
            If bln開先使用(i) Then
                stu仕上 = ロール仕上取得(drv寸法, str開先(i) & "径", stu仕上)
                If stu仕上.bln使用 Then Call ロール仕上記号出力(LthWnd, sng端位置(i) + int面向き(i) * (sng開先長さ(i) * 0.5), sng中心Y - sng開先径(i) * 0.5, stu仕上, 0)
                If bln二段目開先使用(i) Then
                    stu仕上 = ロール仕上取得(drv寸法, str二段目開先(i) & "径", stu仕上)
                    If stu仕上.bln使用 Then Call ロール仕上記号出力(LthWnd, sng端位置(i) + int面向き(i) * (sng開先長さ(i) + sng二段目開先長さ(i) * 0.5), sng中心Y - sng二段目開先径(i) * 0.5, stu仕上, 0)
                End If
            End If
            ' An end face hidden by a fitting collar gets no symbol. The symbol stands on the face,
            ' halfway down the wall, pointing away from the body.
            If Not bln鍔適合(i) Then
                stu仕上 = ロール仕上取得(drv寸法, str側面(i), stu仕上)
                If stu仕上.bln使用 Then
                    If bln開先使用(i) Then
                        sng面内径 = sng開先径(i)
                    Else
                        sng面内径 = sng内径
                    End If
                    ' Example: 外径 100, an outer corner of 2 and a face bore of 60 give (50 − 2 +
                    ' 30)/2 = 39 above the axis. The angle is 90° times that face's inward
                    ' direction.
                    Call ロール仕上記号出力(LthWnd, sng端位置(i), sng中心Y + (sng外径 * 0.5 - sng外角の大きさ(i) + sng面内径 * 0.5) * 0.5, stu仕上, 90 * int面向き(i))
                End If
            End If
        Next

        preView.Close()

        ' Once the dimensions are out, the figure-line layer and its linetype scale are selected
        ' again when the option uses one.
        If gstuオプション.bln図形線レイヤー使用 Then
            str送信文字列 = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
            MSG送信(LthWnd, str送信文字列)
            str送信文字列 = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
            MSG送信(LthWnd, str送信文字列)
        End If

        Return True

    End Function

    '******************************************************************************
    '機能      : フランジの側面図の寸法を出力する
    '
    '返り値    : True-正常終了、False-異常終了
    '
    '引数      : LthWnd              - 作図先のハンドル
    '          : sng基準X            - 作図の基準X(単独では側面基準までの幅だけ離れる、
    '                                  ロール出力ではフランジの外側の面)
    '          : sng基準Y            - 中心線のY
    '          : lng図形番号         - フランジの図形番号
    '          : stuフランジチェック - フランジチェックの結果(ロール出力ではロールの寸法位置も)
    '
    '備考      : 外側の面(鍔側)の外に最大径・内径などを、反対側の面の外に外径・中繰り径などを、
    '            上に鍔長さと全長、下に段の長さを出す。ロール出力では本体の中にある径は
    '            ロールチェックの寸法位置に出す
    '******************************************************************************
    Public Function フランジ出力_側面寸法(ByVal LthWnd As Long, ByVal sng基準X As Single, ByVal sng基準Y As Single, ByVal lng図形番号 As Long, ByVal stuフランジチェック As フランジチェック用) As Boolean

        ' A flange's side-view dimensions are drawn either alone or inside a roll (bln付属出力).
        ' Alone, the flange uses its own settings and stacks its rows outside its outline. Inside
        ' a roll, it takes gstuロール寸法 and gstuロール仕上記号, which ロールチェック sets, so that check must run
        ' first. Its rows and inner positions then come from stuフランジチェック, and its orientation from
        ' whether it is the left flange.
        Dim cnn As New OleDb.OleDbConnection
        Dim dst As New DataSet
        Dim dadt As OleDb.OleDbDataAdapter
        Dim dvw As New DataView
        Dim dvwスナップ As New DataView
        Dim dvw穴 As New DataView
        Dim drv As DataRowView
        Dim preView As frmダミー

        Dim i As Integer
        Dim int向き As Integer
        Dim str送信文字列 As String
        Dim bln処理継続 As Boolean
        Dim bln付属 As Boolean

        Dim bln基準点1 As Boolean
        Dim byt作図種類 As Byte
        Dim sng外径 As Single
        Dim sng内径 As Single
        Dim sng全長 As Single
        Dim bln鍔使用 As Boolean
        Dim sng鍔径 As Single
        Dim sng鍔長さ As Single
        Dim bln二段内径使用 As Boolean
        Dim sng二段目内径 As Single
        Dim bln中繰り使用 As Boolean
        Dim sng中繰り径 As Single
        Dim sng中繰り長さ As Single
        Dim sng寸法開始縦余分 As Single
        Dim sng寸法開始横余分 As Single
        Dim sng寸法間余分 As Single
        Dim sng最大径 As Single
        Dim sng開先幅 As Single
        Dim sng中繰りまでの幅 As Single
        Dim bln正面図 As Boolean
        Dim bln裏面図 As Boolean

        Dim stu寸法 As 寸法
        Dim stu仕上 As 仕上渡し
        Dim stu公差 As 寸法公差
        Dim sng尺度 As Single
        Dim sng引出線位置 As Single
        Dim sng引出線終了点 As Single
        Dim sng文字幅 As Single
        Dim sng段間隔 As Single

        Dim sng左X As Single
        Dim sng右X As Single
        Dim sngX1 As Single
        Dim sngX2 As Single
        Dim sngY As Single
        Dim sng上位置 As Single
        Dim sng下位置 As Single
        Dim sng溝位置 As Single
        Dim sng全長位置 As Single
        Dim sng鍔長さ位置 As Single
        Dim sng外位置 As Single
        Dim sng内位置 As Single
        Dim sng径 As Single
        Dim sng穴半径 As Single
        Dim sng前PCD As Single
        Dim sngスナップ値(7) As Single
        Dim bln有り As Boolean

        フランジ出力_側面寸法 = False

        cnn.ConnectionString = gstr接続文字列
        dadt = New OleDb.OleDbDataAdapter("SELECT * FROM TM_フランジ WHERE 図形番号 = ?;", cnn)
        dadt.SelectCommand.Parameters.Add("@図形番号", OleDb.OleDbType.Integer).Value = lng図形番号
        dadt.Fill(dst, "TM_フランジ")
        dvw.Table = dst.Tables("TM_フランジ")
        If dvw.Count = 0 Then
            Result = MsgBox("フランジテーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            Exit Function
        End If
        drv = dvw(0)

        bln付属 = stuフランジチェック.bln付属出力
        bln基準点1 = drv("基準点1")
        byt作図種類 = drv("作図種類")
        sng外径 = drv("外径")
        sng内径 = drv("内径")
        sng全長 = drv("全長")
        bln鍔使用 = drv("鍔使用")
        sng鍔径 = drv("鍔径")
        sng鍔長さ = drv("鍔長さ")
        bln二段内径使用 = drv("二段内径使用")
        sng二段目内径 = drv("二段目内径")
        bln中繰り使用 = drv("中繰り使用")
        sng中繰り径 = drv("中繰り径")
        sng中繰り長さ = drv("中繰り長さ")
        sng寸法開始縦余分 = drv("寸法開始縦余分")
        sng寸法開始横余分 = drv("寸法開始横余分")
        sng寸法間余分 = drv("寸法間余分")
        ' Without a collar the collar length counts as 0, so every collar offset below collapses
        ' onto the outer face.
        If Not bln鍔使用 Then sng鍔長さ = 0
        sng最大径 = stuフランジチェック.sng最大径
        sng開先幅 = stuフランジチェック.sng開先幅
        sng中繰りまでの幅 = stuフランジチェック.sng中繰りまでの幅

        '寸法と仕上記号の設定
        stu寸法.str名称 = ""
        stu寸法.sng文字サイズ = drv("寸法_文字サイズ")
        stu寸法.sng文字サイズ尺度 = drv("寸法_文字サイズ尺度")
        stu寸法.sng文字オフセット = drv("寸法_文字オフセット")
        stu寸法.byt矢印種類 = drv("寸法_矢印種類")
        stu寸法.sng寸法線延長長さ = drv("寸法_寸法線延長長さ")
        stu寸法.sng矢印サイズ = drv("寸法_矢印サイズ")
        stu寸法.sng起点オフセット = drv("寸法_起点オフセット")
        stu寸法.sng延長線長さ = drv("寸法_延長線長さ")
        stu仕上.sng文字サイズ = drv("仕上_文字サイズ")
        stu仕上.sng文字オフセット = drv("仕上_文字オフセット")
        stu仕上.sng記号サイズ = drv("仕上_記号サイズ")
        If bln付属 Then
            ' In ロール output the roll's settings and placement are used.
            stu寸法 = gstuロール寸法
            ' The whole roll dimension structure replaces the flange's, and the flange's own 一括寸法
            ' is not consulted. Only the finish sizes come from the roll; whether each finish is
            ' used still comes from the flange's table.
            stu仕上.sng文字サイズ = gstuロール仕上記号.sng文字サイズ
            stu仕上.sng文字オフセット = gstuロール仕上記号.sng文字オフセット
            stu仕上.sng記号サイズ = gstuロール仕上記号.sng記号サイズ
            sng寸法開始縦余分 = stuフランジチェック.sng寸法開始縦余分
            sng寸法開始横余分 = stuフランジチェック.sng寸法開始横余分
            sng寸法間余分 = stuフランジチェック.sng寸法間余分
            ' A left flange is drawn with X increasing from its outer face, and the right one
            ' mirrored.
            If stuフランジチェック.bln左フランジ Then
                bln基準点1 = False
            Else
                bln基準点1 = True
            End If
        ElseIf drv("一括寸法") > 0 Then
            stu寸法.sng文字サイズ = gstu一括寸法(drv("一括寸法") - 1).sng寸法_文字サイズ
            stu寸法.sng文字サイズ尺度 = gstu一括寸法(drv("一括寸法") - 1).sng寸法_文字サイズ尺度
            stu寸法.sng文字オフセット = gstu一括寸法(drv("一括寸法") - 1).sng寸法_文字オフセット
            stu寸法.byt矢印種類 = gstu一括寸法(drv("一括寸法") - 1).byt寸法_矢印種類
            stu寸法.sng寸法線延長長さ = gstu一括寸法(drv("一括寸法") - 1).sng寸法_寸法線延長長さ
            stu寸法.sng矢印サイズ = gstu一括寸法(drv("一括寸法") - 1).sng寸法_矢印サイズ
            stu寸法.sng起点オフセット = gstu一括寸法(drv("一括寸法") - 1).sng寸法_起点オフセット
            stu寸法.sng延長線長さ = gstu一括寸法(drv("一括寸法") - 1).sng寸法_延長線長さ
            stu仕上.sng文字サイズ = gstu一括寸法(drv("一括寸法") - 1).sng仕上_文字サイズ
            stu仕上.sng文字オフセット = gstu一括寸法(drv("一括寸法") - 1).sng仕上_文字オフセット
            stu仕上.sng記号サイズ = gstu一括寸法(drv("一括寸法") - 1).sng仕上_記号サイズ
        End If
        stu仕上.bln記号で出力 = gstuオプション.bln仕上記号で出力
        sng尺度 = stu寸法.sng文字サイズ尺度
        sng引出線位置 = stu寸法.sng文字サイズ + stu寸法.sng文字オフセット
        sng引出線終了点 = (stu寸法.sng文字サイズ * 2 + 3.3) * stu寸法.sng文字サイズ尺度 + stu寸法.sng文字オフセット
        sng段間隔 = sng寸法間余分 + sng引出線終了点

        ' The same placement as フランジ出力_側面: X runs from the outer (collar) face, mirrored by
        ' int向き.
        If bln基準点1 Then
            int向き = -1
        Else
            int向き = 1
        End If
        sng左X = sng基準X
        ' Standalone, the outer face is offset by the computed width; inside a roll, 基準X already
        ' is the outer face.
        If Not bln付属 Then
            sng左X += int向き * stuフランジチェック.sng側面基準までの幅
        End If
        sng右X = sng左X + int向き * sng全長

        ' The holes are dimensioned here only for a face whose own view is not drawn.
        bln正面図 = False
        bln裏面図 = False
        ' Inside a roll both view flags stay False, so front-facing PCDs go to the outer column,
        ' while back-facing ones are excluded by their own test.
        If Not bln付属 Then
            Select Case byt作図種類
                Case 0, 3, 5, 6
                    bln正面図 = True
            End Select
            Select Case byt作図種類
                Case 2, 4, 5, 6
                    bln裏面図 = True
            End Select
        End If

        dadt = New OleDb.OleDbDataAdapter("SELECT * FROM TM_フランジスナップ WHERE 図形番号 = ? ORDER BY 番号;", cnn)
        dadt.SelectCommand.Parameters.Add("@図形番号", OleDb.OleDbType.Integer).Value = lng図形番号
        dadt.Fill(dst, "TM_フランジスナップ")
        dvwスナップ.Table = dst.Tables("TM_フランジスナップ")
        dadt = New OleDb.OleDbDataAdapter("SELECT * FROM TM_フランジ穴 WHERE 図形番号 = ? ORDER BY PCD;", cnn)
        dadt.SelectCommand.Parameters.Add("@図形番号", OleDb.OleDbType.Integer).Value = lng図形番号
        dadt.Fill(dst, "TM_フランジ穴")
        dvw穴.Table = dst.Tables("TM_フランジ穴")

        '寸法の段
        If bln付属 Then
            ' In a roll the rows come from the roll check. The groove row lies one row below the
            ' bore-length row when that row exists, and otherwise takes it, as ロールチェック stacked
            ' them.
            sng鍔長さ位置 = sng基準Y + stuフランジチェック.sng上鍔長さ寸法位置
            sng全長位置 = sng基準Y + stuフランジチェック.sng上項目寸法位置
            sng下位置 = sng基準Y - stuフランジチェック.sng下項目寸法位置
            sng溝位置 = sng下位置
            If stuフランジチェック.bln下寸法必要 Then sng溝位置 = sng溝位置 - sng段間隔
        Else
            ' Above, from the part outwards: the groove row, the collar row and the full length.
            sng上位置 = sng基準Y + sng最大径 * 0.5 + sng寸法開始縦余分
            ' Example: 最大径 120 and margin 10 start the rows 70 above the axis. With grooves and a
            ' collar at 16.3 spacing, the grooves sit at 70, the collar at 86.3 and the full
            ' length at 102.6.
            sng溝位置 = sng上位置
            If dvwスナップ.Count > 0 Then sng上位置 = sng上位置 + sng段間隔
            sng鍔長さ位置 = sng上位置
            If bln鍔使用 Then sng上位置 = sng上位置 + sng段間隔
            sng全長位置 = sng上位置
            sng下位置 = sng基準Y - sng最大径 * 0.5 - sng寸法開始縦余分
        End If

        If GetInputState() <> 0 Then Application.DoEvents()
        If gblnキャンセル Then Exit Function

        preView = New frmダミー
        preView.Show()
        If Not 側面寸法準備(LthWnd, stu寸法, preView) Then Exit Function

        '全長
        If stuフランジチェック.bln全長寸法使用 Then
            stu公差 = ロール寸法公差取得(drv, "全長寸法", -1, sng全長)
            ' The full length runs from the top of the largest diameter at the outer face to the
            ' top of the outer diameter at the far face.
            Call ロール寸法線出力(LthWnd, stu公差, sng尺度, sng左X, sng基準Y + sng最大径 * 0.5, sng右X, sng基準Y + sng外径 * 0.5, False, sng左X, sng全長位置, 0)
        End If

        '鍔長さとハメ込み長さ
        If bln鍔使用 Then
            sngX1 = sng左X + int向き * sng鍔長さ
            If stuフランジチェック.bln鍔長さ寸法使用 Then
                stu公差 = ロール寸法公差取得(drv, "鍔長さ寸法", -1, sng鍔長さ)
                Call ロール寸法線出力(LthWnd, stu公差, sng尺度, sng左X, sng基準Y + sng鍔径 * 0.5, sngX1, sng基準Y + sng鍔径 * 0.5, False, sng左X, sng鍔長さ位置, 0)
            End If
            If stuフランジチェック.blnハメコミ長さ寸法使用 Then
                ' The fitting length is what remains after the collar, e.g. 60 − 10 = 50, on the
                ' collar's row and chained from its end.
                stu公差 = ロール寸法公差取得(drv, "ハメ込み長さ寸法", -1, sng全長 - sng鍔長さ)
                Call ロール寸法線出力(LthWnd, stu公差, sng尺度, sngX1, sng基準Y + sng外径 * 0.5, sng右X, sng基準Y + sng外径 * 0.5, False, sngX1, sng鍔長さ位置, 0)
            End If
        End If

        '余り長さ(ロール出力で、鍔と本体の面の間に外径が見えている長さ)
        If bln付属 Then
            ' The remainder runs from the collar's end to where the roll face meets the flange,
            ' ハメ外長 from the outer face; a collar of 10 and ハメ外長 30 give 20.
            If stuフランジチェック.sngハメ外長 > sng鍔長さ And stuフランジチェック.sngハメ外長 < sng全長 Then
                sngX1 = sng左X + int向き * sng鍔長さ
                sngX2 = sng左X + int向き * stuフランジチェック.sngハメ外長
                stu公差 = ロール寸法公差取得(Nothing, "", -1, 0)
                Call ロール寸法線出力(LthWnd, stu公差, sng尺度, sngX1, sng基準Y + sng外径 * 0.5, sngX2, sng基準Y + sng外径 * 0.5, False, sngX1, sng基準Y + stuフランジチェック.sng上余り長さ寸法位置, 0)
            End If
        End If

        '段の長さ(下)
        If (Not bln付属 And (bln二段内径使用 Or bln中繰り使用)) Or (bln付属 And stuフランジチェック.bln下寸法必要) Then
            ' Standalone, step lengths are drawn only when there is more than one bore section; in
            ' a roll, only when the check marked the row as needed. They chain from the outer
            ' face: first section to 開先幅, second to 中繰りまでの幅, counterbore to the far face.
            sngX1 = sng左X
            sngX2 = sng左X + int向き * sng開先幅
            stu公差 = ロール寸法公差取得(drv, "一段目長さ寸法", -1, sng開先幅)
            Call ロール寸法線出力(LthWnd, stu公差, sng尺度, sngX1, sng基準Y - sng内径 * 0.5, sngX2, sng基準Y - sng内径 * 0.5, False, sngX1, sng下位置, 0)
            If bln二段内径使用 Then
                sngX1 = sngX2
                sngX2 = sng左X + int向き * sng中繰りまでの幅
                stu公差 = ロール寸法公差取得(drv, "二段目長さ寸法", -1, stuフランジチェック.sng2段目幅)
                Call ロール寸法線出力(LthWnd, stu公差, sng尺度, sngX1, sng基準Y - sng二段目内径 * 0.5, sngX2, sng基準Y - sng二段目内径 * 0.5, False, sngX1, sng下位置, 0)
            End If
            If bln中繰り使用 Then
                sngX1 = sng左X + int向き * sng中繰りまでの幅
                stu公差 = ロール寸法公差取得(drv, "中繰り長さ寸法", -1, sng中繰り長さ)
                Call ロール寸法線出力(LthWnd, stu公差, sng尺度, sngX1, sng基準Y - sng中繰り径 * 0.5, sng右X, sng基準Y - sng中繰り径 * 0.5, False, sngX1, sng下位置, 0)
            End If
        End If

        'スナップリング溝の位置(基準の面から溝の奥の壁まで)
        For i = 0 To dvwスナップ.Count - 1
            ' 基準位置 picks the section: 0 the bore, 1 the second bore, anything else the
            ' counterbore. 基準方向 True measures forward from the section's end nearer the outer
            ' face, and False measures back from its far end. Example: a bore groove with 開先幅 20,
            ' direction False and 距離 8 runs from 20 back to 12.
            Select Case dvwスナップ(i)("基準位置")
                Case 0
                    sng穴半径 = sng内径 * 0.5
                    If dvwスナップ(i)("基準方向") Then
                        sngX1 = sng左X
                    Else
                        sngX1 = sng左X + int向き * sng開先幅
                    End If
                Case 1
                    sng穴半径 = sng二段目内径 * 0.5
                    If dvwスナップ(i)("基準方向") Then
                        sngX1 = sng左X + int向き * sng開先幅
                    Else
                        sngX1 = sng左X + int向き * sng中繰りまでの幅
                    End If
                Case Else
                    sng穴半径 = sng中繰り径 * 0.5
                    If dvwスナップ(i)("基準方向") Then
                        sngX1 = sng左X + int向き * sng中繰りまでの幅
                    Else
                        sngX1 = sng右X
                    End If
            End Select
            If dvwスナップ(i)("基準方向") Then
                sngX2 = sngX1 + int向き * dvwスナップ(i)("距離")
            Else
                sngX2 = sngX1 - int向き * dvwスナップ(i)("距離")
            End If
            stu公差 = ロール寸法公差取得(Nothing, "", -1, 0)
            stu公差.byt公差 = dvwスナップ(i)("距離_公差")
            stu公差.sng上数値 = dvwスナップ(i)("距離_上数値")
            stu公差.sng下数値 = dvwスナップ(i)("距離_下数値")
            ' Above the axis the bore line is the groove's edge; in a roll the row is below.
            If bln付属 Then
                sngY = sng基準Y - sng穴半径
            Else
                sngY = sng基準Y + sng穴半径
            End If
            Call ロール寸法線出力(LthWnd, stu公差, sng尺度, sngX1, sngY, sngX2, sngY, False, sngX1, sng溝位置, 0)
        Next

        If GetInputState() <> 0 Then Application.DoEvents()
        If gblnキャンセル Then
            preView.Close()
            Exit Function
        End If

        '外側の面の外の径(内から外へ)
        sng外位置 = sng左X - int向き * sng寸法開始横余分
        ' The outer column stacks outward from the outer face, innermost first. Bores appear here
        ' only standalone and without a shaft. The second bore appears here only when a
        ' counterbore follows it and it is smaller than the bore.
        For i = 0 To 2
            bln有り = False
            Select Case i
                Case 0
                    ' In a roll the bore is dimensioned inside the body instead.
                    If sng内径 > 0 And Not stuフランジチェック.bln軸有り And Not bln付属 Then
                        sng径 = sng内径
                        stu公差 = ロール寸法公差取得(drv, "内径寸法", 1, sng内径)
                        bln有り = True
                    End If
                Case 1
                    If bln二段内径使用 And sng二段目内径 > 0 And bln中繰り使用 And sng二段目内径 < sng内径 And Not stuフランジチェック.bln軸有り And Not bln付属 Then
                        sng径 = sng二段目内径
                        stu公差 = ロール寸法公差取得(drv, "二段目内径寸法", 1, sng二段目内径)
                        bln有り = True
                    End If
                Case Else
                    If bln鍔使用 Then
                        If stuフランジチェック.bln鍔径寸法使用 Then
                            sng径 = sng鍔径
                            stu公差 = ロール寸法公差取得(drv, "鍔径寸法", 0, sng鍔径)
                            bln有り = True
                        End If
                    ElseIf stuフランジチェック.bln外径寸法使用 Then
                        sng径 = sng外径
                        stu公差 = ロール寸法公差取得(drv, "外径寸法", 0, sng外径)
                        bln有り = True
                    End If
            End Select
            If bln有り Then
                If stu公差.byt公差 = 2 Then
                    sng文字幅 = sng引出線終了点
                Else
                    sng文字幅 = sng引出線位置
                End If
                sng外位置 = sng外位置 - int向き * sng文字幅 * 0.5
                Call ロール寸法線出力(LthWnd, stu公差, sng尺度, sng左X, sng基準Y - sng径 * 0.5, sng左X, sng基準Y + sng径 * 0.5, True, sng外位置, sng基準Y, 0)
                sng外位置 = sng外位置 - int向き * (sng文字幅 * 0.5 + sng寸法間余分)
            End If
        Next

        '反対側の面の外(ロール出力では本体の中の位置)の径
        sng内位置 = sng右X + int向き * sng寸法開始横余分
        ' The far column holds the outer diameter when a collar took the outer column, then the
        ' counterbore, then the second bore when it was not shown outside. Standalone, each is
        ' stacked beyond the far face. In a roll, each is drawn inside the body at the position
        ' passed in stuフランジチェック.
        For i = 0 To 2
            bln有り = False
            Select Case i
                Case 0
                    If bln鍔使用 And stuフランジチェック.bln外径寸法使用 Then
                        sng径 = sng外径
                        stu公差 = ロール寸法公差取得(drv, "外径寸法", 0, sng外径)
                        bln有り = True
                        sngX1 = sng左X + int向き * stuフランジチェック.sng内寸法補正
                    End If
                Case 1
                    If bln中繰り使用 And sng中繰り径 > 0 And Not stuフランジチェック.bln軸有り Then
                        sng径 = sng中繰り径
                        stu公差 = ロール寸法公差取得(drv, "中繰り径寸法", 1, sng中繰り径)
                        bln有り = True
                        sngX1 = sng左X + int向き * stuフランジチェック.sng中繰り径寸法位置
                    End If
                Case Else
                    If bln二段内径使用 And sng二段目内径 > 0 And Not stuフランジチェック.bln軸有り And (Not bln中繰り使用 Or sng二段目内径 > sng内径 Or bln付属) Then
                        sng径 = sng二段目内径
                        stu公差 = ロール寸法公差取得(drv, "二段目内径寸法", 1, sng二段目内径)
                        bln有り = True
                        sngX1 = sng左X + int向き * stuフランジチェック.sng2段目内径寸法位置
                    End If
            End Select
            If bln有り Then
                If stu公差.byt公差 = 2 Then
                    sng文字幅 = sng引出線終了点
                Else
                    sng文字幅 = sng引出線位置
                End If
                If bln付属 Then
                    Call ロール寸法線出力(LthWnd, stu公差, sng尺度, sngX1, sng基準Y - sng径 * 0.5, sngX1, sng基準Y + sng径 * 0.5, True, sngX1, sng基準Y, 0)
                Else
                    sng内位置 = sng内位置 + int向き * sng文字幅 * 0.5
                    Call ロール寸法線出力(LthWnd, stu公差, sng尺度, sng右X, sng基準Y - sng径 * 0.5, sng右X, sng基準Y + sng径 * 0.5, True, sng内位置, sng基準Y, 0)
                    sng内位置 = sng内位置 + int向き * (sng文字幅 * 0.5 + sng寸法間余分)
                End If
            End If
        Next
        ' In a roll the bore of a flange without a shaft is dimensioned in its first section.
        If bln付属 And sng内径 > 0 And Not stuフランジチェック.bln軸有り Then
            sngX1 = sng左X + int向き * stuフランジチェック.sng内径寸法位置
            stu公差 = ロール寸法公差取得(drv, "内径寸法", 1, sng内径)
            Call ロール寸法線出力(LthWnd, stu公差, sng尺度, sngX1, sng基準Y - sng内径 * 0.5, sngX1, sng基準Y + sng内径 * 0.5, True, sngX1, sng基準Y, 0)
        End If

        'PCD(その向きの図を出さない時、正面向きは外側、裏面向きは反対側に)
        MSG送信(LthWnd, "_DIMPOST" & vbCr & "PCD<>" & vbCr)
        ' PCDs get a PCD prefix through DIMPOST. The rows are sorted by PCD, so comparing with the
        ' previous value gives one dimension per distinct PCD, and −1 never matches a real PCD.
        ' Type 7 and PCD-0 holes are skipped.
        sng前PCD = -1
        For i = 0 To dvw穴.Count - 1
            ' Front-facing holes (向き False) continue the outer column where the diameters left
            ' off, each taking a one-line width.
            If Not dvw穴(i)("向き") And Not bln正面図 And dvw穴(i)("種類") <> 7 And dvw穴(i)("PCD") > 0 And dvw穴(i)("PCD") <> sng前PCD Then
                sng外位置 = sng外位置 - int向き * sng引出線位置 * 0.5
                str送信文字列 = "_DIMLINEAR" & vbCr & sng左X.ToString("0.####") & "," & CSng(sng基準Y - dvw穴(i)("PCD") * 0.5).ToString("0.####") & vbCr & sng左X.ToString("0.####") & "," & CSng(sng基準Y + dvw穴(i)("PCD") * 0.5).ToString("0.####") & vbCr & "V" & vbCr & sng外位置.ToString("0.####") & "," & sng基準Y.ToString("0.####") & vbCr
                MSG送信(LthWnd, str送信文字列)
                sng外位置 = sng外位置 - int向き * (sng引出線位置 * 0.5 + sng寸法間余分)
                sng前PCD = dvw穴(i)("PCD")
            End If
        Next
        sng前PCD = -1
        For i = 0 To dvw穴.Count - 1
            ' Back-facing holes continue the far column, and only when the flange is drawn
            ' standalone.
            If dvw穴(i)("向き") And Not bln裏面図 And Not bln付属 And dvw穴(i)("種類") <> 7 And dvw穴(i)("PCD") > 0 And dvw穴(i)("PCD") <> sng前PCD Then
                sng内位置 = sng内位置 + int向き * sng引出線位置 * 0.5
                str送信文字列 = "_DIMLINEAR" & vbCr & sng右X.ToString("0.####") & "," & CSng(sng基準Y - dvw穴(i)("PCD") * 0.5).ToString("0.####") & vbCr & sng右X.ToString("0.####") & "," & CSng(sng基準Y + dvw穴(i)("PCD") * 0.5).ToString("0.####") & vbCr & "V" & vbCr & sng内位置.ToString("0.####") & "," & sng基準Y.ToString("0.####") & vbCr
                MSG送信(LthWnd, str送信文字列)
                sng内位置 = sng内位置 + int向き * (sng引出線位置 * 0.5 + sng寸法間余分)
                sng前PCD = dvw穴(i)("PCD")
            End If
        Next
        MSG送信(LthWnd, "_DIMPOST" & vbCr & "<>" & vbCr)

        If GetInputState() <> 0 Then Application.DoEvents()
        If gblnキャンセル Then
            preView.Close()
            Exit Function
        End If

        '仕上記号
        bln処理継続 = 文字スタイル設定(LthWnd, 5)
        If bln処理継続 = False Then
            preView.Close()
            Exit Function
        End If
        If bln鍔使用 Then
            stu仕上 = ロール仕上取得(drv, "鍔径", stu仕上)
            If stu仕上.bln使用 Then Call ロール仕上記号出力(LthWnd, sng左X + int向き * (sng鍔長さ * 0.5), sng基準Y + sng鍔径 * 0.5, stu仕上, 0)
        End If
        ' In a roll the 外径 shows only between the collar and the roll face.
        stu仕上 = ロール仕上取得(drv, "外径", stu仕上)
        If stu仕上.bln使用 Then
            If Not bln付属 Then
                ' Standalone, the outer symbol sits midway between the collar and the far face:
                ' (10 + 60)/2 = 35 from the outer face. In a roll it sits midway between the
                ' collar and the roll face, (10 + 30)/2 = 20. It is omitted when the flange is
                ' hidden up to its collar.
                Call ロール仕上記号出力(LthWnd, sng左X + int向き * ((sng鍔長さ + sng全長) * 0.5), sng基準Y + sng外径 * 0.5, stu仕上, 0)
            ElseIf stuフランジチェック.sngハメ外長 > sng鍔長さ Then
                Call ロール仕上記号出力(LthWnd, sng左X + int向き * ((sng鍔長さ + stuフランジチェック.sngハメ外長) * 0.5), sng基準Y + sng外径 * 0.5, stu仕上, 0)
            End If
        End If
        ' Bore symbols are drawn only when no shaft fills the bore, each midway along its own
        ' section.
        If Not stuフランジチェック.bln軸有り Then
            If sng内径 > 0 Then
                stu仕上 = ロール仕上取得(drv, "内径", stu仕上)
                If stu仕上.bln使用 Then Call ロール仕上記号出力(LthWnd, sng左X + int向き * (sng開先幅 * 0.5), sng基準Y - sng内径 * 0.5, stu仕上, 0)
            End If
            If bln二段内径使用 And sng二段目内径 > 0 Then
                stu仕上 = ロール仕上取得(drv, "二段目内径", stu仕上)
                If stu仕上.bln使用 Then Call ロール仕上記号出力(LthWnd, sng左X + int向き * ((sng開先幅 + sng中繰りまでの幅) * 0.5), sng基準Y - sng二段目内径 * 0.5, stu仕上, 0)
            End If
            If bln中繰り使用 And sng中繰り径 > 0 Then
                stu仕上 = ロール仕上取得(drv, "中繰り径", stu仕上)
                If stu仕上.bln使用 Then Call ロール仕上記号出力(LthWnd, sng左X + int向き * ((sng中繰りまでの幅 + sng全長) * 0.5), sng基準Y - sng中繰り径 * 0.5, stu仕上, 0)
            End If
        End If
        ' The faces: the symbol stands halfway down the wall, pointing away from the part. In a
        ' roll the inner face is inside the body.
        stu仕上 = ロール仕上取得(drv, "左側面", stu仕上)
        ' Example: largest diameter 120 and bore 40 put the outer-face symbol at (120 + 40)/4 = 40
        ' above the axis. The far face, drawn only standalone, uses the outer diameter and the
        ' deepest bore section's diameter.
        If stu仕上.bln使用 Then Call ロール仕上記号出力(LthWnd, sng左X, sng基準Y + (sng最大径 + sng内径) * 0.25, stu仕上, 90 * int向き)
        If Not bln付属 Then
            stu仕上 = ロール仕上取得(drv, "右側面", stu仕上)
            If bln中繰り使用 Then
                sng径 = sng中繰り径
            ElseIf bln二段内径使用 Then
                sng径 = sng二段目内径
            Else
                sng径 = sng内径
            End If
            If stu仕上.bln使用 Then Call ロール仕上記号出力(LthWnd, sng右X, sng基準Y + (sng外径 + sng径) * 0.25, stu仕上, -90 * int向き)
        End If

        preView.Close()

        If gstuオプション.bln図形線レイヤー使用 Then
            str送信文字列 = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
            MSG送信(LthWnd, str送信文字列)
            str送信文字列 = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
            MSG送信(LthWnd, str送信文字列)
        End If

        Return True

    End Function

    '******************************************************************************
    '機能      : 表の寸法文字と公差を寸法公差にする
    '引数      : drv      - 行(Nothingなら文字も公差も無し)
    '          : str項目  - 列名の頭("外径寸法"など)
    '          : lng分類  - 規格公差の分類(0:軸 1:穴、負なら公差入力の列が無い長さ寸法)
    '          : sng寸法  - 規格公差を求める寸法
    '******************************************************************************
    Private Function ロール寸法公差取得(ByVal drv As DataRowView, ByVal str項目 As String, ByVal lng分類 As Long, ByVal sng寸法 As Single) As 寸法公差

        ' Every field starts empty or zero, so Nothing yields a dimension with no extra text and
        ' no tolerance. Columns are named by 項目 plus a suffix, e.g. 外径寸法_前文字, and DBNull texts
        ' become empty. With a class of 0 or more and 公差入力 set, 規格公差 fills the tolerance for the
        ' given size; otherwise the explicit 公差, 上数値 and 下数値 columns are used. AndAlso leaves 公差入力
        ' unread for negative classes.
        Dim stu As 寸法公差

        stu.str前文字 = ""
        stu.str中文字 = ""
        stu.str後文字 = ""
        stu.bln数値置き換え使用 = False
        stu.sng置き換え = 0
        stu.byt公差 = 0
        stu.sng上数値 = 0
        stu.sng下数値 = 0
        If drv Is Nothing Then Return stu

        stu.str前文字 = IIf(IsDBNull(drv(str項目 & "_前文字")), "", drv(str項目 & "_前文字"))
        stu.str中文字 = IIf(IsDBNull(drv(str項目 & "_中文字")), "", drv(str項目 & "_中文字"))
        stu.str後文字 = IIf(IsDBNull(drv(str項目 & "_後文字")), "", drv(str項目 & "_後文字"))
        If lng分類 >= 0 AndAlso drv(str項目 & "_公差入力") = True Then
            規格公差(lng分類, drv(str項目 & "_規格_頭"), drv(str項目 & "_規格_数値"), sng寸法, stu)
        Else
            stu.byt公差 = drv(str項目 & "_公差")
            stu.sng上数値 = drv(str項目 & "_上数値")
            stu.sng下数値 = drv(str項目 & "_下数値")
        End If
        Return stu

    End Function

    '******************************************************************************
    '機能      : 表の仕上の列を仕上渡しにする(文字サイズなどはstu基本のまま)
    '******************************************************************************
    Private Function ロール仕上取得(ByVal drv As DataRowView, ByVal str項目 As String, ByVal stu基本 As 仕上渡し) As 仕上渡し

        ' The result starts from stu基本, so the sizes and the symbol option carry over. Every usage
        ' and parameter field is then overwritten from columns such as 外径_仕上げ使用. Callers pass the
        ' previous result back as the base, but each listed field is replaced on every call.
        Dim stu As 仕上渡し = stu基本

        stu.bln使用 = drv(str項目 & "_仕上げ使用")
        stu.byt記号数 = drv(str項目 & "_記号数")
        stu.byt表記 = drv(str項目 & "_表記")
        stu.sng粗さ = drv(str項目 & "_粗さ")
        stu.byt筋目方向 = drv(str項目 & "_筋目方向")
        stu.bln削り代出力 = drv(str項目 & "_削り代出力")
        stu.byt上パラメータ = drv(str項目 & "_上パラメータ")
        stu.sng上数値 = drv(str項目 & "_上数値")
        stu.str上記述 = IIf(IsDBNull(drv(str項目 & "_上記述")), "", drv(str項目 & "_上記述"))
        stu.byt下パラメータ = drv(str項目 & "_下パラメータ")
        stu.sng下数値 = drv(str項目 & "_下数値")
        stu.str下記述 = IIf(IsDBNull(drv(str項目 & "_下記述")), "", drv(str項目 & "_下記述"))
        Return stu

    End Function

    '******************************************************************************
    '機能      : 寸法文字を設定して直線寸法を一つ送る
    '引数      : bln縦        - 真なら垂直寸法(径)、偽なら水平寸法(長さ)
    '          : sng位置X,Y  - 寸法線の位置
    '          : sng実寸法   - 0でなければ短縮表示の代わりにこの値を寸法文字にする
    '******************************************************************************
    Private Sub ロール寸法線出力(ByVal LthWnd As Long, ByVal stu公差 As 寸法公差, ByVal sng尺度 As Single, ByVal sng始点X As Single, ByVal sng始点Y As Single, ByVal sng終点X As Single, ByVal sng終点Y As Single, ByVal bln縦 As Boolean, ByVal sng位置X As Single, ByVal sng位置Y As Single, ByVal sng実寸法 As Single)

        ' 寸法出力作成 turns the tolerance into the text before and after the value. DIMPOST wraps the
        ' measured value <> in them, so the prefix and suffix apply even to a measured value.
        Dim str前 As String = ""
        Dim str上書き As String = ""
        Dim str後 As String = ""
        Dim str送信文字列 As String

        寸法出力作成(stu公差, sng尺度, str前, str上書き, str後)
        str送信文字列 = "_DIMPOST" & vbCr & str前 & "<>" & str後 & vbCr
        MSG送信(LthWnd, str送信文字列)

        ' The command sends the first point, the second point, V (vertical, for diameters) or H
        ' (horizontal, for lengths), an optional T text override, then the dimension line's
        ' location. Coordinates carry up to four decimals, so 12.5 is sent as 12.5 and 100 as 100.
        str送信文字列 = "_DIMLINEAR" & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
        If bln縦 Then
            str送信文字列 = str送信文字列 & "V" & vbCr
        Else
            str送信文字列 = str送信文字列 & "H" & vbCr
        End If
        ' A nonzero real size replaces the measured text with that size, wrapped in the same
        ' prefix and suffix; a real size of 0 cannot be distinguished from none and always means
        ' measure.
        If sng実寸法 <> 0 Then
            str送信文字列 = str送信文字列 & "T" & vbCr & str前 & sng実寸法.ToString("0.####") & str後 & vbCr
        End If
        str送信文字列 = str送信文字列 & sng位置X.ToString("0.####") & "," & sng位置Y.ToString("0.####") & vbCr
        MSG送信(LthWnd, str送信文字列)

    End Sub

    '******************************************************************************
    '機能      : オプションの規格で仕上記号を一つ出す(基準は記号の中央)
    '******************************************************************************
    Private Sub ロール仕上記号出力(ByVal LthWnd As Long, ByVal sngX As Single, ByVal sngY As Single, ByVal stu仕上 As 仕上渡し, ByVal sng角度 As Single)

        ' The drawing option selects the routine: 2 uses 仕上記号JIS70出力, 1 uses 仕上記号JIS94出力, and any
        ' other value, 0 included, uses 仕上記号JIS01出力. Each is given the point, the settings and the
        ' angle.
        Select Case gstuオプション.byt図面内仕上記号
            Case 2
                仕上記号JIS70出力(LthWnd, sngX, sngY, 1, stu仕上, sng角度)
            Case 1
                仕上記号JIS94出力(LthWnd, sngX, sngY, 1, stu仕上, sng角度)
            Case Else
                仕上記号JIS01出力(LthWnd, sngX, sngY, 1, stu仕上, False, sng角度)
        End Select

    End Sub

    ''' <summary>
    ''' The text style, dimension style and dimension layer of the side-view dimensions; False (the
    ''' measuring form closed) stops the output.
    ''' </summary>
    Private Function 側面寸法準備(ByVal LthWnd As Long, ByRef stu寸法 As 寸法, ByVal preView As frmダミー) As Boolean
        ' OrElse stops at the first failure, so the settings go in order: text style 4, the
        ' dimension sub-settings, then the dimension settings from stu寸法. Any failure closes the
        ' dummy form before returning.
        If Not 文字スタイル設定(LthWnd, 4) OrElse Not 設定出力_寸法サブ(LthWnd) OrElse Not 設定出力_寸法(LthWnd, stu寸法, 0) Then
            preView.Close()
            Return False
        End If
        ' The dimension layer and its linetype scale are selected only when that option is on; the
        ' callers switch back to the figure-line layer after drawing.
        If gstuオプション.bln寸法線レイヤー使用 Then
            MSG送信(LthWnd, "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str寸法線レイヤー名 & vbCr & vbCr)
            MSG送信(LthWnd, "CELTSCALE" & vbCr & gstuオプション.sng寸法線線種尺度.ToString("0.####") & vbCr)
        End If
        Return True
    End Function

End Module

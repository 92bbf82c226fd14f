''' <summary>
''' Gathers the program-wide fixed values in one module: file names and dialog filters, input range
''' limits, tolerances and conversion factors, message text, Byte codes for the option lists, and
''' command strings sent to the CAD. Nothing here changes at run time, since every member is a
''' Const, and .NET copies a Const's value into each place that uses it, so a change only takes
''' effect once that code is rebuilt. Some constants are built from others: the degree and radian
''' factors from gconPi, the short figure names from the gcon図形_ codes, and the テキスト種類 enum from
''' gconスタイル_引出線. Changing the source value moves each of those with it. Most option lists are
''' numbered from 0 with no gaps, so a value can also serve as an index; the figure codes and the
''' path check results start at 1 instead.
''' </summary>
Module bas共通定数
    ' 定数定義、列挙体定義及び型定義を行う

#Region "ソフト名"

    ' ソフト名一覧
    Public Const gconソフト名 As String = "クララ"

#End Region

#Region "ファイル名一覧"

    ' ファイル名一覧
    Public Const gcon元ファイル As String = "kurara.mdb"
    ''' <summary>
    ''' The three .mdb names (gcon元ファイル, this one and gconBKファイル) all differ, so the main, temporary
    ''' and backup databases can sit in one folder without sharing a file name.
    ''' </summary>
    Public Const gconTMPファイル As String = "kuTMP.mdb"
    Public Const gconBKファイル As String = "kurarabk.mdb"           ' バックアップ
    ''' <summary>
    ''' The help file name has no folder part, so any code that opens it has to supply the directory
    ''' itself.
    ''' </summary>
    Public Const gconヘルプファイル As String = "kurara.chm"
    ''' <summary>
    ''' The two CAD temporary names share the base name CADTMP and differ only by extension, one for
    ''' DWG and one for DXF.
    ''' </summary>
    Public Const gconCADTMPファイル As String = "CADTMP.DWG"
    Public Const gconCADDXFTMPファイル As String = "CADTMP.DXF"

    'データベースのパスワード
    Public Const gconパスワード = "DB_PASSWORD_PLACEHOLDER"
    'レジストリキー
    Public Const gconレジストキー = "REGISTRY_KEY_PLACEHOLDER"

#End Region

#Region "ファイルフィルター一覧"

    ' 元ファイルの参照
    Public Const gstrFileFilterMDB As String = "ﾃﾞｰﾀﾌｧｲﾙ(*.mdb)|*.MDB|全てのﾌｧｲﾙ(*.*)|*.*"
    ''' <summary>
    ''' Each filter string uses the .NET file dialog format of description|pattern pairs joined by
    ''' "|". Here there are two pairs, the first limited to one extension and the second matching
    ''' all files. Windows matches patterns without regard to case, so *.JPG also lists files ending
    ''' in .jpg. The DWG and DXF filters below follow the same two-pair shape.
    ''' </summary>
    Public Const gstrFileFilterCG As String = "ﾃﾞｰﾀﾌｧｲﾙ(*.JPG)|*.JPG|全てのﾌｧｲﾙ(*.*)|*.*"
    Public Const gstrFileFilterDWG As String = "ﾃﾞｰﾀﾌｧｲﾙ(*.DWG)|*.DWG|全てのﾌｧｲﾙ(*.*)|*.*"
    Public Const gstrFileFilterDXF As String = "ﾃﾞｰﾀﾌｧｲﾙ(*.DXF)|*.DXF|全てのﾌｧｲﾙ(*.*)|*.*"

#End Region

#Region "一般共通定数"


    '行高さ
    Public Const gcon行高さ As Integer = 15

    'キャプション高さ
    Public Const gconキャプション高さ As Integer = 18

    '文字の表示余白
    Public Const gcon文字表示余白 As Byte = 5

#End Region

#Region "計算関連定数"
    '計算誤差許容範囲
    Public Const gcon計算誤差許容範囲 As Double = 0.00001

    '補正用の係数
    Public Const gcon補正用範囲 As Double = 0.0001

    '入力補正用の係数
    '入力画面では計算用係数にすると位置が若干変わる為
    Public Const gcon補正入力用範囲 As Double = 0.001

    'CAD出力時の座標誤差許容範囲
    Public Const gconX出力誤差許容範囲 As Double = 0.0005
    ''' <summary>
    ''' The Z output tolerance is twice the X one (0.001 against 0.0005). Used as a bound on an
    ''' absolute difference, a gap of 0.0007 falls inside the Z range but outside the X range.
    ''' </summary>
    Public Const gconZ出力誤差許容範囲 As Double = 0.001

    'バイト型定数
    'バイト処理時の角処理上限
    Public Const gconバイト_角処理_上限 As Byte = 3

    'バイトでも最小値は1とする
    Public Const gconバイト_最小値_下限 As Byte = 1

    'バイト2桁の上限
    Public Const gconバイト_2桁_上限 As Byte = 99

    'バイト3桁の上限
    Public Const gconバイト_3桁_上限 As Byte = 250

    '角度バイト下限
    Public Const gconバイト_角度_下限 As Byte = 10

    '角度バイト上限
    Public Const gconバイト_角度_上限 As Byte = 90

    '短整数型定数
    '短整数型の最小値下限を設定
    Public Const gcon短整数_最小値_下限 As Short = 1

    'スナップフランジ落とし量の短整数マイナス下限
    Public Const gcon短整数_負数2桁_下限 As Short = -99

    '短整数型2桁の上限
    Public Const gcon短整数_2桁_上限 As Short = 99

    '短整数型3桁の上限
    Public Const gcon短整数_3桁_上限 As Short = 999

    '短整数型4桁の上限
    Public Const gcon短整数_4桁_上限 As Short = 9999


    '単精度型定数
    '単精度小数点3桁かつ最小値0.001下限
    Public Const gcon単精度_最小値_下限 As Single = 0.001

    '単精度小数点4桁かつ最小値0.0001下限
    Public Const gcon単精度_最小値4桁_下限 As Single = 0.0001

    '単精度小数点3桁かつ2桁の上限
    Public Const gcon単精度_2桁_上限 As Single = 99.999

    '単精度小数点3桁かつ3桁の上限
    Public Const gcon単精度_3桁_上限 As Single = 999.999

    '単精度小数点3桁かつ4桁の上限
    Public Const gcon単精度_4桁_上限 As Single = 9999.999

    '単精度小数点3桁かつ5桁の上限
    Public Const gcon単精度_5桁_上限 As Single = 99999.999

    '単精度小数点4桁かつ8桁の上限(寸法の上限)
    Public Const gcon単精度_8桁_上限 As Single = 100000000

    '単精度型10桁の上限(12桁目に符号ビットが入る)
    Public Const gcon単精度_10桁_上限 As Single = 10000000000.0#
    '単精度型45度未満の上限
    Public Const gcon単精度_角度4分の1未満_上限 As Single = 89.999

    '単精度型角度の上限
    Public Const gcon単精度_角度_上限 As Single = 360

    '単精度型負の角度の下限
    Public Const gcon単精度_負数角度_下限 As Single = -360

    '単精度型角度の上限(90度)
    Public Const gcon単精度_角度90_上限 As Single = 90.0#

    '単精度型角度の下限(-90)
    Public Const gcon単精度_角度90_下限 As Single = -90.0#

    '単精度型2桁4桁の上限
    Public Const gcon単精度_2桁4桁_上限 As Single = 99.9999

    '単精度型4桁4桁上限
    Public Const gcon単精度_4桁4桁_上限 As Single = 10000

    '単精度型負数2桁4桁の下限
    Public Const gcon単精度_負数2桁4桁_下限 As Single = -99.9999

    '単精度型負数2桁の下限
    Public Const gcon単精度_負数2桁_下限 As Single = -99.999

    '単精度型負数4桁の下限
    Public Const gcon単精度_負数4桁_下限 As Single = -9999.999

    '倍精度型定数
    '倍精度0.001(3桁小数点)
    Public Const gcon倍精度_最小値_下限 As Double = 0.001

    '倍精度10桁の上限(12桁目を符号ビットとして扱う)
    Public Const gcon倍精度_10桁_上限 As Double = 9999999999.999

    'その他
    '図形、軸径、通し軸径、図面枠部品、通し図面枠部品、注記、通し注記、穴数、通し穴数、スナップ数、通しスナップ数、枠部品が999
    Public Const gcon図形最大値 As Long = 999
    ''' <summary>
    ''' Limits come in pairs: a small per-item limit (30, or 4 for holes and snaps) and a 通し limit
    ''' of 9999. That 9999 equals gcon短整数_4桁_上限, so the overall numbers stay within four digits.
    ''' </summary>
    Public Const gcon軸径最大値 As Long = 30
    Public Const gcon通し軸径最大値 As Long = 9999
    Public Const gcon図面枠部品最大値 As Long = 30
    Public Const gcon通し図面枠部品最大値 As Long = 9999
    Public Const gcon注記その他最大値 As Long = 30
    Public Const gcon通し注記その他最大値 As Long = 9999
    ''' <summary>
    ''' The hole count and the snap count share the same per-item limit of 4.
    ''' </summary>
    Public Const gcon穴数最大値 As Long = 4
    Public Const gcon通し穴数最大値 As Long = 9999
    Public Const gconスナップ数最大値 As Long = 4
    Public Const gcon通しスナップ数最大値 As Long = 9999
    ''' <summary>
    ''' Unlike its neighbours this limit is declared As Byte. Its 250 equals gconバイト_3桁_上限 and is
    ''' below the Byte ceiling of 255.
    ''' </summary>
    Public Const gcon枠部品最大値 As Byte = 250
    Public Const gcon寸法前後文字最大値 As Long = 30
    Public Const gcon一括寸法最大値 As Long = 30
    ''' <summary>
    ''' The attachment numbers follow the same pair pattern: 10 per item and 9999 overall.
    ''' </summary>
    Public Const gcon付属番号最大値 As Long = 10
    Public Const gcon付属通し番号最大値 As Long = 9999
    Public Const gcon会社最大値 As Long = 999
#End Region

#Region "パスチェック関連定数"

    ' パスチェック結果
    Public Const gconパスチェック_パス不正 As Byte = 1
    ''' <summary>
    ''' The path check result codes start at 1 and go up to 3; no constant in this module names the
    ''' value 0.
    ''' </summary>
    Public Const gconパスチェック_ドライブ無し As Byte = 2
    Public Const gconパスチェック_ドライブ未準備 As Byte = 3

    ' パスの長さ超過メッセージ
    Public Const gconパス長すぎ As String = "パスの文字列が255文字を超えています"
#End Region

#Region "フォント関連定数"

    '文字幅係数(ボンド文字幅を1としたときのフォントの文字幅)
    Public Const gcon代替フォント As String = "HG丸ｺﾞｼｯｸM-PRO"
    ''' <summary>
    ''' Fonts are looked up by their exact face name, so these strings have to match the installed
    ''' font's name character for character, including the half-width katakana in gcon代替フォント.
    ''' </summary>
    Public Const gconサブフォント As String = "HG明朝B"

    '計測フォントサイズ
    Public Const gcon計測フォントサイズ As Double = 50

    '文字幅係数(文字の幅)
    Public Const gcon文字幅係数 As Double = 0.0705

    '文字幅係数(サブフォント文字幅)
    Public Const gconサブフォント係数 As Double = 0.84

    '文字幅係数(空白幅)
    Public Const gcon空白用文字幅係数 As Double = 0.089
#End Region

#Region "確認メッセージ"

    ' 確認メッセージの後半部分
    Public Const gcon削除 As String = "を削除しますか？"
    ''' <summary>
    ''' The suffixes in this group begin with a particle (を, は or の) and have no subject of their
    ''' own. The item name goes in front, so an item name followed by gcon削除 makes a question that
    ''' ends in を削除しますか？.
    ''' </summary>
    Public Const gcon削除不可 As String = "は削除できません"
    Public Const gconコピー As String = "をコピーしますか？"
    Public Const gconコピー不可 As String = "をコピー出来ません"
    Public Const gcon挿入不可 As String = "の前に挿入することはできません"
    Public Const gconファイル出力 As String = "をファイル出力しますか？"
#End Region

#Region "計算用定数"

    ' 円周率
    Public Const gconPi As Double = 3.141593
    ' 単位換算
    Public Const gconNtokg As Double = 9.80665
    ''' <summary>
    ''' 0.0098 is gconNtokg's 9.80665 divided by 1000 and rounded to two significant digits
    ''' (0.00980665 to 0.0098), so results using it differ slightly from the unrounded factor.
    ''' </summary>
    Public Const gconGPatokgf As Double = 0.0098
    ''' <summary>
    ''' Millimetres per inch, exact by definition; for example 2 inches × 25.4 gives 50.8.
    ''' </summary>
    Public Const gcon1インチ As Double = 25.4
    ' 角度とラジアンの変換
    Public Const gconラジアンへ変換 As Double = gconPi / 180
    ''' <summary>
    ''' Both factors are derived from gconPi, which is rounded to six decimals, so they carry that
    ''' rounding. For example, 90 × gconラジアンへ変換 gives 1.5707965, and 1 × gconラジアンから変換 gives about
    ''' 57.29577.
    ''' </summary>
    Public Const gconラジアンから変換 As Double = 180 / gconPi
    ' 作図用係数
    Public Const gconネジ先端角度 As Double = 0.577
    ''' <summary>
    ''' The drawing factors in this group are plain literals with no unit attached, and none of them
    ''' is derived from gconPi or from another constant.
    ''' </summary>
    Public Const gcon公差上下間隔 As Double = 3.3
    Public Const gcon三角横幅倍率 As Double = 1.732
    Public Const gconテーパプラグ傾き As Double = 0.031
    ''' <summary>
    ''' This has the same value as gcon計算誤差許容範囲 (0.00001), but the two are separate literals, so
    ''' changing one leaves the other as it is.
    ''' </summary>
    Public Const gcon計算分割量 As Double = 0.00001
#End Region

#Region "小数点桁数定数"

    'メインテーブル入力時の小数点桁数
    Public Const gcon小数点桁数_大 As Byte = 1

    '画面入力時の小数点桁数を定数に設定
    Public Const gcon小数点桁数_入力 As Byte = 3
    '入力時どうしても4桁にならない時
    Public Const gcon小数点桁数_極小入力 As Byte = 4

    '計算結果の小数点桁数
    Public Const gcon小数点桁数_計算結果 As Byte = 4

    'CADへの出力小数点桁数
    Public Const gcon小数点桁数_CAD出力 As Byte = 3
#End Region

#Region "列挙体（データテーブル共通項目）"

    ' データテーブル共通項目
    Public Const gconRetDefault As Byte = 0                             ' レコードが見つからない場合

#End Region

#Region "コントロール表示項目"

    ' コントロール表示項目
    Public Const gcon値無し As String = "値がありません"
    '   登録データ異常
    Public Const gcon値異常 As String = "値に異常があります"            ' 登録データ異常

#End Region

#Region "メッセージ表示項目"

    ' "CAD無し" = "メッセージ表示項目
    Public Const gconCAD無し As String = "AutoCAD か AutoCADLT を起動して下さい"
    ' "CADはコマンドを受理できません" = "
    Public Const gconCAD準備状態じゃない As String = "CAD をコマンド受付状態にして下さい"
    ''' <summary>
    ''' These messages each name the one thing that could not be picked from the CAD: a base point,
    ''' a circle or arc, an angle source, or the first line. gcon2点目無し and gcon変数無し below finish the
    ''' set.
    ''' </summary>
    Public Const gcon基準点無し As String = "基準点を取得できません"
    Public Const gcon径無し As String = "円弧または円を取得できません"
    Public Const gcon角度無し As String = "円弧、円、線分を取得できません"
    Public Const gcon1点目無し As String = "１点目の線分を取得できません"
    ' 関連図形の2点目の線分をとれない時に出すメッセージ
    Public Const gcon2点目無し As String = "２点目の線分を取得できません"
    Public Const gcon変数無し As String = "変数を取得できません"
#End Region

#Region "オプション選択項目"

    '   CAD挿入コマンドの指定待ち状態
    Public Const gcon指定待ち_座標 As Byte = 0
    ''' <summary>
    ''' The wait-state codes run from 0 to 10 here and reach 11 with gcon指定待ち_処理待ちコマンド, with no
    ''' gaps, so one array of twelve entries can be indexed by any of them.
    ''' </summary>
    Public Const gcon指定待ち_径 As Byte = 1
    Public Const gcon指定待ち_角度 As Byte = 2
    Public Const gcon指定待ち_確認_2本目線 As Byte = 3
    Public Const gcon指定待ち_確認_2つ目オブジェクト As Byte = 4
    Public Const gcon指定待ち_確認_コマンド As Byte = 5
    Public Const gcon指定待ち_確認_縦書き As Byte = 6
    Public Const gcon指定待ち_確認_DXF出力 As Byte = 7
    Public Const gcon指定待ち_確認_出力デバイス As Byte = 8
    Public Const gcon指定待ち_確認_用紙サイズ As Byte = 9
    ''' <summary>
    ''' Printing continuation is the last confirmation code (10); only the processing-wait code
    ''' comes after it.
    ''' </summary>
    Public Const gcon指定待ち_確認_印刷続行 As Byte = 10

    '   処理待機の場合
    Public Const gcon指定待ち_処理待ちコマンド As Byte = 11

    'オプション反応確認用定数
    Public Const gcon反応確認_2本目線 As Byte = 0
    ''' <summary>
    ''' These response codes reuse the numbers 0 to 4 but mean different things from the wait-state
    ''' codes. The 2本目線 case is 3 there and 0 here, so a value must be read together with the list
    ''' it came from.
    ''' </summary>
    Public Const gcon反応確認_2つ目オブジェクト As Byte = 1
    Public Const gcon反応確認_面取り終了 As Byte = 2
    Public Const gcon反応確認_スタイル終了 As Byte = 3
    Public Const gcon反応確認_縦書き As Byte = 4

    'CADバージョン確認用
    Public Const gconCADバージョン確認_自動判定 As Byte = 0
    ''' <summary>
    ''' 0 leaves the CAD version to automatic detection; 1 and 2 fix the choice on either side of
    ''' the 2007 boundary.
    ''' </summary>
    Public Const gconCADバージョン確認_2007未満 As Byte = 1
    Public Const gconCADバージョン確認_2007以降 As Byte = 2

    '寸法テーブルのオブジェクト指定種類
    Public Const gconオブジェクト指定_半径 As Byte = 0
    ''' <summary>
    ''' The object designation codes for the dimension table are 0 to 2 with no gaps.
    ''' </summary>
    Public Const gconオブジェクト指定_直径 As Byte = 1
    Public Const gconオブジェクト指定_角度 As Byte = 2
#End Region

#Region "写真切り替え定数"

    '   写真切り替え用定数
    Public Const gcon写真_ランダム As Byte = 0
    ''' <summary>
    ''' The photo numbering runs without a break from 0 (random) through 24 across three groups of
    ''' names, and gcon写真_ファイル指定 takes the next value after the last photo.
    ''' </summary>
    Public Const gcon写真_クララ1 As Byte = 1
    Public Const gcon写真_クララ2 As Byte = 2
    Public Const gcon写真_クララ3 As Byte = 3
    Public Const gcon写真_クララ4 As Byte = 4
    Public Const gcon写真_クララ5 As Byte = 5
    Public Const gcon写真_クララ6 As Byte = 6
    Public Const gcon写真_クララ7 As Byte = 7
    Public Const gcon写真_クララ8 As Byte = 8
    Public Const gcon写真_クララ9 As Byte = 9
    Public Const gcon写真_クララ10 As Byte = 10
    Public Const gcon写真_クララ11 As Byte = 11
    Public Const gcon写真_クララ12 As Byte = 12
    Public Const gcon写真_クララ13 As Byte = 13
    Public Const gcon写真_クララ14 As Byte = 14
    Public Const gcon写真_クララ15 As Byte = 15
    Public Const gcon写真_クララ16 As Byte = 16
    Public Const gcon写真_クララ17 As Byte = 17
    Public Const gcon写真_クララ18 As Byte = 18

    ''' <summary>
    ''' This group continues directly from gcon写真_クララ18 (18), so its first value is 19.
    ''' </summary>
    Public Const gcon写真_ちゃい1 As Byte = 19
    Public Const gcon写真_ちゃい2 As Byte = 20

    ''' <summary>
    ''' This group continues from 20, so it covers 21 to 23. A photo added after 23 would clash with
    ''' gcon写真_ファイル指定 (24) unless that value moves as well.
    ''' </summary>
    Public Const gcon写真_エル1 As Byte = 21
    Public Const gcon写真_エル2 As Byte = 22
    Public Const gcon写真_エル3 As Byte = 23

    '   ファイル指定
    Public Const gcon写真_ファイル指定 As Byte = 24
#End Region

#Region "列挙体（穴)"

    ' "ネジ穴" = 
    Public Const gcon穴_ネジ穴 As Byte = 0
    ' "貫通ネジ穴" = 
    Public Const gcon穴_貫通ネジ穴 As Byte = 1
    ' "下穴" = 
    Public Const gcon穴_下穴 As Byte = 2
    ' "貫通穴" = 
    Public Const gcon穴_貫通穴 As Byte = 3
    ' "沈め穴" = 
    Public Const gcon穴_沈め穴 As Byte = 4
    ' "皿ビス穴" = 
    Public Const gcon穴_皿ビス沈め穴 As Byte = 5
    ' "テーパプラグ" = 
    Public Const gcon穴_テーパプラグ As Byte = 6
    ' "センター穴" = 
    Public Const gcon穴_センター穴 As Byte = 7
#End Region

#Region "列挙体（定数）"

    ' "無し"
    Public Const gconピッチ表記_無し As Byte = 0                       '旧定数 gcon並目ネジピッチ無し
    ' "並目ネジ"
    Public Const gconピッチ表記_並目ネジ As Byte = 1                       '旧定数 gcon並目ネジ
    ' "細目ネジ"
    Public Const gconピッチ表記_細目ネジ As Byte = 2                       '旧定数 gcon細目ネジ
    ' "無し"
    Public Const gconネジ切り表記_無し As Byte = 0                        '旧定数 gcon右ネジ無し
    ' "右ネジ"
    Public Const gconネジ切り表記_右ネジ As Byte = 1                       '旧定数 gcon右ネジ
    ' "左ネジ"
    Public Const gconネジ切り表記_左ネジ As Byte = 2                       '旧定数 gcon左ネジ
#End Region

#Region "列挙体（センター穴)"

    ' "A60" = 
    Public Const gconセンター穴型_A60 As Byte = 0
    ' "A70" = 
    Public Const gconセンター穴型_A70 As Byte = 1
    ' "A75" = 
    Public Const gconセンター穴型_A75 As Byte = 2
    ' "A90" = 
    Public Const gconセンター穴型_A90 As Byte = 3
    ' "B" = 
    Public Const gconセンター穴型_B As Byte = 4
    ' "C" = 
    Public Const gconセンター穴型_C As Byte = 5
#End Region

#Region "列挙体（スナップフランジ)"

    ' "１段目" = 
    Public Const gconスナップフランジ_1段目 As Byte = 0
    ' "２段目" = 
    Public Const gconスナップフランジ_2段目 As Byte = 1
    ' "中繰り" = 
    Public Const gconスナップフランジ_中繰り As Byte = 2
#End Region

#Region "列挙体（スナップパイプ)"

    ' "内径" = 
    Public Const gconスナップパイプ_内径 As Byte = 0
    ' "左開先" = 
    Public Const gconスナップパイプ_左開先 As Byte = 1
    ' "左二段目" = 
    Public Const gconスナップパイプ_左二段目 As Byte = 2
    ' "右開先" = 
    Public Const gconスナップパイプ_右開先 As Byte = 3
    ' "右二段目" = 
    Public Const gconスナップパイプ_右二段目 As Byte = 4
#End Region

#Region "列挙体（図形)"

    ' "軸" = 
    Public Const gcon図形_軸 As Byte = 1
    ' フランジ図形FIG−F_ID = 
    Public Const gcon図形_フランジ As Byte = 2
    ' ロールテーブルRO_名前 = 
    Public Const gcon図形_ロール As Byte = 3
    ' "注記" = 
    Public Const gcon図形_注記 As Byte = 4
    ' "精度表" = 
    Public Const gcon図形_精度表 As Byte = 5
    ' "図面枠" = 
    Public Const gcon図形_図面枠 As Byte = 6
    ' TM_図形.種類
    Public Const gcon軸 As Byte = gcon図形_軸
    ''' <summary>
    ''' These short names take their values from the gcon図形_ constants, so they always compare equal
    ''' to them and change when those change. gcon図形_図面枠 (6) has no short name here.
    ''' </summary>
    Public Const gconフランジ As Byte = gcon図形_フランジ
    Public Const gconロール As Byte = gcon図形_ロール
    Public Const gcon注記 As Byte = gcon図形_注記
    Public Const gcon精度表 As Byte = gcon図形_精度表
#End Region

#Region "列挙体（作図種類）"

    ' "正面図" = 
    Public Const gcon作図種類_正面図 As Byte = 0
    ' "側面図" = 
    Public Const gcon作図種類_側面図 As Byte = 1
    ' "裏面図" = 
    Public Const gcon作図種類_裏面図 As Byte = 2
    ' "正面図と側面図" = 
    Public Const gcon作図種類_正面図と側面図 As Byte = 3
    ' "側面図と裏面図" = 
    Public Const gcon作図種類_側面図と裏面図 As Byte = 4
    ' "正面図と裏面図" = 
    Public Const gcon作図種類_正面図と裏面図 As Byte = 5
    ' "全図" = 
    Public Const gcon作図種類_全図 As Byte = 6
#End Region

#Region "仕上記号マーク関連"

    'figSS−S_面内記号 = 
    Public Const gcon図面内仕上記号_JIS01 As Byte = 0
    ' "JIS94" = 
    Public Const gcon図面内仕上記号_JIS94 As Byte = 1
    ' "JIS70" = 
    Public Const gcon図面内仕上記号_JIS70 As Byte = 2
    'FIG-SS-S 仕上基準位置
    ' "三角先端" = 
    Public Const gcon仕上基準位置_三角先端 As Byte = 0
    ' "中央" = 
    Public Const gcon仕上基準位置_中央 As Byte = 1
    ' "左" = 
    Public Const gcon仕上基準位置_左 As Byte = 2
    ' "右" = 
    Public Const gcon仕上基準位置_右 As Byte = 3
    ' "無し" = 
    Public Const gcon仕上表記_無し As Byte = 0
    ' "波線" = 
    Public Const gcon仕上表記_波線 As Byte = 1
    ' "G" = 
    Public Const gcon仕上表記_G As Byte = 2
    ' "バフ" = 
    Public Const gcon仕上表記_バフ As Byte = 3
    ' "S" = 
    Public Const gcon仕上表記_S As Byte = 4
    ' "GとS" = 
    Public Const gcon仕上表記_GとS As Byte = 5
    ' "除去有り" = 
    Public Const gcon指示記号_除去有り As Byte = 0
    ' "除去無し" = 
    Public Const gcon指示記号_除去無し As Byte = 1
    ' "除去不問" = 
    Public Const gcon指示記号_除去不問 As Byte = 2
    ' "無し"
    Public Const gconキー幅公差_無し As Byte = 0
    ' "SH用"
    Public Const gconキー幅公差_SH用 As Byte = 1
    ' "新JIS"
    Public Const gconキー幅公差_新JIS As Byte = 2
    ' "旧JIS"
    Public Const gconキー幅公差_旧JIS As Byte = 3
    ' "無し"
    Public Const gcon加工方法_無し As Byte = 0
    ' "G"
    Public Const gcon加工方法_G As Byte = 1
    ' "BF"
    Public Const gcon加工方法_BF As Byte = 2
    ' "SP"
    Public Const gcon加工方法_SP As Byte = 3
    ' "G・BF"
    Public Const gcon加工方法_G_BF As Byte = 4
    ' "G・SP"
    Public Const gcon加工方法_G_SP As Byte = 5
    ' "G・BF・SP"
    Public Const gcon加工方法_G_BF_SP As Byte = 6
    ' "L"
    Public Const gcon加工方法_L As Byte = 7
    ' "D"
    Public Const gcon加工方法_D As Byte = 8
    ' "B"
    Public Const gcon加工方法_B As Byte = 9
    ' "M"
    Public Const gcon加工方法_M As Byte = 10
    ' "P"
    Public Const gcon加工方法_P As Byte = 11
    ' "SH"
    Public Const gcon加工方法_SH As Byte = 12
    ' "BR"
    Public Const gcon加工方法_BR As Byte = 13
    ' "SW"
    Public Const gcon加工方法_SW As Byte = 14
    ' "TC"
    Public Const gcon加工方法_TC As Byte = 15
    ' "GBL"
    Public Const gcon加工方法_GBL As Byte = 16
    ' "GH"
    Public Const gcon加工方法_GH As Byte = 17
    ' "FL"
    Public Const gcon加工方法_FL As Byte = 18
    ' "FR"
    Public Const gcon加工方法_FR As Byte = 19
    ' "FF"
    Public Const gcon加工方法_FF As Byte = 20
    ' "C"
    Public Const gcon加工方法_C As Byte = 21
    ' "CD"
    Public Const gcon加工方法_CD As Byte = 22
    ' "FD"
    Public Const gcon加工方法_FD As Byte = 23
    ' "RL"
    Public Const gcon加工方法_RL As Byte = 24
    ' "無し"
    Public Const gcon筋目方向_無し As Byte = 0
    ' "平行"
    Public Const gcon筋目方向_平行 As Byte = 1
    ' "直角"
    Public Const gcon筋目方向_直角 As Byte = 2
    ' "交差"
    Public Const gcon筋目方向_交差 As Byte = 3
    ' "多方向"
    Public Const gcon筋目方向_多方向 As Byte = 4
    ' "同心円状"
    Public Const gcon筋目方向_同心円状 As Byte = 5
    ' "放射状"
    Public Const gcon筋目方向_放射状 As Byte = 6
    ' "粒子状"
    Public Const gcon筋目方向_粒子状 As Byte = 7
    ' "図形線"
    Public Const gcon線種類_図形線 As Byte = 0
    ' "基準線"
    Public Const gcon線種類_基準線 As Byte = 1
    ' "図面内部線"
    Public Const gcon線種類_図面内部線 As Byte = 2
    ' "無し" = 
    Public Const gconパラメータ_無し As Byte = 0
    ' "Ra" = 
    Public Const gconパラメータ_Ra As Byte = 1
    ' "Rz" = 
    Public Const gconパラメータ_Rz As Byte = 2
    ' "Rzjis" = 
    Public Const gconパラメータ_Rzjis As Byte = 3
    ' "記述" = 
    Public Const gconパラメータ_記述 As Byte = 4
    ' "無し"
    Public Const gcon仕上旧入力_使用しない As Byte = 0
    ' "１／４"
    Public Const gcon仕上旧入力_三角1 As Byte = 1
    ' "１と２分の１"
    Public Const gcon仕上旧入力_三角1半 As Byte = 2
    ' "２／４"
    Public Const gcon仕上旧入力_三角2 As Byte = 3
    ' "２と２分の１"
    Public Const gcon仕上旧入力_三角2半 As Byte = 4
    ' "３／４"
    Public Const gcon仕上旧入力_三角3 As Byte = 5
    ' "４／４"
    Public Const gcon仕上旧入力_三角4 As Byte = 6
    'デフォルト
    Public Const gcon仕上旧入力_除去無し As Byte = 7
    ' "無し" = 
    Public Const gconRa表示_無し As Byte = 0
    ' "上限値" = 
    Public Const gconRa表示_上限値 As Byte = 1
    ' "上下限値" = 
    Public Const gconRa表示_上下限値 As Byte = 2
#End Region

#Region "溶接記号関連"

    ' "半円" = 
    Public Const gcon溶接_半円 As Byte = 0
    ' "1/4円" = 
    Public Const gcon溶接_1_4円 As Byte = 1
    ' "逆1/4円" = 
    Public Const gcon溶接_逆1_4円 As Byte = 2
    ' "深半円30度" = 
    Public Const gcon溶接_深半円30度 As Byte = 3
    ' "深1/4円30度" = 
    Public Const gcon溶接_深1_4円30度 As Byte = 4
    ' "深半円60度" = 
    Public Const gcon溶接_深半円60度 As Byte = 5
    ' "深1/4円60度" = 
    Public Const gcon溶接_深1_4円60度 As Byte = 6
    ' "半菱形" = 
    Public Const gcon溶接_半菱形 As Byte = 7
    ' "1/4菱形" = 
    Public Const gcon溶接_1_4菱形 As Byte = 8
    ' "右" = 
    Public Const gcon溶接方向_右 As Byte = 0
    ' "上" = 
    Public Const gcon溶接方向_上 As Byte = 1
    ' "左" = 
    Public Const gcon溶接方向_左 As Byte = 2
    ' "下" = 
    Public Const gcon溶接方向_下 As Byte = 3
    ' "右上" = 
    Public Const gcon溶接斜め方向_右上 As Byte = 0
    ' "左上" = 
    Public Const gcon溶接斜め方向_左上 As Byte = 1
    ' "左下" = 
    Public Const gcon溶接斜め方向_左下 As Byte = 2
    ' "右下" = 
    Public Const gcon溶接斜め方向_右下 As Byte = 3
    ' "右_上" = 
    Public Const gcon溶接方向片面_右_上 As Byte = 0
    ' "右_下" = 
    Public Const gcon溶接方向片面_右_下 As Byte = 1
    ' "上_右" = 
    Public Const gcon溶接方向片面_上_右 As Byte = 2
    ' "上_左" = 
    Public Const gcon溶接方向片面_上_左 As Byte = 3
    ' "左_上" = 
    Public Const gcon溶接方向片面_左_上 As Byte = 4
    ' "左_下" = 
    Public Const gcon溶接方向片面_左_下 As Byte = 5
    ' "下_右" = 
    Public Const gcon溶接方向片面_下_右 As Byte = 6
    ' "下_左" = 
    Public Const gcon溶接方向片面_下_左 As Byte = 7
#End Region

#Region "列挙体（角処理)"

    ' "無し" = 
    Public Const gcon角処理_無し As Byte = 0
    ' "C面" = 
    Public Const gcon角処理_C面 As Byte = 1
    ' "R面" = 
    Public Const gcon角処理_R面 As Byte = 2
    ' "逆R面" = 
    Public Const gcon角処理_逆R面 As Byte = 3
#End Region

#Region "引出線スタイル値関連"

    ''' <summary>
    ''' The balloon shape codes 0 to 2 form their own list, apart from the gconスタイル_ codes that also
    ''' start at 0. The テキスト種類 enum below takes 寸法文字 from gconスタイル_引出線, so テキスト種類.寸法文字 equals 2.
    ''' </summary>
    Public Const gconバルーン形状_丸 As Byte = 0
    'バルーンに三角肉厚を配置 "三角" = 
    Public Const gconバルーン形状_三角 As Byte = 1
    ' "四角" = 
    Public Const gconバルーン形状_四角 As Byte = 2
    ' 引出線スタイルテーブル
    Public Const gconスタイル_バルーン As Byte = 0
    ' "文字"
    Public Const gconスタイル_文字 As Byte = 1
    ' "引出線"
    Public Const gconスタイル_引出線 As Byte = 2
    ' "面取り寸法"
    Public Const gconスタイル_面取り寸法 As Byte = 3
    ' "寸法"
    Public Const gconスタイル_寸法 As Byte = 4
    ' "仕上記号"
    Public Const gconスタイル_仕上記号 As Byte = 5
    ' "注記"
    Public Const gconスタイル_注記 As Byte = 6
    ' "図面枠"
    Public Const gconスタイル_図面枠 As Byte = 7
    ' 文字高さ計算・文字幅計算のスタイル
    Public Enum テキスト種類 As Byte
        寸法文字 = gconスタイル_引出線
    End Enum
    'インデックスで利用する為定数を0から始める
    Public Const 設定出力寸法_寸法 As Byte = 0
    ''' <summary>
    ''' These four output settings are numbered 0 to 3 with no gaps so they can be used as indexes.
    ''' An array of four entries covers every case, and 面指定 (3) is the last index.
    ''' </summary>
    Public Const 設定出力寸法_引出線 As Byte = 1
    Public Const 設定出力寸法_面取り As Byte = 2
    Public Const 設定出力寸法_面指定 As Byte = 3
#End Region

#Region "ベアリング候補ソート用定数"
    ' "軸"
    Public Const gconベアリング候補呼び出し_軸 As Byte = 0
    ' "フランジ"
    Public Const gconベアリング候補呼び出し_フランジ As Byte = 1
    ' "ロール"
    Public Const gconベアリング候補呼び出し_ロール As Byte = 2
#End Region

#Region "寸法テキスト合わせ位置、補正位置定数"
    ''' <summary>
    ''' The nine alignment codes fill a 3 by 3 grid read row by row from the top left, so a value
    ''' splits into row = value \ 3 and column = value Mod 3. For example, 右中央 (5) gives row 1 and
    ''' column 2.
    ''' </summary>
    Public Const gcon文字合わせ位置_左上 As Byte = 0
    Public Const gcon文字合わせ位置_上中心 As Byte = 1
    Public Const gcon文字合わせ位置_右上 As Byte = 2
    Public Const gcon文字合わせ位置_左中央 As Byte = 3
    Public Const gcon文字合わせ位置_中央 As Byte = 4
    Public Const gcon文字合わせ位置_右中央 As Byte = 5
    Public Const gcon文字合わせ位置_左下 As Byte = 6
    Public Const gcon文字合わせ位置_下中心 As Byte = 7
    Public Const gcon文字合わせ位置_右下 As Byte = 8
    ''' <summary>
    ''' The correction points use the same grid without its centre, so the numbering shifts after 左中
    ''' (3). From 右中 on, each value is one less than the matching alignment code; for example, 右下 is
    ''' 8 as an alignment but 7 as a correction point.
    ''' </summary>
    Public Const gcon補正点_左上 As Byte = 0
    Public Const gcon補正点_上中 As Byte = 1
    Public Const gcon補正点_右上 As Byte = 2
    Public Const gcon補正点_左中 As Byte = 3
    Public Const gcon補正点_右中 As Byte = 4
    Public Const gcon補正点_左下 As Byte = 5
    Public Const gcon補正点_下中 As Byte = 6
    Public Const gcon補正点_右下 As Byte = 7
#End Region

#Region "列挙体(ベアリング関連）"

    ' フランジのベアリング6000
    Public Const gconベアリング_6000 As Byte = 0
    ' フランジのベアリング6200
    Public Const gconベアリング_6200 As Byte = 1
    ' フランジのベアリング6300
    Public Const gconベアリング_6300 As Byte = 2
    ' フランジのベアリング6400
    Public Const gconベアリング_6400 As Byte = 3
    ' フランジのベアリング6800
    Public Const gconベアリング_6800 As Byte = 4
    ' フランジのベアリング6900
    Public Const gconベアリング_6900 As Byte = 5
    ' フランジのベアリング7000
    Public Const gconベアリング_7000 As Byte = 6
    ' フランジのベアリング7200
    Public Const gconベアリング_7200 As Byte = 7
    ' フランジのベアリング7300
    Public Const gconベアリング_7300 As Byte = 8
    ' フランジのベアリング5200
    Public Const gconベアリング_5200 As Byte = 9
    ' フランジのベアリング5300
    Public Const gconベアリング_5300 As Byte = 10
    ' フランジのベアリング51100
    Public Const gconベアリング_51100 As Byte = 11
    ' フランジのベアリング51200
    Public Const gconベアリング_51200 As Byte = 12
    ' フランジのベアリング51300
    Public Const gconベアリング_51300 As Byte = 13
    ' フランジのベアリング51400
    Public Const gconベアリング_51400 As Byte = 14
    ' フランジのベアリング2900
    Public Const gconベアリング_2900 As Byte = 15
#End Region

#Region "列挙体（間座ワッシャ）"
    'バネ座金
    Public Const gconワッシャ_スプリング As Byte = 0
    'メートル並み
    Public Const gconワッシャ_メートル As Byte = 1
    'メートル小形
    Public Const gconワッシャ_メートル小型 As Byte = 2
    'ウイット並み
    Public Const gconワッシャ_ウィット As Byte = 3
#End Region

#Region "列挙体（Oリング区分）"
    'Oリング規格P
    Public Const gconOリング_P As Byte = 0
    'Oリング規格G
    Public Const gconOリング_G As Byte = 1
    'Oリング規格S
    Public Const gconOリング_S As Byte = 2
#End Region

#Region "列挙体（上下公差出力種別）"

    ' 上下公差を出力しない
    Public Const gcon上下公差_無し As Byte = 0
    ' 上下公差を一つの値で表す
    Public Const gcon上下公差_一つ As Byte = 1
    ' 上下公差を上段下段で表す
    Public Const gcon上下公差_上下 As Byte = 2
#End Region

#Region "列挙体（規格一覧)"

    ' "軸"
    Public Const gcon規格_分類_軸 As Byte = 0
    ' "穴"
    Public Const gcon規格_分類_穴 As Byte = 1
    ' "無し"
    Public Const gcon規格_分類_無し As Byte = 2

    ' "無し"
    Public Const gcon規格_頭_無し As Byte = 0
    ' "A"
    Public Const gcon規格_頭_A As Byte = 1
    ' "B"
    Public Const gcon規格_頭_B As Byte = 2
    ' "C"
    Public Const gcon規格_頭_C As Byte = 3
    ' "CD"
    Public Const gcon規格_頭_CD As Byte = 4
    ' "D"
    Public Const gcon規格_頭_D As Byte = 5
    ' "E"
    Public Const gcon規格_頭_E As Byte = 6
    ' "EF"
    Public Const gcon規格_頭_EF As Byte = 7
    ' "F"
    Public Const gcon規格_頭_F As Byte = 8
    ' "FG"
    Public Const gcon規格_頭_FG As Byte = 9
    ' "G"
    Public Const gcon規格_頭_G As Byte = 10
    ' "H"
    Public Const gcon規格_頭_H As Byte = 11
    ' "JS"
    Public Const gcon規格_頭_JS As Byte = 12
    ' "J"
    Public Const gcon規格_頭_J As Byte = 13
    ' "K"
    Public Const gcon規格_頭_K As Byte = 14
    ' "M"
    Public Const gcon規格_頭_M As Byte = 15
    ' "N"
    Public Const gcon規格_頭_N As Byte = 16
    ' "P"
    Public Const gcon規格_頭_P As Byte = 17
    ' "R"
    Public Const gcon規格_頭_R As Byte = 18
    ' "S"
    Public Const gcon規格_頭_S As Byte = 19
    ' "T"
    Public Const gcon規格_頭_T As Byte = 20
    ' "U"
    Public Const gcon規格_頭_U As Byte = 21
    ' "V"
    Public Const gcon規格_頭_V As Byte = 22
    ' "X"
    Public Const gcon規格_頭_X As Byte = 23
    ' "Y"
    Public Const gcon規格_頭_Y As Byte = 24
    ' "Z"
    Public Const gcon規格_頭_Z As Byte = 25
    ' "ZA"
    Public Const gcon規格_頭_ZA As Byte = 26
    ' "ZB"
    Public Const gcon規格_頭_ZB As Byte = 27
    ' "ZC"
    Public Const gcon規格_頭_ZC As Byte = 28

    ' "0~3"
    Public Const gcon寸法区分_0_3 As Byte = 0
    ' "3~6"
    Public Const gcon寸法区分_3_6 As Byte = 1
    ' "6~10"
    Public Const gcon寸法区分_6_10 As Byte = 2
    ' "10~14"
    Public Const gcon寸法区分_10_14 As Byte = 3
    ' "14~18"
    Public Const gcon寸法区分_14_18 As Byte = 4
    ' "18~24"
    Public Const gcon寸法区分_18_24 As Byte = 5
    ' "24~30"
    Public Const gcon寸法区分_24_30 As Byte = 6
    ' "30~40"
    Public Const gcon寸法区分_30_40 As Byte = 7
    ' "40~50"
    Public Const gcon寸法区分_40_50 As Byte = 8
    ' "50~65"
    Public Const gcon寸法区分_50_65 As Byte = 9
    ' "65~80"
    Public Const gcon寸法区分_65_80 As Byte = 10
    ' "80~100"
    Public Const gcon寸法区分_80_100 As Byte = 11
    ' "100~120"
    Public Const gcon寸法区分_100_120 As Byte = 12
    ' "120~140"
    Public Const gcon寸法区分_120_140 As Byte = 13
    ' "140~160"
    Public Const gcon寸法区分_140_160 As Byte = 14
    ' "160~180"
    Public Const gcon寸法区分_160_180 As Byte = 15
    ' "180~200"
    Public Const gcon寸法区分_180_200 As Byte = 16
    ' "200~225"
    Public Const gcon寸法区分_200_225 As Byte = 17
    ' "225~250"
    Public Const gcon寸法区分_225_250 As Byte = 18
    ' "250~280"
    Public Const gcon寸法区分_250_280 As Byte = 19
    ' "280~315"
    Public Const gcon寸法区分_280_315 As Byte = 20
    ' "315~355"
    Public Const gcon寸法区分_315_355 As Byte = 21
    ' "355~400"
    Public Const gcon寸法区分_355_400 As Byte = 22
    ' "400~450"
    Public Const gcon寸法区分_400_450 As Byte = 23
    ' "450~500"
    Public Const gcon寸法区分_450_500 As Byte = 24
    ' "500~560"
    Public Const gcon寸法区分_500_560 As Byte = 25
    ' "560~630"
    Public Const gcon寸法区分_560_630 As Byte = 26
    ' "630~710"
    Public Const gcon寸法区分_630_710 As Byte = 27
    ' "710~800"
    Public Const gcon寸法区分_710_800 As Byte = 28
    ' "800~900"
    Public Const gcon寸法区分_800_900 As Byte = 29
    ' "900~1000"
    Public Const gcon寸法区分_900_1000 As Byte = 30
    ' "1000~1120"
    Public Const gcon寸法区分_1000_1120 As Byte = 31
    ' "1120~1250"
    Public Const gcon寸法区分_1120_1250 As Byte = 32
    ' "1250~1400"
    Public Const gcon寸法区分_1250_1400 As Byte = 33
    ' "1400~1600"
    Public Const gcon寸法区分_1400_1600 As Byte = 34
    ' "1600~1800"
    Public Const gcon寸法区分_1600_1800 As Byte = 35
    ' "1800~2000"
    Public Const gcon寸法区分_1800_2000 As Byte = 36
    ' "2000~2240"
    Public Const gcon寸法区分_2000_2240 As Byte = 37
    ' "2240~2500"
    Public Const gcon寸法区分_2240_2500 As Byte = 38
    ' "2500~2800"
    Public Const gcon寸法区分_2500_2800 As Byte = 39
    ' "2800~3150"
    Public Const gcon寸法区分_2800_3150 As Byte = 40
#End Region

#Region "列挙体(ゴム巻)"
    ''' <summary>
    ''' The rubber wrap codes are 0 to 2, where 0 means no wrap and 1 and 2 are the wrap layers.
    ''' </summary>
    Public Const gconゴム巻_無し As Byte = 0
    Public Const gconゴム巻_一重 As Byte = 1
    Public Const gconゴム巻_二重 As Byte = 2
#End Region

#Region "寸法特記　矢印種類"

    ' "塗り潰し矢印" = 
    Public Const gcon矢印種類_塗り潰し矢印 As Byte = 0
    ' "空矢印" = 
    Public Const gcon矢印種類_空矢印 As Byte = 1
    ' "開矢印" = 
    Public Const gcon矢印種類_開矢印 As Byte = 2
    ' "閉矢印" = 
    Public Const gcon矢印種類_閉矢印 As Byte = 3
    ' "30度開矢印" = 
    Public Const gcon矢印種類_30度開矢印 As Byte = 4
    ' "直角矢印" = 
    Public Const gcon矢印種類_直角矢印 As Byte = 5
    ' "黒丸" = 
    Public Const gcon矢印種類_黒丸 As Byte = 6
    ' "小黒丸" = 
    Public Const gcon矢印種類_小黒丸 As Byte = 7
    ' "白丸1" = 
    Public Const gcon矢印種類_白丸1 As Byte = 8
    ' "白丸2" = 
    Public Const gcon矢印種類_白丸2 As Byte = 9
    ' "空白丸" = 
    Public Const gcon矢印種類_空白丸 As Byte = 10
    ' "小空白丸" = 
    Public Const gcon矢印種類_小空白丸 As Byte = 11
    ' "四角" = 
    Public Const gcon矢印種類_四角 As Byte = 12
    ' "塗り潰し四角" = 
    Public Const gcon矢印種類_塗り潰し四角 As Byte = 13
    ' "ティック大" = 
    Public Const gcon矢印種類_ティック大 As Byte = 14
    ' "ティック" = 
    Public Const gcon矢印種類_ティック As Byte = 15
    ' "塗り潰しデータム" = 
    Public Const gcon矢印種類_塗り潰しデータム As Byte = 16
    ' "空白データム" = 
    Public Const gcon矢印種類_空白データム As Byte = 17
    ' "波形" = 
    Public Const gcon矢印種類_波形 As Byte = 18
    ' "なし" = 
    Public Const gcon矢印種類_なし As Byte = 19
#End Region

#Region "寸法特記　寸法値向き"

    ' "常に水平" = 
    Public Const gcon寸法値向き_常に水平 As Byte = 0
    ' "寸法線と同傾き" = 
    Public Const gcon寸法値向き_寸法線と同傾き As Byte = 1
    ' "ISO標準" = 
    Public Const gcon寸法値向き_ISO標準 As Byte = 2
#End Region

#Region "月例表　パターンの種類"

    ''' <summary>
    ''' The hatch pattern codes run from 0 to 18 with no gaps, and 0 is the single diagonal line
    ''' pattern.
    ''' </summary>
    Public Const gconパターン種類_斜線 As Byte = 0
    ' "二重斜線" = 
    Public Const gconパターン種類_二重斜線 As Byte = 1
    ' "四重斜線" = 
    Public Const gconパターン種類_四重斜線 As Byte = 2
    ' "点線交互斜線" = 
    Public Const gconパターン種類_点線交互斜線 As Byte = 3
    ' "破線交互斜線" = 
    Public Const gconパターン種類_破線交互斜線 As Byte = 4
    ' "破線斜線" = 
    Public Const gconパターン種類_破線斜線 As Byte = 5
    ' "網目" = 
    Public Const gconパターン種類_網目 As Byte = 6
    ' "三角網目" = 
    Public Const gconパターン種類_三角網目 As Byte = 7
    ' "ジグザグ" = 
    Public Const gconパターン種類_ジグザグ As Byte = 8
    ' "点線" = 
    Public Const gconパターン種類_点線 As Byte = 9
    ' "ブロック" = 
    Public Const gconパターン種類_ブロック As Byte = 10
    ' "砂利" = 
    Public Const gconパターン種類_砂利 As Byte = 11
    ' "六角" = 
    Public Const gconパターン種類_六角 As Byte = 12
    ' "星" = 
    Public Const gconパターン種類_星 As Byte = 13
    ' "四角" = 
    Public Const gconパターン種類_四角 As Byte = 14
    ' "蜂の巣" = 
    Public Const gconパターン種類_蜂の巣 As Byte = 15
    ' "十字" = 
    Public Const gconパターン種類_十字 As Byte = 16
    ' "点" = 
    Public Const gconパターン種類_点 As Byte = 17
    ' "角" = 
    Public Const gconパターン種類_角 As Byte = 18
#End Region

#Region "月例表　基準線の種類"

    ''' <summary>
    ''' The base line codes are 0 to 2: a straight line, then a circle and an arc.
    ''' </summary>
    Public Const gcon基準線_直線 As Byte = 0
    ' "円" = 
    Public Const gcon基準線_円 As Byte = 1
    ' "円弧" = 
    Public Const gcon基準線_円弧 As Byte = 2
#End Region

#Region "月例表 穴寸法出力"

    ' "出力しない" = 
    Public Const gcon穴寸法出力_無し As Byte = 0
    ' "正面図" = 
    Public Const gcon穴寸法出力_正面 As Byte = 1
    ' "側面図" = 
    Public Const gcon穴寸法出力_側面 As Byte = 2
    ' "裏面図" = 
    Public Const gcon穴寸法出力_裏面 As Byte = 3
#End Region

#Region "図面枠氏名表示切り替え"

    ' "検図者" = 
    Public Const gcon枠氏名検索_検図者 As Byte = 0
    ' "作図者" = 
    Public Const gcon枠氏名検索_作図者 As Byte = 1
    ' "製作者" = 
    Public Const gcon枠氏名検索_製作者 As Byte = 2
#End Region

#Region "検索方向定数"

    ' "先頭から" = 
    Public Const gcon検索方向_先頭から As Byte = 0
    ' "全体" = 
    Public Const gcon検索方向_全体 As Byte = 1
    ' "末尾から" = 
    Public Const gcon検索方向_末尾から As Byte = 2
#End Region

#Region "CADコマンド関連定数"

    ''' <summary>
    ''' Each command string is the dimension system variable name with a leading underscore, a
    ''' carriage return, the new value and another carriage return. When sent as command input, each
    ''' vbCr acts as pressing Enter, so one string both names the variable and sets it. The
    ''' underscore prefix makes the CAD take the English name whatever its interface language.
    ''' </summary>
    Public Const gcon補助線省略1オン As String = "_DIMSE1" & vbCr & "ON" & vbCr
    Public Const gcon補助線省略1オフ As String = "_DIMSE1" & vbCr & "OF" & vbCr
    Public Const gcon補助線省略2オン As String = "_DIMSE2" & vbCr & "ON" & vbCr
    Public Const gcon補助線省略2オフ As String = "_DIMSE2" & vbCr & "OF" & vbCr
    ''' <summary>
    ''' The DIMSD1 and DIMSD2 pairs switch off the dimension line halves, while the DIMSE pairs
    ''' above work on the extension lines.
    ''' </summary>
    Public Const gcon寸法線省略1オン As String = "_DIMSD1" & vbCr & "ON" & vbCr
    Public Const gcon寸法線省略1オフ As String = "_DIMSD1" & vbCr & "OF" & vbCr
    Public Const gcon寸法線省略2オン As String = "_DIMSD2" & vbCr & "ON" & vbCr
    Public Const gcon寸法線省略2オフ As String = "_DIMSD2" & vbCr & "OF" & vbCr
    Public Const gcon矢印切替オン As String = "_DIMSAH" & vbCr & "ON" & vbCr
    Public Const gcon矢印切替オフ As String = "_DIMSAH" & vbCr & "OF" & vbCr
    ''' <summary>
    ''' The same _NONE value is given to DIMBLK1 and DIMBLK2, one string for each end of the
    ''' dimension line.
    ''' </summary>
    Public Const gcon矢印1種類_無し As String = "_DIMBLK1" & vbCr & "_NONE" & vbCr
    Public Const gcon矢印2種類_無し As String = "_DIMBLK2" & vbCr & "_NONE" & vbCr
    ''' <summary>
    ''' DIMJUST takes a number rather than ON or OF; these two strings set it to 0 and 2.
    ''' </summary>
    Public Const gcon寸法値水平位置_中央 As String = "_DIMJUST" & vbCr & "0" & vbCr
    Public Const gcon寸法値水平位置_第2 As String = "_DIMJUST" & vbCr & "2" & vbCr
    ''' <summary>
    ''' DIMTAD is set to 1 here, and no constant in this module sets it to any other value.
    ''' </summary>
    Public Const gcon寸法線上記入 As String = "_DIMTAD" & vbCr & "1" & vbCr
    ''' <summary>
    ''' This string is identical to gcon寸法値内側水平オフ, so sending either name gives the CAD the same
    ''' command.
    ''' </summary>
    Public Const gcon補助線内水平オフ As String = "_DIMTIH" & vbCr & "OF" & vbCr
    ''' <summary>
    ''' This string is identical to gcon寸法値外側水平オフ, so the two names produce the same command.
    ''' </summary>
    Public Const gcon補助線外水平オフ As String = "_DIMTOH" & vbCr & "OF" & vbCr
    ''' <summary>
    ''' DIMTOFL has both an on and an off string; both end with a carriage return, like the others,
    ''' so each can be sent as it stands.
    ''' </summary>
    Public Const gcon寸法線内側出力オン As String = "_DIMTOFL" & vbCr & "ON" & vbCr
    Public Const gcon寸法線内側出力オフ As String = "_DIMTOFL" & vbCr & "OF" & vbCr
    Public Const gcon寸法値内側水平オン As String = "_DIMTIH" & vbCr & "ON" & vbCr
    Public Const gcon寸法値内側水平オフ As String = "_DIMTIH" & vbCr & "OF" & vbCr
    Public Const gcon寸法値外側水平オン As String = "_DIMTOH" & vbCr & "ON" & vbCr
    Public Const gcon寸法値外側水平オフ As String = "_DIMTOH" & vbCr & "OF" & vbCr
#End Region

End Module

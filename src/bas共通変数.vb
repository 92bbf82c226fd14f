' Holds the program's shared state as public module fields, plus the structure types that carry
' settings, selections and computed layout values between forms and routines. Every member of a
' Module is shared, so all callers read and write one copy, and a value stays until something
' overwrites it. Tables declared with bounds are allocated when the module first initializes.
' Arrays declared without bounds stay Nothing until they are sized with ReDim. Structures with
' array fields provide Initialize, which must run before those arrays are indexed; Option Strict
' Off permits implicit narrowing conversions and late binding here.
Option Strict Off
Option Explicit On

''' <summary>
''' Members need no qualification or instance, so any code in the project can change them at any
''' time; nothing here guards concurrent or out-of-order writes.
''' </summary>
Module bas共通変数
    'データベース関連-------------------------------------------
    Public gstr接続文字列 As String

    'レジストチェック関連---------------------------------------
    Public gblnレジスト済み As Boolean
    ''' <summary>
    ''' Like the flag above, these Booleans start False at load, so any check made before they are
    ''' assigned sees False.
    ''' </summary>
    Public gbln期日過ぎ As Boolean
    Public gbln2007以降 As Boolean

    '外部ファイル縮尺関連---------------------------------------
    Public gsng基準点1X As Single
    ''' <summary>
    ''' The four points are stored as eight separate Single fields rather than an array, so code
    ''' that walks the points must name each field; Single keeps about seven significant digits.
    ''' </summary>
    Public gsng基準点1Y As Single
    Public gsng基準点2X As Single
    Public gsng基準点2Y As Single
    Public gsng基準点3X As Single
    Public gsng基準点3Y As Single
    Public gsng基準点4X As Single
    Public gsng基準点4Y As Single

    '面取り関連-------------------------------------------------
    Public gdblゴム重量 As Double
    ''' <summary>
    ''' These results are Double, about 15 to 16 significant digits, and are plain shared fields, so
    ''' each new calculation overwrites the previous values.
    ''' </summary>
    Public gdbl芯金重量 As Double
    Public gdbl重量 As Double
    Public gdbl慣性モーメント As Double
    Public gdblトルク As Double

    '材質マスタ関連---------------------------------------------
    Public gstr材質名() As String
    ''' <summary>
    ''' Both arrays are declared without bounds and are Nothing until ReDim; the Byte count beside
    ''' them is limited to 0 to 255, and nothing in this module ties it to the arrays' actual
    ''' length.
    ''' </summary>
    Public gsng比重() As Single
    Public gbyt材質数 As Byte

    'フォントマスタ関連-----------------------------------------
    Public gstrフォント名() As String
    ''' <summary>
    ''' The font count is an Integer, unlike the Byte counts used for most other lists here.
    ''' </summary>
    Public gintフォント数 As Integer

    '選択フォーム関連-------------------------------------------
    Public gblnキャンセル As Boolean

    'DXF出力フォーム--------------------------------------------
    Public Result As MsgBoxResult

    ''' <summary>
    ''' Assigning one オプション to another copies the scalar and string fields, but the five array
    ''' fields copy only references, so both copies then share the same arrays. The VBFixedArray(7)
    ''' attributes describe an 8-element layout for VB file I/O (FilePut/FileGet) and allocate
    ''' nothing, so the arrays are Nothing until Initialize runs.
    ''' </summary>
    Structure オプション
        Dim blnフォント文字幅計測 As Boolean
        Dim bln既存レイヤー使用 As Boolean
        Dim bln図形線レイヤー使用 As Boolean
        Dim str図形線レイヤー名 As String
        Dim sng図形線線種尺度 As Single
        Dim bln基準線レイヤー使用 As Boolean
        Dim str基準線レイヤー名 As String
        Dim sng基準線線種尺度 As Single
        Dim bln短縮線レイヤー使用 As Boolean
        Dim str短縮線レイヤー名 As String
        Dim sng短縮線線種尺度 As Single
        Dim bln図面内部線レイヤー使用 As Boolean
        Dim str図面内部線レイヤー名 As String
        Dim sng図面内部線線種尺度 As Single
        Dim bln寸法線レイヤー使用 As Boolean
        Dim str寸法線レイヤー名 As String
        Dim sng寸法線線種尺度 As Single
        Dim blnレイヤーチェック As Boolean
        Dim byt写真 As Byte
        Dim bln自動サイズ調整 As Boolean
        Dim strパス As String
        Dim blnスタイル使用 As Boolean
        Dim strフォント As String
        ''' <summary>
        ''' Read before Initialize, any of these arrays throws NullReferenceException; after it,
        ''' valid indexes are 0 to 7.
        ''' </summary>
        <VBFixedArray(7)> Dim bln実行済み() As Boolean
        <VBFixedArray(7)> Dim strスタイル名() As String
        <VBFixedArray(7)> Dim strフォント名() As String
        <VBFixedArray(7)> Dim bln縦書き確認有り() As Boolean
        Dim sng指定待ち時間 As Single
        Dim sng反応待ち時間 As Single
        Dim sng処理待ち時間 As Single
        Dim bytCADバージョン As Byte
        Dim byt図面内仕上記号 As Byte
        Dim bln仕上記号で出力 As Boolean
        Dim sng角処理縦線閾値 As Single
        ''' <summary>
        ''' Declared Short in spite of the int prefix, so each correction must fit -32768 to 32767.
        ''' </summary>
        Dim int図面枠縦幅補正 As Short
        Dim int図面枠横幅補正 As Short
        Dim byt図面枠日付区切り As Byte
        Dim bln図面枠日付桁数固定 As Boolean
        Dim bln検図者使用 As Boolean
        Dim sng上幅 As Single
        Dim sng左幅 As Single
        Dim sng右幅 As Single
        Dim sng下幅 As Single
        <VBFixedArray(7)> Dim bln点出力() As Boolean
        Dim byt寸法精度 As Byte
        Dim bln接頭0省略 As Boolean
        Dim bln接尾0省略 As Boolean
        Dim bln自動中文字入力 As Boolean
        Dim byt寸法値向き As Byte
        Dim byt寸法値垂直位置 As Byte
        Dim byt寸法値水平位置 As Byte
        Dim bln寸法線内側出力 As Boolean
        Dim str相手先敬称 As String

        ''' <summary>
        ''' ReDim without Preserve gives each of the five arrays a fresh 8-element block (0 to 7) of
        ''' False or Nothing, so a second call wipes whatever was stored; the scalar and string
        ''' fields are left as they were.
        ''' </summary>
        Public Sub Initialize()
            ReDim bln実行済み(7)
            ReDim strスタイル名(7)
            ReDim strフォント名(7)
            ReDim bln縦書き確認有り(7)
            ReDim bln点出力(7)
        End Sub
    End Structure

    ''' <summary>
    ''' These tables are allocated at load: 19 entries (0 to 18) for hatching, 21 (0 to 20) for
    ''' arrows and 25 (0 to 24) for finish output. Each name array has the same bound as its output
    ''' array, so one index can address both.
    ''' </summary>
    Public gstrハッチング名(18) As String
    Public gstrハッチング出力(18) As String
    Public gstr矢印名(20) As String
    Public gstr矢印出力(20) As String
    Public gstr仕上加工出力(24) As String
    Public gstr仕上加工言葉出力(24) As String
    ''' <summary>
    ''' The frame-part arrays stay Nothing until ReDim; because gstr枠部品備考 is two-dimensional, ReDim
    ''' Preserve on it can resize only its last dimension.
    ''' </summary>
    Public gstr枠部品名() As String
    Public gbyt枠部品番号() As Byte
    Public gbyt枠部品数 As Byte
    Public gstr枠部品備考(,) As String
    Public gbyt枠部品備考数() As Byte
    ''' <summary>
    ''' Each option-text list pairs with a Byte count, so none of these lists can be counted past
    ''' 255; the arrays themselves are Nothing until sized.
    ''' </summary>
    Public gstrDXFバージョン() As String
    Public gbytDXFバージョン数 As Byte
    Public gstr径寸法前文字() As String
    Public gbyt径寸法前文字数 As Byte
    Public gstr径寸法後文字() As String
    Public gbyt径寸法後文字数 As Byte
    Public gstr長さ寸法前文字() As String
    Public gbyt長さ寸法前文字数 As Byte
    Public gstr長さ寸法後文字() As String
    Public gbyt長さ寸法後文字数 As Byte

    'フォームオープン関連---------------------------------------
    Public gint履歴相手先番号(10) As Integer
    Public gint履歴自社番号(10) As Integer
    Public gbyt履歴相手先数 As Byte
    Public gbyt履歴自社数 As Byte

    ''' <summary>
    ''' One shared selection record; VB lets it be declared before its structure. Copying it into a
    ''' local takes a full copy, so changes to the local do not reach the shared record unless
    ''' written back.
    ''' </summary>
    Public gstu選択データ As 選択データ
    Structure 選択データ
        ''' <summary>
        ''' Long is 64-bit in VB.NET, wider than the Byte and Integer fields beside it.
        ''' </summary>
        Dim lng図形番号 As Long
        Dim byt図形種類 As Byte
        Dim str図形名 As String
        Dim byt作図種類 As Byte
        Dim byt枠部品番号 As Byte
        Dim int枠氏名番号 As Integer
        Dim lng図形サブ通し番号 As Long
        Dim blnロールスナップ方向 As Boolean
        Dim lng図面枠部品通し番号 As Long
        Dim byt一括寸法番号 As Byte
        Dim bln枠氏名_検索 As Boolean
        Dim byt枠氏名検索種類 As Byte
        Dim bln枠会社_相手先 As Boolean
        Dim int会社番号 As Integer
        Dim bln変更 As Boolean
        Dim str会社名 As String
    End Structure
    ''' <summary>
    ''' Shared filter state; its strings start as Nothing, not "", until assigned.
    ''' </summary>
    Public gstu会社絞り込み As 会社絞り込み
    Structure 会社絞り込み
        Dim byt読み検索方向 As Byte
        Dim byt社名検索方向 As Byte
        Dim str読み As String
        Dim str社名 As String
    End Structure
    ''' <summary>
    ''' Both company lists are unbounded arrays of 会社 with separate Integer record counts, so each
    ''' count must be kept in step with how many entries are filled.
    ''' </summary>
    Public gstu相手先() As 会社
    Public gint相手先レコード数 As Integer
    Public gstu自社() As 会社
    Public gint自社レコード数 As Integer
    Structure 会社
        Dim int番号 As Integer
        Dim str社名 As String
    End Structure

    '寸法設定関連-----------------------------------------------
    Public gstu寸法渡し As 寸法渡し
    ''' <summary>
    ''' Several shared records below reuse the same structure types, so a change to a type's fields
    ''' affects every variable declared with it.
    ''' </summary>
    Public gstu寸法 As 寸法
    Public gstu仕上渡し As 仕上渡し
    Public gstuスナップ渡し As スナップ渡し
    ''' <summary>
    ''' Shares the prefix, middle and suffix text and the tolerance fields (byt公差, sng上数値, sng下数値)
    ''' with 寸法公差, and adds a name, a distance and three standard-class bytes.
    ''' </summary>
    Structure 寸法渡し
        Dim str名称 As String
        Dim sng距離 As Single
        Dim str前文字 As String
        Dim str中文字 As String
        Dim str後文字 As String
        Dim bln公差入力 As Boolean
        Dim byt規格_分類 As Byte
        Dim byt規格_頭 As Byte
        Dim byt規格_数値 As Byte
        Dim byt公差 As Byte
        Dim sng上数値 As Single
        Dim sng下数値 As Single
    End Structure
    ''' <summary>
    ''' Besides gstu寸法, this layout also serves gstuロール寸法, gstuロール引出線 and gstuロール面取り寸法.
    ''' </summary>
    Structure 寸法
        Dim str名称 As String
        Dim sng文字サイズ As Single
        Dim bln公差有り As Boolean
        Dim sng文字サイズ尺度 As Single
        Dim sng文字オフセット As Single
        Dim byt矢印種類 As Byte
        Dim sng寸法線延長長さ As Single
        Dim sng矢印サイズ As Single
        Dim sng起点オフセット As Single
        Dim sng延長線長さ As Single
    End Structure
    ''' <summary>
    ''' No module-level variable of this type is declared here, so every instance is local to
    ''' whatever code creates it.
    ''' </summary>
    Structure 寸法公差
        Dim str前文字 As String
        Dim str中文字 As String
        Dim str後文字 As String
        Dim bln数値置き換え使用 As Boolean
        Dim sng置き換え As Single
        Dim byt公差 As Byte
        Dim sng上数値 As Single
        Dim sng下数値 As Single
    End Structure
    ''' <summary>
    ''' Adds the input values for both text lines (parameter byte, number and description) to the
    ''' three size fields that 仕上記号 also holds.
    ''' </summary>
    Structure 仕上渡し
        Dim bln使用 As Boolean
        Dim byt記号数 As Byte
        Dim byt表記 As Byte
        Dim sng粗さ As Single
        Dim byt筋目方向 As Byte
        Dim bln削り代出力 As Boolean
        Dim byt上パラメータ As Byte
        Dim sng上数値 As Single
        Dim str上記述 As String
        Dim byt下パラメータ As Byte
        Dim sng下数値 As Single
        Dim str下記述 As String
        Dim sng文字サイズ As Single
        Dim sng文字オフセット As Single
        Dim sng記号サイズ As Single
        Dim bln記号で出力 As Boolean
    End Structure
    Public gstu仕上記号 As 仕上記号
    ''' <summary>
    ''' Also the type of gstuロール仕上記号, so the two share one field layout.
    ''' </summary>
    Structure 仕上記号
        Dim str名称 As String
        Dim sng文字サイズ As Single
        Dim sng文字オフセット As Single
        Dim sng記号サイズ As Single
    End Structure
    ''' <summary>
    ''' Combines groove, snap ring and bearing data in one record, with a separate upper and lower
    ''' tolerance pair for groove width and groove bottom diameter.
    ''' </summary>
    Structure スナップ渡し
        Dim byt番号 As Byte
        Dim lng軸径番号 As Long
        Dim byt基準位置 As Byte
        Dim bln基準方向 As Boolean
        Dim sng距離 As Single
        Dim byt公差 As Byte
        Dim sng上数値 As Single
        Dim sng下数値 As Single
        Dim blnスナップリング使用 As Boolean
        Dim blnベアリング使用 As Boolean
        Dim sng基準径 As Single
        Dim sng溝幅 As Single
        Dim sng溝幅_上数値 As Single
        Dim sng溝幅_下数値 As Single
        Dim sng溝底径 As Single
        Dim sng溝底径_上数値 As Single
        Dim sng溝底径_下数値 As Single
        Dim sngスナップリング径 As Single
        Dim sngスナップリング幅 As Single
        Dim strベアリング呼び As String
        Dim sngベアリング径 As Single
        Dim sngベアリング幅 As Single
    End Structure
    ''' <summary>
    ''' Like 寸法公差, the D-cut, key, nut-thread and screw-hole types below have no module-level
    ''' variable here.
    ''' </summary>
    Structure Dカット渡し
        Dim byt番号 As Byte
        Dim lng軸径番号 As Long
        Dim bln基準方向 As Boolean
        Dim bln片側のみ As Boolean
        Dim sng底幅 As Single
        Dim sng長さ As Single
    End Structure
    Structure キー渡し
        Dim byt番号 As Byte
        Dim lng軸径番号 As Long
        Dim bln基準方向 As Boolean
        Dim sng距離 As Single
        Dim sng長さ As Single
        Dim sng幅 As Single
        Dim byt幅公差 As Byte
        Dim sng深さ As Single
        Dim bln基準側円弧 As Boolean
    End Structure
    Structure ナット下ネジ渡し
        Dim byt番号 As Byte
        Dim lng軸径番号 As Long
        Dim bln基準方向 As Boolean
        Dim sngネジ長さ As Single
        Dim blnワッシャ下キー使用 As Boolean
        Dim sngキー深さ As Single
        Dim sngキー幅 As Single
        Dim sngキー長さ As Single
        Dim blnキー延長 As Boolean
        Dim sng延長長さ As Single
    End Structure
    ''' <summary>
    ''' The hole count is a Byte, so one record describes at most 255 holes on a PCD.
    ''' </summary>
    Structure ネジ穴出力
        Dim int番号 As Integer
        Dim lng軸径番号 As Long
        Dim bln向き As Boolean
        Dim sngPCD As Single
        Dim byt穴数 As Byte
        Dim sng開始角度 As Single
        Dim byt種類 As Byte
        Dim byt形状 As Byte
        Dim byt基準サイズ As Byte
        Dim sng数値1 As Single
        Dim sng数値2 As Single
        Dim sng数値3 As Single
        Dim sng数値4 As Single
        Dim bytピッチ表記 As Byte
        Dim bytピッチ選択 As Byte
        Dim bytネジ方向表記 As Byte
    End Structure

    ''' <summary>
    ''' Unbounded until ReDim; the Byte count caps the list at 255 named sets.
    ''' </summary>
    Public gstu一括寸法() As 一括寸法
    Public gbyt一括寸法数 As Byte
    ''' <summary>
    ''' Flattens several groups into prefixed fields. The 寸法_ fields match 寸法 except 公差有り, the 仕上_
    ''' fields match 仕上記号, and the バルーン_ fields match バルーン except 名称.
    ''' </summary>
    Structure 一括寸法
        Dim str名称 As String
        Dim sng寸法_文字サイズ As Single
        Dim sng寸法_文字サイズ尺度 As Single
        Dim sng寸法_文字オフセット As Single
        Dim byt寸法_矢印種類 As Byte
        Dim sng寸法_矢印サイズ As Single
        Dim sng寸法_寸法線延長長さ As Single
        Dim sng寸法_起点オフセット As Single
        Dim sng寸法_延長線長さ As Single
        Dim sng引出線_文字サイズ As Single
        Dim sng引出線_文字サイズ尺度 As Single
        Dim sng引出線_文字オフセット As Single
        Dim byt引出線_矢印種類 As Byte
        Dim sng引出線_矢印サイズ As Single
        Dim sng面取り寸法_文字サイズ As Single
        Dim sng面取り寸法_文字オフセット As Single
        Dim byt面取り寸法_矢印種類 As Byte
        Dim sng面取り寸法_矢印サイズ As Single
        Dim sng仕上_文字サイズ As Single
        Dim sng仕上_文字オフセット As Single
        Dim sng仕上_記号サイズ As Single
        Dim bytバルーン_バルーン形状 As Byte
        Dim sngバルーン_バルーン半径 As Single
        Dim sngバルーン_文字サイズ As Single
        Dim bytバルーン_矢印種類 As Byte
        Dim sngバルーン_矢印サイズ As Single
    End Structure

    'ベアリング系寸法設定関連-----------------------------------
    Public gint適合ベアリング数 As Integer
    Public gstuベアリング渡し As ベアリング
    Structure ベアリング
        Dim bln距離更新 As Boolean
        Dim str呼び As String
        Dim sng外径 As Single
        Dim sng内径 As Single
        Dim sng長さ As Single
        Dim sng重量 As Single
        Dim sngスナップリング幅 As Single
    End Structure
    ''' <summary>
    ''' The first index selects one of 16 groups (0 to 15) and the second one of 35 entries (0 to
    ''' 34), 560 records in all; the count and name arrays each have 16 entries, one per group.
    ''' </summary>
    Public gstuベアリング(15, 34) As ベアリング
    Public gbytベアリング数(15) As Byte
    Public gstrベアリング名(15) As String
    Public gstu適合ベアリング(999) As ベアリング
    ''' <summary>
    ''' 4 groups of 16 washers (64 records), with one count and one name per group.
    ''' </summary>
    Public gstuワッシャ(3, 15) As ワッシャ
    Public gbytワッシャ数(3) As Byte
    Public gstrワッシャ名(3) As String
    Structure ワッシャ
        Dim str呼び As String
        Dim sng外径 As Single
        Dim sng内径 As Single
        Dim sng幅 As Single
    End Structure

    '注記設定関連-----------------------------------------------
    Public gstu現在スタイルデータ As 現在スタイルデータ
    Structure 現在スタイルデータ
        Dim bln出力済み As Boolean
        Dim strスタイル名 As String
        Dim strフォント名 As String
        Dim str寸法スタイル名 As String
    End Structure

    '外形線設定関連---------------------------------------------
    Public gstuオプション As オプション
    Public gstuロールハッチング As ロールハッチング
    Structure ロールハッチング
        Dim str名称 As String
        Dim bytパターン As Byte
        Dim sng角度 As Single
        Dim sng尺度 As Single
        Dim bln下巻有り As Boolean
        Dim byt下巻パターン As Byte
        Dim sng下巻角度 As Single
        Dim sng下巻尺度 As Single
    End Structure

    '======Oリング設定==================================================
    Public gstuOリング(2, 121) As Oリング
    Public gbytOリング数(2) As Byte
    Public gstrOリング名(2) As String
    Structure Oリング
        Dim str呼び As String
        Dim sng内径 As Single
        Dim sng径差 As Single
        Dim sng線径 As Single
    End Structure

    ''' <summary>
    ''' Module field initializers run in textual order, so this count is already 8 when the next
    ''' line sizes the array to bound 7 (8 entries). Changing the count later does not resize the
    ''' array.
    ''' </summary>
    Public gbytネジ種類数 As Byte = 8
    Public gstrネジ種類(gbytネジ種類数 - 1) As String
    ''' <summary>
    ''' With 18 here, gstuネジサイズ gets 18 entries (0 to 17), while the arrays bounded by the count
    ''' itself get 19 rows (0 to 18). gsngCSボルト長さ is 19 × 23 = 437 Singles.
    ''' </summary>
    Public gbytネジサイズ数 As Byte = 18
    Public gstuネジサイズ(gbytネジサイズ数 - 1) As ネジサイズ
    Public gbytCSボルト長さ数(gbytネジサイズ数) As Byte
    Public gsngCSボルト長さ(gbytネジサイズ数, 22) As Single
    Structure ネジサイズ
        Dim sngネジ径 As Single
        Dim sng下穴径 As Single
        Dim sngヘッド径 As Single
        Dim sng沈め穴径 As Single
        Dim sng沈め穴下径 As Single
    End Structure
    ''' <summary>
    ''' 15 hex sizes (0 to 14); the length count array has 16 entries and the length table 16 × 18 =
    ''' 288 Singles.
    ''' </summary>
    Public gbyt六角サイズ数 As Byte = 15
    Public gstu六角サイズ(gbyt六角サイズ数 - 1) As 六角サイズ
    Public gbyt六角ボルト長さ数(gbyt六角サイズ数) As Byte
    Public gsng六角ボルト長さ(gbyt六角サイズ数, 17) As Single
    Structure 六角サイズ
        Dim sngネジ径 As Single
        Dim sng底径 As Single
        Dim sngヘッド径 As Single
        Dim sngヘッド長さ As Single
    End Structure
    ''' <summary>
    ''' 7 countersunk sizes (0 to 6), with 8 count entries and an 8 × 23 length table.
    ''' </summary>
    Public gbytネジサイズ皿ビス数 As Byte = 7
    Public gstuネジサイズ皿ビス(gbytネジサイズ皿ビス数 - 1) As ネジサイズ皿ビス
    Public gbyt皿ビス長さ数(gbytネジサイズ皿ビス数) As Byte
    Public gsng皿ビス長さ(gbytネジサイズ皿ビス数, 22) As Single
    Structure ネジサイズ皿ビス
        Dim sngネジ径 As Single
        Dim sng底径 As Single
        Dim sngヘッド径 As Single
        Dim sngヘッド長さ As Single
        Dim sng沈め穴下径 As Single
    End Structure
    ''' <summary>
    ''' 14 sizes (0 to 13), with 15 count entries and a 15 × 13 length table.
    ''' </summary>
    Public gbytホロセット数 As Byte = 14
    Public gstuホロセットサイズ(gbytホロセット数 - 1) As ホロセット
    Public gbytホロセット長さ数(gbytホロセット数) As Byte
    Public gsngホロセット長さ(gbytホロセット数, 12) As Single
    Structure ホロセット
        Dim sngネジ径 As Single
        Dim sng底径 As Single
    End Structure
    ''' <summary>
    ''' Only gbytテーパプラグ数 sizes an array here (10 entries, 0 to 9); the second count sizes nothing in
    ''' this module.
    ''' </summary>
    Public gbytテーパプラグ数 As Byte = 10
    Public gbytテーパプラグ沈み数 As Byte = 9
    Public gstuテーパプラグ(gbytテーパプラグ数 - 1) As テーパプラグ
    Structure テーパプラグ
        Dim sngテーパ穴径 As Single
        Dim sngテーパ底径 As Single
        Dim sngテーパ長さ As Single
        Dim sngテーパ浮き穴径 As Single
        Dim sngテーパ浮き底径 As Single
        Dim sngテーパ浮き長さ As Single
        Dim sngテーパ沈み長さ As Single
        Dim sng下穴径 As Single
        Dim str名称 As String
        Dim str名称前文字 As String
        Dim str名称上文字 As String
        Dim str名称下文字 As String
    End Structure
    ''' <summary>
    ''' Shape names get 6 entries, table A 12, table B 11 and table C 8, each indexed from 0. Tables
    ''' A and C share the センター穴AC layout, and B adds 中間径.
    ''' </summary>
    Public gbytセンター穴形状数 As Byte = 6
    Public gstrセンター穴形状(gbytセンター穴形状数 - 1) As String
    Public gbytセンター穴A数 As Byte = 12
    Public gstuセンター穴A(gbytセンター穴A数 - 1) As センター穴AC
    Public gbytセンター穴B数 As Byte = 11
    Public gstuセンター穴B(gbytセンター穴B数 - 1) As センター穴B
    Public gbytセンター穴C数 As Byte = 8
    Public gstuセンター穴C(gbytセンター穴C数 - 1) As センター穴AC
    Structure センター穴AC
        Dim sngテーパ穴径 As Single
        Dim sng下穴径 As Single
        Dim sng下穴長さ As Single
        Dim str名称 As String
    End Structure
    Structure センター穴B
        Dim sngテーパ穴径 As Single
        Dim sng中間径 As Single
        Dim sng下穴径 As Single
        Dim sng下穴長さ As Single
        Dim str名称 As String
    End Structure

    '注記図形配置関連-------------------------------------------
    Public gstuバルーン As バルーン
    Structure バルーン
        Dim str名称 As String
        Dim sng文字サイズ As Single
        Dim byt矢印種類 As Byte
        Dim sng矢印サイズ As Single
        Dim bytバルーン形状 As Byte
        Dim sngバルーン半径 As Single
    End Structure
    ''' <summary>
    ''' This type and 精度表チェック用 have no arrays and no Initialize, so a freshly declared variable
    ''' starts with zeros, False and Nothing strings.
    ''' </summary>
    Structure 注記チェック用
        Dim strエラー場所 As String
        Dim sng計算横幅 As Single
        Dim sng計算縦幅 As Single
        Dim sngタイトル幅 As Single
        Dim sng行数幅 As Single
        Dim sng点幅 As Single
        Dim sng中項目までの幅 As Single
        Dim sngたわみ中項目までの幅1 As Single
        Dim sngたわみ中項目までの幅2 As Single
        Dim sng付属補正X As Single
        Dim sng付属補正Y As Single
        Dim sng精度表X As Single
        Dim sng精度表Y As Single
    End Structure
    Structure 精度表チェック用
        Dim strエラー場所 As String
        Dim bln付属出力 As Boolean
        Dim sng付属文字サイズ As Single
        Dim sng付属文字オフセット As Single
        Dim sng付属縮尺 As Single
        Dim sng計算横幅 As Single
        Dim sng計算縦幅 As Single
        Dim sngタイトル幅 As Single
        Dim sng行数幅 As Single
        Dim sng点幅 As Single
        Dim sng項目幅 As Single
        Dim sng数値幅 As Single
        Dim sng目標値幅 As Single
        Dim sng保証値幅 As Single
    End Structure

    '特殊線設定関連---------------------------------------------
    Public gstu特殊線 As 特殊線
    ''' <summary>
    ''' Holds width and extra-length pairs for the two line kinds, plus a flag for whether the
    ''' section curve is present.
    ''' </summary>
    Structure 特殊線
        Dim str名称 As String
        Dim bln断面曲線有り As Boolean
        Dim sng短縮線_幅 As Single
        Dim sng短縮線_余分長さ As Single
        Dim sng断面曲線_幅 As Single
        Dim sng断面曲線_余分長さ As Single
    End Structure

    'ロール--------------------------------------
    Public gstuロール寸法 As 寸法
    ''' <summary>
    ''' These three roll settings are separate 寸法 values, so editing one does not change gstu寸法 or
    ''' each other.
    ''' </summary>
    Public gstuロール引出線 As 寸法
    Public gstuロール面取り寸法 As 寸法
    ''' <summary>
    ''' 16 pin sizes (0 to 15), with 17 count entries and a 17 × 35 length table.
    ''' </summary>
    Public gbytロールピン数 As Byte = 16
    Public gstuロールピン(gbytロールピン数 - 1) As ロールピン
    Public gbytロールピン長さ数(gbytロールピン数) As Byte
    Public gsngロールピン長さ(gbytロールピン数, 34) As Single
    ''' <summary>
    ''' As New on a structure only runs its default initialization, so this starts with the same
    ''' zeros and Nothing as a plain declaration.
    ''' </summary>
    Public gstuロール仕上記号 As New 仕上記号
    Structure ロールピン
        Dim sng外径 As Single
        Dim sng内径 As Single
    End Structure

    ''' <summary>
    ''' Its four per-index flag arrays are Nothing until Initialize, and its error strings start as
    ''' Nothing, not "".
    ''' </summary>
    Structure ロールチェック用
        Dim strエラー場所 As String
        Dim strエラー付加 As String
        Dim sng最大径 As Single
        Dim sng正面図最大径 As Single
        Dim sng裏面図最大径 As Single
        Dim sng左フランジ横補正 As Single
        Dim sng右フランジ横補正 As Single
        Dim sng左軸横補正 As Single
        Dim sng右軸横補正 As Single
        Dim sng左軸からフランジ横補正 As Single
        Dim sng右軸からフランジ横補正 As Single
        Dim sng正面基準までの幅 As Single
        Dim sng側面基準までの幅 As Single
        Dim sng裏面基準までの幅 As Single
        Dim sng縦中心補正 As Single
        Dim sng左フランジ外寸法補正 As Single
        Dim sng左フランジ内寸法補正 As Single
        Dim sng左フランジ軸径 As Single
        Dim sng左フランジ内径寸法位置 As Single
        Dim sng左フランジ2段目内径寸法位置 As Single
        Dim sng左フランジ中繰り径寸法位置 As Single
        Dim sng右フランジ外寸法補正 As Single
        Dim sng右フランジ内寸法補正 As Single
        Dim sng右フランジ軸径 As Single
        Dim sng右フランジ内径寸法位置 As Single
        Dim sng右フランジ2段目内径寸法位置 As Single
        Dim sng右フランジ中繰り径寸法位置 As Single
        Dim bln鍔付き As Boolean
        Dim sng鍔付き面長 As Single
        Dim sng計算横幅 As Single
        Dim sng計算縦幅 As Single
        Dim sngパイプ寸法位置 As Single
        Dim bln項目寸法出力 As Boolean
        Dim sng項目寸法位置 As Single
        Dim blnゴム巻寸法出力 As Boolean
        Dim sngゴム巻寸法位置 As Single
        Dim bln鍔付き寸法出力 As Boolean
        Dim sng鍔付き寸法位置 As Single
        Dim sng開先寸法位置 As Single
        Dim sngフランジ上鍔長さ寸法位置 As Single
        Dim sng左フランジ上余り長さ寸法位置 As Single
        Dim sng右フランジ上余り長さ寸法位置 As Single
        Dim sng左フランジ上項目寸法位置 As Single
        Dim sng右フランジ上項目寸法位置 As Single
        Dim sngフランジ下項目寸法位置 As Single
        Dim sng左軸上項目寸法位置 As Single
        Dim sng左軸上小計寸法位置 As Single
        Dim sng左軸下小計寸法位置 As Single
        Dim sng左軸下項目寸法位置 As Single
        Dim sng左軸下スナップ幅寸法位置 As Single
        Dim sng左軸下スナップ距離寸法位置 As Single
        Dim sng左軸下先端穴長さ寸法位置 As Single
        Dim bln左軸上小計寸法無し As Boolean
        Dim bln左軸下項目寸法無し As Boolean
        Dim bln左軸下小計寸法無し As Boolean
        ''' <summary>
        ''' Left and right flag arrays come in matching pairs, each 31 entries (0 to 30) once
        ''' Initialize has run.
        ''' </summary>
        <VBFixedArray(30)> Dim bln左軸径寸法無し() As Boolean
        <VBFixedArray(30)> Dim bln左軸幅寸法無し() As Boolean
        Dim bln左軸ハメ位置幅寸法無し As Boolean
        Dim sng右軸上項目寸法位置 As Single
        Dim sng右軸上小計寸法位置 As Single
        Dim sng右軸下小計寸法位置 As Single
        Dim sng右軸下項目寸法位置 As Single
        Dim sng右軸下スナップ幅寸法位置 As Single
        Dim sng右軸下スナップ距離寸法位置 As Single
        Dim sng右軸下先端穴長さ寸法位置 As Single
        Dim bln右軸上小計寸法無し As Boolean
        Dim bln右軸下項目寸法無し As Boolean
        Dim bln右軸下小計寸法無し As Boolean
        <VBFixedArray(30)> Dim bln右軸径寸法無し() As Boolean
        <VBFixedArray(30)> Dim bln右軸幅寸法無し() As Boolean
        Dim bln右軸ハメ位置幅寸法無し As Boolean
        Dim sngシャフト中央径寸法位置 As Single
        Dim bln合計寸法出力 As Boolean
        Dim sng合計寸法位置 As Single

        ''' <summary>
        ''' Reallocates all four flag arrays as 31 False entries each; both error strings and every
        ''' scalar field keep whatever they held before.
        ''' </summary>
        Public Sub Initialize()
            ReDim bln左軸径寸法無し(30)
            ReDim bln左軸幅寸法無し(30)
            ReDim bln右軸径寸法無し(30)
            ReDim bln右軸幅寸法無し(30)
        End Sub
    End Structure

    ''' <summary>
    ''' Reading any of its 24 array fields before Initialize throws NullReferenceException.
    ''' </summary>
    Structure 軸チェック用
        Dim strエラー場所 As String
        Dim strエラー付加 As String
        Dim bln付属出力 As Boolean
        Dim bln付属基準線出力 As Boolean
        Dim sng付属基準線余分長さ As Single
        Dim bln付属寸法出力 As Boolean
        Dim sng寸法開始縦余分 As Single
        Dim sng寸法開始横余分 As Single
        Dim sng寸法開始内横余分 As Single
        Dim sng寸法間余分 As Single
        Dim sng正面基準までの幅 As Single
        Dim sng側面基準までの幅 As Single
        Dim sng裏面基準までの幅 As Single
        ''' <summary>
        ''' 11 elements, 0 to 10, one per hole 番号 1 to 10 (slot 0 stays unused). Everything below marked VBFixedArray(30) has 31 elements.
        ''' </summary>
        <VBFixedArray(10)> Dim byt穴寸法出力() As Byte
        Dim lng軸径数 As Long
        Dim bln左軸 As Boolean
        Dim blnハメ使用 As Boolean
        Dim bln一体成型 As Boolean
        Dim sngロール外径 As Single
        Dim sngロール内径 As Single
        Dim blnロール開先使用 As Boolean
        Dim sngロール開先径 As Single
        Dim sngロール開先長さ As Single
        Dim blnロール二段目開先使用 As Boolean
        Dim sngロール二段目開先径 As Single
        Dim sngロール二段目開先長さ As Single
        Dim blnロールスナップ基準方向 As Boolean
        Dim blnロールスナップ使用 As Boolean
        Dim sngロールスナップ外側距離 As Single
        Dim sngロールスナップ内側距離 As Single
        Dim sngロールスナップ内径 As Single
        Dim blnロールベアリング使用 As Boolean
        Dim sngロールベアリング外側距離 As Single
        Dim sngロールベアリング内側距離 As Single
        Dim sngロールベアリング内径 As Single
        Dim lng当たり位置 As Long
        Dim sngハメ軸径 As Single
        Dim sngハメ軸長 As Single
        Dim sngロール最大径 As Single
        Dim sng先端径 As Single
        Dim sng根元径 As Single
        Dim sng全長 As Single
        Dim bln先端穴使用 As Boolean
        Dim bln中繰り使用 As Boolean
        Dim bln先端穴許容差寸法使用 As Boolean
        Dim bln中繰り許容差寸法使用 As Boolean
        Dim bln最先端許容差寸法使用 As Boolean
        Dim bln最根元許容差寸法使用 As Boolean
        Dim byt最先端PCD数 As Byte
        Dim byt最根元PCD数 As Byte
        Dim sngハメ外長 As Single
        Dim sngハメ内長 As Single
        Dim byt外段数 As Byte
        Dim byt内段数 As Byte
        Dim bln鍔形状 As Boolean
        Dim bln鍔適合 As Boolean
        Dim sng鍔径 As Single
        Dim sng鍔長さ As Single
        Dim sng最大径 As Single
        Dim sng最小径 As Single
        Dim sng基準側寸法幅 As Single
        Dim sng縦中心補正 As Single
        Dim sng計算横幅 As Single
        Dim sng計算縦幅 As Single
        Dim blnバルーン使用 As Boolean
        Dim sngバルーン横 As Single
        Dim sngバルーン縦 As Single
        Dim sngバルーン半径 As Single
        Dim blnフランジ有り As Boolean
        Dim blnフランジ鍔有り As Boolean
        Dim sngフランジ鍔径 As Single
        Dim sngフランジ全長 As Single
        Dim sngフランジ外径 As Single
        Dim sngフランジ開先幅 As Single
        Dim sngフランジ開先最大径 As Single
        Dim sngフランジ中繰りまでの幅 As Single
        Dim sngフランジ中繰り最大径 As Single
        Dim sngフランジ端面軸径 As Single
        Dim sngフランジまでの距離 As Single
        Dim bln逆フランジ有り As Boolean
        Dim bln逆フランジ鍔有り As Boolean
        Dim sng逆フランジ外径 As Single
        Dim sng逆フランジ鍔径 As Single
        ''' <summary>
        ''' The 23 arrays from here are per-index, 0 to 30: three for radius and omission flags,
        ''' then ten each for tip side and root side (seven snap-ring and groove arrays and three
        ''' bearing arrays).
        ''' </summary>
        <VBFixedArray(30)> Dim sng横断半径() As Single
        <VBFixedArray(30)> Dim bln径寸法無し() As Boolean
        <VBFixedArray(30)> Dim bln幅寸法無し() As Boolean
        <VBFixedArray(30)> Dim bln先端側スナップリング溝有り() As Boolean
        <VBFixedArray(30)> Dim sng先端側スナップ距離() As Single
        <VBFixedArray(30)> Dim sng先端側スナップ溝幅() As Single
        <VBFixedArray(30)> Dim sng先端側スナップ溝底径() As Single
        <VBFixedArray(30)> Dim bln先端側スナップリング有り() As Boolean
        <VBFixedArray(30)> Dim sng先端側スナップリング外径() As Single
        <VBFixedArray(30)> Dim sng先端側スナップリング幅() As Single
        <VBFixedArray(30)> Dim bln先端側ベアリング有り() As Boolean
        <VBFixedArray(30)> Dim sng先端側ベアリング外径() As Single
        <VBFixedArray(30)> Dim sng先端側ベアリング幅() As Single
        <VBFixedArray(30)> Dim bln根元側スナップリング溝有り() As Boolean
        <VBFixedArray(30)> Dim sng根元側スナップ距離() As Single
        <VBFixedArray(30)> Dim sng根元側スナップ溝幅() As Single
        <VBFixedArray(30)> Dim sng根元側スナップ溝底径() As Single
        <VBFixedArray(30)> Dim bln根元側スナップリング有り() As Boolean
        <VBFixedArray(30)> Dim sng根元側スナップリング外径() As Single
        <VBFixedArray(30)> Dim sng根元側スナップリング幅() As Single
        <VBFixedArray(30)> Dim bln根元側ベアリング有り() As Boolean
        <VBFixedArray(30)> Dim sng根元側ベアリング外径() As Single
        <VBFixedArray(30)> Dim sng根元側ベアリング幅() As Single
        Dim blnハメ位置幅寸法無し As Boolean
        Dim bln下スナップ寸法有り As Boolean
        Dim bln下スナップ距離公差寸法 As Boolean
        Dim sng長さ寸法用最先端径 As Single
        Dim sng長さ寸法用最根元径 As Single
        Dim byt下寸法数 As Byte
        Dim byt下許容寸法数 As Byte
        Dim sng上項目寸法位置 As Single
        Dim sng上小計寸法位置 As Single
        Dim sng下項目寸法位置 As Single
        Dim sng下小計寸法位置 As Single
        Dim bln先端穴長さ寸法 As Boolean
        Dim bln中繰り長さ寸法 As Boolean
        Dim bln上小計寸法無し As Boolean
        Dim bln下項目寸法無し As Boolean
        Dim bln下小計寸法無し As Boolean
        Dim bytゴム巻位置 As Byte
        Dim sngゴム巻径 As Single
        Dim sng寸法回避開始幅 As Single
        Dim sng寸法回避終了幅 As Single
        Dim sng先端側引出線飛び出し幅 As Single
        Dim sng根元側引出線飛び出し幅 As Single
        Dim blnスナップ有り As Boolean
        Dim blnスナップ距離公差寸法有り As Boolean
        Dim blnシャフト As Boolean
        Dim blnシャフト左スナップリング有り As Boolean
        Dim blnシャフト左ベアリング有り As Boolean
        Dim sngシャフト左ベアリング外径 As Single
        Dim sngシャフト左ベアリング幅 As Single
        Dim sngシャフト左からの距離 As Single
        Dim blnシャフト右スナップリング有り As Boolean
        Dim blnシャフト右ベアリング有り As Boolean
        Dim sngシャフト右ベアリング外径 As Single
        Dim sngシャフト右ベアリング幅 As Single
        Dim sngシャフト右からの距離 As Single
        Dim sngシャフト逆端面距離 As Single
        Dim sngシャフト逆フランジまでの距離 As Single
        Dim sngシャフト中央径寸法位置 As Single
        Dim blnシャフト中央径許容差寸法使用 As Boolean
        Dim bln短縮表示 As Boolean
        Dim sng短縮表示開始 As Single
        Dim sng短縮表示終了 As Single
        Dim sng短縮線幅 As Single
        Dim sng断面線幅 As Single
        Dim sng断面線余分 As Single

        ''' <summary>
        ''' Sets both error strings to "" and reallocates all 24 arrays (the 11-entry hole array and
        ''' the 23 arrays of 31 entries) with zeros and False. Scalar fields are not reset, so a
        ''' reused instance carries over their old values.
        ''' </summary>
        Public Sub Initialize()
            strエラー場所 = ""
            strエラー付加 = ""
            ReDim byt穴寸法出力(10)
            ReDim sng横断半径(30)
            ReDim bln径寸法無し(30)
            ReDim bln幅寸法無し(30)
            ReDim bln先端側スナップリング溝有り(30)
            ReDim sng先端側スナップ距離(30)
            ReDim sng先端側スナップ溝幅(30)
            ReDim sng先端側スナップ溝底径(30)
            ReDim bln先端側スナップリング有り(30)
            ReDim sng先端側スナップリング外径(30)
            ReDim sng先端側スナップリング幅(30)
            ReDim bln先端側ベアリング有り(30)
            ReDim sng先端側ベアリング外径(30)
            ReDim sng先端側ベアリング幅(30)
            ReDim bln根元側スナップリング溝有り(30)
            ReDim sng根元側スナップ距離(30)
            ReDim sng根元側スナップ溝幅(30)
            ReDim sng根元側スナップ溝底径(30)
            ReDim bln根元側スナップリング有り(30)
            ReDim sng根元側スナップリング外径(30)
            ReDim sng根元側スナップリング幅(30)
            ReDim bln根元側ベアリング有り(30)
            ReDim sng根元側ベアリング外径(30)
            ReDim sng根元側ベアリング幅(30)
        End Sub
    End Structure

    ''' <summary>
    ''' Has no arrays and no Initialize; a new variable starts with zeros, False and Nothing
    ''' strings.
    ''' </summary>
    Structure フランジチェック用
        Dim strエラー場所 As String
        Dim strエラー付加 As String
        Dim bln付属出力 As Boolean
        Dim bln付属基準線出力 As Boolean
        Dim sng付属基準線余分長さ As Single
        Dim bln付属寸法出力 As Boolean
        Dim sng寸法開始縦余分 As Single
        Dim sng寸法開始横余分 As Single
        Dim sng寸法開始内横余分 As Single
        Dim sng寸法間余分 As Single
        Dim bln左フランジ As Boolean
        Dim sng全長 As Single
        Dim sng外径 As Single
        Dim sng最大径 As Single
        Dim sng最小径 As Single
        Dim sng開先幅 As Single
        Dim sng開先最大径 As Single
        Dim bln鍔使用 As Boolean
        Dim sng鍔幅 As Single
        Dim sng鍔径 As Single
        Dim sng2段目幅 As Single
        Dim sng中繰りまでの幅 As Single
        Dim sng中繰り最大径 As Single
        Dim sng正面基準までの幅 As Single
        Dim sng側面基準までの幅 As Single
        Dim sng裏面基準までの幅 As Single
        Dim bln下寸法必要 As Boolean
        Dim byt内寸法数 As Byte
        Dim byt内許容寸法数 As Byte
        Dim byt外寸法数 As Byte
        Dim byt外許容寸法数 As Byte
        Dim byt外上引出線段数 As Byte
        Dim byt外下引出線段数 As Byte
        Dim byt内上引出線段数 As Byte
        Dim byt内下引出線段数 As Byte
        Dim sng側面外引出線余分 As Single
        Dim sngロール外径 As Single
        Dim sngロール内径 As Single
        Dim blnロール開先使用 As Boolean
        Dim sngロール開先径 As Single
        Dim sngロール開先長さ As Single
        Dim blnロール二段目開先使用 As Boolean
        Dim sngロール二段目開先径 As Single
        Dim sngロール二段目開先長さ As Single
        Dim sngロール最大径 As Single
        Dim sng出力無し範囲外径 As Single
        Dim sng出力無し範囲内径 As Single
        Dim bln外径寸法使用 As Boolean
        Dim bln鍔径寸法使用 As Boolean
        Dim bln全長寸法使用 As Boolean
        Dim bln鍔長さ寸法使用 As Boolean
        Dim blnハメコミ長さ寸法使用 As Boolean
        Dim sngハメ外長 As Single
        Dim sngハメ内長 As Single
        Dim sng端面軸径 As Single
        Dim bln内径有り As Boolean
        Dim bln内径許容差寸法使用 As Boolean
        Dim bln外径許容差寸法使用 As Boolean
        Dim bln鍔適合 As Boolean
        Dim bln軸有り As Boolean
        Dim sng上鍔長さ寸法位置 As Single
        Dim sng上余り長さ寸法位置 As Single
        Dim sng上項目寸法位置 As Single
        Dim sng下項目寸法位置 As Single
        Dim sng内寸法補正 As Single
        Dim sng内径寸法位置 As Single
        Dim sng2段目内径寸法位置 As Single
        Dim sng中繰り径寸法位置 As Single
        Dim bytゴム巻位置 As Byte
        Dim sngゴム巻径 As Single
        Dim sng縦中心補正 As Single
        Dim sng計算横幅 As Single
        Dim sng計算縦幅 As Single
        Dim blnシャフト使用 As Boolean
        Dim blnスナップ使用 As Boolean
        Dim blnベアリング使用 As Boolean
        Dim sngベアリング内径 As Single
        Dim sngベアリング幅 As Single
        Dim sngスナップ基準までの距離 As Single
        Dim sngスナップ基準寸法径 As Single
        Dim sngスナップ開始までの距離 As Single
        Dim sngスナップ終了までの距離 As Single
    End Structure

End Module

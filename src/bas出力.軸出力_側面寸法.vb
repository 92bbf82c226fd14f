Partial Module bas出力

	''' <summary>
	''' Draws the side-view dimensions of one shaft figure. Settings, sections, snap rings and holes
	''' are read from the database, and command strings are sent through MSG送信 to LthWnd. Sections
	''' are walked from the tip, placing diameter, length, finish and chamfer annotations for each.
	''' Totals, the end hole, the bore, snap grooves and hole leaders with PCD dimensions follow.
	''' Returns False when a table is empty, a style call fails or the user cancels, and True after
	''' the final layer reset.
	''' </summary>
	Public Function 軸出力_側面寸法(ByVal LthWnd As Long, ByVal sng基準X As Single, ByVal sng基準Y As Single, ByVal lng図形番号 As Long, ByVal stu軸チェック As 軸チェック用) As Boolean

		Dim objCnAc As New OleDb.OleDbConnection()
		Dim cmd軸 As OleDb.OleDbDataAdapter
		Dim cmd軸径 As OleDb.OleDbDataAdapter
		Dim cmd軸スナップ As OleDb.OleDbDataAdapter
		Dim cmd軸穴 As OleDb.OleDbDataAdapter

		Dim ds As New DataSet()
		Dim dv軸 As New DataView
		Dim dv軸径 As New DataView
		Dim dv軸スナップ As New DataView
		Dim dv軸穴 As New DataView
		Dim dr行 As DataRowView

		Dim preView As frmダミー

		Dim bln一体寸法使用 As Boolean
		Dim bln一軸端面使用 As Boolean
		Dim bln短縮表示使用 As Boolean
		Dim bln穴寸法それぞれ As Boolean
		Dim bln軸端他より大寸法 As Boolean
		Dim bln合計寸法無し As Boolean
		Dim bln軸芯線表示 As Boolean
		Dim bln一部省略 As Boolean
		Dim bln寸法有り As Boolean
		Dim bln中繰り径 As Boolean
		Dim bln残り寸法あり As Boolean
		Dim bln先端穴径 As Boolean
		Dim bln左軸 As Boolean
		Dim bln一直線 As Boolean
		Dim bln軸径寸法重なり As Boolean
		Dim bln基準線使用 As Boolean
		Dim bln長さ寸法 As Boolean
		Dim bln軸幅寸法 As Boolean
		Dim bln重なり As Boolean
		Dim bln基準線出力 As Boolean
		Dim bln面取り文字大 As Boolean
		Dim bln長さ寸法公差有り As Boolean
		Dim bln付属引出向き As Boolean
		Dim bln処理継続 As Boolean

		Dim byt軸径中央数 As Byte
		Dim byt軸径左数 As Byte
		Dim byt軸径右数 As Byte
		Dim bytカウント As Byte
		Dim byt検索 As Byte
		Dim byt中繰り先角 As Byte
		Dim byt中繰り奥角 As Byte
		Dim byt記号ケース As Byte
		Dim byt作図種類 As Byte
		Dim byt穴数 As Byte
		Dim byt先端穴先角 As Byte
		Dim byt先端穴奥角 As Byte
		Dim byt文字スタイル As Byte
		Dim byt引出線設定 As Byte

		Dim str送信文字列 As String
		Dim strTBL名 As String
		Dim strベアリング名 As String
		Dim str空白 As String
		Dim str穴直径前 As String
		Dim str穴直径 As String
		Dim str穴直径後 As String
		Dim str上文字 As String
		Dim str下文字 As String
		Dim str計測文字 As String
		Dim str面取り As String
		Dim str文字列 As String()

		Dim dbl角度 As Double
		Dim int文字向き As Integer
		Dim ii As Integer
		Dim int待ち As Integer

		Dim lngカウント As Long
		Dim lng穴番号(10) As Long
		Dim lngフランジ径位置 As Long
		Dim lng中繰り長さ寸法用最先端径位置 As Long
		Dim lng先端穴長さ寸法用最根元径位置 As Long
		Dim lng前軸径番号 As Long
		Dim lng長さ寸法用最根元径位置 As Long
		Dim lngRow As Long
		Dim lng軸径のカウント As Long

		Dim sngPCD(10) As Single
		Dim sngシャフト逆端面 As Single
		Dim sngスナップ縦 As Single
		Dim sngスナップ厚さ As Single
		Dim sngスナップ外径 As Single
		Dim sng軸径端面位置 As Single
		Dim sng軸径までの距離 As Single
		Dim sng最大径 As Single
		Dim sngベアリング外径 As Single
		Dim sng上前引出X As Single
		Dim sng上前引出Y As Single
		Dim sng上文字幅 As Single
		Dim sng下前引出X As Single
		Dim sng下前引出Y As Single
		Dim sng下文字幅 As Single
		Dim sng中繰り先角 As Single
		Dim sng中繰り奥角 As Single
		Dim sng中繰り径 As Single
		Dim sng中繰り長さ寸法用最先端径 As Single
		Dim sng中繰り長さ As Single
		Dim sng空白幅 As Single
		Dim sng余分長さ As Single
		Dim sng先端穴先角 As Single
		Dim sng先端穴奥角 As Single
		Dim sng先端穴径 As Single
		Dim sng先端穴長さ寸法用最根元径 As Single
		Dim sng先端穴長さ As Single
		Dim sng基点X As Single
		Dim sng基点Y As Single
		Dim sng寸法終点X As Single
		Dim sng寸法終点Y As Single
		Dim sng寸法始点X As Single
		Dim sng寸法始点Y As Single
		Dim sng先端側径 As Single
		Dim sng間隔l As Single
		Dim sng溝幅寸法位置 As Single
		Dim sngスナップ距離寸法位置 As Single
		Dim sng上寸法位置 As Single
		Dim sng下溝幅寸法位置 As Single
		Dim sng下スナップ距離寸法位置 As Single
		Dim sng下寸法位置 As Single
		Dim sng下小計寸法位置 As Single
		Dim sng下項目寸法位置 As Single
		Dim sng寸法縦 As Single
		Dim sng長点位置 As Single
		Dim sng中径位置 As Single
		Dim sng文字幅仮 As Single
		Dim sng文字幅横2 As Single
		Dim sng文字幅縦2 As Single
		Dim sng引出線折点位相 As Single
		Dim sng文字幅横 As Single
		Dim sng文字幅縦 As Single
		Dim sng引出線原点横 As Single
		Dim sng引出線原点縦 As Single
		Dim sng距離 As Single
		Dim sng開始位置 As Single
		Dim sng始点寸法 As Single
		Dim sng間隔 As Single
		Dim sng文字幅 As Single
		Dim sng引出線位相 As Single
		Dim sng穴位置X As Single
		Dim sng穴位置Y As Single
		Dim sng引出X As Single
		Dim sng引出Y As Single
		Dim sng文字縦幅 As Single
		Dim sng面取り文字幅 As Single
		Dim sng引出線の縦位置 As Single
		Dim sngゴム中 As Single
		Dim sngハメ外長寸法用最大径 As Single
		Dim sng真ゴム巻径 As Single
		Dim sng作業値 As Single
		Dim sng記号花幅 As Single
		Dim sng溝幅端 As Single
		Dim sng溝位置 As Single
		Dim sng溝幅 As Single
		Dim sng溝幅上公差 As Single
		Dim sng溝幅下公差 As Single
		Dim sng溝径 As Single
		Dim sng溝径上公差 As Single
		Dim sng溝径下公差 As Single
		Dim sng短縮幅 As Single
		Dim sng現在の距離 As Single
		Dim sng軸端面横 As Single
		Dim sng軸縦右上 As Single
		Dim sng軸縦右下 As Single
		Dim sngハメ外長位置 As Single
		Dim sng角度でX As Single
		Dim sngPCD半径 As Single
		Dim sng引出線終了点 As Single
		Dim sng引出線位置 As Single
		Dim sng前一軸端面 As Single
		Dim sng軸縦左上 As Single
		Dim sng軸縦左下 As Single
		Dim sng面取寸法位置 As Single
		Dim sng面取寸法終了点 As Single
		Dim sng引出線折点位置 As Single

		Dim stuスナップ寸法 As 寸法公差
		Dim stu軸穴(9) As ネジ穴出力
		Dim stu中繰り径 As 仕上渡し
		Dim stu中繰り径寸法用 As 寸法公差
		Dim stu中繰り長さ寸法用 As 寸法公差
		Dim stu先端穴径 As 仕上渡し
		Dim stu先端穴径寸法用 As 寸法公差
		Dim stu先端穴長さ寸法用 As 寸法公差
		Dim stu軸径用上向き As 寸法公差
		Dim stu旧長さ寸法軸径 As 追加軸データ
		Dim stu寸法 As 寸法
		Dim stu引出線 As 寸法
		Dim stu仕上 As 仕上渡し
		Dim stu根元側軸径 As 追加軸データ
		Dim stu面取り寸法用 As 寸法公差
		Dim stu一体寸法 As 寸法公差
		Dim stu長さ寸法軸径 As 追加軸データ
		Dim stu面取り寸法 As 寸法

		str上文字 = ""
		str下文字 = ""
		str穴直径 = ""
		str穴直径前 = ""
		str穴直径後 = ""
		strベアリング名 = ""

		' These counts for the figure only matter in the upper-row layout further down. There, any
		' nonzero value reserves one extra row above the length dimensions when the shaft has no
		' snap rings.
		byt軸径右数 = 軸付属カウント("TM_軸穴", lng図形番号)
		byt軸径左数 = 軸付属カウント("TM_軸穴", lng図形番号)
		byt軸径中央数 = 軸付属カウント("TM_軸穴", lng図形番号)

		' gstr接続文字列 is global. Each OleDbDataAdapter.Fill below opens and closes the still-closed
		' connection itself, so no explicit Open or Close appears.
		objCnAc.ConnectionString = gstr接続文字列

		' Only the first TM_軸 row for this figure is read. It holds the display settings, the
		' end-hole and bore data, and the text styles used throughout.
		cmd軸 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸 WHERE 図形番号 = " & lng図形番号 & ";", objCnAc)
		cmd軸.Fill(ds, "TM_軸")
		dv軸.Table = ds.Tables("TM_軸")

		' With no row the figure cannot be drawn. The preview form is not open yet, so returning
		' here leaves nothing to close.
		If dv軸.Count = 0 Then
			Result = MsgBox("軸テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
			Return False
		End If

		dr行 = dv軸(0)
		' The boolean 軸の向き picks the drawing direction; in attached output it is replaced further
		' down from stu軸チェック.
		bln左軸 = dr行("軸の向き")
		byt作図種類 = dr行("作図種類")
		bln基準線使用 = dr行("基準線使用")
		sng余分長さ = dr行("余分長さ")
		bln長さ寸法 = dr行("寸法使用")
		sng始点寸法 = dr行("寸法開始縦余分")
		sng開始位置 = dr行("寸法開始横余分")
		sng間隔 = dr行("寸法間余分")

		bln先端穴径 = dr行("先端穴使用")
		sng先端穴径 = dr行("先端穴径")
		sng先端穴長さ = dr行("先端穴長さ")
		byt先端穴先角 = dr行("先端穴先角処理")
		sng先端穴先角 = dr行("先端穴先角の大きさ")
		byt先端穴奥角 = dr行("先端穴奥角処理")
		sng先端穴奥角 = dr行("先端穴奥角の大きさ")

		bln中繰り径 = dr行("中繰り使用")
		sng中繰り径 = dr行("中繰り径")
		sng中繰り長さ = dr行("中繰り長さ")
		byt中繰り先角 = dr行("中繰り先角処理")
		sng中繰り先角 = dr行("中繰り先角の大きさ")
		byt中繰り奥角 = dr行("中繰り奥角処理")
		sng中繰り奥角 = dr行("中繰り奥角の大きさ")

		' Finish-symbol sizes come from one of three sources, in priority order: the global roll
		' settings for attached output, a batch preset when 一括寸法 is positive, or the row's own
		' columns. 一括寸法 is stored 1-based, so a value of 3 reads gstu一括寸法(2).
		If stu軸チェック.bln付属出力 Then
			stu仕上.sng文字サイズ = gstuロール仕上記号.sng文字サイズ
			stu仕上.sng文字オフセット = gstuロール仕上記号.sng文字オフセット
			stu仕上.sng記号サイズ = gstuロール仕上記号.sng記号サイズ
		ElseIf dr行("一括寸法") > 0 Then
			stu仕上.sng文字サイズ = gstu一括寸法(dr行("一括寸法") - 1).sng仕上_文字サイズ
			stu仕上.sng文字オフセット = gstu一括寸法(dr行("一括寸法") - 1).sng仕上_文字オフセット
			stu仕上.sng記号サイズ = gstu一括寸法(dr行("一括寸法") - 1).sng仕上_記号サイズ
		Else
			stu仕上.sng文字サイズ = dr行("仕上_文字サイズ")
			stu仕上.sng文字オフセット = dr行("仕上_文字オフセット")
			stu仕上.sng記号サイズ = dr行("仕上_記号サイズ")
		End If

		stu仕上.bln記号で出力 = gstuオプション.bln仕上記号で出力

		' The end-hole and bore finish structures copy the sizes just resolved, so every finish
		' symbol in this drawing shares one size. Their remaining fields come from their own
		' columns, with DBNull text turned into an empty string.
		stu先端穴径.sng文字サイズ = stu仕上.sng文字サイズ
		stu先端穴径.sng文字オフセット = stu仕上.sng文字オフセット
		stu先端穴径.sng記号サイズ = stu仕上.sng記号サイズ
		stu先端穴径.bln記号で出力 = gstuオプション.bln仕上記号で出力
		stu先端穴径.bln使用 = dr行("先端穴径_仕上げ使用")
		stu先端穴径.byt記号数 = dr行("先端穴径_記号数")
		stu先端穴径.byt表記 = dr行("先端穴径_表記")
		stu先端穴径.sng粗さ = dr行("先端穴径_粗さ")
		stu先端穴径.byt筋目方向 = dr行("先端穴径_筋目方向")
		stu先端穴径.bln削り代出力 = dr行("先端穴径_削り代出力")
		stu先端穴径.byt上パラメータ = dr行("先端穴径_上パラメータ")
		stu先端穴径.sng上数値 = dr行("先端穴径_上数値")
		stu先端穴径.str上記述 = IIf(IsDBNull(dr行("先端穴径_上記述")), "", dr行("先端穴径_上記述"))
		stu先端穴径.byt下パラメータ = dr行("先端穴径_下パラメータ")
		stu先端穴径.sng下数値 = dr行("先端穴径_下数値")
		stu先端穴径.str下記述 = IIf(IsDBNull(dr行("先端穴径_下記述")), "", dr行("先端穴径_下記述"))

		stu中繰り径.sng文字サイズ = stu仕上.sng文字サイズ
		stu中繰り径.sng文字オフセット = stu仕上.sng文字オフセット
		stu中繰り径.sng記号サイズ = stu仕上.sng記号サイズ
		stu中繰り径.bln記号で出力 = gstuオプション.bln仕上記号で出力
		stu中繰り径.bln使用 = dr行("中繰り径_仕上げ使用")
		stu中繰り径.byt記号数 = dr行("中繰り径_記号数")
		stu中繰り径.byt表記 = dr行("中繰り径_表記")
		stu中繰り径.sng粗さ = dr行("中繰り径_粗さ")
		stu中繰り径.byt筋目方向 = dr行("中繰り径_筋目方向")
		stu中繰り径.bln削り代出力 = dr行("中繰り径_削り代出力")
		stu中繰り径.byt上パラメータ = dr行("中繰り径_上パラメータ")
		stu中繰り径.sng上数値 = dr行("中繰り径_上数値")
		stu中繰り径.str上記述 = IIf(IsDBNull(dr行("中繰り径_上記述")), "", dr行("中繰り径_上記述"))
		stu中繰り径.byt下パラメータ = dr行("中繰り径_下パラメータ")
		stu中繰り径.sng下数値 = dr行("中繰り径_下数値")
		stu中繰り径.str下記述 = IIf(IsDBNull(dr行("中繰り径_下記述")), "", dr行("中繰り径_下記述"))

		stu先端穴径寸法用.str前文字 = IIf(IsDBNull(dr行("先端穴径寸法_前文字")), "", dr行("先端穴径寸法_前文字"))
		stu先端穴径寸法用.str後文字 = IIf(IsDBNull(dr行("先端穴径寸法_後文字")), "", dr行("先端穴径寸法_後文字"))
		stu先端穴径寸法用.str中文字 = IIf(IsDBNull(dr行("先端穴径寸法_中文字")), "", dr行("先端穴径寸法_中文字"))
		stu先端穴径寸法用.bln数値置き換え使用 = False
		stu先端穴径寸法用.sng置き換え = 0
		' The end-hole diameter tolerance is either derived by 規格公差 from a standard code and the
		' hole diameter, or taken directly from the stored tolerance kind and limits.
		If dr行("先端穴径寸法_公差入力") = True Then
			規格公差(1, dr行("先端穴径寸法_規格_頭"), dr行("先端穴径寸法_規格_数値"), sng先端穴径, stu先端穴径寸法用)
		Else
			stu先端穴径寸法用.byt公差 = dr行("先端穴径寸法_公差")
			stu先端穴径寸法用.sng上数値 = dr行("先端穴径寸法_上数値")
			stu先端穴径寸法用.sng下数値 = dr行("先端穴径寸法_下数値")
		End If

		stu先端穴長さ寸法用.str前文字 = IIf(IsDBNull(dr行("先端穴長さ寸法_前文字")), "", dr行("先端穴長さ寸法_前文字"))
		stu先端穴長さ寸法用.str後文字 = IIf(IsDBNull(dr行("先端穴長さ寸法_後文字")), "", dr行("先端穴長さ寸法_後文字"))
		stu先端穴長さ寸法用.byt公差 = dr行("先端穴長さ寸法_公差")
		stu先端穴長さ寸法用.sng上数値 = dr行("先端穴長さ寸法_上数値")
		stu先端穴長さ寸法用.sng下数値 = dr行("先端穴長さ寸法_下数値")
		stu先端穴長さ寸法用.str中文字 = IIf(IsDBNull(dr行("先端穴長さ寸法_中文字")), "", dr行("先端穴長さ寸法_中文字"))
		stu先端穴長さ寸法用.bln数値置き換え使用 = False
		stu先端穴長さ寸法用.sng置き換え = 0

		stu中繰り径寸法用.str前文字 = IIf(IsDBNull(dr行("中繰り径寸法_前文字")), "", dr行("中繰り径寸法_前文字"))
		stu中繰り径寸法用.str後文字 = IIf(IsDBNull(dr行("中繰り径寸法_後文字")), "", dr行("中繰り径寸法_後文字"))
		stu中繰り径寸法用.str中文字 = IIf(IsDBNull(dr行("中繰り径寸法_中文字")), "", dr行("中繰り径寸法_中文字"))
		stu中繰り径寸法用.bln数値置き換え使用 = False
		stu中繰り径寸法用.sng置き換え = 0
		' dv軸(0) is the same row that dr行 holds here, so this test reads the same record as the
		' surrounding lines.
		If dv軸(0)("中繰り径寸法_公差入力") = True Then
			規格公差(1, dr行("中繰り径寸法_規格_頭"), dr行("中繰り径寸法_規格_数値"), sng中繰り径, stu中繰り径寸法用)
		Else
			stu中繰り径寸法用.byt公差 = dr行("中繰り径寸法_公差")
			stu中繰り径寸法用.sng上数値 = dr行("中繰り径寸法_上数値")
			stu中繰り径寸法用.sng下数値 = dr行("中繰り径寸法_下数値")
		End If

		stu中繰り長さ寸法用.str前文字 = IIf(IsDBNull(dr行("中繰り長さ寸法_前文字")), "", dr行("中繰り長さ寸法_前文字"))
		stu中繰り長さ寸法用.str後文字 = IIf(IsDBNull(dr行("中繰り長さ寸法_後文字")), "", dr行("中繰り長さ寸法_後文字"))
		stu中繰り長さ寸法用.byt公差 = dr行("中繰り長さ寸法_公差")
		stu中繰り長さ寸法用.sng上数値 = dr行("中繰り長さ寸法_上数値")
		stu中繰り長さ寸法用.sng下数値 = dr行("中繰り長さ寸法_下数値")
		stu中繰り長さ寸法用.str中文字 = IIf(IsDBNull(dr行("中繰り長さ寸法_中文字")), "", dr行("中繰り長さ寸法_中文字"))
		stu中繰り長さ寸法用.bln数値置き換え使用 = False
		stu中繰り長さ寸法用.sng置き換え = 0

		' Dimension, leader and chamfer styles start from the row. Later blocks may replace them
		' with roll globals or a batch preset before any command is sent.
		stu寸法.str名称 = ""
		stu寸法.sng文字サイズ = dr行("寸法_文字サイズ")
		stu寸法.sng文字サイズ尺度 = dr行("寸法_文字サイズ尺度")
		stu寸法.sng文字オフセット = dr行("寸法_文字オフセット")
		stu寸法.byt矢印種類 = dr行("寸法_矢印種類")
		stu寸法.sng寸法線延長長さ = dr行("寸法_寸法線延長長さ")
		stu寸法.sng矢印サイズ = dr行("寸法_矢印サイズ")
		stu寸法.sng起点オフセット = dr行("寸法_起点オフセット")
		stu寸法.sng延長線長さ = dr行("寸法_延長線長さ")

		stu引出線.str名称 = ""
		stu引出線.sng文字サイズ = dr行("引出線_文字サイズ")
		stu引出線.sng文字サイズ尺度 = dr行("引出線_文字サイズ尺度")
		stu引出線.sng文字オフセット = dr行("引出線_文字オフセット")
		stu引出線.byt矢印種類 = dr行("引出線_矢印種類")
		stu引出線.sng矢印サイズ = dr行("引出線_矢印サイズ")

		stu面取り寸法.str名称 = ""
		stu面取り寸法.sng文字サイズ = dr行("面取り寸法_文字サイズ")
		stu面取り寸法.sng文字オフセット = dr行("面取り寸法_文字オフセット")
		stu面取り寸法.byt矢印種類 = dr行("面取り寸法_矢印種類")
		stu面取り寸法.sng矢印サイズ = dr行("面取り寸法_矢印サイズ")

		' sng距離 is the gap used when the last section's diameter is placed beyond the root face in
		' attached output; that mode replaces it with its own inner margin.
		sng距離 = sng開始位置

		' GetInputState reports queued mouse or keyboard input. Pumping messages only then lets a
		' cancel action set gblnキャンセル without slowing every step. The same check is repeated at
		' each long stage below.
		If GetInputState() <> 0 Then Application.DoEvents()
		If gblnキャンセル Then Return False

		bln基準線出力 = bln基準線使用
		bln穴寸法それぞれ = True
		sng短縮幅 = 0
		bln軸幅寸法 = False
		bln面取り文字大 = False

		' Attached output takes its styles, margins, flags, and fit and flange distances from
		' stu軸チェック instead of the row. It never uses the reference-line option.
		If stu軸チェック.bln付属出力 Then
			stu寸法 = gstuロール寸法
			stu引出線 = gstuロール引出線
			stu面取り寸法 = gstuロール面取り寸法
			bln長さ寸法 = stu軸チェック.bln付属寸法出力
			sng始点寸法 = stu軸チェック.sng寸法開始縦余分
			sng開始位置 = stu軸チェック.sng寸法開始横余分
			sng間隔 = stu軸チェック.sng寸法間余分
			sng距離 = stu軸チェック.sng寸法開始内横余分
			bln基準線出力 = stu軸チェック.bln付属基準線出力
			sngハメ外長位置 = stu軸チェック.sngハメ外長
			bln基準線使用 = False

			' When the part is neither integrally molded nor fitted, the fit-out position is
			' clamped to the flange distance. A fit-out of 150 with a flange at 120 uses 120.
			If Not stu軸チェック.bln一体成型 And Not stu軸チェック.blnハメ使用 AndAlso stu軸チェック.sngハメ外長 > stu軸チェック.sngフランジまでの距離 Then
				sngハメ外長位置 = stu軸チェック.sngフランジまでの距離
			End If

			' The reverse end-face distance is raised to at least the reverse flange distance. The
			' later reverse-side subtotal compares this value with the full length.
			sngシャフト逆端面 = stu軸チェック.sngシャフト逆端面距離
			If sngシャフト逆端面 < stu軸チェック.sngシャフト逆フランジまでの距離 Then
				sngシャフト逆端面 = stu軸チェック.sngシャフト逆フランジまでの距離
			End If

			' Shortened display removes the span between start and end. A break from 300 to 700
			' gives sng短縮幅 = 400, which is subtracted from X positions beyond the break.
			If stu軸チェック.bln短縮表示 Then
				sng短縮幅 = stu軸チェック.sng短縮表示終了 - stu軸チェック.sng短縮表示開始
			End If

			' In attached output the drawing direction is the opposite of stu軸チェック.bln左軸, whatever
			' the row's 軸の向き said.
			bln左軸 = False
			If stu軸チェック.bln左軸 Then
				bln左軸 = False
			Else
				bln左軸 = True
			End If
		Else
			If dr行("一括寸法") > 0 Then
				stu寸法.sng文字サイズ = gstu一括寸法(dr行("一括寸法") - 1).sng寸法_文字サイズ
				stu寸法.sng文字サイズ尺度 = gstu一括寸法(dr行("一括寸法") - 1).sng寸法_文字サイズ尺度
				stu寸法.sng文字オフセット = gstu一括寸法(dr行("一括寸法") - 1).sng寸法_文字オフセット
				stu寸法.byt矢印種類 = gstu一括寸法(dr行("一括寸法") - 1).byt寸法_矢印種類
				stu寸法.sng寸法線延長長さ = gstu一括寸法(dr行("一括寸法") - 1).sng寸法_寸法線延長長さ
				stu寸法.sng矢印サイズ = gstu一括寸法(dr行("一括寸法") - 1).sng寸法_矢印サイズ
				stu寸法.sng起点オフセット = gstu一括寸法(dr行("一括寸法") - 1).sng寸法_起点オフセット
				stu寸法.sng延長線長さ = gstu一括寸法(dr行("一括寸法") - 1).sng寸法_延長線長さ

				stu引出線.sng文字サイズ = gstu一括寸法(dr行("一括寸法") - 1).sng引出線_文字サイズ
				stu引出線.sng文字サイズ尺度 = gstu一括寸法(dr行("一括寸法") - 1).sng引出線_文字サイズ尺度
				stu引出線.sng文字オフセット = gstu一括寸法(dr行("一括寸法") - 1).sng引出線_文字オフセット
				stu引出線.byt矢印種類 = gstu一括寸法(dr行("一括寸法") - 1).byt引出線_矢印種類
				stu引出線.sng矢印サイズ = gstu一括寸法(dr行("一括寸法") - 1).sng引出線_矢印サイズ

				stu面取り寸法.sng文字サイズ = gstu一括寸法(dr行("一括寸法") - 1).sng面取り寸法_文字サイズ
				stu面取り寸法.sng文字オフセット = gstu一括寸法(dr行("一括寸法") - 1).sng面取り寸法_文字オフセット
				stu面取り寸法.byt矢印種類 = gstu一括寸法(dr行("一括寸法") - 1).byt面取り寸法_矢印種類
				stu面取り寸法.sng矢印サイズ = gstu一括寸法(dr行("一括寸法") - 1).sng面取り寸法_矢印サイズ
			End If

			Select Case byt作図種類
				Case gcon作図種類_正面図, gcon作図種類_正面図と側面図, gcon作図種類_正面図と裏面図, gcon作図種類_全図
					bln軸幅寸法 = True
			End Select

			Select Case byt作図種類
				Case gcon作図種類_裏面図, gcon作図種類_側面図と裏面図, gcon作図種類_正面図と裏面図, gcon作図種類_全図
					bln面取り文字大 = True
			End Select
		End If

		' ii is the sign applied to every distance along the axis. A value of +1 draws from the
		' base toward +X; -1 mirrors the whole side view toward -X.
		If bln左軸 Then
			ii = -1
		Else
			ii = 1
		End If

		' An integrally molded part has no bore, so every bore block below is skipped.
		If stu軸チェック.bln一体成型 Then
			bln中繰り径 = False
		End If

		' The end hole cannot be longer than the part, so a stored length of 600 on a 500 part is
		' cut to 500.
		If bln先端穴径 AndAlso sng先端穴長さ > stu軸チェック.sng全長 Then
			sng先端穴長さ = stu軸チェック.sng全長
		End If

		' If the bore alone spans the part, it is cut to the full length and the end hole is
		' dropped. Otherwise the end hole is shortened so the two together fit: with total 500 and
		' bore 200, an end hole of 350 becomes 300.
		If bln中繰り径 Then
			If sng中繰り長さ > stu軸チェック.sng全長 Then
				sng中繰り長さ = stu軸チェック.sng全長
				bln先端穴径 = False
			End If
			If bln先端穴径 AndAlso sng先端穴長さ + sng中繰り長さ > stu軸チェック.sng全長 Then
				sng先端穴長さ = stu軸チェック.sng全長 - sng中繰り長さ
			End If
		End If

		' A corner size of zero means no chamfer or round is drawn, whatever the treatment code
		' says.
		If sng先端穴先角 = 0 Then byt先端穴先角 = gcon角処理_無し
		If sng先端穴奥角 = 0 Then byt先端穴奥角 = gcon角処理_無し
		If sng中繰り先角 = 0 Then byt中繰り先角 = gcon角処理_無し
		If sng中繰り奥角 = 0 Then byt中繰り奥角 = gcon角処理_無し

		' bln残り寸法あり marks a stacked up/down tolerance with a nonzero sum of limits on the end-hole
		' or bore length. Such text needs the taller row height sng引出線終了点 instead of sng引出線位置 when
		' the lower rows are laid out.
		bln残り寸法あり = False

		If bln先端穴径 AndAlso stu先端穴長さ寸法用.byt公差 = gcon上下公差_上下 AndAlso stu先端穴長さ寸法用.sng上数値 + stu先端穴長さ寸法用.sng下数値 <> 0 Then
			bln残り寸法あり = True
		End If

		If bln中繰り径 AndAlso stu中繰り長さ寸法用.byt公差 = gcon上下公差_上下 AndAlso stu中繰り長さ寸法用.sng上数値 + stu中繰り長さ寸法用.sng下数値 <> 0 Then
			bln残り寸法あり = True
		End If

		' Outside attached output, the side view is offset from the supplied base by the width to
		' the side-view reference, in the drawing direction.
		sng基点X = sng基準X
		If Not stu軸チェック.bln付属出力 Then
			sng基点X = sng基点X + ii * stu軸チェック.sng側面基準までの幅
		End If
		sng基点Y = sng基準Y

		' Left and right drawings read different working tables. Both are ordered by 番号, so row
		' order runs from tip to root.
		If Not bln左軸 Then
			strTBL名 = "TP_軸径"
		Else
			strTBL名 = "TP_軸径右"
		End If

		cmd軸径 = New OleDb.OleDbDataAdapter("SELECT * FROM " & strTBL名 & " ORDER BY 番号;", objCnAc)
		cmd軸径.Fill(ds, strTBL名)
		dv軸径.Table = ds.Tables(strTBL名)

		' An empty section table stops with an information message titled with the caller's error
		' location.
		If dv軸径.Count = 0 Then
			Result = MsgBox("出力項目がありません", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
			Return False
		End If

		lngRow = dv軸径.Count

		' lngフランジ径位置 is the middle section number, used later to split holes into tip-side and
		' root-side groups. Five sections give Int(2.5)+1 = 3, and four sections also give 3.
		lngフランジ径位置 = Int(lngRow * 0.5) + 1

		' This block only runs for attached output whose fit-out position lies inside the part. It
		' finds where the fit-out falls and where the end hole and bore end, which decides whether
		' snap dimensions go above or below.
		If stu軸チェック.bln付属出力 And sngハメ外長位置 < stu軸チェック.sng全長 Then

			sng現在の距離 = 0
			lng長さ寸法用最根元径位置 = 0

			' Walks from the tip summing lengths; the first section whose cumulative end passes
			' the fit-out becomes lng長さ寸法用最根元径位置. With lengths 50, 100, 80 and a fit-out of 120,
			' the second section (cumulative 150) is chosen. The loop stops once a section from
			' there on has a nonzero stacked length tolerance, setting bln一体寸法使用.
			For lngカウント = 0 To dv軸径.Count - 1
				sng現在の距離 = sng現在の距離 + dv軸径(lngカウント)("長さ")
				If sng現在の距離 > sngハメ外長位置 Then
					If lng長さ寸法用最根元径位置 = 0 Then
						lng長さ寸法用最根元径位置 = dv軸径(lngカウント)("番号")
					End If
					If dv軸径(lngカウント)("長さ寸法_公差") = 2 AndAlso dv軸径(lngカウント)("長さ寸法_上数値") + dv軸径(lngカウント)("長さ寸法_下数値") <> 0 Then
						bln一体寸法使用 = True
						Exit For
					End If
				End If
			Next

			' Finds the section containing the end-hole bottom and how deep the hole reaches into
			' it: the hole length minus the lengths before it. With lengths 50 and 100 and a hole
			' of 80, the second section is chosen with 100 - (150 - 80) = 30.
			If bln先端穴径 Then
				sng現在の距離 = 0
				For lngカウント = 0 To dv軸径.Count - 1
					If sng現在の距離 + dv軸径(lngカウント)("長さ") >= sng先端穴長さ Then
						lng先端穴長さ寸法用最根元径位置 = dv軸径(lngカウント)("番号")
						sng先端穴長さ寸法用最根元径 = dv軸径(lngカウント)("長さ") - (sng現在の距離 + dv軸径(lngカウント)("長さ") - sng先端穴長さ)
						Exit For
					End If
					sng現在の距離 = sng現在の距離 + dv軸径(lngカウント)("長さ")
				Next
			End If

			' Same search for the bore, walking rows backwards from the root end. The result is
			' the section holding the bore bottom and how far the bore reaches into it from its
			' root side.
			If bln中繰り径 Then
				sng現在の距離 = 0
				For lngカウント = dv軸径.Count - 1 To 0 Step -1
					If sng現在の距離 + dv軸径(lngカウント)("長さ") >= sng中繰り長さ Then
						lng中繰り長さ寸法用最先端径位置 = dv軸径(lngカウント)("番号")
						sng中繰り長さ寸法用最先端径 = dv軸径(lngカウント)("長さ") - (sng現在の距離 + dv軸径(lngカウント)("長さ") - sng中繰り長さ)
						Exit For
					End If
					sng現在の距離 = sng現在の距離 + dv軸径(lngカウント)("長さ")
				Next
			End If

		End If

		' Snap rings are read in 番号 order. The classification below only sets flags that size the
		' dimension rows; the rings themselves are dimensioned much later.
		cmd軸スナップ = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸スナップ WHERE 図形番号 = " & lng図形番号 & " ORDER BY 番号;", objCnAc)
		cmd軸スナップ.Fill(ds, "TM_軸スナップ")
		dv軸スナップ.Table = ds.Tables("TM_軸スナップ")

		bln合計寸法無し = False
		bln軸端他より大寸法 = False
		bln寸法有り = False
		bln一部省略 = False
		bln軸芯線表示 = False

		' In attached output, rings on sections before the fit-out section are dimensioned above
		' and suppress the upper total. Rings at or after it go below and set bln寸法有り, with
		' tolerance flags for each side. A lower ring inside the end-hole or bore region sets
		' bln軸芯線表示, reserving an extra lower row. In normal output every ring counts as an upper
		' one.
		If dv軸スナップ.Count > 0 Then
			For lngカウント = 0 To dv軸スナップ.Count - 1
				If stu軸チェック.bln付属出力 And sngハメ外長位置 < stu軸チェック.sng全長 Then
					If dv軸スナップ(lngカウント)("軸径番号") < lng長さ寸法用最根元径位置 Then
						bln合計寸法無し = True
						If dv軸スナップ(lngカウント)("距離_公差") = 2 Then
							If dv軸スナップ(lngカウント)("距離_上数値") + dv軸スナップ(lngカウント)("距離_下数値") <> 0 Then
								bln軸端他より大寸法 = True
							End If
						End If
					Else
						bln寸法有り = True
						If dv軸スナップ(lngカウント)("距離_公差") = 2 AndAlso dv軸スナップ(lngカウント)("距離_上数値") + dv軸スナップ(lngカウント)("距離_下数値") <> 0 Then
							bln一部省略 = True
						End If
						If bln先端穴径 Then
							If dv軸スナップ(lngカウント)("軸径番号") = lng先端穴長さ寸法用最根元径位置 Then
								' On the section that holds the hole bottom, a ring counts as
								' inside the hole region when 基準方向 is True or when its distance
								' exceeds the hole depth within that section.
								If dv軸スナップ(lngカウント)("基準方向") = True Or dv軸スナップ(lngカウント)("距離") > sng先端穴長さ寸法用最根元径 Then
									bln軸芯線表示 = True
								End If
							ElseIf dv軸スナップ(lngカウント)("軸径番号") < lng先端穴長さ寸法用最根元径位置 Then
								bln軸芯線表示 = True
							End If
						End If
						If bln中繰り径 Then
							If dv軸スナップ(lngカウント)("軸径番号") = lng中繰り長さ寸法用最先端径位置 Then
								If dv軸スナップ(lngカウント)("基準方向") = False Or dv軸スナップ(lngカウント)("距離") > sng中繰り長さ寸法用最先端径 Then
									bln軸芯線表示 = True
								End If
							ElseIf dv軸スナップ(lngカウント)("軸径番号") > lng中繰り長さ寸法用最先端径位置 Then
								bln軸芯線表示 = True
							End If
						End If
					End If
				Else
					bln合計寸法無し = True
					If dv軸スナップ(lngカウント)("距離_公差") = 2 AndAlso dv軸スナップ(lngカウント)("距離_上数値") + dv軸スナップ(lngカウント)("距離_下数値") <> 0 Then
						bln軸端他より大寸法 = True
					End If
				End If
			Next
		End If

		' Holes arrive ordered by number, then PCD. Each row is copied into stu軸穴, whose slots run
		' from 0 to 9, so a figure is expected to hold at most ten hole rows.
		cmd軸穴 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸穴 WHERE 図形番号 = " & lng図形番号 & " ORDER BY 番号, PCD;", objCnAc)
		cmd軸穴.Fill(ds, "TM_軸穴")
		dv軸穴.Table = ds.Tables("TM_軸穴")

		If dv軸穴.Count > 0 Then
			For lngカウント = 0 To dv軸穴.Count - 1
				dr行 = dv軸穴(lngカウント)
				With stu軸穴(lngカウント)
					.int番号 = dr行("番号")
					.lng軸径番号 = dr行("軸径番号")
					.bln向き = dr行("向き")
					.sngPCD = dr行("PCD")
					.byt穴数 = dr行("穴数")
					.sng開始角度 = dr行("開始角度")
					.byt種類 = dr行("種類")
					.byt形状 = dr行("形状")
					.byt基準サイズ = dr行("基準サイズ")
					.sng数値1 = dr行("数値1")
					.sng数値2 = dr行("数値2")
					.sng数値3 = dr行("数値3")
					.sng数値4 = dr行("数値4")
					.bytピッチ表記 = dr行("ピッチ表記")
					.bytピッチ選択 = dr行("ピッチ選択")
					.bytネジ方向表記 = dr行("ネジ方向表記")

					' Kind 7 is treated as one hole on the axis: PCD 0 and a single hole. Its
					' leader then starts on the centre line, and its PCD dimension is skipped by
					' the PCD > 0 test.
					If .byt種類 = 7 Then
						.sngPCD = 0
						.byt穴数 = 1
					End If
				End With
			Next
		End If

		If GetInputState() <> 0 Then Application.DoEvents()
		If gblnキャンセル Then Return False

		With stu一体寸法
			.byt公差 = gcon上下公差_無し
			.str前文字 = ""
			.str後文字 = ""
			.str中文字 = ""
			.sng上数値 = 0
			.sng下数値 = 0
			.bln数値置き換え使用 = False
			.sng置き換え = 0
		End With

		With stu面取り寸法用
			.byt公差 = gcon上下公差_無し
			.str前文字 = ""
			.str後文字 = ""
			.str中文字 = ""
			.sng上数値 = 0
			.sng下数値 = 0
			.bln数値置き換え使用 = False
			.sng置き換え = 0
		End With

		' The text style, the sub settings and the dimension variables are sent in this order
		' before any dimension is drawn. A failure here returns before the preview form exists.
		bln処理継続 = 文字スタイル設定(LthWnd, gconスタイル_寸法)
		If bln処理継続 = False Then Return False

		bln処理継続 = 設定出力_寸法サブ(LthWnd)
		If bln処理継続 = False Then Return False

		bln処理継続 = 設定出力_寸法(LthWnd, stu寸法, 設定出力寸法_寸法)
		If bln処理継続 = False Then Return False

		' byt文字スタイル and byt引出線設定 remember what was last sent. Each later block resends a style or
		' dimension setting only when it differs from the cached one, then updates the cache.
		byt文字スタイル = gconスタイル_寸法
		byt引出線設定 = 設定出力寸法_寸法

		' The dummy preview form stays open during output, and each later early return closes it
		' first.
		preView = New frmダミー
		preView.Show()

		' sng引出線位置 is the height one plain dimension row occupies, and sng引出線終了点 the taller height
		' of a row with stacked tolerance. With text 3.5, offset 1 and scale 1, they are 4.5 and
		' (7 + 3.3) × 1 + 1 = 11.3.
		sng引出線位置 = stu寸法.sng文字サイズ + stu寸法.sng文字オフセット
		sng引出線終了点 = (stu寸法.sng文字サイズ * 2 + 3.3) * stu寸法.sng文字サイズ尺度 + stu寸法.sng文字オフセット
		' Leader text height is measured on a fixed sample string, then used to stack hole leader
		' text.
		sng文字縦幅 = 文字高さ計算(gconスタイル_引出線, stu引出線.sng文字サイズ, "Cボ沈")
		sng面取寸法位置 = stu面取り寸法.sng文字サイズ + stu面取り寸法.sng文字オフセット
		sng面取寸法終了点 = stu面取り寸法.sng矢印サイズ + stu面取り寸法.sng文字オフセット
		' 0.7071 is cos 45°, so this is the horizontal and vertical share of a 45° offset. Chamfer
		' leaders below all run at 45°.
		sng引出線折点位置 = stu面取り寸法.sng文字オフセット * 0.7071

		' When the option is set, dimensions go to their own layer with their own linetype scale.
		' The figure layer is restored at the end.
		If gstuオプション.bln寸法線レイヤー使用 Then
			str送信文字列 = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str寸法線レイヤー名 & vbCr & vbCr
			MSG送信(LthWnd, str送信文字列)

			str送信文字列 = "CELTSCALE" & vbCr & gstuオプション.sng寸法線線種尺度.ToString("0.####") & vbCr
			MSG送信(LthWnd, str送信文字列)
		End If

		' Normal output stacks rows upward from the largest diameter: groove width, snap distance,
		' then the length row. Take base Y 0, largest diameter 100, start 10, spacing 5, no snap
		' tolerance and the heights 4.5/11.3. The rows then sit at 60, 76.3 and 85.8, and sng上寸法位置
		' = 85.8.
		If Not stu軸チェック.bln付属出力 Then
			sng長点位置 = sng基点Y + stu軸チェック.sng最大径 * 0.5 + sng始点寸法
			If dv軸スナップ.Count > 0 Then
				sng溝幅寸法位置 = sng長点位置
				sng長点位置 = sng長点位置 + sng間隔 + sng引出線終了点
				sngスナップ距離寸法位置 = sng長点位置
				If bln軸端他より大寸法 Then
					sng長点位置 = sng長点位置 + sng間隔 + sng引出線終了点
				Else
					sng長点位置 = sng長点位置 + sng間隔 + sng引出線位置
				End If
			ElseIf byt軸径右数 > 0 Or byt軸径左数 > 0 Or byt軸径中央数 > 0 Then
				sng長点位置 = sng長点位置 + sng間隔 + sng引出線位置
			End If
			sng上寸法位置 = sng長点位置

			' The lower row starts the same distance below the largest diameter. It is pushed down
			' one more row height, taller when the end hole or bore length carries a stacked
			' tolerance.
			sng下寸法位置 = sng基点Y - stu軸チェック.sng最大径 * 0.5 - sng始点寸法
			If bln残り寸法あり Then
				sng下寸法位置 = sng下寸法位置 - sng引出線終了点
			Else
				sng下寸法位置 = sng下寸法位置 - sng引出線位置
			End If
		Else
			' Attached output starts from positions supplied by the caller. Above the axis it
			' stacks rows toward the shaft: length, snap distance, groove width. Below it stacks
			' rows away from the shaft: groove width, snap distance, hole-region row, length, item
			' row, subtotal row.
			sng長点位置 = sng基点Y + stu軸チェック.sng上項目寸法位置
			sng上寸法位置 = sng長点位置
			If bln軸端他より大寸法 Then
				sng長点位置 = sng長点位置 - sng間隔 - sng引出線終了点
			Else
				sng長点位置 = sng長点位置 - sng間隔 - sng引出線位置
			End If
			sngスナップ距離寸法位置 = sng長点位置
			sng長点位置 = sng長点位置 - sng間隔 - sng引出線終了点
			sng溝幅寸法位置 = sng長点位置

			sng長点位置 = sng基点Y - stu軸チェック.sng下項目寸法位置
			If bln寸法有り Then
				sng長点位置 = sng長点位置 - (sng引出線終了点 - sng引出線位置)
				sng下溝幅寸法位置 = sng長点位置
				If bln一部省略 Then
					sng長点位置 = sng長点位置 - sng間隔 - sng引出線終了点
				Else
					sng長点位置 = sng長点位置 - sng間隔 - sng引出線位置
				End If
				sng下スナップ距離寸法位置 = sng長点位置
				If bln先端穴径 Or bln中繰り径 Then
					If bln軸芯線表示 Then
						If bln残り寸法あり Then
							sng長点位置 = sng長点位置 - sng間隔 - sng引出線終了点
						Else
							sng長点位置 = sng長点位置 - sng間隔 - sng引出線位置
						End If
					End If
				End If
			End If
			sng下寸法位置 = sng長点位置

			If bln寸法有り Or bln先端穴径 Or bln中繰り径 Then
				If bln一体寸法使用 Then
					sng長点位置 = sng長点位置 - sng間隔 - sng引出線終了点
				Else
					sng長点位置 = sng長点位置 - sng間隔 - sng引出線位置
				End If
			End If

			sng下項目寸法位置 = sng長点位置
			sng下小計寸法位置 = sng長点位置 - sng間隔 - sng引出線位置
		End If

		sng長点位置 = sng上寸法位置

		sng作業値 = 0

		' The previous-section record starts as an empty section of diameter 0, so the first pass
		' sees no neighbour at the tip. Its finish values are neutral and are overwritten before
		' they are read.
		stu旧長さ寸法軸径.lng番号 = 0
		stu旧長さ寸法軸径.sng先端側径 = 0
		stu旧長さ寸法軸径.sng根元側径 = 0
		stu旧長さ寸法軸径.sng長さ = 0
		stu旧長さ寸法軸径.byt先端角処理 = gcon角処理_無し
		stu旧長さ寸法軸径.sng先端角の大きさ = 0
		stu旧長さ寸法軸径.byt根元角処理 = gcon角処理_無し
		stu旧長さ寸法軸径.sng根元角の大きさ = 0
		stu旧長さ寸法軸径.bln先端引出し向き = False
		stu旧長さ寸法軸径.bln根元引出し向き = True
		stu旧長さ寸法軸径.sng先端寸法相対X = 0
		stu旧長さ寸法軸径.sng先端寸法相対Y = 0
		stu旧長さ寸法軸径.sng根元寸法相対X = 0
		stu旧長さ寸法軸径.sng根元寸法相対Y = 0
		stu旧長さ寸法軸径.bln径_仕上使用 = False
		stu旧長さ寸法軸径.byt径_記号数 = 1
		stu旧長さ寸法軸径.byt径_表記 = 0
		stu旧長さ寸法軸径.sng径_粗さ = 0.1
		stu旧長さ寸法軸径.byt径_筋目方向 = 0
		stu旧長さ寸法軸径.bln径_削り代出力 = False
		stu旧長さ寸法軸径.byt径_上パラメータ = 1
		stu旧長さ寸法軸径.sng径_上数値 = 1.6
		stu旧長さ寸法軸径.str径_上記述 = ""
		stu旧長さ寸法軸径.byt径_下パラメータ = 0
		stu旧長さ寸法軸径.sng径_下数値 = 0.2
		stu旧長さ寸法軸径.str径_下記述 = ""
		stu旧長さ寸法軸径.str径寸法_前文字 = ""
		stu旧長さ寸法軸径.str径寸法_後文字 = ""
		stu旧長さ寸法軸径.byt径寸法_公差 = gcon上下公差_無し
		stu旧長さ寸法軸径.sng径寸法_上数値 = 0
		stu旧長さ寸法軸径.sng径寸法_下数値 = 0
		stu旧長さ寸法軸径.str径寸法_中文字 = ""
		stu旧長さ寸法軸径.str長さ寸法_前文字 = ""
		stu旧長さ寸法軸径.str長さ寸法_後文字 = ""
		stu旧長さ寸法軸径.byt長さ寸法_公差 = gcon上下公差_無し
		stu旧長さ寸法軸径.sng長さ寸法_上数値 = 0
		stu旧長さ寸法軸径.sng長さ寸法_下数値 = 0
		stu旧長さ寸法軸径.str長さ寸法_中文字 = ""

		' The main loop uses a sliding window of three records: stu旧長さ寸法軸径 (previous), stu長さ寸法軸径
		' (current, here row 0) and stu根元側軸径 (next). The next record holds row 1, or an empty
		' record when only one section exists.
		dr行 = dv軸径(0)

		With stu長さ寸法軸径
			.lng番号 = dr行("番号")
			.sng先端側径 = dr行("先端側径")
			.sng根元側径 = dr行("根元側径")
			.sng長さ = dr行("長さ")
			.byt先端角処理 = dr行("先端角処理")
			.sng先端角の大きさ = dr行("先端角の大きさ")
			.byt根元角処理 = dr行("根元角処理")
			.sng根元角の大きさ = dr行("根元角の大きさ")
			.bln先端引出し向き = dr行("先端引出し向き")
			.bln根元引出し向き = dr行("根元引出し向き")
			.sng先端寸法相対X = dr行("先端寸法相対X")
			.sng先端寸法相対Y = dr行("先端寸法相対Y")
			.sng根元寸法相対X = dr行("根元寸法相対X")
			.sng根元寸法相対Y = dr行("根元寸法相対Y")
			.bln径_仕上使用 = dr行("径_仕上げ使用")
			.byt径_記号数 = dr行("径_記号数")
			.byt径_表記 = dr行("径_表記")
			.sng径_粗さ = dr行("径_粗さ")
			.byt径_筋目方向 = dr行("径_筋目方向")
			.bln径_削り代出力 = dr行("径_削り代出力")
			.byt径_上パラメータ = dr行("径_上パラメータ")
			.sng径_上数値 = dr行("径_上数値")
			.str径_上記述 = IIf(IsDBNull(dr行("径_上記述")), "", dr行("径_上記述"))
			.byt径_下パラメータ = dr行("径_下パラメータ")
			.sng径_下数値 = dr行("径_下数値")
			.str径_下記述 = IIf(IsDBNull(dr行("径_下記述")), "", dr行("径_下記述"))
			.str径寸法_前文字 = IIf(IsDBNull(dr行("径寸法_前文字")), "", dr行("径寸法_前文字"))
			.str径寸法_後文字 = IIf(IsDBNull(dr行("径寸法_後文字")), "", dr行("径寸法_後文字"))
			.byt径寸法_公差 = dr行("径寸法_公差")
			.sng径寸法_上数値 = dr行("径寸法_上数値")
			.sng径寸法_下数値 = dr行("径寸法_下数値")
			.str径寸法_中文字 = IIf(IsDBNull(dr行("径寸法_中文字")), "", dr行("径寸法_中文字"))
			.str長さ寸法_前文字 = IIf(IsDBNull(dr行("長さ寸法_前文字")), "", dr行("長さ寸法_前文字"))
			.str長さ寸法_後文字 = IIf(IsDBNull(dr行("長さ寸法_後文字")), "", dr行("長さ寸法_後文字"))
			.byt長さ寸法_公差 = dr行("長さ寸法_公差")
			.sng長さ寸法_上数値 = dr行("長さ寸法_上数値")
			.sng長さ寸法_下数値 = dr行("長さ寸法_下数値")
			.str長さ寸法_中文字 = IIf(IsDBNull(dr行("長さ寸法_中文字")), "", dr行("長さ寸法_中文字"))

			If .sng先端角の大きさ = 0 Then .byt先端角処理 = gcon角処理_無し
			If .sng根元角の大きさ = 0 Then .byt根元角処理 = gcon角処理_無し
		End With

		If dv軸径.Count = 1 Then
			stu根元側軸径.lng番号 = 0
			stu根元側軸径.sng先端側径 = 0
			stu根元側軸径.sng根元側径 = 0
			stu根元側軸径.sng長さ = 0
			stu根元側軸径.byt先端角処理 = gcon角処理_無し
			stu根元側軸径.sng先端角の大きさ = 0
			stu根元側軸径.byt根元角処理 = gcon角処理_無し
			stu根元側軸径.sng根元角の大きさ = 0
			stu根元側軸径.bln先端引出し向き = False
			stu根元側軸径.bln根元引出し向き = True
			stu根元側軸径.sng先端寸法相対X = 0
			stu根元側軸径.sng先端寸法相対Y = 0
			stu根元側軸径.sng根元寸法相対X = 0
			stu根元側軸径.sng根元寸法相対Y = 0
			stu根元側軸径.bln径_仕上使用 = False
			stu根元側軸径.byt径_記号数 = 1
			stu根元側軸径.byt径_表記 = 0
			stu根元側軸径.sng径_粗さ = 0.1
			stu根元側軸径.byt径_筋目方向 = 0
			stu根元側軸径.bln径_削り代出力 = False
			stu根元側軸径.byt径_上パラメータ = 1
			stu根元側軸径.sng径_上数値 = 1.6
			stu根元側軸径.str径_上記述 = ""
			stu根元側軸径.byt径_下パラメータ = 0
			stu根元側軸径.sng径_下数値 = 0.2
			stu根元側軸径.str径_下記述 = ""
			stu根元側軸径.str径寸法_前文字 = ""
			stu根元側軸径.str径寸法_後文字 = ""
			stu根元側軸径.byt径寸法_公差 = gcon上下公差_無し
			stu根元側軸径.sng径寸法_上数値 = 0
			stu根元側軸径.sng径寸法_下数値 = 0
			stu根元側軸径.str径寸法_中文字 = ""
			stu根元側軸径.str長さ寸法_前文字 = ""
			stu根元側軸径.str長さ寸法_後文字 = ""
			stu根元側軸径.byt長さ寸法_公差 = gcon上下公差_無し
			stu根元側軸径.sng長さ寸法_上数値 = 0
			stu根元側軸径.sng長さ寸法_下数値 = 0
			stu根元側軸径.str長さ寸法_中文字 = ""
		Else
			dr行 = dv軸径(1)

			With stu根元側軸径
				.lng番号 = dr行("番号")
				.sng先端側径 = dr行("先端側径")
				.sng根元側径 = dr行("根元側径")
				.sng長さ = dr行("長さ")
				.byt先端角処理 = dr行("先端角処理")
				.sng先端角の大きさ = dr行("先端角の大きさ")
				.byt根元角処理 = dr行("根元角処理")
				.sng根元角の大きさ = dr行("根元角の大きさ")
				.bln先端引出し向き = dr行("先端引出し向き")
				.bln根元引出し向き = dr行("根元引出し向き")
				.sng先端寸法相対X = dr行("先端寸法相対X")
				.sng先端寸法相対Y = dr行("先端寸法相対Y")
				.sng根元寸法相対X = dr行("根元寸法相対X")
				.sng根元寸法相対Y = dr行("根元寸法相対Y")
				.bln径_仕上使用 = dr行("径_仕上げ使用")
				.byt径_記号数 = dr行("径_記号数")
				.byt径_表記 = dr行("径_表記")
				.sng径_粗さ = dr行("径_粗さ")
				.byt径_筋目方向 = dr行("径_筋目方向")
				.bln径_削り代出力 = dr行("径_削り代出力")
				.byt径_上パラメータ = dr行("径_上パラメータ")
				.sng径_上数値 = dr行("径_上数値")
				.str径_上記述 = IIf(IsDBNull(dr行("径_上記述")), "", dr行("径_上記述"))
				.byt径_下パラメータ = dr行("径_下パラメータ")
				.sng径_下数値 = dr行("径_下数値")
				.str径_下記述 = IIf(IsDBNull(dr行("径_下記述")), "", dr行("径_下記述"))
				.str径寸法_前文字 = IIf(IsDBNull(dr行("径寸法_前文字")), "", dr行("径寸法_前文字"))
				.str径寸法_後文字 = IIf(IsDBNull(dr行("径寸法_後文字")), "", dr行("径寸法_後文字"))
				.byt径寸法_公差 = dr行("径寸法_公差")
				.sng径寸法_上数値 = dr行("径寸法_上数値")
				.sng径寸法_下数値 = dr行("径寸法_下数値")
				.str径寸法_中文字 = IIf(IsDBNull(dr行("径寸法_中文字")), "", dr行("径寸法_中文字"))
				.str長さ寸法_前文字 = IIf(IsDBNull(dr行("長さ寸法_前文字")), "", dr行("長さ寸法_前文字"))
				.str長さ寸法_後文字 = IIf(IsDBNull(dr行("長さ寸法_後文字")), "", dr行("長さ寸法_後文字"))
				.byt長さ寸法_公差 = dr行("長さ寸法_公差")
				.sng長さ寸法_上数値 = dr行("長さ寸法_上数値")
				.sng長さ寸法_下数値 = dr行("長さ寸法_下数値")
				.str長さ寸法_中文字 = IIf(IsDBNull(dr行("長さ寸法_中文字")), "", dr行("長さ寸法_中文字"))

				If .sng先端角の大きさ = 0 Then .byt先端角処理 = gcon角処理_無し
				If .sng根元角の大きさ = 0 Then .byt根元角処理 = gcon角処理_無し
			End With
		End If

		' sng前一軸端面 is the X of the current section's tip face, and sng現在の距離 the real length from
		' the tip to it. Both advance by one section per pass.
		sng前一軸端面 = sng基点X
		sng現在の距離 = 0

		bln軸径寸法重なり = False
		bln長さ寸法公差有り = False
		bln一軸端面使用 = False

		' lng軸径のカウント is the index of the row loaded into stu根元側軸径.
		lng軸径のカウント = 1

		Do

			' Any section with a stacked length tolerance makes the overall length row taller
			' later on.
			If stu長さ寸法軸径.byt長さ寸法_公差 = gcon上下公差_上下 Then
				bln長さ寸法公差有り = True
			End If

			' sng軸端面横 is the root face X: normally the tip face plus the section length in the
			' drawing direction.
			sng軸端面横 = sng前一軸端面 + ii * stu長さ寸法軸径.sng長さ

			bln短縮表示使用 = False

			' A shaft section spanning the whole shortened break has its root face pulled back by
			' the break width. Take a 300–700 break (width 400) and a section starting at 250 with
			' length 500. It ends at base + ii × (750 − 400), that is base + ii × 350.
			If stu軸チェック.blnシャフト And stu軸チェック.bln短縮表示 And sng現在の距離 < stu軸チェック.sng短縮表示開始 And sng現在の距離 + stu長さ寸法軸径.sng長さ > stu軸チェック.sng短縮表示終了 Then
				sng軸端面横 = sng基点X + ii * (sng現在の距離 + stu長さ寸法軸径.sng長さ - sng短縮幅)
				bln短縮表示使用 = True
			End If

			' A shaft is symmetric, so only the half up to its centre is dimensioned. A section
			' crossing the centre is cut there, less half the break when shortened, and its root
			' corner is not annotated. bln一軸端面使用 marks that its length needs explicit text and one
			' open end. Total 1000 with break width 400 puts the cut at 500 − 200 = 300.
			If stu軸チェック.blnシャフト And sng現在の距離 + stu長さ寸法軸径.sng長さ > stu軸チェック.sng全長 * 0.5 Then
				sng軸端面横 = sng基点X + ii * stu軸チェック.sng全長 * 0.5
				If stu軸チェック.bln短縮表示 Then
					sng軸端面横 = sng軸端面横 - ii * sng短縮幅 * 0.5
				End If
				stu長さ寸法軸径.byt根元角処理 = gcon角処理_無し
				bln一軸端面使用 = True
			End If

			' Section diameters in this table are offsets from the axis; the snap lookup later
			' doubles them. So the four edge Y values are the base plus or minus the tip and root
			' values.
			sng軸縦左上 = sng基点Y + stu長さ寸法軸径.sng先端側径
			sng軸縦左下 = sng基点Y - stu長さ寸法軸径.sng先端側径
			sng軸縦右上 = sng基点Y + stu長さ寸法軸径.sng根元側径
			sng軸縦右下 = sng基点Y - stu長さ寸法軸径.sng根元側径

			' Diameter dimensions are drawn unless attached output suppresses them for this
			' section number.
			If Not stu軸チェック.bln付属出力 Or Not stu軸チェック.bln径寸法無し(stu長さ寸法軸径.lng番号) Then

				If byt文字スタイル <> gconスタイル_寸法 Then
					bln処理継続 = 文字スタイル設定(LthWnd, gconスタイル_寸法)
					If bln処理継続 = False Then
						preView.Close()
						Return False
					End If
					byt文字スタイル = gconスタイル_寸法
				End If

				If byt引出線設定 <> 設定出力寸法_寸法 Then
					bln処理継続 = 設定出力_寸法(LthWnd, stu寸法, 設定出力寸法_寸法)
					If bln処理継続 = False Then
						preView.Close()
						Return False
					End If
					byt引出線設定 = 設定出力寸法_寸法
				End If

				' The diameter tolerance and texts go through 寸法出力作成, which returns prefix and
				' suffix strings. DIMPOST then wraps the measured value, the <> placeholder, with
				' them for the next dimension.
				stu軸径用上向き.str前文字 = stu長さ寸法軸径.str径寸法_前文字
				stu軸径用上向き.str後文字 = stu長さ寸法軸径.str径寸法_後文字
				stu軸径用上向き.byt公差 = stu長さ寸法軸径.byt径寸法_公差
				stu軸径用上向き.sng上数値 = stu長さ寸法軸径.sng径寸法_上数値
				stu軸径用上向き.sng下数値 = stu長さ寸法軸径.sng径寸法_下数値
				stu軸径用上向き.str中文字 = stu長さ寸法軸径.str径寸法_中文字
				stu軸径用上向き.bln数値置き換え使用 = False
				stu軸径用上向き.sng置き換え = 0

				寸法出力作成(stu軸径用上向き, stu寸法.sng文字サイズ尺度, str穴直径, str穴直径前, str穴直径後)

				ReDim str文字列(4)
				str文字列(0) = "_DIMPOST" & vbCr
				str文字列(1) = str穴直径
				str文字列(2) = "<>"
				str文字列(3) = str穴直径後
				str文字列(4) = vbCr
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)

				' Plain text uses the one-row width; a stacked tolerance takes the taller value so
				' nearby dimensions keep clear.
				If stu長さ寸法軸径.byt径寸法_公差 = gcon上下公差_上下 Then
					sng文字幅 = sng引出線終了点
				Else
					sng文字幅 = sng引出線位置
				End If

				' sng寸法縦 is the offset of the diameter text from the section's tip face. sng中径位置
				' is the offset where the extension points are picked. Both stay relative until
				' converted to X further down.
				sng寸法縦 = sng開始位置 + sng文字幅 * 0.5
				sng中径位置 = 0

				' The first section's diameter goes outside the tip, beyond the end-hole diameter
				' and one row per tip PCD. With start 10 and width 4.5 it is −12.25. A plain end
				' hole adds −9.5 (spacing 5 plus 4.5) to reach −21.75, and two PCDs add another
				' −19 to reach −40.75.
				If stu長さ寸法軸径.lng番号 = 1 Then
					sng寸法縦 = -sng開始位置 - sng文字幅 * 0.5
					If bln先端穴径 Then
						If stu先端穴径寸法用.byt公差 = gcon上下公差_上下 Then
							sng寸法縦 = sng寸法縦 - sng間隔 - sng引出線終了点
						Else
							sng寸法縦 = sng寸法縦 - sng間隔 - sng引出線位置
						End If
					End If
					sng寸法縦 = sng寸法縦 - stu軸チェック.byt最先端PCD数 * (sng間隔 + sng引出線位置)

				ElseIf stu長さ寸法軸径.lng番号 = lngRow Then
					' The last cylindrical section's diameter goes beyond the root face, past the
					' bore diameter and the root PCD rows. Its extension points are picked at the
					' root face.
					If stu長さ寸法軸径.sng先端側径 = stu長さ寸法軸径.sng根元側径 Then
						If Not stu軸チェック.bln付属出力 Then
							sng寸法縦 = stu長さ寸法軸径.sng長さ + sng開始位置 + sng文字幅 * 0.5
						Else
							sng寸法縦 = stu長さ寸法軸径.sng長さ + sng距離 + sng文字幅 * 0.5
						End If
						If bln中繰り径 Then
							If stu中繰り径寸法用.byt公差 = gcon上下公差_上下 Then
								sng寸法縦 = sng寸法縦 + sng間隔 + sng引出線終了点
							Else
								sng寸法縦 = sng寸法縦 + sng間隔 + sng引出線位置
							End If
						End If
						sng寸法縦 = sng寸法縦 + stu軸チェック.byt最根元PCD数 * (sng間隔 + sng引出線位置)
						sng中径位置 = stu長さ寸法軸径.sng長さ
					End If

				ElseIf stu長さ寸法軸径.sng先端側径 = stu長さ寸法軸径.sng根元側径 Then
					' A middle cylindrical section long enough for its text keeps the diameter
					' inside it, clear of snap rings. It uses the shaft's centre position if that
					' falls here. Otherwise it uses the middle when rings are on both sides or
					' neither, or a spot clear of a single ring.
					If stu長さ寸法軸径.sng長さ >= sng文字幅 + stu寸法.sng文字オフセット Then
						If stu長さ寸法軸径.byt径寸法_公差 = gcon上下公差_上下 Then
							sng文字幅 = sng引出線終了点
						Else
							sng文字幅 = sng引出線位置
						End If

						If stu軸チェック.blnシャフト And sng現在の距離 < stu軸チェック.sngシャフト中央径寸法位置 And sng現在の距離 + stu長さ寸法軸径.sng長さ > stu軸チェック.sngシャフト中央径寸法位置 Then
							sng寸法縦 = stu軸チェック.sngシャフト中央径寸法位置 - sng現在の距離 - sng文字幅 * 0.5
						ElseIf (stu軸チェック.bln先端側スナップリング溝有り(stu長さ寸法軸径.lng番号) And stu軸チェック.bln根元側スナップリング溝有り(stu長さ寸法軸径.lng番号)) Or (Not stu軸チェック.bln先端側スナップリング溝有り(stu長さ寸法軸径.lng番号) And Not stu軸チェック.bln根元側スナップリング溝有り(stu長さ寸法軸径.lng番号)) Then
							sng寸法縦 = stu長さ寸法軸径.sng長さ * 0.5
						ElseIf stu軸チェック.bln先端側スナップリング溝有り(stu長さ寸法軸径.lng番号) Then
							' With a ring only on the tip side, the text goes just past the ring's
							' two dimension rows if room remains. Take length 100, ring distance
							' 20, spacing 5, tall row 11.3 and text 4.5. Since 80 ≥ 25.8, the
							' offset is 20 + 10 + 11.3 + 2.25 = 43.55; without room it sits
							' halfway to the ring.
							If stu長さ寸法軸径.sng長さ - stu軸チェック.sng先端側スナップ距離(stu長さ寸法軸径.lng番号) >= sng間隔 * 2 + sng引出線終了点 + sng文字幅 Then
								sng寸法縦 = stu軸チェック.sng先端側スナップ距離(stu長さ寸法軸径.lng番号) + sng間隔 * 2 + sng引出線終了点 + sng文字幅 * 0.5
							Else
								sng寸法縦 = stu軸チェック.sng先端側スナップ距離(stu長さ寸法軸径.lng番号) * 0.5
							End If
						ElseIf stu長さ寸法軸径.sng長さ - stu軸チェック.sng根元側スナップ距離(stu長さ寸法軸径.lng番号) >= sng間隔 * 2 + sng引出線終了点 + sng文字幅 Then
							sng寸法縦 = stu長さ寸法軸径.sng長さ - stu軸チェック.sng根元側スナップ距離(stu長さ寸法軸径.lng番号) - sng間隔 * 2 - sng引出線終了点 - sng文字幅 * 0.5
						Else
							sng寸法縦 = stu長さ寸法軸径.sng長さ - stu軸チェック.sng根元側スナップ距離(stu長さ寸法軸径.lng番号) * 0.5
						End If
					Else
						' A section too short for its text gets the diameter outside its tip face.
						' It moves one row further out when the previous section is tapered and
						' already placed a dimension there.
						sng寸法縦 = -sng開始位置 - sng文字幅 * 0.5
						If stu旧長さ寸法軸径.sng先端側径 <> stu旧長さ寸法軸径.sng根元側径 Then
							sng寸法縦 = sng寸法縦 - sng間隔 - sng引出線位置
						End If
					End If

					' An avoidance window supplied by the caller moves the first diameter that
					' would fall inside it. The text goes to the window end if the section extends
					' beyond that by half a text width, else to the window start. Only one section
					' is moved per call.
					If Not bln軸径寸法重なり And stu軸チェック.sng寸法回避開始幅 > 0 Then
						'軸の寸法重なり
						If sng現在の距離 + sng寸法縦 > stu軸チェック.sng寸法回避開始幅 And sng現在の距離 + sng寸法縦 < stu軸チェック.sng寸法回避終了幅 Then
							If stu長さ寸法軸径.byt径寸法_公差 = gcon上下公差_上下 Then
								sng文字幅 = sng引出線終了点
							Else
								sng文字幅 = sng引出線位置
							End If
							If sng現在の距離 + stu長さ寸法軸径.sng長さ > stu軸チェック.sng寸法回避終了幅 + sng文字幅 * 0.5 Then
								sng寸法縦 = stu軸チェック.sng寸法回避終了幅 - sng現在の距離
							Else
								sng寸法縦 = stu軸チェック.sng寸法回避開始幅 - sng現在の距離
							End If
							bln軸径寸法重なり = True
						End If
					ElseIf stu長さ寸法軸径.sng長さ >= sng文字幅 + stu寸法.sng文字オフセット Then
						sng中径位置 = sng寸法縦
					End If
				End If

				' A taper whose tip equals the root of a cylindrical previous section is skipped,
				' because that diameter was already dimensioned on the previous section.
				If stu長さ寸法軸径.sng先端側径 <> stu長さ寸法軸径.sng根元側径 And stu長さ寸法軸径.sng先端側径 = stu旧長さ寸法軸径.sng根元側径 And stu旧長さ寸法軸径.sng先端側径 = stu旧長さ寸法軸径.sng根元側径 Then
				Else
					' Offsets become absolute X in the drawing direction. The vertical DIMLINEAR
					' then spans the lower to the upper tip edge, with its line through the text X
					' on the axis.
					sng寸法縦 = sng前一軸端面 + ii * sng寸法縦 + sng文字幅 * 0.5
					sng寸法始点X = sng前一軸端面 + ii * sng中径位置
					sng寸法終点X = sng前一軸端面 + ii * sng中径位置

					ReDim str文字列(12)
					str文字列(0) = "_DIMLINEAR" & vbCr
					str文字列(1) = sng寸法始点X.ToString("0.####")
					str文字列(2) = ","
					str文字列(3) = sng軸縦左下.ToString("0.####")
					str文字列(4) = vbCr
					str文字列(5) = sng寸法終点X.ToString("0.####")
					str文字列(6) = ","
					str文字列(7) = sng軸縦左上.ToString("0.####")
					str文字列(8) = vbCr & "V" & vbCr
					str文字列(9) = sng寸法縦.ToString("0.####")
					str文字列(10) = ","
					str文字列(11) = sng基点Y.ToString("0.####")
					str文字列(12) = vbCr
					str送信文字列 = String.Concat(str文字列)
					MSG送信(LthWnd, str送信文字列)
				End If

				' A taper also gets its root diameter at the root face, unless the next section
				' begins with the same diameter and will dimension it. The text sits on the tip
				' side of that face, or beyond it for the last section and past the bore row.
				If stu長さ寸法軸径.sng先端側径 <> stu長さ寸法軸径.sng根元側径 Then
					sng寸法縦 = -sng開始位置 - sng引出線位置 * 0.5
					If stu長さ寸法軸径.lng番号 = dv軸径.Count Then
						sng寸法縦 = sng開始位置 + sng引出線位置 * 0.5
						If bln中繰り径 Then
							sng寸法縦 = sng寸法縦 + sng間隔 + sng引出線位置
						End If
					End If
					If stu長さ寸法軸径.sng根元側径 <> stu根元側軸径.sng先端側径 Then
						sng寸法縦 = sng軸端面横 + ii * sng寸法縦 + sng引出線位置 * 0.5

						' The root diameter of a taper is written without tolerance or middle
						' text, only with the section's prefix and suffix.
						stu軸径用上向き.str前文字 = stu長さ寸法軸径.str径寸法_前文字
						stu軸径用上向き.str中文字 = ""
						stu軸径用上向き.str後文字 = stu長さ寸法軸径.str径寸法_後文字
						stu軸径用上向き.byt公差 = gcon上下公差_無し
						stu軸径用上向き.sng上数値 = 0
						stu軸径用上向き.sng下数値 = 0
						stu軸径用上向き.bln数値置き換え使用 = False
						stu軸径用上向き.sng置き換え = 0

						寸法出力作成(stu軸径用上向き, stu寸法.sng文字サイズ尺度, str穴直径, str穴直径前, str穴直径後)

						ReDim str文字列(4)
						str文字列(0) = "_DIMPOST" & vbCr
						str文字列(1) = str穴直径
						str文字列(2) = "<>"
						str文字列(3) = str穴直径後
						str文字列(4) = vbCr
						str送信文字列 = String.Concat(str文字列)
						MSG送信(LthWnd, str送信文字列)

						ReDim str文字列(12)
						str文字列(0) = "_DIMLINEAR" & vbCr
						str文字列(1) = sng軸端面横.ToString("0.####")
						str文字列(2) = ","
						str文字列(3) = sng軸縦右下.ToString("0.####")
						str文字列(4) = vbCr
						str文字列(5) = sng軸端面横.ToString("0.####")
						str文字列(6) = ","
						str文字列(7) = sng軸縦右上.ToString("0.####")
						str文字列(8) = vbCr & "V" & vbCr
						str文字列(9) = sng寸法縦.ToString("0.####")
						str文字列(10) = ","
						str文字列(11) = sng基点Y.ToString("0.####")
						str文字列(12) = vbCr
						str送信文字列 = String.Concat(str文字列)
						MSG送信(LthWnd, str送信文字列)
					End If
				End If
			End If

			' Length dimensions follow the same per-section suppression rule, using the length
			' tolerance and texts of the current section.
			If Not stu軸チェック.bln付属出力 Or Not stu軸チェック.bln幅寸法無し(stu長さ寸法軸径.lng番号) Then

				If byt文字スタイル <> gconスタイル_寸法 Then
					bln処理継続 = 文字スタイル設定(LthWnd, gconスタイル_寸法)
					If bln処理継続 = False Then
						preView.Close()
						Return False
					End If
					byt文字スタイル = gconスタイル_寸法
				End If

				If byt引出線設定 <> 設定出力寸法_寸法 Then
					bln処理継続 = 設定出力_寸法(LthWnd, stu寸法, 設定出力寸法_寸法)
					If bln処理継続 = False Then
						preView.Close()
						Return False
					End If
					byt引出線設定 = 設定出力寸法_寸法
				End If

				stu軸径用上向き.str前文字 = stu長さ寸法軸径.str長さ寸法_前文字
				stu軸径用上向き.str中文字 = stu長さ寸法軸径.str長さ寸法_中文字
				stu軸径用上向き.str後文字 = stu長さ寸法軸径.str長さ寸法_後文字
				stu軸径用上向き.byt公差 = stu長さ寸法軸径.byt長さ寸法_公差
				stu軸径用上向き.sng上数値 = stu長さ寸法軸径.sng長さ寸法_上数値
				stu軸径用上向き.sng下数値 = stu長さ寸法軸径.sng長さ寸法_下数値
				stu軸径用上向き.bln数値置き換え使用 = False
				stu軸径用上向き.sng置き換え = 0

				寸法出力作成(stu軸径用上向き, stu寸法.sng文字サイズ尺度, str穴直径, str穴直径前, str穴直径後)

				ReDim str文字列(4)
				str文字列(0) = "_DIMPOST" & vbCr
				str文字列(1) = str穴直径
				str文字列(2) = "<>"
				str文字列(3) = str穴直径後
				str文字列(4) = vbCr
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)

				' Extension points start at the section's tip and root values, or at half a
				' bearing outer diameter where a bearing sits. They are then raised to
				' neighbouring sections and bearings so the lines clear a larger step: a tip value
				' of 20 next to a previous root of 30 uses 30.
				If stu軸チェック.bln先端側ベアリング有り(stu長さ寸法軸径.lng番号) Then
					sng引出線原点縦 = stu軸チェック.sng先端側ベアリング外径(stu長さ寸法軸径.lng番号) * 0.5
				Else
					sng引出線原点縦 = stu長さ寸法軸径.sng先端側径
				End If

				If stu軸チェック.bln根元側ベアリング有り(stu長さ寸法軸径.lng番号) Then
					sng文字幅縦 = stu軸チェック.sng根元側ベアリング外径(stu長さ寸法軸径.lng番号) * 0.5
				Else
					sng文字幅縦 = stu長さ寸法軸径.sng根元側径
				End If

				If stu長さ寸法軸径.lng番号 > 1 Then
					If sng引出線原点縦 < stu旧長さ寸法軸径.sng根元側径 Then
						sng引出線原点縦 = stu旧長さ寸法軸径.sng根元側径
					End If
					If stu軸チェック.bln根元側ベアリング有り(stu長さ寸法軸径.lng番号 - 1) AndAlso sng引出線原点縦 < stu軸チェック.sng根元側ベアリング外径(stu長さ寸法軸径.lng番号 - 1) * 0.5 Then
						sng引出線原点縦 = stu軸チェック.sng根元側ベアリング外径(stu長さ寸法軸径.lng番号 - 1) * 0.5
					End If
				End If

				If stu長さ寸法軸径.lng番号 < dv軸径.Count Then
					If sng文字幅縦 < stu根元側軸径.sng先端側径 Then
						sng文字幅縦 = stu根元側軸径.sng先端側径
					End If
					If stu軸チェック.bln先端側ベアリング有り(stu長さ寸法軸径.lng番号 + 1) AndAlso sng文字幅縦 < stu軸チェック.sng先端側ベアリング外径(stu長さ寸法軸径.lng番号 + 1) * 0.5 Then
						sng文字幅縦 = stu軸チェック.sng先端側ベアリング外径(stu長さ寸法軸径.lng番号 + 1) * 0.5
					End If
				End If

				' int文字向き is +1 for dimensions above the axis and −1 for below. It flips the
				' extension heights to match the chosen row.
				int文字向き = 1
				bln付属引出向き = False

				' Attached length dimensions raise their extension points at boundaries that
				' coincide with the fit-out, reverse end, flange or contact positions. They go to
				' the rubber, roll, flange or collar radius found there; the rubber position code
				' (1 or 2) picks which one applies.
				If stu軸チェック.bln付属寸法出力 Then

					If sng現在の距離 = stu軸チェック.sngハメ外長 Then
						If stu軸チェック.bytゴム巻位置 = 1 Then
							sngゴム中 = stu軸チェック.sngゴム巻径 * 0.5
						Else
							sngゴム中 = stu軸チェック.sngロール外径 * 0.5
						End If
						If sng引出線原点縦 < sngゴム中 Then
							sng引出線原点縦 = sngゴム中
						End If
					End If

					If sng現在の距離 + stu長さ寸法軸径.sng長さ = stu軸チェック.sngハメ外長 Then
						If stu軸チェック.bytゴム巻位置 = 1 Then
							sngゴム中 = stu軸チェック.sngゴム巻径 * 0.5
						Else
							sngゴム中 = stu軸チェック.sngロール外径 * 0.5
						End If
						If sng文字幅縦 < sngゴム中 Then
							sng文字幅縦 = sngゴム中
						End If
					End If

					If stu軸チェック.blnシャフト Then
						If sng現在の距離 = stu軸チェック.sngシャフト逆端面距離 Then
							If stu軸チェック.bytゴム巻位置 = 1 Then
								sngゴム中 = stu軸チェック.sngゴム巻径 * 0.5
							Else
								sngゴム中 = stu軸チェック.sngロール外径 * 0.5
							End If
							If sng引出線原点縦 < sngゴム中 Then
								sng引出線原点縦 = sngゴム中
							End If
						End If

						If bln一軸端面使用 Then
							If stu軸チェック.bytゴム巻位置 > 0 Then
								sng文字幅縦 = stu軸チェック.sngゴム巻径 * 0.5
							Else
								sng文字幅縦 = stu軸チェック.sngロール外径 * 0.5
							End If
						ElseIf sng現在の距離 + stu長さ寸法軸径.sng長さ = stu軸チェック.sngシャフト逆端面距離 Then
							If stu軸チェック.bytゴム巻位置 = 1 Then
								sngゴム中 = stu軸チェック.sngゴム巻径 * 0.5
							Else
								sngゴム中 = stu軸チェック.sngロール外径 * 0.5
							End If
							If sng文字幅縦 < sngゴム中 Then
								sng文字幅縦 = sngゴム中
							End If
						End If
					End If

					If stu軸チェック.blnフランジ有り Then
						If sng現在の距離 = stu軸チェック.sngフランジまでの距離 Then
							If stu軸チェック.bytゴム巻位置 = 2 Then
								sngゴム中 = stu軸チェック.sngゴム巻径 * 0.5
							ElseIf stu軸チェック.blnフランジ鍔有り Then
								sngゴム中 = stu軸チェック.sngフランジ鍔径 * 0.5
							Else
								sngゴム中 = stu軸チェック.sngフランジ外径 * 0.5
							End If
							If sng引出線原点縦 < sngゴム中 Then
								sng引出線原点縦 = sngゴム中
							End If
						End If

						If sng現在の距離 + stu長さ寸法軸径.sng長さ = stu軸チェック.sngフランジまでの距離 Then
							If stu軸チェック.bytゴム巻位置 = 2 Then
								sngゴム中 = stu軸チェック.sngゴム巻径 * 0.5
							ElseIf stu軸チェック.blnフランジ鍔有り Then
								sngゴム中 = stu軸チェック.sngフランジ鍔径 * 0.5
							Else
								sngゴム中 = stu軸チェック.sngフランジ外径 * 0.5
							End If
							If sng文字幅縦 < sngゴム中 Then
								sng文字幅縦 = sngゴム中
							End If
						End If

						If stu軸チェック.blnシャフト Then
							If sng現在の距離 = stu軸チェック.sngシャフト逆フランジまでの距離 Then
								If stu軸チェック.bytゴム巻位置 = 2 Then
									sngゴム中 = stu軸チェック.sngゴム巻径 * 0.5
								ElseIf stu軸チェック.bln逆フランジ鍔有り Then
									sngゴム中 = stu軸チェック.sng逆フランジ鍔径 * 0.5
								Else
									sngゴム中 = stu軸チェック.sng逆フランジ外径 * 0.5
								End If
								If sng引出線原点縦 < sngゴム中 Then
									sng引出線原点縦 = sngゴム中
								End If
							End If
							If sng現在の距離 + stu長さ寸法軸径.sng長さ = stu軸チェック.sngシャフト逆フランジまでの距離 Then
								If stu軸チェック.bytゴム巻位置 = 2 Then
									sngゴム中 = stu軸チェック.sngゴム巻径 * 0.5
								ElseIf stu軸チェック.bln逆フランジ鍔有り Then
									sngゴム中 = stu軸チェック.sng逆フランジ鍔径 * 0.5
								Else
									sngゴム中 = stu軸チェック.sng逆フランジ外径 * 0.5
								End If
								If sng文字幅縦 < sngゴム中 Then
									sng文字幅縦 = sngゴム中
								End If
							End If
						End If
					ElseIf stu軸チェック.bytゴム巻位置 = 2 Then
						sngゴム中 = stu軸チェック.sngゴム巻径 * 0.5
						If stu長さ寸法軸径.lng番号 = stu軸チェック.lng当たり位置 Then
							If sng文字幅縦 < sngゴム中 Then
								sng文字幅縦 = sngゴム中
							End If
						ElseIf stu長さ寸法軸径.lng番号 = stu軸チェック.lng当たり位置 + 1 AndAlso sng引出線原点縦 < sngゴム中 Then
							sng引出線原点縦 = sngゴム中
						End If
					End If

					' A shaft puts every length dimension on the lower item row with text
					' downward. Other parts keep sections before the fit-out position above and
					' move the sections reaching past it below.
					If stu軸チェック.blnシャフト Then
						sng長点位置 = sng下項目寸法位置
						int文字向き = -1
					Else
						If sng現在の距離 < sngハメ外長位置 Then
							If stu長さ寸法軸径.lng番号 = 1 And sng現在の距離 + stu長さ寸法軸径.sng長さ >= sngハメ外長位置 Then
								sng長点位置 = sng基点Y + stu軸チェック.sng上小計寸法位置
							Else
								sng長点位置 = sng基点Y + stu軸チェック.sng上項目寸法位置
							End If

							' A section crossing the fit-out position also gets a dimension from
							' its tip face to the fit-out point, on the upper row chosen above.
							' Its far extension reaches the largest roll, rubber or flange radius
							' found at that point.
							If sng現在の距離 + stu長さ寸法軸径.sng長さ > sngハメ外長位置 Then
								' Reset to 0 so only radii that sit exactly at the fit-out
								' position raise this end of the dimension.
								sngハメ外長寸法用最大径 = 0
								If sngハメ外長位置 = stu軸チェック.sngハメ外長 Then
									If stu軸チェック.bytゴム巻位置 = 1 Then
										sngゴム中 = stu軸チェック.sngゴム巻径 * 0.5
									Else
										sngゴム中 = stu軸チェック.sngロール外径 * 0.5
									End If
									If sngハメ外長寸法用最大径 < sngゴム中 Then
										sngハメ外長寸法用最大径 = sngゴム中
									End If
								End If

								If stu軸チェック.blnフランジ有り AndAlso sngハメ外長位置 = stu軸チェック.sngフランジまでの距離 Then
									If stu軸チェック.bytゴム巻位置 = 2 Then
										sngゴム中 = stu軸チェック.sngゴム巻径 * 0.5
									ElseIf stu軸チェック.blnフランジ鍔有り Then
										sngゴム中 = stu軸チェック.sngフランジ鍔径 * 0.5
									Else
										sngゴム中 = stu軸チェック.sngフランジ外径 * 0.5
									End If
									If sngハメ外長寸法用最大径 < sngゴム中 Then
										sngハメ外長寸法用最大径 = sngゴム中
									End If
								End If

								sng寸法始点Y = sng基点Y + sng引出線原点縦
								sng寸法終点X = sng基点X + ii * sngハメ外長位置
								sng寸法終点Y = sng基点Y + sngハメ外長寸法用最大径

								ReDim str文字列(12)
								str文字列(0) = "_DIMLINEAR" & vbCr
								str文字列(1) = sng前一軸端面.ToString("0.####")
								str文字列(2) = ","
								str文字列(3) = sng寸法始点Y.ToString("0.####")
								str文字列(4) = vbCr
								str文字列(5) = sng寸法終点X.ToString("0.####")
								str文字列(6) = ","
								str文字列(7) = sng寸法終点Y.ToString("0.####")
								str文字列(8) = vbCr & "H" & vbCr
								str文字列(9) = sng前一軸端面.ToString("0.####")
								str文字列(10) = ","
								str文字列(11) = sng長点位置.ToString("0.####")
								str文字列(12) = vbCr
								str送信文字列 = String.Concat(str文字列)
								MSG送信(LthWnd, str送信文字列)
							End If
						End If

						If sng現在の距離 + stu長さ寸法軸径.sng長さ > sngハメ外長位置 Then
							sng長点位置 = sng下項目寸法位置
							int文字向き = -1
						End If
					End If
				End If

				If Not bln付属引出向き Then
					' For the section cut at the shaft centre, the second extension line and
					' second arrowhead are switched off and text justification changed, so the
					' dimension ends open at the cut. These settings are restored after the loop.
					If bln一軸端面使用 Then
						MSG送信(LthWnd, "_DIMSE2" & vbCr & "ON" & vbCr)
						MSG送信(LthWnd, "_DIMBLK2" & vbCr & "_NONE" & vbCr)
						MSG送信(LthWnd, "_DIMSAH" & vbCr & "ON" & vbCr)
						MSG送信(LthWnd, "_DIMJUST" & vbCr & "2" & vbCr)
					End If

					' Extension heights become absolute Y above or below the axis according to
					' int文字向き.
					sng引出線原点縦 = sng基点Y + int文字向き * sng引出線原点縦
					sng文字幅縦 = sng基点Y + int文字向き * sng文字幅縦

					ReDim str文字列(8)
					str文字列(0) = "_DIMLINEAR" & vbCr
					str文字列(1) = sng前一軸端面.ToString("0.####")
					str文字列(2) = ","
					str文字列(3) = sng引出線原点縦.ToString("0.####")
					str文字列(4) = vbCr
					str文字列(5) = sng軸端面横.ToString("0.####")
					str文字列(6) = ","
					str文字列(7) = sng文字幅縦.ToString("0.####")
					str文字列(8) = vbCr & "H" & vbCr
					str送信文字列 = String.Concat(str文字列)

					' A shortened or cut section is drawn shorter than it really is, so its real
					' length is sent as explicit text. A 600 section drawn as 500 still reads 600.
					If bln短縮表示使用 Or bln一軸端面使用 Then
						str送信文字列 = str送信文字列 & "T" & vbCr & stu長さ寸法軸径.sng長さ.ToString("0.####") & vbCr
					End If

					ReDim str文字列(4)
					str文字列(0) = str送信文字列
					str文字列(1) = sng前一軸端面.ToString("0.####")
					str文字列(2) = ","
					str文字列(3) = sng長点位置.ToString("0.####")
					str文字列(4) = vbCr
					str送信文字列 = String.Concat(str文字列)
					MSG送信(LthWnd, str送信文字列)
				End If
			End If

			' Finish symbol for this section's surface, placed at the middle of the section unless
			' a case below moves it.
			If stu長さ寸法軸径.bln径_仕上使用 Then

				If byt文字スタイル <> gconスタイル_仕上記号 Then
					bln処理継続 = 文字スタイル設定(LthWnd, gconスタイル_仕上記号)
					If bln処理継続 = False Then
						preView.Close()
						Return False
					End If
					byt文字スタイル = gconスタイル_仕上記号
				End If

				byt記号ケース = gcon仕上基準位置_中央

				' A shaft section crossing the centre under shortened display uses the shaft's
				' centre diameter position, less half a row height, so the symbol clears that
				' dimension.
				If stu軸チェック.blnシャフト And sng現在の距離 < stu軸チェック.sng全長 * 0.5 And sng現在の距離 + stu長さ寸法軸径.sng長さ > stu軸チェック.sng全長 * 0.5 And stu軸チェック.bln短縮表示 Then
					sng引出線の縦位置 = sng基点X + ii * stu軸チェック.sngシャフト中央径寸法位置
					If stu長さ寸法軸径.byt径寸法_公差 = gcon上下公差_上下 Then
						sng引出線の縦位置 = sng引出線の縦位置 - sng引出線終了点 * 0.5
					Else
						sng引出線の縦位置 = sng引出線の縦位置 - sng引出線位置 * 0.5
					End If
				ElseIf stu軸チェック.bln付属出力 And stu軸チェック.blnバルーン使用 And stu長さ寸法軸径.lng番号 = 1 Then
					' With balloons in attached output, the first section's symbol shifts by its
					' flower width, size × 0.3333 / tan 30°, and is anchored at its left. A symbol
					' size of 6 gives about 3.46.
					Select Case gstuオプション.byt図面内仕上記号
						Case gcon図面内仕上記号_JIS70
							sng記号花幅 = stu仕上.sng記号サイズ * 0.3333 / Math.Tan(30 * gconPi / 180)
						Case gcon図面内仕上記号_JIS94
							sng記号花幅 = stu仕上.sng記号サイズ * 0.3333 / Math.Tan(30 * gconPi / 180)
						Case Else
							sng記号花幅 = stu仕上.sng記号サイズ * 0.3333 / Math.Tan(30 * gconPi / 180)
					End Select
					If bln左軸 Then
						sng作業値 = stu長さ寸法軸径.sng長さ * 0.5 - sng記号花幅
					Else
						sng作業値 = stu長さ寸法軸径.sng長さ * 0.5 + sng記号花幅
					End If
					byt記号ケース = gcon仕上基準位置_左
					sng引出線の縦位置 = sng前一軸端面 + ii * sng作業値
				Else
					sng引出線の縦位置 = sng前一軸端面 + ii * stu長さ寸法軸径.sng長さ * 0.5
				End If

				' On a taper the symbol Y is interpolated along the surface: tip 20, root 30,
				' length 100 and a point 50 from the tip give 25. The slope angle from 角度算出 is
				' turned into degrees, shifted by −360 for a narrowing taper, and mirrored with
				' ii.
				If stu長さ寸法軸径.sng先端側径 = stu長さ寸法軸径.sng根元側径 Then
					sngゴム中 = sng基点Y + stu長さ寸法軸径.sng先端側径
					sng角度でX = 0
				Else
					dbl角度 = (stu長さ寸法軸径.sng根元側径 - stu長さ寸法軸径.sng先端側径) / stu長さ寸法軸径.sng長さ
					sng作業値 = Math.Abs(sng引出線の縦位置 - sng前一軸端面)
					sngゴム中 = sng基点Y + stu長さ寸法軸径.sng先端側径 + sng作業値 * dbl角度
					sng角度でX = 角度算出(stu長さ寸法軸径.sng根元側径, stu長さ寸法軸径.sng長さ, stu長さ寸法軸径.sng先端側径, 0) * (180 / gconPi)
					If stu長さ寸法軸径.sng先端側径 > stu長さ寸法軸径.sng根元側径 Then
						sng角度でX = sng角度でX - 360
					End If
					sng角度でX = ii * sng角度でX
				End If

				stu仕上.byt記号数 = stu長さ寸法軸径.byt径_記号数
				stu仕上.byt表記 = stu長さ寸法軸径.byt径_表記
				stu仕上.sng粗さ = stu長さ寸法軸径.sng径_粗さ
				stu仕上.byt筋目方向 = stu長さ寸法軸径.byt径_筋目方向
				stu仕上.bln削り代出力 = stu長さ寸法軸径.bln径_削り代出力
				stu仕上.byt上パラメータ = stu長さ寸法軸径.byt径_上パラメータ
				stu仕上.sng上数値 = stu長さ寸法軸径.sng径_上数値
				stu仕上.str上記述 = stu長さ寸法軸径.str径_上記述
				stu仕上.byt下パラメータ = stu長さ寸法軸径.byt径_下パラメータ
				stu仕上.sng下数値 = stu長さ寸法軸径.sng径_下数値
				stu仕上.str下記述 = stu長さ寸法軸径.str径_下記述

				' The option selects the symbol standard; the JIS01 routine takes an extra False
				' argument.
				Select Case gstuオプション.byt図面内仕上記号
					Case gcon図面内仕上記号_JIS70
						仕上記号JIS70出力(LthWnd, sng引出線の縦位置, sngゴム中, byt記号ケース, stu仕上, sng角度でX)
					Case gcon図面内仕上記号_JIS94
						仕上記号JIS94出力(LthWnd, sng引出線の縦位置, sngゴム中, byt記号ケース, stu仕上, sng角度でX)
					Case Else
						仕上記号JIS01出力(LthWnd, sng引出線の縦位置, sngゴム中, byt記号ケース, stu仕上, False, sng角度でX)
				End Select

			End If

			' Chamfer labels need their own text style and dimension settings. These are switched
			' once, covering either corner.
			If stu長さ寸法軸径.byt先端角処理 > 0 Or stu長さ寸法軸径.byt根元角処理 > 0 Then

				If byt文字スタイル <> gconスタイル_面取り寸法 Then
					bln処理継続 = 文字スタイル設定(LthWnd, gconスタイル_面取り寸法)
					If bln処理継続 = False Then
						preView.Close()
						Return False
					End If
					byt文字スタイル = gconスタイル_面取り寸法
				End If

				If byt引出線設定 <> 設定出力寸法_面取り Then
					bln処理継続 = 設定出力_寸法(LthWnd, stu面取り寸法, 設定出力寸法_面取り)
					If bln処理継続 = False Then
						preView.Close()
						Return False
					End If
					byt引出線設定 = 設定出力寸法_面取り
				End If
			End If

			' Tip corner: the label is C or R followed by the size in general format, for example
			' C2.
			If stu長さ寸法軸径.byt先端角処理 > 0 Then
				If stu長さ寸法軸径.byt先端角処理 = gcon角処理_C面 Then
					str面取り = "C"
				Else
					str面取り = "R"
				End If

				str面取り = str面取り & Format(stu長さ寸法軸径.sng先端角の大きさ, "")

				sng面取り文字幅 = 文字幅計算(gconスタイル_面取り寸法, stu面取り寸法.sng文字サイズ, str面取り)

				' Both compared values are 45° projections: the text start distance, and the bend
				' distance corrected by the stored relative X. When the text distance wins, the
				' leader length is adjusted by X × √2, the diagonal of the relative offset;
				' otherwise the bend distance is used.
				sng引出線位相 = (sng面取寸法位置 + stu面取り寸法.sng文字オフセット) * 0.7071
				sng引出線折点位相 = sng面取寸法終了点 * 0.7071

				If stu長さ寸法軸径.bln先端引出し向き Then
					sng引出線折点位相 = sng引出線折点位相 + stu長さ寸法軸径.sng先端寸法相対X
				Else
					sng引出線折点位相 = sng引出線折点位相 - stu長さ寸法軸径.sng先端寸法相対X
				End If

				If sng引出線位相 > sng引出線折点位相 Then
					If stu長さ寸法軸径.bln先端引出し向き Then
						sng文字幅仮 = sng面取寸法位置 + stu面取り寸法.sng文字オフセット - Math.Sqrt(stu長さ寸法軸径.sng先端寸法相対X ^ 2 * 2)
					Else
						sng文字幅仮 = sng面取寸法位置 + stu面取り寸法.sng文字オフセット + Math.Sqrt(stu長さ寸法軸径.sng先端寸法相対X ^ 2 * 2)
					End If
				Else
					sng文字幅仮 = sng面取寸法終了点
				End If

				' Leader length plus text width, projected at 45°, gives equal X and Y runs from
				' the corner point. That point is offset from the tip face and tip edge by the
				' stored relative X and Y.
				sng文字幅仮 = (sng文字幅仮 + sng面取り文字幅) * 0.7071
				sng引出線原点横 = sng前一軸端面 + ii * stu長さ寸法軸径.sng先端寸法相対X

				' bln先端引出し向き chooses the lower edge, with the leader going down and forward, or
				' the upper edge, with the leader going up and back.
				If stu長さ寸法軸径.bln先端引出し向き Then
					sng引出線原点縦 = sng基点Y - stu長さ寸法軸径.sng先端側径 - stu長さ寸法軸径.sng先端寸法相対Y
					sng文字幅横 = sng引出線原点横 + ii * sng文字幅仮
					sng文字幅縦 = sng引出線原点縦 - sng文字幅仮
				Else
					sng引出線原点縦 = sng基点Y + stu長さ寸法軸径.sng先端側径 + stu長さ寸法軸径.sng先端寸法相対Y
					sng文字幅横 = sng引出線原点横 - ii * sng文字幅仮
					sng文字幅縦 = sng引出線原点縦 + sng文字幅仮
				End If

				sng文字幅横2 = sng文字幅横 + ii * sng引出線折点位置
				sng文字幅縦2 = sng文字幅縦 + sng引出線折点位置

				ReDim str文字列(8)
				str文字列(0) = "_QLEADER" & vbCr
				str文字列(1) = sng引出線原点横.ToString("0.####")
				str文字列(2) = ","
				str文字列(3) = sng引出線原点縦.ToString("0.####")
				str文字列(4) = vbCr
				str文字列(5) = sng文字幅横.ToString("0.####")
				str文字列(6) = ","
				str文字列(7) = sng文字幅縦.ToString("0.####")
				' ESC ends QLEADER after its two points, so it draws only the leader line. The
				' label is placed separately with -MTEXT at the bend point.
				str文字列(8) = vbCr & Chr(27)
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)

				If bln左軸 Then
					sng角度でX = 45
				Else
					sng角度でX = -45
				End If

				' The text is rotated 45° one way or the other by drawing direction. It is
				' justified bottom right or bottom left depending on whether the leader side
				' matches that direction.
				If bln左軸 <> stu長さ寸法軸径.bln先端引出し向き Then
					str送信文字列 = "BR"
				Else
					str送信文字列 = "BL"
				End If

				ReDim str文字列(16)
				str文字列(0) = "-MTEXT" & vbCr
				str文字列(1) = sng文字幅横2.ToString("0.####")
				str文字列(2) = ","
				str文字列(3) = sng文字幅縦2.ToString("0.####")
				str文字列(4) = vbCr & "J" & vbCr
				str文字列(5) = str送信文字列
				str文字列(6) = vbCr & "R" & vbCr
				str文字列(7) = sng角度でX.ToString("0.####")
				str文字列(8) = vbCr & "H" & vbCr
				str文字列(9) = stu面取り寸法.sng文字サイズ.ToString("0.####")
				str文字列(10) = vbCr
				str文字列(11) = sng文字幅横2.ToString("0.####")
				str文字列(12) = ","
				str文字列(13) = sng文字幅縦2.ToString("0.####")
				str文字列(14) = vbCr
				str文字列(15) = str面取り
				str文字列(16) = vbCr & vbCr
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)
			End If

			' The root corner mirrors the tip corner. Its leader starts at the root face, on the
			' upper edge when bln根元引出し向き is True, and the rotation signs swap.
			If stu長さ寸法軸径.byt根元角処理 > 0 Then
				If stu長さ寸法軸径.byt根元角処理 = gcon角処理_C面 Then
					str面取り = "C"
				Else
					str面取り = "R"
				End If

				str面取り = str面取り & Format(stu長さ寸法軸径.sng根元角の大きさ, "")

				sng面取り文字幅 = 文字幅計算(gconスタイル_面取り寸法, stu面取り寸法.sng文字サイズ, str面取り)

				sng引出線位相 = (sng面取寸法位置 + stu面取り寸法.sng文字オフセット) * 0.7071
				sng引出線折点位相 = sng面取寸法終了点 * 0.7071

				If stu長さ寸法軸径.bln根元引出し向き Then
					sng引出線折点位相 = sng引出線折点位相 + stu長さ寸法軸径.sng根元寸法相対X
				Else
					sng引出線折点位相 = sng引出線折点位相 - stu長さ寸法軸径.sng根元寸法相対X
				End If

				If sng引出線位相 > sng引出線折点位相 Then
					If stu長さ寸法軸径.bln根元引出し向き Then
						sng文字幅仮 = sng面取寸法位置 + stu面取り寸法.sng文字オフセット + Math.Sqrt(stu長さ寸法軸径.sng根元寸法相対X ^ 2 * 2)
					Else
						sng文字幅仮 = sng面取寸法位置 + stu面取り寸法.sng文字オフセット - Math.Sqrt(stu長さ寸法軸径.sng根元寸法相対X ^ 2 * 2)
					End If
				Else
					sng文字幅仮 = sng面取寸法終了点
				End If

				sng文字幅仮 = (sng文字幅仮 + sng面取り文字幅) * 0.7071
				sng引出線原点横 = sng軸端面横 + ii * stu長さ寸法軸径.sng根元寸法相対X

				If stu長さ寸法軸径.bln根元引出し向き Then
					sng文字幅横 = sng引出線原点横 + ii * sng文字幅仮
					sng引出線原点縦 = sng基点Y + stu長さ寸法軸径.sng根元側径 + stu長さ寸法軸径.sng根元寸法相対Y
					sng文字幅縦 = sng引出線原点縦 + sng文字幅仮
				Else
					sng文字幅横 = sng引出線原点横 - ii * sng文字幅仮
					sng引出線原点縦 = sng基点Y - stu長さ寸法軸径.sng根元側径 - stu長さ寸法軸径.sng根元寸法相対Y
					sng文字幅縦 = sng引出線原点縦 - sng文字幅仮
				End If

				sng文字幅横2 = sng文字幅横 - ii * sng引出線折点位置
				sng文字幅縦2 = sng文字幅縦 + sng引出線折点位置

				ReDim str文字列(8)
				str文字列(0) = "_QLEADER" & vbCr
				str文字列(1) = sng引出線原点横.ToString("0.####")
				str文字列(2) = ","
				str文字列(3) = sng引出線原点縦.ToString("0.####")
				str文字列(4) = vbCr
				str文字列(5) = sng文字幅横.ToString("0.####")
				str文字列(6) = ","
				str文字列(7) = sng文字幅縦.ToString("0.####")
				str文字列(8) = vbCr & Chr(27)
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)

				If bln左軸 Then
					sng角度でX = -45
				Else
					sng角度でX = 45
				End If

				If bln左軸 <> stu長さ寸法軸径.bln根元引出し向き Then
					str送信文字列 = "BR"
				Else
					str送信文字列 = "BL"
				End If

				ReDim str文字列(16)
				str文字列(0) = "-MTEXT" & vbCr
				str文字列(1) = sng文字幅横2.ToString("0.####")
				str文字列(2) = ","
				str文字列(3) = sng文字幅縦2.ToString("0.####")
				str文字列(4) = vbCr & "J" & vbCr
				str文字列(5) = str送信文字列
				str文字列(6) = vbCr & "R" & vbCr
				str文字列(7) = sng角度でX.ToString("0.####")
				str文字列(8) = vbCr & "H" & vbCr
				str文字列(9) = stu面取り寸法.sng文字サイズ.ToString("0.####")
				str文字列(10) = vbCr
				str文字列(11) = sng文字幅横2.ToString("0.####")
				str文字列(12) = ","
				str文字列(13) = sng文字幅縦2.ToString("0.####")
				str文字列(14) = vbCr
				str文字列(15) = str面取り
				str文字列(16) = vbCr & vbCr
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)
			End If

			' Advance the window: the root face becomes the next tip face, and the real length
			' grows by this section.
			sng前一軸端面 = sng軸端面横
			sng現在の距離 = sng現在の距離 + stu長さ寸法軸径.sng長さ

			' Stop after the last row or, for a shaft, once past the centre. And binds tighter
			' than Or, so the shaft test is grouped on its own.
			If lng軸径のカウント > dv軸径.Count - 1 Or stu軸チェック.blnシャフト And sng現在の距離 > stu軸チェック.sng全長 * 0.5 Then
				Exit Do
			End If

			' Copies current into previous and next into current, field by field, then loads the
			' following row into the next slot. Past the last row, the next slot gets an empty
			' record instead.
			stu旧長さ寸法軸径.lng番号 = stu長さ寸法軸径.lng番号
			stu旧長さ寸法軸径.sng先端側径 = stu長さ寸法軸径.sng先端側径
			stu旧長さ寸法軸径.sng根元側径 = stu長さ寸法軸径.sng根元側径
			stu旧長さ寸法軸径.sng長さ = stu長さ寸法軸径.sng長さ
			stu旧長さ寸法軸径.byt先端角処理 = stu長さ寸法軸径.byt先端角処理
			stu旧長さ寸法軸径.sng先端角の大きさ = stu長さ寸法軸径.sng先端角の大きさ
			stu旧長さ寸法軸径.byt根元角処理 = stu長さ寸法軸径.byt根元角処理
			stu旧長さ寸法軸径.sng根元角の大きさ = stu長さ寸法軸径.sng根元角の大きさ
			stu旧長さ寸法軸径.bln先端引出し向き = stu長さ寸法軸径.bln先端引出し向き
			stu旧長さ寸法軸径.bln根元引出し向き = stu長さ寸法軸径.bln根元引出し向き
			stu旧長さ寸法軸径.sng先端寸法相対X = stu長さ寸法軸径.sng先端寸法相対X
			stu旧長さ寸法軸径.sng先端寸法相対Y = stu長さ寸法軸径.sng先端寸法相対Y
			stu旧長さ寸法軸径.sng根元寸法相対X = stu長さ寸法軸径.sng根元寸法相対X
			stu旧長さ寸法軸径.sng根元寸法相対Y = stu長さ寸法軸径.sng根元寸法相対Y
			stu旧長さ寸法軸径.bln径_仕上使用 = stu長さ寸法軸径.bln径_仕上使用
			stu旧長さ寸法軸径.byt径_記号数 = stu長さ寸法軸径.byt径_記号数
			stu旧長さ寸法軸径.byt径_表記 = stu長さ寸法軸径.byt径_表記
			stu旧長さ寸法軸径.sng径_粗さ = stu長さ寸法軸径.sng径_粗さ
			stu旧長さ寸法軸径.byt径_筋目方向 = stu長さ寸法軸径.byt径_筋目方向
			stu旧長さ寸法軸径.bln径_削り代出力 = stu長さ寸法軸径.bln径_削り代出力
			stu旧長さ寸法軸径.byt径_上パラメータ = stu長さ寸法軸径.byt径_上パラメータ
			stu旧長さ寸法軸径.sng径_上数値 = stu長さ寸法軸径.sng径_上数値
			stu旧長さ寸法軸径.str径_上記述 = stu長さ寸法軸径.str径_上記述
			stu旧長さ寸法軸径.byt径_下パラメータ = stu長さ寸法軸径.byt径_下パラメータ
			stu旧長さ寸法軸径.sng径_下数値 = stu長さ寸法軸径.sng径_下数値
			stu旧長さ寸法軸径.str径_下記述 = stu長さ寸法軸径.str径_下記述
			stu旧長さ寸法軸径.str径寸法_前文字 = stu長さ寸法軸径.str径寸法_前文字
			stu旧長さ寸法軸径.str径寸法_後文字 = stu長さ寸法軸径.str径寸法_後文字
			stu旧長さ寸法軸径.byt径寸法_公差 = stu長さ寸法軸径.byt径寸法_公差
			stu旧長さ寸法軸径.sng径寸法_上数値 = stu長さ寸法軸径.sng径寸法_上数値
			stu旧長さ寸法軸径.sng径寸法_下数値 = stu長さ寸法軸径.sng径寸法_下数値
			stu旧長さ寸法軸径.str径寸法_中文字 = stu長さ寸法軸径.str径寸法_中文字
			stu旧長さ寸法軸径.str長さ寸法_前文字 = stu長さ寸法軸径.str長さ寸法_前文字
			stu旧長さ寸法軸径.str長さ寸法_後文字 = stu長さ寸法軸径.str長さ寸法_後文字
			stu旧長さ寸法軸径.byt長さ寸法_公差 = stu長さ寸法軸径.byt長さ寸法_公差
			stu旧長さ寸法軸径.sng長さ寸法_上数値 = stu長さ寸法軸径.sng長さ寸法_上数値
			stu旧長さ寸法軸径.sng長さ寸法_下数値 = stu長さ寸法軸径.sng長さ寸法_下数値
			stu旧長さ寸法軸径.str長さ寸法_中文字 = stu長さ寸法軸径.str長さ寸法_中文字

			stu長さ寸法軸径.lng番号 = stu根元側軸径.lng番号
			stu長さ寸法軸径.sng先端側径 = stu根元側軸径.sng先端側径
			stu長さ寸法軸径.sng根元側径 = stu根元側軸径.sng根元側径
			stu長さ寸法軸径.sng長さ = stu根元側軸径.sng長さ
			stu長さ寸法軸径.byt先端角処理 = stu根元側軸径.byt先端角処理
			stu長さ寸法軸径.sng先端角の大きさ = stu根元側軸径.sng先端角の大きさ
			stu長さ寸法軸径.byt根元角処理 = stu根元側軸径.byt根元角処理
			stu長さ寸法軸径.sng根元角の大きさ = stu根元側軸径.sng根元角の大きさ
			stu長さ寸法軸径.bln先端引出し向き = stu根元側軸径.bln先端引出し向き
			stu長さ寸法軸径.bln根元引出し向き = stu根元側軸径.bln根元引出し向き
			stu長さ寸法軸径.sng先端寸法相対X = stu根元側軸径.sng先端寸法相対X
			stu長さ寸法軸径.sng先端寸法相対Y = stu根元側軸径.sng先端寸法相対Y
			stu長さ寸法軸径.sng根元寸法相対X = stu根元側軸径.sng根元寸法相対X
			stu長さ寸法軸径.sng根元寸法相対Y = stu根元側軸径.sng根元寸法相対Y
			stu長さ寸法軸径.bln径_仕上使用 = stu根元側軸径.bln径_仕上使用
			stu長さ寸法軸径.byt径_記号数 = stu根元側軸径.byt径_記号数
			stu長さ寸法軸径.byt径_表記 = stu根元側軸径.byt径_表記
			stu長さ寸法軸径.sng径_粗さ = stu根元側軸径.sng径_粗さ
			stu長さ寸法軸径.byt径_筋目方向 = stu根元側軸径.byt径_筋目方向
			stu長さ寸法軸径.bln径_削り代出力 = stu根元側軸径.bln径_削り代出力
			stu長さ寸法軸径.byt径_上パラメータ = stu根元側軸径.byt径_上パラメータ
			stu長さ寸法軸径.sng径_上数値 = stu根元側軸径.sng径_上数値
			stu長さ寸法軸径.str径_上記述 = stu根元側軸径.str径_上記述
			stu長さ寸法軸径.byt径_下パラメータ = stu根元側軸径.byt径_下パラメータ
			stu長さ寸法軸径.sng径_下数値 = stu根元側軸径.sng径_下数値
			stu長さ寸法軸径.str径_下記述 = stu根元側軸径.str径_下記述
			stu長さ寸法軸径.str径寸法_前文字 = stu根元側軸径.str径寸法_前文字
			stu長さ寸法軸径.str径寸法_後文字 = stu根元側軸径.str径寸法_後文字
			stu長さ寸法軸径.byt径寸法_公差 = stu根元側軸径.byt径寸法_公差
			stu長さ寸法軸径.sng径寸法_上数値 = stu根元側軸径.sng径寸法_上数値
			stu長さ寸法軸径.sng径寸法_下数値 = stu根元側軸径.sng径寸法_下数値
			stu長さ寸法軸径.str径寸法_中文字 = stu根元側軸径.str径寸法_中文字
			stu長さ寸法軸径.str長さ寸法_前文字 = stu根元側軸径.str長さ寸法_前文字
			stu長さ寸法軸径.str長さ寸法_後文字 = stu根元側軸径.str長さ寸法_後文字
			stu長さ寸法軸径.byt長さ寸法_公差 = stu根元側軸径.byt長さ寸法_公差
			stu長さ寸法軸径.sng長さ寸法_上数値 = stu根元側軸径.sng長さ寸法_上数値
			stu長さ寸法軸径.sng長さ寸法_下数値 = stu根元側軸径.sng長さ寸法_下数値
			stu長さ寸法軸径.str長さ寸法_中文字 = stu根元側軸径.str長さ寸法_中文字

			lng軸径のカウント = lng軸径のカウント + 1

			If lng軸径のカウント > dv軸径.Count - 1 Then
				stu根元側軸径.lng番号 = 0
				stu根元側軸径.sng先端側径 = 0
				stu根元側軸径.sng根元側径 = 0
				stu根元側軸径.sng長さ = 0
				stu根元側軸径.byt先端角処理 = gcon角処理_無し
				stu根元側軸径.sng先端角の大きさ = 0
				stu根元側軸径.byt根元角処理 = gcon角処理_無し
				stu根元側軸径.sng根元角の大きさ = 0
				stu根元側軸径.bln先端引出し向き = False
				stu根元側軸径.bln根元引出し向き = True
				stu根元側軸径.sng先端寸法相対X = 0
				stu根元側軸径.sng先端寸法相対Y = 0
				stu根元側軸径.sng根元寸法相対X = 0
				stu根元側軸径.sng根元寸法相対Y = 0
				stu根元側軸径.bln径_仕上使用 = False
				stu根元側軸径.byt径_記号数 = 1
				stu根元側軸径.byt径_表記 = 0
				stu根元側軸径.sng径_粗さ = 0.1
				stu根元側軸径.byt径_筋目方向 = 0
				stu根元側軸径.bln径_削り代出力 = False
				stu根元側軸径.byt径_上パラメータ = 1
				stu根元側軸径.sng径_上数値 = 1.6
				stu根元側軸径.str径_上記述 = ""
				stu根元側軸径.byt径_下パラメータ = 0
				stu根元側軸径.sng径_下数値 = 0.2
				stu根元側軸径.str径_下記述 = ""
				stu根元側軸径.str径寸法_前文字 = ""
				stu根元側軸径.str径寸法_中文字 = ""
				stu根元側軸径.str径寸法_後文字 = ""
				stu根元側軸径.byt径寸法_公差 = gcon上下公差_無し
				stu根元側軸径.sng径寸法_上数値 = 0
				stu根元側軸径.sng径寸法_下数値 = 0
				stu根元側軸径.str長さ寸法_前文字 = ""
				stu根元側軸径.str長さ寸法_中文字 = ""
				stu根元側軸径.str長さ寸法_後文字 = ""
				stu根元側軸径.byt長さ寸法_公差 = gcon上下公差_無し
				stu根元側軸径.sng長さ寸法_上数値 = 0
				stu根元側軸径.sng長さ寸法_下数値 = 0
			Else
				dr行 = dv軸径(lng軸径のカウント)
				With stu根元側軸径
					.lng番号 = dr行("番号")
					.sng先端側径 = dr行("先端側径")
					.sng根元側径 = dr行("根元側径")
					.sng長さ = dr行("長さ")
					.byt先端角処理 = dr行("先端角処理")
					.sng先端角の大きさ = dr行("先端角の大きさ")
					.byt根元角処理 = dr行("根元角処理")
					.sng根元角の大きさ = dr行("根元角の大きさ")
					.bln先端引出し向き = dr行("先端引出し向き")
					.bln根元引出し向き = dr行("根元引出し向き")
					.sng先端寸法相対X = dr行("先端寸法相対X")
					.sng先端寸法相対Y = dr行("先端寸法相対Y")
					.sng根元寸法相対X = dr行("根元寸法相対X")
					.sng根元寸法相対Y = dr行("根元寸法相対Y")
					.bln径_仕上使用 = dr行("径_仕上げ使用")
					.byt径_記号数 = dr行("径_記号数")
					.byt径_表記 = dr行("径_表記")
					.sng径_粗さ = dr行("径_粗さ")
					.byt径_筋目方向 = dr行("径_筋目方向")
					.bln径_削り代出力 = dr行("径_削り代出力")
					.byt径_上パラメータ = dr行("径_上パラメータ")
					.sng径_上数値 = dr行("径_上数値")
					.str径_上記述 = IIf(IsDBNull(dr行("径_上記述")), "", dr行("径_上記述"))
					.byt径_下パラメータ = dr行("径_下パラメータ")
					.sng径_下数値 = dr行("径_下数値")
					.str径_下記述 = IIf(IsDBNull(dr行("径_下記述")), "", dr行("径_下記述"))
					.str径寸法_前文字 = IIf(IsDBNull(dr行("径寸法_前文字")), "", dr行("径寸法_前文字"))
					.str径寸法_中文字 = IIf(IsDBNull(dr行("径寸法_中文字")), "", dr行("径寸法_中文字"))
					.str径寸法_後文字 = IIf(IsDBNull(dr行("径寸法_後文字")), "", dr行("径寸法_後文字"))
					.byt径寸法_公差 = dr行("径寸法_公差")
					.sng径寸法_上数値 = dr行("径寸法_上数値")
					.sng径寸法_下数値 = dr行("径寸法_下数値")
					.str長さ寸法_前文字 = IIf(IsDBNull(dr行("長さ寸法_前文字")), "", dr行("長さ寸法_前文字"))
					.str長さ寸法_中文字 = IIf(IsDBNull(dr行("長さ寸法_中文字")), "", dr行("長さ寸法_中文字"))
					.str長さ寸法_後文字 = IIf(IsDBNull(dr行("長さ寸法_後文字")), "", dr行("長さ寸法_後文字"))
					.byt長さ寸法_公差 = dr行("長さ寸法_公差")
					.sng長さ寸法_上数値 = dr行("長さ寸法_上数値")
					.sng長さ寸法_下数値 = dr行("長さ寸法_下数値")

					If .sng先端角の大きさ = 0 Then .byt先端角処理 = gcon角処理_無し
					If .sng根元角の大きさ = 0 Then .byt根元角処理 = gcon角処理_無し
				End With
			End If

			' SleepWait with 0, followed by the input check, gives the interface a chance to
			' respond and accept cancel between sections.
			int待ち = 0
			basWinAPI.SleepWait(int待ち)

			If GetInputState() <> 0 Then Application.DoEvents()
			If gblnキャンセル Then
				preView.Close()
				Return False
			End If

		Loop

		' After the loop, dimension style and settings are restored. DIMPOST is set back to plain
		' <>, so totals carry no section prefix or suffix.
		If byt文字スタイル <> gconスタイル_寸法 Then
			bln処理継続 = 文字スタイル設定(LthWnd, gconスタイル_寸法)
			If bln処理継続 = False Then
				preView.Close()
				Return False
			End If
			byt文字スタイル = gconスタイル_寸法
		End If

		If byt引出線設定 <> 設定出力寸法_寸法 Then
			bln処理継続 = 設定出力_寸法(LthWnd, stu寸法, 設定出力寸法_寸法)
			If bln処理継続 = False Then
				preView.Close()
				Return False
			End If
			byt引出線設定 = 設定出力寸法_寸法
		End If

		str送信文字列 = "_DIMPOST" & vbCr & "<>" & vbCr
		MSG送信(LthWnd, str送信文字列)

		' Overall length dimension, drawn when there is more than one section and the part is
		' neither integral nor suppressed. A shaft measures only to its centre, less half the
		' break when shortened.
		If dv軸径.Count > 1 And Not stu軸チェック.bln一体成型 And Not stu軸チェック.bln下小計寸法無し Then
			If stu軸チェック.blnシャフト Then
				sng軸端面横 = sng基点X + ii * stu軸チェック.sng全長 * 0.5
				If stu軸チェック.bln短縮表示 Then
					sng軸端面横 = sng軸端面横 - ii * sng短縮幅 * 0.5
				End If
			ElseIf stu軸チェック.blnシャフト And stu軸チェック.bln短縮表示 Then
				sng軸端面横 = sng基点X + ii * (stu軸チェック.sng全長 - sng短縮幅)
			Else
				sng軸端面横 = sng基点X + ii * stu軸チェック.sng全長
			End If

			' Attached output draws it below the axis on the lower subtotal row, using the
			' caller's diameters halved. It reaches roll or rubber radius when the fit-out equals
			' the full length. Otherwise it goes above, one row past the length row, taller if any
			' length had a stacked tolerance.
			If stu軸チェック.bln付属出力 Then
				sng軸縦左上 = sng基点Y - stu軸チェック.sng長さ寸法用最先端径 * 0.5
				If bln一軸端面使用 Then
					If stu軸チェック.bytゴム巻位置 > 0 Then
						sng軸縦右上 = sng基点Y - stu軸チェック.sngゴム巻径 * 0.5
					Else
						sng軸縦右上 = sng基点Y - stu軸チェック.sngロール外径 * 0.5
					End If
				Else
					sng軸縦右上 = sng基点Y - stu軸チェック.sng長さ寸法用最根元径 * 0.5
					If stu軸チェック.sngハメ外長 = stu軸チェック.sng全長 Then
						If stu軸チェック.bytゴム巻位置 = 1 Then
							sngハメ外長寸法用最大径 = sng基点Y - stu軸チェック.sngゴム巻径 * 0.5
						Else
							sngハメ外長寸法用最大径 = sng基点Y - stu軸チェック.sngロール外径 * 0.5
						End If
						If sng軸縦右上 > sngハメ外長寸法用最大径 Then
							sng軸縦右上 = sngハメ外長寸法用最大径
						End If
					End If
				End If
				sng長点位置 = sng下小計寸法位置
			Else
				sng軸縦左上 = sng基点Y + dv軸径(0)("先端側径")
				sng軸縦右上 = sng基点Y + dv軸径(dv軸径.Count - 1)("根元側径")
				sng長点位置 = sng上寸法位置
				If bln長さ寸法公差有り Then
					sng長点位置 = sng長点位置 + sng間隔 + sng引出線終了点
				Else
					sng長点位置 = sng長点位置 + sng間隔 + sng引出線位置
				End If
			End If

			ReDim str文字列(8)
			str文字列(0) = "_DIMLINEAR" & vbCr
			str文字列(1) = sng基点X.ToString("0.####")
			str文字列(2) = ","
			str文字列(3) = sng軸縦左上.ToString("0.####")
			str文字列(4) = vbCr
			str文字列(5) = sng軸端面横.ToString("0.####")
			str文字列(6) = ","
			str文字列(7) = sng軸縦右上.ToString("0.####")
			str文字列(8) = vbCr & "H" & vbCr
			str送信文字列 = String.Concat(str文字列)

			' Shortened shaft totals show the real full length as text.
			If stu軸チェック.blnシャフト And stu軸チェック.bln短縮表示 Then
				str送信文字列 = str送信文字列 & "T" & vbCr & stu軸チェック.sng全長.ToString("0.####") & vbCr
			End If

			ReDim str文字列(4)
			str文字列(0) = str送信文字列
			str文字列(1) = sng基点X.ToString("0.####")
			str文字列(2) = ","
			str文字列(3) = sng長点位置.ToString("0.####")
			str文字列(4) = vbCr
			str送信文字列 = String.Concat(str文字列)
			MSG送信(LthWnd, str送信文字列)
		End If

		' Restores the second extension line, second arrow block, separate-arrow setting and
		' justification changed for the cut section.
		If bln一軸端面使用 Then
			MSG送信(LthWnd, "_DIMSE2" & vbCr & "OF" & vbCr)
			MSG送信(LthWnd, "_DIMBLK2" & vbCr & gstr矢印出力(stu寸法.byt矢印種類) & vbCr)
			MSG送信(LthWnd, "_DIMSAH" & vbCr & "OF" & vbCr)
			MSG送信(LthWnd, "_DIMJUST" & vbCr & "0" & vbCr)
		End If

		' Attached fit-out subtotal from the tip to the fit-out position, or to the collar start
		' when a collar fits. Its far extension uses the rubber, roll, flange-face or collar
		' radius. A positive position puts it on the upper subtotal row, a negative one on the
		' lower row.
		If stu軸チェック.bln付属出力 And Not stu軸チェック.bln上小計寸法無し And sngハメ外長位置 <> 0 Then
			sng文字幅横 = sng基点X + ii * sngハメ外長位置
			sng引出線原点縦 = dv軸径(0)("先端側径")

			If stu軸チェック.blnフランジ有り Then
				If stu軸チェック.blnフランジ鍔有り And stu軸チェック.bytゴム巻位置 = 2 Or Not stu軸チェック.blnフランジ鍔有り And stu軸チェック.bytゴム巻位置 = 1 Then
					sng文字幅縦 = stu軸チェック.sngゴム巻径 * 0.5
				Else
					sng文字幅縦 = stu軸チェック.sngロール外径 * 0.5
				End If
				If sng文字幅縦 < stu軸チェック.sngフランジ端面軸径 * 0.5 Then
					sng文字幅縦 = stu軸チェック.sngフランジ端面軸径 * 0.5
				End If
			Else
				sng文字幅縦 = stu軸チェック.sngハメ軸径 * 0.5
				If stu軸チェック.bln鍔適合 And stu軸チェック.bytゴム巻位置 = 2 Or Not stu軸チェック.bln鍔適合 And stu軸チェック.bytゴム巻位置 = 1 Then
					sngゴム中 = stu軸チェック.sngゴム巻径 * 0.5
				Else
					sngゴム中 = stu軸チェック.sngロール外径 * 0.5
				End If
				If stu軸チェック.bln鍔適合 Then
					sng文字幅横 = sng文字幅横 - ii * stu軸チェック.sng鍔長さ
					If sngゴム中 < stu軸チェック.sng鍔径 * 0.5 Then
						sngゴム中 = stu軸チェック.sng鍔径 * 0.5
					End If
				End If
				If sng文字幅縦 < sngゴム中 Then
					sng文字幅縦 = sngゴム中
				End If
			End If

			If sngハメ外長位置 > 0 Then
				sng引出線原点縦 = sng基点Y + sng引出線原点縦
				sng文字幅縦 = sng基点Y + sng文字幅縦
				sng長点位置 = sng基点Y + stu軸チェック.sng上小計寸法位置
			Else
				sng引出線原点縦 = sng基点Y - sng引出線原点縦
				sng文字幅縦 = sng基点Y - sng文字幅縦
				sng長点位置 = sng下小計寸法位置
			End If

			ReDim str文字列(12)
			str文字列(0) = "_DIMLINEAR" & vbCr
			str文字列(1) = sng基点X.ToString("0.####")
			str文字列(2) = ","
			str文字列(3) = sng引出線原点縦.ToString("0.####")
			str文字列(4) = vbCr
			str文字列(5) = sng文字幅横.ToString("0.####")
			str文字列(6) = ","
			str文字列(7) = sng文字幅縦.ToString("0.####")
			str文字列(8) = vbCr & "H" & vbCr
			str文字列(9) = sng基点X.ToString("0.####")
			str文字列(10) = ","
			str文字列(11) = sng長点位置.ToString("0.####")
			str文字列(12) = vbCr
			str送信文字列 = String.Concat(str文字列)
			MSG送信(LthWnd, str送信文字列)
		End If

		' A shaft whose reverse end face differs from its length gets a subtotal from the far end
		' to that face. Both ends shift by the break width when shortened.
		If stu軸チェック.blnシャフト And sngシャフト逆端面 <> stu軸チェック.sng全長 Then
			sng引出線原点横 = sng基点X + ii * stu軸チェック.sng全長
			sng文字幅横 = sng基点X + ii * sngシャフト逆端面

			If stu軸チェック.bln短縮表示 Then
				sng引出線原点横 = sng引出線原点横 - ii * sng短縮幅
				sng文字幅横 = sng文字幅横 - ii * sng短縮幅
			End If

			sng引出線原点縦 = dv軸径(dv軸径.Count - 1)("根元側径")

			If stu軸チェック.blnフランジ有り Then
				If stu軸チェック.blnフランジ鍔有り And stu軸チェック.bytゴム巻位置 = 2 Or Not stu軸チェック.blnフランジ鍔有り And stu軸チェック.bytゴム巻位置 = 1 Then
					sng文字幅縦 = stu軸チェック.sngゴム巻径 * 0.5
				Else
					sng文字幅縦 = stu軸チェック.sngロール外径 * 0.5
				End If
				If sng文字幅縦 < stu軸チェック.sngフランジ端面軸径 * 0.5 Then
					sng文字幅縦 = stu軸チェック.sngフランジ端面軸径 * 0.5
				End If
			Else
				If stu軸チェック.bln鍔適合 And stu軸チェック.bytゴム巻位置 = 2 Or Not stu軸チェック.bln鍔適合 And stu軸チェック.bytゴム巻位置 = 1 Then
					sng文字幅縦 = stu軸チェック.sngゴム巻径 * 0.5
				Else
					sng文字幅縦 = stu軸チェック.sngロール外径 * 0.5
				End If
				If stu軸チェック.bln鍔適合 Then
					sng文字幅横 = sng文字幅横 - ii * stu軸チェック.sng鍔長さ
					If sng文字幅縦 < stu軸チェック.sng鍔径 * 0.5 Then
						sng文字幅縦 = stu軸チェック.sng鍔径 * 0.5
					End If
				End If
			End If

			If sngシャフト逆端面 < stu軸チェック.sng全長 Then
				sng引出線原点縦 = sng基点Y + sng引出線原点縦
				sng文字幅縦 = sng基点Y + sng文字幅縦
				sng長点位置 = sng基点Y + stu軸チェック.sng上小計寸法位置
			Else
				sng引出線原点縦 = sng基点Y - sng引出線原点縦
				sng文字幅縦 = sng基点Y - sng文字幅縦
				sng長点位置 = sng下小計寸法位置
			End If

			ReDim str文字列(12)
			str文字列(0) = "_DIMLINEAR" & vbCr
			str文字列(1) = sng引出線原点横.ToString("0.####")
			str文字列(2) = ","
			str文字列(3) = sng引出線原点縦.ToString("0.####")
			str文字列(4) = vbCr
			str文字列(5) = sng文字幅横.ToString("0.####")
			str文字列(6) = ","
			str文字列(7) = sng文字幅縦.ToString("0.####")
			str文字列(8) = vbCr & "H" & vbCr
			str文字列(9) = sng基点X.ToString("0.####")
			str文字列(10) = ","
			str文字列(11) = sng長点位置.ToString("0.####")
			str文字列(12) = vbCr
			str送信文字列 = String.Concat(str文字列)
			MSG送信(LthWnd, str送信文字列)
		End If

		' End hole and bore length dimensions use the lower row computed earlier.
		sng長点位置 = sng下寸法位置

		' End hole at the tip: a diameter dimension at the tip face and an optional length
		' dimension from the hole bottom.
		If bln先端穴径 Then

			sng軸端面横 = sng基点X + ii * sng先端穴長さ

			' sng先端穴径 is a full diameter, halved here, unlike the section values, which are added
			' unchanged.
			sng軸縦左上 = sng基点Y + sng先端穴径 * 0.5
			sng軸縦左下 = sng基点Y - sng先端穴径 * 0.5
			sng軸縦右下 = sng基点Y - sng先端穴径 * 0.5

			' When the end hole and a larger bore meet across the whole length, the far extension
			' starts at the bore edge instead of the hole edge.
			If bln中繰り径 AndAlso (sng先端穴長さ + sng中繰り長さ = stu軸チェック.sng全長 And sng先端穴径 < sng中繰り径) Then
				sng軸縦右下 = sng基点Y - sng中繰り径 * 0.5
			End If

			sng作業値 = 0

			' If the hole bottom lands exactly on a section end, the extension starts at the lower
			' shaft surface there. When the following section narrows, it uses that section's tip
			' instead.
			For lng軸径のカウント = 0 To dv軸径.Count - 1
				stu長さ寸法軸径.sng根元側径 = dv軸径(lng軸径のカウント)("根元側径")
				stu長さ寸法軸径.sng長さ = dv軸径(lng軸径のカウント)("長さ")

				sng作業値 = sng作業値 + stu長さ寸法軸径.sng長さ

				If sng先端穴長さ = sng作業値 Then
					sng真ゴム巻径 = sng基点Y - stu長さ寸法軸径.sng根元側径
					If sng真ゴム巻径 < sng軸縦右下 Then
						sng軸縦右下 = sng真ゴム巻径
					End If

					If lng軸径のカウント + 1 <= dv軸径.Count - 1 AndAlso dv軸径(lng軸径のカウント + 1)("根元側径") < dv軸径(lng軸径のカウント + 1)("先端側径") Then
						sng真ゴム巻径 = sng基点Y - dv軸径(lng軸径のカウント + 1)("先端側径")
						If sng軸縦右下 > sng真ゴム巻径 Then
							sng軸縦右下 = sng真ゴム巻径
						End If
					End If
				End If
			Next

			' Restores the current record to row 0's sizes, used for the length comparison and the
			' tip extension point below.
			stu長さ寸法軸径.sng先端側径 = dv軸径(0)("先端側径")
			stu長さ寸法軸径.sng根元側径 = dv軸径(0)("根元側径")
			stu長さ寸法軸径.sng長さ = dv軸径(0)("長さ")

			If stu先端穴径寸法用.byt公差 = gcon上下公差_上下 Then
				sng文字幅 = sng引出線終了点
			Else
				sng文字幅 = sng引出線位置
			End If
			' Text offset outside the tip, converted to X the same way as the section diameters.
			sng寸法縦 = -sng開始位置 - sng文字幅 * 0.5
			sng寸法縦 = sng基点X + ii * sng寸法縦 + sng文字幅 * 0.5

			寸法出力作成(stu先端穴径寸法用, stu寸法.sng文字サイズ尺度, str穴直径, str穴直径前, str穴直径後)

			ReDim str文字列(4)
			str文字列(0) = "_DIMPOST" & vbCr
			str文字列(1) = str穴直径
			str文字列(2) = "<>"
			str文字列(3) = str穴直径後
			str文字列(4) = vbCr
			str送信文字列 = String.Concat(str文字列)
			MSG送信(LthWnd, str送信文字列)

			ReDim str文字列(14)
			str文字列(0) = "_DIMLINEAR" & vbCr
			str文字列(1) = sng基点X.ToString("0.####")
			str文字列(2) = ","
			str文字列(3) = sng軸縦左下.ToString("0.####")
			str文字列(4) = vbCr
			str文字列(5) = sng基点X.ToString("0.####")
			str文字列(6) = ","
			str文字列(7) = sng軸縦左上.ToString("0.####")
			' V makes the dimension vertical, and T replaces its text with str穴直径前 from 寸法出力作成.
			str文字列(8) = vbCr & "V" & vbCr & "T" & vbCr
			str文字列(9) = str穴直径前
			str文字列(10) = vbCr
			str文字列(11) = sng寸法縦.ToString("0.####")
			str文字列(12) = ","
			str文字列(13) = sng軸縦左下.ToString("0.####")
			str文字列(14) = vbCr
			str送信文字列 = String.Concat(str文字列)
			MSG送信(LthWnd, str送信文字列)

			If stu軸チェック.bln先端穴長さ寸法 Then

				' When the hole is deeper than the first section, DIMSE1 and DIMSE2 are set OFF so
				' both extension lines are drawn.
				If sng先端穴長さ > stu長さ寸法軸径.sng長さ Then
					MSG送信(LthWnd, "_DIMSE1" & vbCr & "OF" & vbCr)
					MSG送信(LthWnd, "_DIMSE2" & vbCr & "OF" & vbCr)
				End If

				' The tip-side extension point is the lower surface of the first section.
				sng軸縦左下 = sng基点Y - stu長さ寸法軸径.sng先端側径

				寸法出力作成(stu先端穴長さ寸法用, stu寸法.sng文字サイズ尺度, str穴直径, str穴直径前, str穴直径後)

				ReDim str文字列(4)
				str文字列(0) = "_DIMPOST" & vbCr
				str文字列(1) = str穴直径
				str文字列(2) = "<>"
				str文字列(3) = str穴直径後
				str文字列(4) = vbCr
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)

				ReDim str文字列(14)
				str文字列(0) = "_DIMLINEAR" & vbCr
				str文字列(1) = sng軸端面横.ToString("0.####")
				str文字列(2) = ","
				str文字列(3) = sng軸縦右下.ToString("0.####")
				str文字列(4) = vbCr
				str文字列(5) = sng基点X.ToString("0.####")
				str文字列(6) = ","
				str文字列(7) = sng軸縦左下.ToString("0.####")
				str文字列(8) = vbCr & "H" & vbCr & "T" & vbCr
				str文字列(9) = str穴直径前
				str文字列(10) = vbCr
				str文字列(11) = sng基点X.ToString("0.####")
				str文字列(12) = ","
				str文字列(13) = sng長点位置.ToString("0.####")
				str文字列(14) = vbCr
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)
			End If

			If byt先端穴先角 > 0 Or byt先端穴奥角 > 0 Then

				If byt文字スタイル <> gconスタイル_面取り寸法 Then
					bln処理継続 = 文字スタイル設定(LthWnd, gconスタイル_面取り寸法)
					If bln処理継続 = False Then
						preView.Close()
						Return False
					End If
					byt文字スタイル = gconスタイル_面取り寸法
				End If

				If byt引出線設定 <> 設定出力寸法_面取り Then
					bln処理継続 = 設定出力_寸法(LthWnd, stu面取り寸法, 設定出力寸法_面取り)
					If bln処理継続 = False Then
						preView.Close()
						Return False
					End If
					byt引出線設定 = 設定出力寸法_面取り
				End If
			End If

			' Hole mouth corner: the leader point is inset by half the size for a chamfer, or by
			' size × (1 − 0.7071) for a round. C2 gives 1, and R2 about 0.586.
			If byt先端穴先角 > 0 Then
				If byt先端穴先角 = gcon角処理_C面 Then
					str面取り = "C"
					sng間隔l = sng先端穴先角 * 0.5
				Else
					str面取り = "R"
					sng間隔l = sng先端穴先角 - sng先端穴先角 * 0.7071
				End If

				str面取り = str面取り & Format(sng先端穴先角, "")

				sng面取り文字幅 = 文字幅計算(gconスタイル_面取り寸法, stu面取り寸法.sng文字サイズ, str面取り)

				sng引出線位相 = (sng面取寸法位置 + stu面取り寸法.sng文字オフセット) * 0.7071
				sng引出線折点位相 = sng面取寸法終了点 * 0.7071

				If sng引出線位相 > sng引出線折点位相 Then
					sng文字幅仮 = sng面取寸法位置 + stu面取り寸法.sng文字オフセット
				Else
					sng文字幅仮 = sng面取寸法終了点
				End If

				sng引出線原点横 = sng基点X + ii * sng間隔l
				sng文字幅仮 = (sng文字幅仮 + sng面取り文字幅) * 0.7071 + sng間隔l
				sng引出線原点縦 = sng基点Y + sng先端穴径 * 0.5 + sng間隔l
				sng文字幅横 = sng引出線原点横 - ii * sng文字幅仮
				sng文字幅縦 = sng引出線原点縦 - sng文字幅仮
				sng文字幅横2 = sng文字幅横 - ii * sng引出線折点位置
				sng文字幅縦2 = sng文字幅縦 + sng引出線折点位置

				ReDim str文字列(8)
				str文字列(0) = "_QLEADER" & vbCr
				str文字列(1) = sng引出線原点横.ToString("0.####")
				str文字列(2) = ","
				str文字列(3) = sng引出線原点縦.ToString("0.####")
				str文字列(4) = vbCr
				str文字列(5) = sng文字幅横.ToString("0.####")
				str文字列(6) = ","
				str文字列(7) = sng文字幅縦.ToString("0.####")
				str文字列(8) = vbCr & Chr(27)
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)

				If bln左軸 Then
					sng角度でX = -45
					str送信文字列 = "BR"
				Else
					sng角度でX = 45
					str送信文字列 = "BL"
				End If

				ReDim str文字列(16)
				str文字列(0) = "-MTEXT" & vbCr
				str文字列(1) = sng文字幅横2.ToString("0.####")
				str文字列(2) = ","
				str文字列(3) = sng文字幅縦2.ToString("0.####")
				str文字列(4) = vbCr & "J" & vbCr
				str文字列(5) = str送信文字列
				str文字列(6) = vbCr & "R" & vbCr
				str文字列(7) = sng角度でX.ToString("0.####")
				str文字列(8) = vbCr & "H" & vbCr
				str文字列(9) = stu面取り寸法.sng文字サイズ.ToString("0.####")
				str文字列(10) = vbCr
				str文字列(11) = sng文字幅横2.ToString("0.####")
				str文字列(12) = ","
				str文字列(13) = sng文字幅縦2.ToString("0.####")
				str文字列(14) = vbCr
				str文字列(15) = str面取り
				str文字列(16) = vbCr & vbCr
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)
			End If

			' Hole bottom corner: bln一直線 stays True unless the hole reaches the far end or opens
			' into a larger bore. In those cases the leader points outward and the rotation flips.
			If byt先端穴奥角 > 0 Then

				bln一直線 = True
				If bln中繰り径 Then
					If sng先端穴長さ + sng中繰り長さ = stu軸チェック.sng全長 And sng中繰り径 > sng先端穴径 Then
						bln一直線 = False
					End If
				ElseIf sng先端穴長さ = stu軸チェック.sng全長 Then
					bln一直線 = False
				End If

				If byt先端穴奥角 = gcon角処理_C面 Then
					str面取り = "C"
					sng間隔l = sng先端穴奥角 * 0.5
				Else
					str面取り = "R"
					sng間隔l = sng先端穴奥角 - sng先端穴奥角 * 0.7071
				End If

				str面取り = str面取り & Format(sng先端穴奥角, "")

				sng面取り文字幅 = 文字幅計算(gconスタイル_面取り寸法, stu面取り寸法.sng文字サイズ, str面取り)

				sng引出線位相 = (sng面取寸法位置 + stu面取り寸法.sng文字オフセット) * 0.7071
				sng引出線折点位相 = sng面取寸法終了点 * 0.7071

				If sng引出線位相 > sng引出線折点位相 Then
					sng文字幅仮 = sng面取寸法位置 + stu面取り寸法.sng文字オフセット
				Else
					sng文字幅仮 = sng面取寸法終了点
				End If

				sng引出線原点横 = sng軸端面横 - ii * sng間隔l

				If Not bln一直線 Then
					sng文字幅仮 = (sng文字幅仮 + sng面取り文字幅) * 0.7071 + sng間隔l
					sng引出線原点縦 = sng基点Y + sng先端穴径 * 0.5 + sng間隔l
					sng文字幅横 = sng引出線原点横 + ii * sng文字幅仮
					sng文字幅横2 = sng文字幅横 + ii * sng引出線折点位置
				Else
					sng文字幅仮 = (sng文字幅仮 + sng面取り文字幅) * 0.7071 - sng間隔l
					sng引出線原点縦 = sng基点Y + sng先端穴径 * 0.5 - sng間隔l
					sng文字幅横 = sng引出線原点横 - ii * sng文字幅仮
					sng文字幅横2 = sng文字幅横 - ii * sng引出線折点位置
				End If

				sng文字幅縦 = sng引出線原点縦 - sng文字幅仮
				sng文字幅縦2 = sng文字幅縦 + sng引出線折点位置

				ReDim str文字列(8)
				str文字列(0) = "_QLEADER" & vbCr
				str文字列(1) = sng引出線原点横.ToString("0.####")
				str文字列(2) = ","
				str文字列(3) = sng引出線原点縦.ToString("0.####")
				str文字列(4) = vbCr
				str文字列(5) = sng文字幅横.ToString("0.####")
				str文字列(6) = ","
				str文字列(7) = sng文字幅縦.ToString("0.####")
				str文字列(8) = vbCr & Chr(27)
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)

				If bln左軸 And bln一直線 Or Not bln左軸 And Not bln一直線 Then
					sng角度でX = -45
					str送信文字列 = "BR"
				Else
					sng角度でX = 45
					str送信文字列 = "BL"
				End If

				ReDim str文字列(16)
				str文字列(0) = "-MTEXT" & vbCr
				str文字列(1) = sng文字幅横2.ToString("0.####")
				str文字列(2) = ","
				str文字列(3) = sng文字幅縦2.ToString("0.####")
				str文字列(4) = vbCr & "J" & vbCr
				str文字列(5) = str送信文字列
				str文字列(6) = vbCr & "R" & vbCr
				str文字列(7) = sng角度でX.ToString("0.####")
				str文字列(8) = vbCr & "H" & vbCr
				str文字列(9) = stu面取り寸法.sng文字サイズ.ToString("0.####")
				str文字列(10) = vbCr
				str文字列(11) = sng文字幅横2.ToString("0.####")
				str文字列(12) = ","
				str文字列(13) = sng文字幅縦2.ToString("0.####")
				str文字列(14) = vbCr
				str文字列(15) = str面取り
				str文字列(16) = vbCr & vbCr
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)
			End If

			' The hole finish symbol sits midway along the hole excluding the bottom corner, on
			' the lower hole edge. A length of 80 with a size-2 corner puts it at 39.
			If stu先端穴径.bln使用 Then

				If byt文字スタイル <> gconスタイル_仕上記号 Then
					bln処理継続 = 文字スタイル設定(LthWnd, gconスタイル_仕上記号)
					If bln処理継続 = False Then
						preView.Close()
						Return False
					End If
					byt文字スタイル = gconスタイル_仕上記号
				End If

				sng引出線の縦位置 = sng先端穴長さ
				If byt先端穴奥角 > 0 Then
					sng引出線の縦位置 = sng引出線の縦位置 - sng先端穴奥角
				End If

				' sng前一軸端面 and sng軸縦左下 are reused here as the symbol position; the section loop no
				' longer needs them.
				sng前一軸端面 = sng基点X + ii * (sng引出線の縦位置 * 0.5)
				sng軸縦左下 = sng基点Y - sng先端穴径 * 0.5

				Select Case gstuオプション.byt図面内仕上記号
					Case gcon図面内仕上記号_JIS70
						仕上記号JIS70出力(LthWnd, sng前一軸端面, sng軸縦左下, gcon仕上基準位置_中央, stu先端穴径, 0)
					Case gcon図面内仕上記号_JIS94
						仕上記号JIS94出力(LthWnd, sng前一軸端面, sng軸縦左下, gcon仕上基準位置_中央, stu先端穴径, 0)
					Case Else
						仕上記号JIS01出力(LthWnd, sng前一軸端面, sng軸縦左下, gcon仕上基準位置_中央, stu先端穴径, False, 0)
				End Select
			End If
		End If

		' Bore from the root end follows the same sequence as the end hole, mirrored. It starts
		' from the root face at full length and shifts by the break width when shortened.
		If bln中繰り径 Then

			If byt文字スタイル <> gconスタイル_寸法 Then
				bln処理継続 = 文字スタイル設定(LthWnd, gconスタイル_寸法)
				If bln処理継続 = False Then
					preView.Close()
					Return False
				End If
				byt文字スタイル = gconスタイル_寸法
			End If

			If byt引出線設定 <> 設定出力寸法_寸法 Then
				bln処理継続 = 設定出力_寸法(LthWnd, stu寸法, 設定出力寸法_寸法)
				If bln処理継続 = False Then
					preView.Close()
					Return False
				End If
				byt引出線設定 = 設定出力寸法_寸法
			End If

			sng前一軸端面 = sng基点X + ii * stu軸チェック.sng全長
			sng軸端面横 = sng前一軸端面 - ii * sng中繰り長さ

			If stu軸チェック.bln短縮表示 Then
				sng前一軸端面 = sng前一軸端面 - sng短縮幅
				sng軸端面横 = sng軸端面横 - sng短縮幅
			End If

			sng軸縦左上 = sng基点Y + sng中繰り径 * 0.5
			sng軸縦左下 = sng基点Y - sng中繰り径 * 0.5
			sng軸縦右下 = sng基点Y - sng中繰り径 * 0.5

			' Mirror of the end-hole rule: a larger end hole meeting the bore moves the far
			' extension to the hole edge.
			If bln先端穴径 AndAlso (sng先端穴長さ + sng中繰り長さ = stu軸チェック.sng全長 And sng中繰り径 < sng先端穴径) Then
				sng軸縦右下 = sng基点Y - sng先端穴径 * 0.5
			End If

			sng作業値 = 0

			' Walks back from the root to find the step at the bore bottom, so the extension
			' starts on the shaft surface there.
			For lng軸径のカウント = dv軸径.Count - 1 To 0 Step -1
				stu長さ寸法軸径.sng先端側径 = dv軸径(lng軸径のカウント)("先端側径")
				stu長さ寸法軸径.sng根元側径 = dv軸径(lng軸径のカウント)("根元側径")
				stu長さ寸法軸径.sng長さ = dv軸径(lng軸径のカウント)("長さ")

				sng作業値 = sng作業値 + stu長さ寸法軸径.sng長さ

				If sng中繰り長さ = sng作業値 Then
					sng真ゴム巻径 = sng基点Y - stu長さ寸法軸径.sng先端側径
					If sng真ゴム巻径 < sng軸縦右下 Then
						sng軸縦右下 = sng真ゴム巻径
					End If

					If lng軸径のカウント - 1 >= 0 AndAlso stu長さ寸法軸径.sng先端側径 < dv軸径(lng軸径のカウント - 1)("根元側径") Then
						sng真ゴム巻径 = sng基点Y - dv軸径(lng軸径のカウント - 1)("根元側径")
						If sng軸縦右下 > sng真ゴム巻径 Then
							sng軸縦右下 = sng真ゴム巻径
						End If
					End If
				End If
			Next

			stu長さ寸法軸径.sng先端側径 = dv軸径(dv軸径.Count - 1)("先端側径")
			stu長さ寸法軸径.sng根元側径 = dv軸径(dv軸径.Count - 1)("根元側径")
			stu長さ寸法軸径.sng長さ = dv軸径(dv軸径.Count - 1)("長さ")

			If stu中繰り径寸法用.byt公差 = gcon上下公差_上下 Then
				sng文字幅 = sng引出線終了点
			Else
				sng文字幅 = sng引出線位置
			End If

			' Normal output places the bore diameter beyond the root face at the start margin;
			' attached output uses the row spacing instead.
			If Not stu軸チェック.bln付属出力 Then
				sng寸法縦 = sng開始位置 + sng文字幅 * 0.5
			Else
				sng寸法縦 = sng間隔 + sng文字幅 * 0.5
			End If
			sng寸法縦 = sng前一軸端面 + ii * sng寸法縦 + sng文字幅 * 0.5

			寸法出力作成(stu中繰り径寸法用, stu寸法.sng文字サイズ尺度, str穴直径, str穴直径前, str穴直径後)

			ReDim str文字列(4)
			str文字列(0) = "_DIMPOST" & vbCr
			str文字列(1) = str穴直径
			str文字列(2) = "<>"
			str文字列(3) = str穴直径後
			str文字列(4) = vbCr
			str送信文字列 = String.Concat(str文字列)
			MSG送信(LthWnd, str送信文字列)

			ReDim str文字列(14)
			str文字列(0) = "_DIMLINEAR" & vbCr
			str文字列(1) = sng前一軸端面.ToString("0.####")
			str文字列(2) = ","
			str文字列(3) = sng軸縦左下.ToString("0.####")
			str文字列(4) = vbCr
			str文字列(5) = sng前一軸端面.ToString("0.####")
			str文字列(6) = ","
			str文字列(7) = sng軸縦左上.ToString("0.####")
			str文字列(8) = vbCr & "V" & vbCr & "T" & vbCr
			str文字列(9) = str穴直径前
			str文字列(10) = vbCr
			str文字列(11) = sng寸法縦.ToString("0.####")
			str文字列(12) = ","
			str文字列(13) = sng軸縦左下.ToString("0.####")
			str文字列(14) = vbCr
			str送信文字列 = String.Concat(str文字列)
			MSG送信(LthWnd, str送信文字列)

			' The bore length's outer extension starts at the last section's root value. In
			' attached output it is raised to the flange or roll radius when those sit at the full
			' length.
			If stu軸チェック.bln中繰り長さ寸法 Then

				sng軸縦左下 = stu長さ寸法軸径.sng根元側径

				If stu軸チェック.bln付属出力 Then
					If Not stu軸チェック.blnハメ使用 And stu軸チェック.sngフランジまでの距離 = stu軸チェック.sng全長 Then
						If stu軸チェック.bytゴム巻位置 = 2 Then
							sng真ゴム巻径 = stu軸チェック.sngゴム巻径 * 0.5
						ElseIf stu軸チェック.blnフランジ鍔有り Then
							sng真ゴム巻径 = stu軸チェック.sngフランジ鍔径 * 0.5
						Else
							sng真ゴム巻径 = stu軸チェック.sngフランジ外径 * 0.5
						End If
						If sng軸縦左下 < sng真ゴム巻径 Then
							sng軸縦左下 = sng真ゴム巻径
						End If
					End If

					If stu軸チェック.sngハメ外長 = stu軸チェック.sng全長 Then
						If stu軸チェック.bytゴム巻位置 = 1 Then
							sng真ゴム巻径 = stu軸チェック.sngゴム巻径 * 0.5
						Else
							sng真ゴム巻径 = stu軸チェック.sngロール外径 * 0.5
						End If
						If sng軸縦左下 < sng真ゴム巻径 Then
							sng軸縦左下 = sng真ゴム巻径
						End If
					End If
				End If

				' Converted to an absolute Y below the axis.
				sng軸縦左下 = sng基点Y - sng軸縦左下

				寸法出力作成(stu中繰り長さ寸法用, stu寸法.sng文字サイズ尺度, str穴直径, str穴直径前, str穴直径後)

				ReDim str文字列(4)
				str文字列(0) = "_DIMPOST" & vbCr
				str文字列(1) = str穴直径
				str文字列(2) = "<>"
				str文字列(3) = str穴直径後
				str文字列(4) = vbCr
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)

				ReDim str文字列(14)
				str文字列(0) = "_DIMLINEAR" & vbCr
				str文字列(1) = sng軸端面横.ToString("0.####")
				str文字列(2) = ","
				str文字列(3) = sng軸縦右下.ToString("0.####")
				str文字列(4) = vbCr
				str文字列(5) = sng前一軸端面.ToString("0.####")
				str文字列(6) = ","
				str文字列(7) = sng軸縦左下.ToString("0.####")
				str文字列(8) = vbCr & "H" & vbCr & "T" & vbCr
				str文字列(9) = str穴直径前
				str文字列(10) = vbCr
				str文字列(11) = sng前一軸端面.ToString("0.####")
				str文字列(12) = ","
				str文字列(13) = sng長点位置.ToString("0.####")
				str文字列(14) = vbCr
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)
			End If

			If byt中繰り先角 > 0 Or byt中繰り奥角 > 0 Then

				If byt文字スタイル <> gconスタイル_面取り寸法 Then
					bln処理継続 = 文字スタイル設定(LthWnd, gconスタイル_面取り寸法)
					If bln処理継続 = False Then
						preView.Close()
						Return False
					End If
					byt文字スタイル = gconスタイル_面取り寸法
				End If

				If byt引出線設定 <> 設定出力寸法_面取り Then
					bln処理継続 = 設定出力_寸法(LthWnd, stu面取り寸法, 設定出力寸法_面取り)
					If bln処理継続 = False Then
						preView.Close()
						Return False
					End If
					byt引出線設定 = 設定出力寸法_面取り
				End If
			End If

			' Bore mouth corner, at full length minus the inset, with the same sizes as the end
			' hole and mirrored directions.
			If byt中繰り先角 > 0 Then
				If byt中繰り先角 = gcon角処理_C面 Then
					str面取り = "C"
					sng間隔l = sng中繰り先角 * 0.5
				Else
					str面取り = "R"
					sng間隔l = sng中繰り先角 - sng中繰り先角 * 0.7071
				End If

				str面取り = str面取り & Format(sng中繰り先角, "")

				sng面取り文字幅 = 文字幅計算(gconスタイル_面取り寸法, stu面取り寸法.sng文字サイズ, str面取り)

				sng引出線位相 = (sng面取寸法位置 + stu面取り寸法.sng文字オフセット) * 0.7071
				sng引出線折点位相 = sng面取寸法終了点 * 0.7071

				If sng引出線位相 > sng引出線折点位相 Then
					sng文字幅仮 = sng面取寸法位置 + stu面取り寸法.sng文字オフセット
				Else
					sng文字幅仮 = sng面取寸法終了点
				End If

				sng文字幅仮 = (sng文字幅仮 + sng面取り文字幅) * 0.7071 + sng間隔l
				sng引出線原点横 = sng基点X + ii * (stu軸チェック.sng全長 - sng間隔l)
				sng引出線原点縦 = sng基点Y + sng中繰り径 * 0.5 + sng間隔l
				sng文字幅横 = sng引出線原点横 + ii * sng文字幅仮
				sng文字幅縦 = sng引出線原点縦 - sng文字幅仮
				sng文字幅横2 = sng文字幅横 + ii * sng引出線折点位置
				sng文字幅縦2 = sng文字幅縦 + sng引出線折点位置

				ReDim str文字列(8)
				str文字列(0) = "_QLEADER" & vbCr
				str文字列(1) = sng引出線原点横.ToString("0.####")
				str文字列(2) = ","
				str文字列(3) = sng引出線原点縦.ToString("0.####")
				str文字列(4) = vbCr
				str文字列(5) = sng文字幅横.ToString("0.####")
				str文字列(6) = ","
				str文字列(7) = sng文字幅縦.ToString("0.####")
				str文字列(8) = vbCr & Chr(27)
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)

				If Not bln左軸 Then
					sng角度でX = -45
					str送信文字列 = "BR"
				Else
					sng角度でX = 45
					str送信文字列 = "BL"
				End If

				ReDim str文字列(16)
				str文字列(0) = "-MTEXT" & vbCr
				str文字列(1) = sng文字幅横2.ToString("0.####")
				str文字列(2) = ","
				str文字列(3) = sng文字幅縦2.ToString("0.####")
				str文字列(4) = vbCr & "J" & vbCr
				str文字列(5) = str送信文字列
				str文字列(6) = vbCr & "R" & vbCr
				str文字列(7) = sng角度でX.ToString("0.####")
				str文字列(8) = vbCr & "H" & vbCr
				str文字列(9) = stu面取り寸法.sng文字サイズ.ToString("0.####")
				str文字列(10) = vbCr
				str文字列(11) = sng文字幅横2.ToString("0.####")
				str文字列(12) = ","
				str文字列(13) = sng文字幅縦2.ToString("0.####")
				str文字列(14) = vbCr
				str文字列(15) = str面取り
				str文字列(16) = vbCr & vbCr
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)
			End If

			' Bore bottom corner, using the same straight-or-step rule as the end-hole bottom.
			If byt中繰り奥角 > 0 Then

				bln一直線 = True
				If bln先端穴径 Then
					If sng先端穴長さ + sng中繰り長さ = stu軸チェック.sng全長 And sng中繰り径 < sng先端穴径 Then
						bln一直線 = False
					End If
				ElseIf sng中繰り長さ = stu軸チェック.sng全長 Then
					bln一直線 = False
				End If

				If byt中繰り奥角 = gcon角処理_C面 Then
					str面取り = "C"
					sng間隔l = sng中繰り奥角 * 0.5
				Else
					str面取り = "R"
					sng間隔l = sng中繰り奥角 - sng中繰り奥角 * 0.7071
				End If

				str面取り = str面取り & Format(sng中繰り奥角, "")

				sng面取り文字幅 = 文字幅計算(gconスタイル_面取り寸法, stu面取り寸法.sng文字サイズ, str面取り)

				sng引出線位相 = (sng面取寸法位置 + stu面取り寸法.sng文字オフセット) * 0.7071
				sng引出線折点位相 = sng面取寸法終了点 * 0.7071

				If sng引出線位相 > sng引出線折点位相 Then
					sng文字幅仮 = sng面取寸法位置 + stu面取り寸法.sng文字オフセット
				Else
					sng文字幅仮 = sng面取寸法終了点
				End If

				sng引出線原点横 = sng軸端面横 + ii * sng間隔l

				If Not bln一直線 Then
					sng文字幅仮 = (sng文字幅仮 + sng面取り文字幅) * 0.7071 + sng間隔l
					sng引出線原点縦 = sng基点Y + sng中繰り径 * 0.5 + sng間隔l
					sng文字幅横 = sng引出線原点横 - ii * sng文字幅仮
					sng文字幅横2 = sng文字幅横 - ii * sng引出線折点位置
				Else
					sng文字幅仮 = (sng文字幅仮 + sng面取り文字幅) * 0.7071 - sng間隔l
					sng引出線原点縦 = sng基点Y + sng中繰り径 * 0.5 - sng間隔l
					sng文字幅横 = sng引出線原点横 + ii * sng文字幅仮
					sng文字幅横2 = sng文字幅横 + ii * sng引出線折点位置
				End If

				sng文字幅縦 = sng引出線原点縦 - sng文字幅仮
				sng文字幅縦2 = sng文字幅縦 + sng引出線折点位置

				ReDim str文字列(8)
				str文字列(0) = "_QLEADER" & vbCr
				str文字列(1) = sng引出線原点横.ToString("0.####")
				str文字列(2) = ","
				str文字列(3) = sng引出線原点縦.ToString("0.####")
				str文字列(4) = vbCr
				str文字列(5) = sng文字幅横.ToString("0.####")
				str文字列(6) = ","
				str文字列(7) = sng文字幅縦.ToString("0.####")
				str文字列(8) = vbCr & Chr(27)
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)

				If Not bln左軸 And bln一直線 Or bln左軸 And Not bln一直線 Then
					sng角度でX = -45
					str送信文字列 = "BR"
				Else
					sng角度でX = 45
					str送信文字列 = "BL"
				End If

				ReDim str文字列(16)
				str文字列(0) = "-MTEXT" & vbCr
				str文字列(1) = sng文字幅横2.ToString("0.####")
				str文字列(2) = ","
				str文字列(3) = sng文字幅縦2.ToString("0.####")
				str文字列(4) = vbCr & "J" & vbCr
				str文字列(5) = str送信文字列
				str文字列(6) = vbCr & "R" & vbCr
				str文字列(7) = sng角度でX.ToString("0.####")
				str文字列(8) = vbCr & "H" & vbCr
				str文字列(9) = stu面取り寸法.sng文字サイズ.ToString("0.####")
				str文字列(10) = vbCr
				str文字列(11) = sng文字幅横2.ToString("0.####")
				str文字列(12) = ","
				str文字列(13) = sng文字幅縦2.ToString("0.####")
				str文字列(14) = vbCr
				str文字列(15) = str面取り
				str文字列(16) = vbCr & vbCr
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)
			End If

			' Bore finish symbol at the middle of the bore length, less its bottom corner,
			' measured back from full length.
			If stu中繰り径.bln使用 Then

				If byt文字スタイル <> gconスタイル_仕上記号 Then
					bln処理継続 = 文字スタイル設定(LthWnd, gconスタイル_仕上記号)
					If bln処理継続 = False Then
						preView.Close()
						Return False
					End If
					byt文字スタイル = gconスタイル_仕上記号
				End If

				sng引出線の縦位置 = sng中繰り長さ
				If byt中繰り奥角 > 0 Then
					sng引出線の縦位置 = sng引出線の縦位置 - sng中繰り奥角
				End If

				sng前一軸端面 = sng基点X + ii * (stu軸チェック.sng全長 - sng引出線の縦位置 * 0.5)
				sng軸縦左下 = sng基点Y - sng中繰り径 * 0.5

				Select Case gstuオプション.byt図面内仕上記号
					Case gcon図面内仕上記号_JIS70
						仕上記号JIS70出力(LthWnd, sng前一軸端面, sng軸縦左下, gcon仕上基準位置_中央, stu中繰り径, 0)
					Case gcon図面内仕上記号_JIS94
						仕上記号JIS94出力(LthWnd, sng前一軸端面, sng軸縦左下, gcon仕上基準位置_中央, stu中繰り径, 0)
					Case Else
						仕上記号JIS01出力(LthWnd, sng前一軸端面, sng軸縦左下, gcon仕上基準位置_中央, stu中繰り径, False, 0)
				End Select
			End If
		End If

		' Snap-ring grooves: for each ring, the groove diameter, groove width and distance from
		' the section face are dimensioned.
		If dv軸スナップ.Count > 0 Then

			If byt文字スタイル <> gconスタイル_寸法 Then
				bln処理継続 = 文字スタイル設定(LthWnd, gconスタイル_寸法)
				If bln処理継続 = False Then
					preView.Close()
					Return False
				End If
				byt文字スタイル = gconスタイル_寸法
			End If

			If byt引出線設定 <> 設定出力寸法_寸法 Then
				bln処理継続 = 設定出力_寸法(LthWnd, stu寸法, 設定出力寸法_寸法)
				If bln処理継続 = False Then
					preView.Close()
					Return False
				End If
				byt引出線設定 = 設定出力寸法_寸法
			End If

			For lngカウント = 0 To dv軸スナップ.Count - 1

				' Sums the lengths of the sections before the ring's section, leaving lng軸径のカウント
				' at that section.
				sng軸径までの距離 = 0
				For lng軸径のカウント = 0 To dv軸径.Count - 1
					If dv軸径(lng軸径のカウント)("番号") = dv軸スナップ(lngカウント)("軸径番号") Then
						Exit For
					End If
					sng軸径までの距離 = sng軸径までの距離 + dv軸径(lng軸径のカウント)("長さ")
				Next

				sng先端側径 = dv軸径(lng軸径のカウント)("先端側径")

				' Groove and ring sizes are looked up from the shaft diameter, twice the section
				' value. A bearing's outer diameter is looked up when the ring is flagged for one.
				bln処理継続 = 軸用スナップ検索(sng先端側径 * 2, sng溝径, sng溝径上公差, sng溝径下公差, sng溝幅, sng溝幅上公差, sng溝幅下公差, sngスナップ外径, sngスナップ厚さ)

				If dv軸スナップ(lngカウント)("ベアリング使用") = True Then
					bln処理継続 = ベアリング検索(False, sng先端側径 * 2, dv軸スナップ(lngカウント)("距離") - sngスナップ厚さ, strベアリング名, sngベアリング外径)
				End If

				sng最大径 = dv軸径(lng軸径のカウント)("先端側径")
				sng寸法縦 = sng間隔 + sng引出線終了点 * 0.5

				' 基準方向 True measures from the section's tip face forward; otherwise the distance
				' runs back from the root face. Groove width extends back toward the measuring
				' face. The neighbour on that side may raise sng最大径, and the index is restored
				' afterwards.
				If dv軸スナップ(lngカウント)("基準方向") = True Then
					sng軸径端面位置 = sng基点X + ii * sng軸径までの距離
					sng溝位置 = sng軸径端面位置 + ii * dv軸スナップ(lngカウント)("距離")
					sng溝幅端 = sng溝位置 - ii * sng溝幅
					sng寸法縦 = sng溝位置 + ii * sng寸法縦 + sng引出線終了点 * 0.5
					lng軸径のカウント = lng軸径のカウント - 1
					If lng軸径のカウント >= 0 AndAlso sng最大径 < dv軸径(lng軸径のカウント)("根元側径") Then
						sng最大径 = dv軸径(lng軸径のカウント)("根元側径")
					End If
					lng軸径のカウント = lng軸径のカウント + 1
				Else
					sng軸径までの距離 = sng軸径までの距離 + dv軸径(lng軸径のカウント)("長さ")
					sng軸径端面位置 = sng基点X + ii * sng軸径までの距離
					sng溝位置 = sng軸径端面位置 - ii * dv軸スナップ(lngカウント)("距離")
					sng溝幅端 = sng溝位置 + ii * sng溝幅
					sng寸法縦 = sng溝位置 - ii * sng寸法縦 + sng引出線終了点 * 0.5
					lng軸径のカウント = lng軸径のカウント + 1
					If lng軸径のカウント <= dv軸径.Count - 1 AndAlso sng最大径 < dv軸径(lng軸径のカウント)("先端側径") Then
						sng最大径 = dv軸径(lng軸径のカウント)("先端側径")
					End If
					lng軸径のカウント = lng軸径のカウント - 1
				End If

				' Shaft rings past the centre are skipped.
				If stu軸チェック.blnシャフト And sng軸径までの距離 > stu軸チェック.sng全長 * 0.5 Then
					Continue For
				End If

				' Rings beyond the break are shifted back by its width.
				If stu軸チェック.blnシャフト And stu軸チェック.bln短縮表示 And Math.Abs(sng溝幅端 - sng基点X) > stu軸チェック.sng全長 * 0.5 Then
					sng溝位置 = sng溝位置 - sng短縮幅
					sng溝幅端 = sng溝幅端 - sng短縮幅
					sng寸法縦 = sng寸法縦 - sng短縮幅
					sng軸径端面位置 = sng軸径端面位置 - sng短縮幅
				End If

				' Groove diameter: a φ prefix and stacked groove tolerances.
				stuスナップ寸法.bln数値置き換え使用 = False
				stuスナップ寸法.sng置き換え = 0
				stuスナップ寸法.str前文字 = "φ"
				stuスナップ寸法.str中文字 = ""
				stuスナップ寸法.str後文字 = ""
				stuスナップ寸法.byt公差 = gcon上下公差_上下
				stuスナップ寸法.sng上数値 = sng溝径上公差
				stuスナップ寸法.sng下数値 = sng溝径下公差

				sng軸縦左上 = sng基点Y + sng溝径 * 0.5
				sng軸縦左下 = sng基点Y - sng溝径 * 0.5

				寸法出力作成(stuスナップ寸法, stu寸法.sng文字サイズ尺度, str穴直径, str穴直径前, str穴直径後)

				ReDim str文字列(4)
				str文字列(0) = "_DIMPOST" & vbCr
				str文字列(1) = str穴直径
				str文字列(2) = "<>"
				str文字列(3) = str穴直径後
				str文字列(4) = vbCr
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)

				ReDim str文字列(12)
				str文字列(0) = "_DIMLINEAR" & vbCr
				str文字列(1) = sng溝位置.ToString("0.####")
				str文字列(2) = ","
				str文字列(3) = sng軸縦左下.ToString("0.####")
				str文字列(4) = vbCr
				str文字列(5) = sng溝位置.ToString("0.####")
				str文字列(6) = ","
				str文字列(7) = sng軸縦左上.ToString("0.####")
				str文字列(8) = vbCr & "V" & vbCr
				str文字列(9) = sng寸法縦.ToString("0.####")
				str文字列(10) = ","
				str文字列(11) = sng軸縦左下.ToString("0.####")
				str文字列(12) = vbCr
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)

				' Groove width goes on its own row, and its extension reaches the ring's outer
				' radius when a ring is fitted. In attached output, rings at or after the fit-out
				' section are mirrored below the axis.
				sng長点位置 = sng溝幅寸法位置
				sng軸縦左上 = sng基点Y + sng先端側径

				If dv軸スナップ(lngカウント)("スナップリング使用") = True Then
					sngスナップ縦 = sng基点Y + sngスナップ外径 * 0.5
				Else
					sngスナップ縦 = sng基点Y + sng先端側径
				End If

				If stu軸チェック.bln付属出力 And sngハメ外長位置 < stu軸チェック.sng全長 AndAlso dv軸スナップ(lngカウント)("軸径番号") >= lng長さ寸法用最根元径位置 Then
					sng長点位置 = sng下溝幅寸法位置
					sng軸縦左上 = sng基点Y - sng先端側径
					sngスナップ縦 = sng基点Y - (sngスナップ縦 - sng基点Y)
				End If

				stuスナップ寸法.str前文字 = ""
				stuスナップ寸法.byt公差 = gcon上下公差_上下
				stuスナップ寸法.sng上数値 = sng溝幅上公差
				stuスナップ寸法.sng下数値 = sng溝幅下公差

				寸法出力作成(stuスナップ寸法, stu寸法.sng文字サイズ尺度, str穴直径, str穴直径前, str穴直径後)

				ReDim str文字列(4)
				str文字列(0) = "_DIMPOST" & vbCr
				str文字列(1) = str穴直径
				str文字列(2) = "<>"
				str文字列(3) = str穴直径後
				str文字列(4) = vbCr
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)

				ReDim str文字列(12)
				str文字列(0) = "_DIMLINEAR" & vbCr
				str文字列(1) = sng溝幅端.ToString("0.####")
				str文字列(2) = ","
				str文字列(3) = sng軸縦左上.ToString("0.####")
				str文字列(4) = vbCr
				str文字列(5) = sng溝位置.ToString("0.####")
				str文字列(6) = ","
				str文字列(7) = sngスナップ縦.ToString("0.####")
				str文字列(8) = vbCr & "H" & vbCr
				str文字列(9) = sng溝幅端.ToString("0.####")
				str文字列(10) = ","
				str文字列(11) = sng長点位置.ToString("0.####")
				str文字列(12) = vbCr
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)

				' Distance from the face to the groove. The extension height is the largest of the
				' neighbour, bearing, flange, rubber or roll radius at that face.
				sng軸縦右上 = sng最大径
				If dv軸スナップ(lngカウント)("ベアリング使用") = True And sngベアリング外径 * 0.5 > sng最大径 Then
					sng軸縦右上 = sngベアリング外径 * 0.5
				End If

				If stu軸チェック.bln付属寸法出力 Then
					If stu軸チェック.blnフランジ有り Then
						If sng軸径までの距離 = stu軸チェック.sngフランジまでの距離 Then
							If stu軸チェック.bytゴム巻位置 = 2 Then
								sngゴム中 = stu軸チェック.sngゴム巻径 * 0.5
							ElseIf stu軸チェック.blnフランジ鍔有り Then
								sngゴム中 = stu軸チェック.sngフランジ鍔径 * 0.5
							Else
								sngゴム中 = stu軸チェック.sngフランジ外径 * 0.5
							End If
							If sng軸縦右上 < sngゴム中 Then
								sng軸縦右上 = sngゴム中
							End If
						End If
						If sng軸径までの距離 = stu軸チェック.sngハメ外長 Then
							If stu軸チェック.blnフランジ鍔有り And stu軸チェック.bytゴム巻位置 = 2 Or Not stu軸チェック.blnフランジ鍔有り And stu軸チェック.bytゴム巻位置 = 1 Then
								sngゴム中 = stu軸チェック.sngゴム巻径 * 0.5
							Else
								sngゴム中 = stu軸チェック.sngロール外径 * 0.5
							End If
							If sng軸縦右上 < sngゴム中 Then
								sng軸縦右上 = sngゴム中
							End If
						End If
					ElseIf stu軸チェック.bytゴム巻位置 = 1 Then
						If sng軸径までの距離 = stu軸チェック.sngハメ外長 Then
							If stu軸チェック.sngゴム巻径 * 0.5 > sng最大径 Then
								sng軸縦右上 = stu軸チェック.sngゴム巻径 * 0.5
							End If
						End If
					ElseIf sng軸径までの距離 = stu軸チェック.sngハメ外長 AndAlso stu軸チェック.sngロール外径 * 0.5 > sng最大径 Then
						sng軸縦右上 = stu軸チェック.sngロール外径 * 0.5
					End If
				End If

				If (stu軸チェック.bln付属出力 And sngハメ外長位置 < stu軸チェック.sng全長) And dv軸スナップ(lngカウント)("軸径番号") >= lng長さ寸法用最根元径位置 Then
					sng長点位置 = sng下スナップ距離寸法位置
					sng軸縦右上 = sng基点Y - sng軸縦右上
				Else
					sng長点位置 = sngスナップ距離寸法位置
					sng軸縦右上 = sng基点Y + sng軸縦右上
				End If

				stuスナップ寸法.str前文字 = ""
				stuスナップ寸法.byt公差 = dv軸スナップ(lngカウント)("距離_公差")
				stuスナップ寸法.sng上数値 = dv軸スナップ(lngカウント)("距離_上数値")
				stuスナップ寸法.sng下数値 = dv軸スナップ(lngカウント)("距離_下数値")

				寸法出力作成(stuスナップ寸法, stu寸法.sng文字サイズ尺度, str穴直径, str穴直径前, str穴直径後)

				ReDim str文字列(4)
				str文字列(0) = "_DIMPOST" & vbCr
				str文字列(1) = str穴直径
				str文字列(2) = "<>"
				str文字列(3) = str穴直径後
				str文字列(4) = vbCr
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)

				ReDim str文字列(12)
				str文字列(0) = "_DIMLINEAR" & vbCr
				str文字列(1) = sng軸径端面位置.ToString("0.####")
				str文字列(2) = ","
				str文字列(3) = sng軸縦右上.ToString("0.####")
				str文字列(4) = vbCr
				str文字列(5) = sng溝位置.ToString("0.####")
				str文字列(6) = ","
				str文字列(7) = sngスナップ縦.ToString("0.####")
				str文字列(8) = vbCr & "H" & vbCr
				str文字列(9) = sng軸径端面位置.ToString("0.####")
				str文字列(10) = ","
				str文字列(11) = sng長点位置.ToString("0.####")
				str文字列(12) = vbCr
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)
			Next
		End If

		' Holes are handled in two groups: tip-side holes (向き False, on sections up to the middle
		' one) and root-side holes (向き True, before it). Each group only includes holes flagged 2
		' in byt穴寸法出力.
		If dv軸穴.Count > 0 Then

			If byt文字スタイル <> gconスタイル_引出線 Then
				bln処理継続 = 文字スタイル設定(LthWnd, gconスタイル_引出線)
				If bln処理継続 = False Then
					preView.Close()
					Return False
				End If
				byt文字スタイル = gconスタイル_引出線
			End If

			If byt引出線設定 <> 設定出力寸法_引出線 Then
				bln処理継続 = 設定出力_寸法(LthWnd, stu引出線, 設定出力寸法_引出線)
				If bln処理継続 = False Then
					preView.Close()
					Return False
				End If
				byt引出線設定 = 設定出力寸法_引出線
			End If

			' Collects hole number and PCD into parallel arrays; slot 10 is kept free as swap
			' space for the sort.
			byt穴数 = 0
			For lngカウント = 0 To dv軸穴.Count - 1
				If dv軸穴(lngカウント)("向き") = False And dv軸穴(lngカウント)("軸径番号") <= lngフランジ径位置 And stu軸チェック.byt穴寸法出力(dv軸穴(lngカウント)("番号")) = 2 Then
					lng穴番号(byt穴数) = dv軸穴(lngカウント)("番号")
					sngPCD(byt穴数) = dv軸穴(lngカウント)("PCD")
					byt穴数 = byt穴数 + 1
				End If
			Next

			' Bubble sort by ascending PCD, so 80, 40, 60 becomes 40, 60, 80.
			bytカウント = byt穴数
			Do While bytカウント > 1
				byt検索 = 0
				Do While byt検索 < bytカウント - 1
					If sngPCD(byt検索) > sngPCD(byt検索 + 1) Then
						lng穴番号(10) = lng穴番号(byt検索)
						sngPCD(10) = sngPCD(byt検索)
						lng穴番号(byt検索) = lng穴番号(byt検索 + 1)
						sngPCD(byt検索) = sngPCD(byt検索 + 1)
						lng穴番号(byt検索 + 1) = lng穴番号(10)
						sngPCD(byt検索 + 1) = sngPCD(10)
					End If
					byt検索 = byt検索 + 1
				Loop
				bytカウント = bytカウント - 1
			Loop

			' Each sorted hole's row index is found by its number, its two text lines are built by
			' ネジ穴引出線, and the shorter line is padded.
			bytカウント = 0
			Do While bytカウント < byt穴数
				byt検索 = 0
				Do While byt検索 < dv軸穴.Count - 1
					If dv軸穴(byt検索)("番号") = lng穴番号(bytカウント) Then
						Exit Do
					End If
					byt検索 = byt検索 + 1
				Loop

				ネジ穴引出線(stu軸穴(byt検索), stu引出線, str上文字, str下文字, sng上文字幅, sng下文字幅)

				' Spaces are added until the widths match. Each pass measures the spaces followed
				' by "_". Afterwards the last space is dropped and "\~" appended.
				If str下文字 <> "" Then
					str空白 = ""
					sng空白幅 = 0
					If sng上文字幅 < sng下文字幅 Then
						Do Until sng上文字幅 + sng空白幅 >= sng下文字幅
							str計測文字 = str空白 & "_"
							str空白 = str空白 & " "
							sng空白幅 = 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ, str計測文字)
						Loop
						If str空白 <> "" Then
							str上文字 = str上文字 & str空白.Substring(0, str空白.Length - 1) & "\~"
						End If
					ElseIf sng上文字幅 > sng下文字幅 Then
						Do Until sng下文字幅 + sng空白幅 >= sng上文字幅
							str計測文字 = str空白 & "_"
							str空白 = str空白 & " "
							sng空白幅 = 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ, str計測文字)
						Loop
						If str空白 <> "" Then
							str下文字 = str下文字 & str空白.Substring(0, str空白.Length - 1) & "\~"
						End If
					End If
				End If

				' The leader starts at the section's tip face, plus the end-hole depth when the
				' PCD lies inside the end hole, at ±PCD/2 from the axis.
				sngPCD半径 = stu軸穴(byt検索).sngPCD * 0.5
				sng穴位置X = sng基点X

				For lng軸径のカウント = 0 To dv軸径.Count - 1
					If dv軸径(lng軸径のカウント)("番号") = stu軸穴(byt検索).lng軸径番号 Then
						Exit For
					End If
					sng穴位置X = sng穴位置X + ii * dv軸径(lng軸径のカウント)("長さ")
				Next

				' A hole on a section number missing from the table shows a message, and End then
				' stops the whole program.
				If lng軸径のカウント > dv軸径.Count - 1 Then
					preView.Close()
					Result = MsgBox("軸穴テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
					End
				End If

				If stu軸穴(byt検索).lng軸径番号 = 1 And bln先端穴径 And stu軸穴(byt検索).sngPCD < sng先端穴径 Then
					sng穴位置X = sng穴位置X + ii * sng先端穴長さ
				End If

				If stu軸チェック.bln付属出力 And stu軸チェック.blnシャフト And stu軸チェック.bln短縮表示 AndAlso sng穴位置X > sng基点X + ii * stu軸チェック.sng短縮表示開始 Then
					sng穴位置X = sng穴位置X - sng短縮幅
				End If

				sng引出X = sng穴位置X - ii * sng開始位置

				' Indices 0 and 2 go above the axis, all others below. When a later leader's text
				' would overlap the previous one on its side, it moves two text heights plus
				' spacing further out.
				Select Case bytカウント
					Case 0, 2
						sng穴位置Y = sng基準Y + sngPCD半径
						sng引出Y = sng基準Y + dv軸径(lng軸径のカウント)("先端側径") + sng始点寸法 * 0.5 + sng文字縦幅 + stu引出線.sng文字オフセット * 2
						If bytカウント = 0 Then
							sng上前引出X = sng穴位置X
							sng上前引出Y = sng引出Y
						Else
							bln重なり = False
							sng引出線の縦位置 = sng上前引出X - ii * sng開始位置 + ii * (stu引出線.sng文字オフセット + stu引出線.sng矢印サイズ)
							If ii = 1 Then
								If sng引出X - sng上文字幅 < sng引出線の縦位置 Then
									bln重なり = True
								End If
							ElseIf sng引出X + sng上文字幅 > sng引出線の縦位置 Then
								bln重なり = True
							End If
							If bln重なり Then
								sngゴム中 = sng上前引出Y + sng文字縦幅 * 2 + sng間隔 + stu引出線.sng文字オフセット * 2
								If sngゴム中 > sng引出Y Then
									sng引出Y = sngゴム中
								End If
							End If
						End If
					Case Else
						sng穴位置Y = sng基準Y - sngPCD半径
						sng引出Y = sng基準Y - dv軸径(lng軸径のカウント)("先端側径") - sng始点寸法 * 0.5 - sng文字縦幅
						If bytカウント = 1 Then
							sng下前引出X = sng穴位置X
							sng下前引出Y = sng引出Y
						Else
							bln重なり = False
							sng引出線の縦位置 = sng下前引出X - ii * sng開始位置 + ii * (stu引出線.sng文字オフセット + stu引出線.sng矢印サイズ)
							If ii = 1 Then
								If sng引出X - sng上文字幅 < sng引出線の縦位置 Then
									bln重なり = True
								End If
							ElseIf sng引出X + sng上文字幅 > sng引出線の縦位置 Then
								bln重なり = True
							End If
							If bln重なり Then
								sngゴム中 = sng下前引出Y - sng文字縦幅 * 2 - sng間隔 - stu引出線.sng文字オフセット * 2
								If sngゴム中 < sng引出Y Then
									sng引出Y = sngゴム中
								End If
							End If
						End If
				End Select

				' LEADER draws from the hole point to the text point, with the first line as
				' annotation. The second line is placed by MTEXT just below, top-justified.
				ReDim str文字列(4)
				str文字列(0) = "_LEADER" & vbCr
				str文字列(1) = sng穴位置X.ToString("0.####")
				str文字列(2) = ","
				str文字列(3) = sng穴位置Y.ToString("0.####")
				str文字列(4) = vbCr
				str送信文字列 = String.Concat(str文字列)

				ReDim str文字列(6)
				str文字列(0) = str送信文字列
				str文字列(1) = sng引出X.ToString("0.####")
				str文字列(2) = ","
				str文字列(3) = sng引出Y.ToString("0.####")
				str文字列(4) = vbCr & vbCr
				str文字列(5) = str上文字
				str文字列(6) = vbCr & vbCr
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)

				If str下文字 <> "" Then
					sng引出Y = sng引出Y - stu引出線.sng文字オフセット
					If ii = 1 Then
						str送信文字列 = "TR"
						sng引出X = sng引出X - stu引出線.sng文字オフセット
					Else
						str送信文字列 = "TL"
						sng引出X = sng引出X + stu引出線.sng文字オフセット
					End If

					ReDim str文字列(14)
					str文字列(0) = "-MTEXT" & vbCr
					str文字列(1) = sng引出X.ToString("0.####")
					str文字列(2) = ","
					str文字列(3) = sng引出Y.ToString("0.####")
					str文字列(4) = vbCr & "J" & vbCr
					str文字列(5) = str送信文字列
					str文字列(6) = vbCr & "H" & vbCr
					str文字列(7) = stu引出線.sng文字サイズ.ToString("0.####")
					str文字列(8) = vbCr
					str文字列(9) = sng引出X.ToString("0.####")
					str文字列(10) = ","
					str文字列(11) = sng引出Y.ToString("0.####")
					str文字列(12) = vbCr & "\A1;"
					str文字列(13) = str下文字
					str文字列(14) = vbCr & vbCr
					str送信文字列 = String.Concat(str文字列)
					MSG送信(LthWnd, str送信文字列)
				End If

				int待ち = 0
				basWinAPI.SleepWait(int待ち)

				If GetInputState() <> 0 Then Application.DoEvents()
				If gblnキャンセル Then
					preView.Close()
					Return False
				End If

				bytカウント = bytカウント + 1
			Loop

			' PCD dimensions: DIMPOST puts PCD before the value. Text X is recomputed only when
			' the section changes, and duplicate PCDs on one section are skipped.
			If byt穴数 > 0 Then

				If byt文字スタイル <> gconスタイル_寸法 Then
					bln処理継続 = 文字スタイル設定(LthWnd, gconスタイル_寸法)
					If bln処理継続 = False Then
						preView.Close()
						Return False
					End If
					byt文字スタイル = gconスタイル_寸法
				End If

				If byt引出線設定 <> 設定出力寸法_寸法 Then
					bln処理継続 = 設定出力_寸法(LthWnd, stu寸法, 設定出力寸法_寸法)
					If bln処理継続 = False Then
						preView.Close()
						Return False
					End If
					byt引出線設定 = 設定出力寸法_寸法
				End If

				str送信文字列 = "_DIMPOST" & vbCr & "PCD<>" & vbCr
				MSG送信(LthWnd, str送信文字列)

				bytカウント = 0
				lng前軸径番号 = 0
				Do While bytカウント < byt穴数
					byt検索 = 0
					Do While byt検索 < dv軸穴.Count
						If stu軸穴(byt検索).int番号 = lng穴番号(bytカウント) Then
							Exit Do
						End If
						byt検索 = byt検索 + 1
					Loop

					If stu軸穴(byt検索).lng軸径番号 <> lng前軸径番号 Then
						sng寸法縦 = sng基点X
						For lng軸径のカウント = 0 To dv軸径.Count - 1
							If dv軸径(lng軸径のカウント)("番号") = stu軸穴(byt検索).lng軸径番号 Then
								Exit For
							End If
							sng寸法縦 = sng寸法縦 + ii * dv軸径(lng軸径のカウント)("長さ")
						Next

						If lng軸径のカウント > dv軸径.Count - 1 Then
							preView.Close()
							Result = MsgBox("軸穴テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
							End
						End If

						If stu軸穴(byt検索).lng軸径番号 = 1 And bln先端穴径 And stu軸穴(byt検索).sngPCD < sng先端穴径 Then
							sng寸法縦 = sng寸法縦 + ii * sng先端穴長さ
						End If

						If stu軸チェック.bln付属出力 And stu軸チェック.blnシャフト And stu軸チェック.bln短縮表示 AndAlso sng寸法縦 > sng基点X + ii * stu軸チェック.sng短縮表示開始 Then
							sng寸法縦 = sng寸法縦 - sng短縮幅
						End If

						sng文字幅横 = sng開始位置 + sng引出線位置 * 0.5
						If stu軸穴(byt検索).lng軸径番号 = 1 And bln先端穴径 Then
							If stu先端穴径寸法用.byt公差 = gcon上下公差_上下 Then
								sng文字幅横 = sng文字幅横 + sng間隔 + sng引出線終了点
							Else
								sng文字幅横 = sng文字幅横 + sng間隔 + sng引出線位置
							End If
						End If
						sng文字幅横 = sng寸法縦 - ii * sng文字幅横 + sng引出線位置 * 0.5

						' With the reference-line option, the extension point moves outward by the
						' extra length.
						If bln基準線出力 Then
							sng寸法縦 = sng寸法縦 - ii * sng余分長さ
						End If
					End If

					bln重なり = True
					' lng前軸径番号 starts at 0 while section numbers start from 1, so AndAlso never
					' reads sngPCD(−1) for the first hole.
					If stu軸穴(byt検索).lng軸径番号 = lng前軸径番号 AndAlso sngPCD(bytカウント) = sngPCD(bytカウント - 1) Then
						bln重なり = False
					End If

					If bln重なり And sngPCD(bytカウント) > 0 Then
						sng寸法始点Y = sng基準Y - sngPCD(bytカウント) * 0.5
						sng寸法終点Y = sng基準Y + sngPCD(bytカウント) * 0.5

						ReDim str文字列(12)
						str文字列(0) = "_DIMLINEAR" & vbCr
						str文字列(1) = sng寸法縦.ToString("0.####")
						str文字列(2) = ","
						str文字列(3) = sng寸法始点Y.ToString("0.####")
						str文字列(4) = vbCr
						str文字列(5) = sng寸法縦.ToString("0.####")
						str文字列(6) = ","
						str文字列(7) = sng寸法終点Y.ToString("0.####")
						str文字列(8) = vbCr & "V" & vbCr
						str文字列(9) = sng文字幅横.ToString("0.####")
						str文字列(10) = ","
						str文字列(11) = sng基準Y.ToString("0.####")
						str文字列(12) = vbCr
						str送信文字列 = String.Concat(str文字列)
						MSG送信(LthWnd, str送信文字列)

						lng前軸径番号 = stu軸穴(byt検索).lng軸径番号
						' Each drawn PCD moves the next text one row further out.
						sng文字幅横 = sng文字幅横 - ii * (sng引出線位置 + sng間隔)
					End If

					bytカウント = bytカウント + 1
				Loop
			End If

			If byt文字スタイル <> gconスタイル_引出線 Then
				bln処理継続 = 文字スタイル設定(LthWnd, gconスタイル_引出線)
				If bln処理継続 = False Then
					preView.Close()
					Return False
				End If
				byt文字スタイル = gconスタイル_引出線
			End If

			If byt引出線設定 <> 設定出力寸法_引出線 Then
				bln処理継続 = 設定出力_寸法(LthWnd, stu引出線, 設定出力寸法_引出線)
				If bln処理継続 = False Then
					preView.Close()
					Return False
				End If
				byt引出線設定 = 設定出力寸法_引出線
			End If

			' Root-side holes go through the same steps, mirrored from the root face of their
			' section.
			byt穴数 = 0
			bytカウント = 0
			Do While bytカウント < dv軸穴.Count
				If stu軸穴(bytカウント).bln向き And stu軸穴(bytカウント).lng軸径番号 < lngフランジ径位置 And stu軸チェック.byt穴寸法出力(stu軸穴(bytカウント).int番号) = 2 Then
					lng穴番号(byt穴数) = stu軸穴(bytカウント).int番号
					sngPCD(byt穴数) = stu軸穴(bytカウント).sngPCD
					byt穴数 = byt穴数 + 1
				End If
				bytカウント = bytカウント + 1
			Loop

			bytカウント = byt穴数
			Do While bytカウント > 1
				byt検索 = 0
				Do While byt検索 < bytカウント - 1
					If sngPCD(byt検索) > sngPCD(byt検索 + 1) Then
						lng穴番号(10) = lng穴番号(byt検索)
						sngPCD(10) = sngPCD(byt検索)
						lng穴番号(byt検索) = lng穴番号(byt検索 + 1)
						sngPCD(byt検索) = sngPCD(byt検索 + 1)
						lng穴番号(byt検索 + 1) = lng穴番号(10)
						sngPCD(byt検索 + 1) = sngPCD(10)
					End If
					byt検索 = byt検索 + 1
				Loop
				bytカウント = bytカウント - 1
			Loop

			bytカウント = 0
			Do While bytカウント < byt穴数
				byt検索 = 0
				Do While byt検索 < dv軸穴.Count
					If stu軸穴(byt検索).int番号 = lng穴番号(bytカウント) Then
						Exit Do
					End If
					byt検索 = byt検索 + 1
				Loop

				ネジ穴引出線(stu軸穴(byt検索), stu寸法, str上文字, str下文字, sng上文字幅, sng下文字幅)

				If str下文字 <> "" AndAlso sng上文字幅 < sng下文字幅 Then
					str空白 = ""
					sng空白幅 = 0
					Do Until sng上文字幅 + sng空白幅 >= sng下文字幅
						str計測文字 = str空白 & "_"
						str空白 = str空白 & " "
						sng空白幅 = 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ, str計測文字)
					Loop
					If str空白 <> "" Then
						str上文字 = str上文字 & str空白.Substring(0, str空白.Length - 1) & "\~"
					End If
				End If

				sngPCD半径 = stu軸穴(byt検索).sngPCD * 0.5
				sng穴位置X = sng基点X

				For lng軸径のカウント = 0 To dv軸径.Count - 1
					sng穴位置X = sng穴位置X + ii * dv軸径(lng軸径のカウント)("長さ")
					If dv軸径(lng軸径のカウント)("番号") = stu軸穴(byt検索).lng軸径番号 Then
						Exit For
					End If
				Next

				If lng軸径のカウント > dv軸径.Count - 1 Then
					preView.Close()
					Result = MsgBox("軸穴テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
					End
				End If

				' Holes on the last section whose PCD lies inside the bore are moved back by the
				' bore length.
				If stu軸穴(byt検索).lng軸径番号 = dv軸径(dv軸径.Count - 1)("番号") And bln中繰り径 And stu軸穴(byt検索).sngPCD < sng中繰り径 Then
					sng穴位置X = sng穴位置X - ii * sng中繰り長さ
				End If

				If stu軸チェック.bln付属出力 And stu軸チェック.blnシャフト And stu軸チェック.bln短縮表示 AndAlso sng穴位置X > sng基点X + ii * stu軸チェック.sng短縮表示開始 Then
					sng穴位置X = sng穴位置X - sng短縮幅
				End If

				sng引出X = sng穴位置X + ii * sng開始位置

				Select Case bytカウント
					Case 0, 2
						sng穴位置Y = sng基準Y + sngPCD半径
						sng引出Y = sng基準Y + dv軸径(lng軸径のカウント)("根元側径") + sng始点寸法 * 0.5 + sng文字縦幅 + stu引出線.sng文字オフセット * 2
						If bytカウント = 0 Then
							sng上前引出X = sng穴位置X
							sng上前引出Y = sng引出Y
						Else
							bln重なり = False
							sng引出線の縦位置 = sng上前引出X + ii * sng開始位置 - ii * (stu引出線.sng文字オフセット + stu引出線.sng矢印サイズ)
							If ii = 1 Then
								If sng引出X + sng上文字幅 > sng引出線の縦位置 Then
									bln重なり = True
								End If
							ElseIf sng引出X - sng上文字幅 < sng引出線の縦位置 Then
								bln重なり = True
							End If
							If bln重なり Then
								sngゴム中 = sng上前引出Y + sng文字縦幅 * 2 + sng間隔 + stu引出線.sng文字オフセット * 2
								If sngゴム中 > sng引出Y Then
									sng引出Y = sngゴム中
								End If
							End If
						End If
					Case Else
						sng穴位置Y = sng基準Y - sngPCD半径
						sng引出Y = sng基準Y - dv軸径(lng軸径のカウント)("根元側径") - sng始点寸法 * 0.5 - sng文字縦幅
						If bytカウント = 1 Then
							sng下前引出X = sng穴位置X
							sng下前引出Y = sng引出Y
						Else
							bln重なり = False
							sng引出線の縦位置 = sng下前引出X + ii * sng開始位置 - ii * (stu引出線.sng文字オフセット + stu引出線.sng矢印サイズ)
							If ii = 1 Then
								If sng引出X + sng上文字幅 > sng引出線の縦位置 Then
									bln重なり = True
								End If
							ElseIf sng引出X - sng上文字幅 < sng引出線の縦位置 Then
								bln重なり = True
							End If
							If bln重なり Then
								sngゴム中 = sng下前引出Y - sng文字縦幅 * 2 - sng間隔 - stu引出線.sng文字オフセット * 2
								If sngゴム中 < sng引出Y Then
									sng引出Y = sngゴム中
								End If
							End If
						End If
				End Select

				ReDim str文字列(4)
				str文字列(0) = "_LEADER" & vbCr
				str文字列(1) = sng穴位置X.ToString("0.####")
				str文字列(2) = ","
				str文字列(3) = sng穴位置Y.ToString("0.####")
				str文字列(4) = vbCr
				str送信文字列 = String.Concat(str文字列)

				ReDim str文字列(6)
				str文字列(0) = str送信文字列
				str文字列(1) = sng引出X.ToString("0.####")
				str文字列(2) = ","
				str文字列(3) = sng引出Y.ToString("0.####")
				str文字列(4) = vbCr & vbCr
				str文字列(5) = str上文字
				str文字列(6) = vbCr & vbCr
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)

				' Root-side holes send the second text line with no check for an empty string.
				sng引出Y = sng引出Y - stu引出線.sng文字オフセット
				If ii = 1 Then
					str送信文字列 = "TL"
					sng引出X = sng引出X + stu引出線.sng文字オフセット
				Else
					str送信文字列 = "TR"
					sng引出X = sng引出X - stu引出線.sng文字オフセット
				End If

				ReDim str文字列(14)
				str文字列(0) = "-MTEXT" & vbCr
				str文字列(1) = sng引出X.ToString("0.####")
				str文字列(2) = ","
				str文字列(3) = sng引出Y.ToString("0.####")
				str文字列(4) = vbCr & "J" & vbCr
				str文字列(5) = str送信文字列
				str文字列(6) = vbCr & "H" & vbCr
				str文字列(7) = stu引出線.sng文字サイズ.ToString("0.####")
				str文字列(8) = vbCr
				str文字列(9) = sng引出X.ToString("0.####")
				str文字列(10) = ","
				str文字列(11) = sng引出Y.ToString("0.####")
				str文字列(12) = vbCr & "\A1;"
				str文字列(13) = str下文字
				str文字列(14) = vbCr & vbCr
				str送信文字列 = String.Concat(str文字列)
				MSG送信(LthWnd, str送信文字列)

				If GetInputState() <> 0 Then Application.DoEvents()
				If gblnキャンセル Then
					preView.Close()
					Return False
				End If

				bytカウント = bytカウント + 1
			Loop

			If byt穴数 > 0 Then

				If byt文字スタイル <> gconスタイル_寸法 Then
					bln処理継続 = 文字スタイル設定(LthWnd, gconスタイル_寸法)
					If bln処理継続 = False Then
						preView.Close()
						Return False
					End If
					byt文字スタイル = gconスタイル_寸法
				End If

				If byt引出線設定 <> 設定出力寸法_寸法 Then
					bln処理継続 = 設定出力_寸法(LthWnd, stu寸法, 設定出力寸法_寸法)
					If bln処理継続 = False Then
						preView.Close()
						Return False
					End If
					byt引出線設定 = 設定出力寸法_寸法
				End If

				str送信文字列 = "_DIMPOST" & vbCr & "PCD<>" & vbCr
				MSG送信(LthWnd, str送信文字列)

				lng前軸径番号 = 0
				bytカウント = 0
				Do While bytカウント < byt穴数
					byt検索 = 0
					Do While byt検索 < dv軸穴.Count
						If stu軸穴(byt検索).int番号 = lng穴番号(bytカウント) Then
							Exit Do
						End If
						byt検索 = byt検索 + 1
					Loop

					If stu軸穴(byt検索).lng軸径番号 <> lng前軸径番号 Then
						sng寸法縦 = sng基点X
						For lng軸径のカウント = 0 To dv軸径.Count - 1
							sng寸法縦 = sng寸法縦 + ii * dv軸径(lng軸径のカウント)("長さ")
							If dv軸径(lng軸径のカウント)("番号") = stu軸穴(byt検索).lng軸径番号 Then
								Exit For
							End If
						Next

						If lng軸径のカウント > dv軸径.Count - 1 Then
							preView.Close()
							Result = MsgBox("軸穴テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
							End
						End If

						If stu軸穴(byt検索).lng軸径番号 = dv軸径(dv軸径.Count - 1)("番号") And bln中繰り径 And stu軸穴(byt検索).sngPCD < sng中繰り径 Then
							sng寸法縦 = sng寸法縦 - ii * sng中繰り長さ
						End If

						If stu軸チェック.bln付属出力 And stu軸チェック.blnシャフト And stu軸チェック.bln短縮表示 AndAlso sng寸法縦 > sng基点X + ii * stu軸チェック.sng短縮表示開始 Then
							sng寸法縦 = sng寸法縦 - sng短縮幅
						End If

						If Not stu軸チェック.bln付属出力 Then
							sng文字幅横 = sng開始位置 + sng引出線位置 * 0.5
						Else
							sng文字幅横 = sng間隔 + sng引出線位置 * 0.5
						End If

						If stu軸穴(byt検索).lng軸径番号 = lngRow And bln中繰り径 Then
							If stu中繰り径寸法用.byt公差 = gcon上下公差_上下 Then
								sng文字幅横 = sng文字幅横 + sng間隔 + sng引出線終了点
							Else
								sng文字幅横 = sng文字幅横 + sng間隔 + sng引出線位置
							End If
						End If
						sng文字幅横 = sng寸法縦 + ii * sng文字幅横 + sng引出線位置 * 0.5

						If bln基準線出力 Then
							sng寸法縦 = sng寸法縦 + ii * sng余分長さ
						End If
					End If

					bln重なり = True
					If stu軸穴(byt検索).lng軸径番号 = lng前軸径番号 AndAlso sngPCD(bytカウント) = sngPCD(bytカウント - 1) Then
						bln重なり = False
					End If

					If bln重なり And sngPCD(bytカウント) > 0 Then
						sng寸法始点Y = sng基準Y - sngPCD(bytカウント) * 0.5
						sng寸法終点Y = sng基準Y + sngPCD(bytカウント) * 0.5

						ReDim str文字列(12)
						str文字列(0) = "_DIMLINEAR" & vbCr
						str文字列(1) = sng寸法縦.ToString("0.####")
						str文字列(2) = ","
						str文字列(3) = sng寸法始点Y.ToString("0.####")
						str文字列(4) = vbCr
						str文字列(5) = sng寸法縦.ToString("0.####")
						str文字列(6) = ","
						str文字列(7) = sng寸法終点Y.ToString("0.####")
						str文字列(8) = vbCr & "V" & vbCr
						str文字列(9) = sng文字幅横.ToString("0.####")
						str文字列(10) = ","
						str文字列(11) = sng基準Y.ToString("0.####")
						str文字列(12) = vbCr
						str送信文字列 = String.Concat(str文字列)
						MSG送信(LthWnd, str送信文字列)

						lng前軸径番号 = stu軸穴(byt検索).lng軸径番号
						sng文字幅横 = sng文字幅横 + ii * (sng引出線位置 + sng間隔)
					End If

					bytカウント = bytカウント + 1
				Loop
			End If
		End If

		' The preview form is closed before the final routine runs.
		preView.Close()

		If bln穴寸法それぞれ Then
			sng長点位置 = sng上寸法位置 - sng間隔 - sng引出線位置
		Else
			sng長点位置 = sng下項目寸法位置 + sng間隔 + sng引出線位置
		End If

		' Nut, thread and key dimensions are drawn by 軸ナット下ネジとキー寸法出力, using the row computed just
		' above.
		bln処理継続 = 軸ナット下ネジとキー寸法出力(LthWnd, lng図形番号, stu寸法, stu引出線, bln左軸, sng基点X, sng基点Y, bln穴寸法それぞれ, sng長点位置, sng始点寸法, sng開始位置)
		If bln処理継続 = False Then Return False

		' Restores the figure layer and its linetype scale when the option is set.
		If gstuオプション.bln図形線レイヤー使用 Then
			str送信文字列 = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
			MSG送信(LthWnd, str送信文字列)

			str送信文字列 = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
			MSG送信(LthWnd, str送信文字列)
		End If

		Return True

	End Function

End Module

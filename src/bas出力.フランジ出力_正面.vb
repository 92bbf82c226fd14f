' Draws the front view of one flange by reading its flange row and its hole rows for a figure
' number through OLE DB and sending CAD command strings to the window handle. It draws concentric
' diameter circles, holes around each PCD with optional radial and PCD reference lines, then, when
' dimensions are on, vertical PCD dimensions and leader notes describing each hole, and finally
' crossing centerlines. In accessory mode the check structure turns off dimensions and supplies an
' annular band in which circles and hole parts are skipped. A missing flange row, a failed style
' setup or the cancel flag returns False.
Option Strict Off
Option Explicit On

Partial Module bas出力

	''' <summary>
	''' Returns True once every command has been sent. The front-view center is the base point,
	''' shifted horizontally by sng正面基準までの幅 outside accessory mode. Every coordinate below is
	''' relative to that center (sng中心X, sng位置計算).
	''' </summary>
	Function フランジ出力_正面(ByVal LthWnd As Long, ByVal sng基準X As Single, ByVal sng基準Y As Single, ByVal lng図形番号 As Long, ByVal stuフランジチェック As フランジチェック用) As Boolean

		Dim AdptrFLG As System.Data.OleDb.OleDbDataAdapter
		Dim AdptrFLG穴 As System.Data.OleDb.OleDbDataAdapter
		Dim ConnADO As New System.Data.OleDb.OleDbConnection
		Dim cmdBLD As New System.Data.OleDb.OleDbCommandBuilder
		Dim Tbl_FLG As New DataView
		Dim Tbl_FLG穴 As New DataView
		Dim Ds_FLG As New DataSet
		Dim Rv_FLG As System.Data.DataRowView
		Dim str発行終端 As String
		Dim strコマンド As String
		Dim strタグ As String
		Dim lng回数 As Long

		' These arrays hold indices 0 to 9, so at most ten hole rows per figure fit. 穴数出力
		' uses only indices 1 to 4, one per leader quadrant.
		Dim stu穴出力(9) As ネジ穴出力
		Dim rowNO(9) As Long
		Dim sng穴径(9) As Single
		Dim 穴数出力(4) As Boolean

		Dim sng円周点Y As Single
		Dim sng寸法始点Y As Single
		Dim bln結果 As Boolean
		Dim int方向 As Integer

		Dim bln基準面 As Boolean
		Dim bln基準線使用 As Boolean
		Dim bln寸法 As Boolean
		Dim bln余分基準線出力 As Boolean
		Dim bln鍔 As Boolean
		Dim bln二段内径使用 As Boolean
		Dim bln中繰り使用 As Boolean
		Dim bln穴中抜き As Boolean
		Dim bln穴開始出力 As Boolean
		Dim blnB型 As Boolean
		Dim bln指定 As Boolean
		Dim bln立面図あり As Boolean

		Dim byt作図種類 As Byte
		Dim byt段数 As Byte
		Dim byt回数 As Byte
		Dim byt穴 As Byte
		Dim byt選択文字開始 As Byte
		Dim byt開始段 As Byte
		Dim byt寸法出力変化 As Byte

		Dim sng図間距離 As Single
		Dim sng外径 As Single
		Dim sng内径 As Single
		Dim sng全長 As Single
		Dim sng鍔径 As Single
		Dim sng二段内径 As Single
		Dim sng中繰り径 As Single
		Dim sng余分中央 As Single
		Dim sng寸法開始縦余分 As Single
		Dim sng寸法開始横余分 As Single
		Dim sng寸法間余分 As Single
		Dim sng文字幅 As Single
		Dim sng文字列 As Single
		Dim sng中心X As Single
		Dim sng位置計算 As Single
		Dim sng寸法間隔 As Single
		Dim sng寸法幅 As Single
		Dim sng描画済みPCD As Single
		Dim sng穴中央 As Single
		Dim sng穴開始 As Single
		Dim sng穴中央径 As Single
		Dim sngセンター穴径 As Single
		Dim sng穴角度 As Single
		Dim sng穴位置計算 As Single
		Dim sng穴中心X As Single
		Dim sng穴中心Y As Single
		Dim sng終端 As Single
		Dim sngPx1 As Single
		Dim sngPy1 As Single
		Dim sngPx2 As Single
		Dim sngPy2 As Single
		Dim sng文字高さ As Single
		Dim sng寸法位置X As Single
		Dim sng最少符号角度基準 As Single
		Dim sng文字選択1 As Single
		Dim sng文字選択2 As Single
		Dim sng余分計算文字幅 As Single

		Dim str1穴方向 As String
		Dim str2穴方向 As String
		Dim str余分計算文字列 As String
		Dim str余分計算確認 As String
		Dim str1穴名 As String
		Dim str1ケガキ確認 As String
		Dim str上文字 As String
		Dim str下文字 As String
		Dim str前文字 As String
		Dim str新名称 As String

		Dim st寸法 As 寸法
		Dim st引出線 As 寸法
		Dim frmダミー画面 As frmダミー

		'文字の表記を一時保管
		str発行終端 = "_LINE" & vbCr
		str1穴方向 = ""
		str2穴方向 = ""

		'フランジテーブルデータ接続
		ConnADO.ConnectionString = gstr接続文字列
		' Fill opens and closes the connection itself, so ConnADO is never opened explicitly. The
		' flange table and the hole table are both filled into the same DataSet Ds_FLG.
		AdptrFLG = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_フランジ WHERE 図形番号 = " & lng図形番号 & ";", ConnADO)
		AdptrFLG.Fill(Ds_FLG, "TM_フランジ")
		Tbl_FLG.Table = Ds_FLG.Tables("TM_フランジ")
		' A figure number with no flange row shows an error box and aborts. When several rows
		' match, only the first is used.
		If Tbl_FLG.Count = 0 Then
			Result = MsgBox("フランジテーブルに異常があります", MsgBoxStyle.Critical, "異常終了")

			Return False
		End If

		Rv_FLG = Tbl_FLG.Item(0)
		bln基準面 = Rv_FLG("基準点1")
		byt作図種類 = Rv_FLG("作図種類")
		sng図間距離 = Rv_FLG("図間距離")
		sng外径 = Rv_FLG("外径")
		sng内径 = Rv_FLG("内径")
		sng全長 = Rv_FLG("全長")

		'鍔を使用するしないでオフセットを指定
		bln鍔 = Rv_FLG("鍔使用")
		sng鍔径 = Rv_FLG("鍔径")
		bln二段内径使用 = Rv_FLG("二段内径使用")
		sng二段内径 = Rv_FLG("二段目内径")
		bln中繰り使用 = Rv_FLG("中繰り使用")
		sng中繰り径 = Rv_FLG("中繰り径")
		bln基準線使用 = Rv_FLG("基準線使用")
		' 余分長さ is how far reference lines run past the edge they mark: past hole edges for the
		' radial lines, and past the largest diameter for the main centerlines.
		sng余分中央 = Rv_FLG("余分長さ")
		bln寸法 = Rv_FLG("寸法使用")
		sng寸法開始縦余分 = Rv_FLG("寸法開始縦余分")
		sng寸法開始横余分 = Rv_FLG("寸法開始横余分")
		sng寸法間余分 = Rv_FLG("寸法間余分")

		'寸法設定値をセット
		st寸法.str名称 = ""
		st寸法.sng文字サイズ = Rv_FLG("寸法_文字サイズ")
		st寸法.sng文字サイズ尺度 = Rv_FLG("寸法_文字サイズ尺度")
		st寸法.sng文字オフセット = Rv_FLG("寸法_文字オフセット")
		st寸法.byt矢印種類 = Rv_FLG("寸法_矢印種類")
		st寸法.sng寸法線延長長さ = Rv_FLG("寸法_寸法線延長長さ")
		st寸法.sng矢印サイズ = Rv_FLG("寸法_矢印サイズ")
		st寸法.sng起点オフセット = Rv_FLG("寸法_起点オフセット")
		st寸法.sng延長線長さ = Rv_FLG("寸法_延長線長さ")
		st引出線.str名称 = ""
		st引出線.sng文字サイズ = Rv_FLG("引出線_文字サイズ")
		st引出線.sng文字サイズ尺度 = Rv_FLG("引出線_文字サイズ尺度")
		st引出線.sng文字オフセット = Rv_FLG("引出線_文字オフセット")
		st引出線.byt矢印種類 = Rv_FLG("引出線_矢印種類")
		st引出線.sng矢印サイズ = Rv_FLG("引出線_矢印サイズ")

		'正面図の余分範囲を取得
		sng文字幅 = 0
		sng文字列 = 0
		' Radial hole reference lines follow the centerline setting unless accessory mode replaces
		' that flag.
		bln余分基準線出力 = bln基準線使用

		' Accessory mode turns off dimensions and the main centerlines and takes its own extra
		' length and reference-line flag. sng文字幅 and sng文字列 become the outer and inner diameters
		' of a band in which nothing is drawn. Outside this mode both stay 0, which leaves the
		' band checks below with no effect for positive sizes.
		If stuフランジチェック.bln付属出力 = True Then

			bln寸法 = False
			bln基準線使用 = False
			sng余分中央 = stuフランジチェック.sng付属基準線余分長さ
			bln余分基準線出力 = stuフランジチェック.bln付属基準線出力
			sng文字幅 = stuフランジチェック.sng出力無し範囲外径
			sng文字列 = stuフランジチェック.sng出力無し範囲内径
			If stuフランジチェック.bln左フランジ Then
				bln基準面 = False
			Else
				bln基準面 = True
			End If

		Else

			' 一括寸法 is a 1-based index into gstu一括寸法: a value of 3 reads entry 2 and replaces the
			' row's own dimension and leader settings. Zero or less keeps the row's values. The
			' leader settings override only five fields.
			If Rv_FLG("一括寸法") > 0 Then
				st寸法.sng文字サイズ = gstu一括寸法(Rv_FLG("一括寸法") - 1).sng寸法_文字サイズ
				st寸法.sng文字サイズ尺度 = gstu一括寸法(Rv_FLG("一括寸法") - 1).sng寸法_文字サイズ尺度
				st寸法.sng文字オフセット = gstu一括寸法(Rv_FLG("一括寸法") - 1).sng寸法_文字オフセット
				st寸法.byt矢印種類 = gstu一括寸法(Rv_FLG("一括寸法") - 1).byt寸法_矢印種類
				st寸法.sng寸法線延長長さ = gstu一括寸法(Rv_FLG("一括寸法") - 1).sng寸法_寸法線延長長さ
				st寸法.sng矢印サイズ = gstu一括寸法(Rv_FLG("一括寸法") - 1).sng寸法_矢印サイズ
				st寸法.sng起点オフセット = gstu一括寸法(Rv_FLG("一括寸法") - 1).sng寸法_起点オフセット
				st寸法.sng延長線長さ = gstu一括寸法(Rv_FLG("一括寸法") - 1).sng寸法_延長線長さ

				st引出線.sng文字サイズ = gstu一括寸法(Rv_FLG("一括寸法") - 1).sng引出線_文字サイズ
				st引出線.sng文字サイズ尺度 = gstu一括寸法(Rv_FLG("一括寸法") - 1).sng引出線_文字サイズ尺度
				st引出線.sng文字オフセット = gstu一括寸法(Rv_FLG("一括寸法") - 1).sng引出線_文字オフセット
				st引出線.byt矢印種類 = gstu一括寸法(Rv_FLG("一括寸法") - 1).byt引出線_矢印種類
				st引出線.sng矢印サイズ = gstu一括寸法(Rv_FLG("一括寸法") - 1).sng引出線_矢印サイズ

			End If

		End If

		'基準面の向きを設定
		If bln基準面 Then
			int方向 = -1
		Else
			int方向 = 1
		End If

		'正面図の中心点を設定
		sng中心X = sng基準X
		' sng位置計算 stays the fixed center Y for the rest of the function.
		sng位置計算 = sng基準Y
		If stuフランジチェック.bln付属出力 = False Then
			sng中心X = sng基準X + int方向 * stuフランジチェック.sng正面基準までの幅
		End If

		' Spacing step for the stacked PCD dimensions. 寸法間余分 is added to it for each dimension
		' after the first.
		sng寸法間隔 = st寸法.sng文字サイズ + st寸法.sng文字オフセット
		sng寸法幅 = (st寸法.sng文字サイズ * 2 + 3.3) * st寸法.sng文字サイズ尺度 + st寸法.sng文字オフセット

		'キャンセルチェック
		SleepWait(0)
		'イベントチェック
		If GetInputState <> 0 Then System.Windows.Forms.Application.DoEvents()
		'割り込み処理
		If gblnキャンセル = True Then Return False

		' The dimension style is set up front, and byt寸法出力変化 = 0 records that the dimension style
		' (not the leader style) is active. The dimension loop therefore resends settings only
		' when it switches between the two.
		If bln寸法 = True Then

			bln結果 = 文字スタイル設定(LthWnd, gconスタイル_寸法)
			If bln結果 = False Then Return False

			bln結果 = 設定出力_寸法サブ(LthWnd)
			If bln結果 = False Then Return False
			bln結果 = 設定出力_寸法(LthWnd, st寸法, 設定出力寸法_寸法)
			If bln結果 = False Then Return False
			byt寸法出力変化 = 0

		End If

		' Geometry goes on the figure-line layer with its linetype scale when this option is on.
		' The dimension block switches away from that layer and restores it afterwards.
		If gstuオプション.bln図形線レイヤー使用 = True Then

			'図形線の線レイヤーを設定して置く
			strコマンド = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
			MSG送信(LthWnd, strコマンド)

			strコマンド = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
			MSG送信(LthWnd, strコマンド)

		End If

		'外径を表示
		If sng文字幅 = 0 Or stuフランジチェック.sng最大径 > sng文字幅 Or stuフランジチェック.sng最大径 < sng文字列 Then
			sng円周点Y = sng位置計算 + stuフランジチェック.sng最大径 * 0.5
			'外径円の外径出力（正面）
			strコマンド = "_CIRCLE " & sng中心X.ToString("0.####") & "," & sng位置計算.ToString("0.####") & vbCr & sng中心X.ToString("0.####") & "," & sng円周点Y.ToString("0.####") & vbCr
			MSG送信(LthWnd, strコマンド)
		End If

		If sng内径 > 0 Then

			'中繰り径円の外径出力（正面）
			If (bln中繰り使用 = True And sng中繰り径 < sng内径 And sng中繰り径 > 0) And (bln二段内径使用 = False Or bln二段内径使用 = True And sng二段内径 > sng中繰り径) And (sng文字幅 = 0 Or sng中繰り径 > sng文字幅 Or sng中繰り径 < sng文字列) Then
				sng円周点Y = sng位置計算 + sng中繰り径 * 0.5
				'中繰り径円の外径を出力（正面）
				strコマンド = "_CIRCLE " & sng中心X.ToString("0.####") & "," & sng位置計算.ToString("0.####") & vbCr & sng中心X.ToString("0.####") & "," & sng円周点Y.ToString("0.####") & vbCr
				MSG送信(LthWnd, strコマンド)
			End If

			'二段内径円の外径出力（正面）
			If bln二段内径使用 = True And sng二段内径 < sng内径 And sng二段内径 > 0 And (sng文字幅 = 0 Or sng二段内径 > sng文字幅 Or sng二段内径 < sng文字列) Then
				sng円周点Y = sng位置計算 + sng二段内径 * 0.5
				'二段内径円の外径を出力（正面）
				strコマンド = "_CIRCLE " & sng中心X.ToString("0.####") & "," & sng位置計算.ToString("0.####") & vbCr & sng中心X.ToString("0.####") & "," & sng円周点Y.ToString("0.####") & vbCr
				MSG送信(LthWnd, strコマンド)
			End If

			'内径円の外径出力（正面）
			If (sng文字幅 = 0 Or sng内径 > sng文字幅 Or sng内径 < sng文字列) Then
				sng円周点Y = sng位置計算 + sng内径 * 0.5
				'内径円の外径を出力（正面）
				strコマンド = "_CIRCLE" & vbCr & sng中心X.ToString("0.####") & "," & sng位置計算.ToString("0.####") & vbCr & sng中心X.ToString("0.####") & "," & sng円周点Y.ToString("0.####") & vbCr
				MSG送信(LthWnd, strコマンド)
			End If

		End If

		'キャンセルチェック
		SleepWait(0)
		'イベントチェック
		If GetInputState <> 0 Then System.Windows.Forms.Application.DoEvents()
		'割り込み処理
		If gblnキャンセル = True Then Return False

		'穴設定を読み込み
		AdptrFLG穴 = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_フランジ穴 WHERE 図形番号 = " & lng図形番号 & ";", ConnADO)
		AdptrFLG穴.Fill(Ds_FLG, "TM_フランジ穴")
		Tbl_FLG穴.Table = Ds_FLG.Tables("TM_フランジ穴")
		'PCDの小さい順にソート
		Tbl_FLG穴.Sort = "PCD"
		byt段数 = Tbl_FLG穴.Count

		'全ての穴設定を取得
		For lng回数 = 0 To byt段数 - 1

			Rv_FLG = Tbl_FLG穴.Item(lng回数)
			stu穴出力(CInt(lng回数)).int番号 = Rv_FLG("番号")

			stu穴出力(CInt(lng回数)).bln向き = Rv_FLG("向き")

			stu穴出力(CInt(lng回数)).sngPCD = Rv_FLG("PCD")
			stu穴出力(CInt(lng回数)).byt穴数 = Rv_FLG("穴数")
			stu穴出力(CInt(lng回数)).sng開始角度 = Rv_FLG("開始角度")
			stu穴出力(CInt(lng回数)).byt種類 = Rv_FLG("種類")
			stu穴出力(CInt(lng回数)).byt形状 = Rv_FLG("形状")
			stu穴出力(CInt(lng回数)).byt基準サイズ = Rv_FLG("基準サイズ")
			stu穴出力(CInt(lng回数)).sng数値1 = Rv_FLG("数値1")
			stu穴出力(CInt(lng回数)).sng数値2 = Rv_FLG("数値2")
			stu穴出力(CInt(lng回数)).sng数値3 = Rv_FLG("数値3")
			stu穴出力(CInt(lng回数)).sng数値4 = Rv_FLG("数値4")
			stu穴出力(CInt(lng回数)).bytピッチ表記 = Rv_FLG("ピッチ表記")
			stu穴出力(CInt(lng回数)).bytピッチ選択 = Rv_FLG("ピッチ選択")
			stu穴出力(CInt(lng回数)).bytネジ方向表記 = Rv_FLG("ネジ方向表記")

			'センター穴の時はPCDを０、穴数を１に設定
			If stu穴出力(CInt(lng回数)).byt種類 = gcon穴_センター穴 Then
				stu穴出力(CInt(lng回数)).sngPCD = 0
				stu穴出力(CInt(lng回数)).byt穴数 = 1
			End If

		Next

		If byt段数 > 0 Then

			byt選択文字開始 = 0
			sng描画済みPCD = 0

			byt回数 = 0
			Do While byt回数 < byt段数

				' For each row, sng穴中央 is the main circle diameter and sng穴開始 is a second circle
				' drawn only if bln穴開始出力 is set. sng穴中央径 is the diameter used for band checks and
				' reference-line reach. bln穴中抜き = False hides the whole row, including its
				' dimension and leader.
				bln穴中抜き = True
				bln穴開始出力 = True
				blnB型 = False

				'キリ穴等の場合は先端出力
				Select Case stu穴出力(byt回数).byt種類
					Case gcon穴_ネジ穴, gcon穴_貫通ネジ穴
						sng穴中央 = stu穴出力(byt回数).sng数値1
						sng穴開始 = stu穴出力(byt回数).sng数値2
						sng穴中央径 = sng穴中央
						'非指定方向が向き
						If stu穴出力(byt回数).bln向き = True And stu穴出力(byt回数).byt種類 = gcon穴_ネジ穴 Then bln穴中抜き = False
					Case gcon穴_下穴, gcon穴_貫通穴
						sng穴中央 = stu穴出力(byt回数).sng数値1
						sng穴中央径 = stu穴出力(byt回数).sng数値1
						bln穴開始出力 = False
						'非指定方向が向き
						If stu穴出力(byt回数).bln向き = True And stu穴出力(byt回数).byt種類 = gcon穴_下穴 Then bln穴中抜き = False
					Case gcon穴_沈め穴
						If stu穴出力(byt回数).bln向き = False Then
							sng穴中央 = stu穴出力(byt回数).sng数値1
							sng穴開始 = stu穴出力(byt回数).sng数値3
						Else
							sng穴中央 = stu穴出力(byt回数).sng数値3
							bln穴開始出力 = False
						End If
						sng穴中央径 = sng穴中央
					Case gcon穴_皿ビス沈め穴
						If stu穴出力(byt回数).bln向き = False Then
							sng穴中央 = stu穴出力(byt回数).sng数値2
							sng穴開始 = stu穴出力(byt回数).sng数値3
						Else
							sng穴中央 = stu穴出力(byt回数).sng数値3
							bln穴開始出力 = False
						End If
						sng穴中央径 = sng穴中央
					Case gcon穴_テーパプラグ
						If stu穴出力(byt回数).bln向き = False Then
							sng穴中央 = stu穴出力(byt回数).sng数値1
							sng穴開始 = stu穴出力(byt回数).sng数値2
						Else
							sng穴中央 = stu穴出力(byt回数).sng数値4
							bln穴開始出力 = False
						End If
						sng穴中央径 = sng穴中央
					Case gcon穴_センター穴
						sng穴中央 = stu穴出力(byt回数).sng数値1
						sng穴開始 = stu穴出力(byt回数).sng数値2
						sng穴中央径 = sng穴中央
						' Shape 4 adds a third circle whose diameter comes from this fixed table
						' indexed by 基準サイズ 0 to 10.
						If stu穴出力(byt回数).byt形状 = 4 Then
							Select Case stu穴出力(byt回数).byt基準サイズ
								Case 0
									sngセンター穴径 = 2.12
								Case 1
									sngセンター穴径 = 2.65
								Case 2
									sngセンター穴径 = 3.35
								Case 3
									sngセンター穴径 = 4.25
								Case 4
									sngセンター穴径 = 5.3
								Case 5
									sngセンター穴径 = 6.7
								Case 6
									sngセンター穴径 = 8.5
								Case 7
									sngセンター穴径 = 10.6
								Case 8
									sngセンター穴径 = 13.2
								Case 9
									sngセンター穴径 = 17
								Case 10
									sngセンター穴径 = 21.2
							End Select
							blnB型 = True
						End If
						If stu穴出力(byt回数).bln向き = True Then bln穴中抜き = False
				End Select

				' A row is drawn when it is not hidden and either hole edge reaches outside the
				' band: PCD + diameter beyond sng文字幅, or PCD − diameter inside sng文字列. For
				' example, band 100/40 with PCD 70 and hole 10 gives 80 and 60. Both lie within
				' the band, so the row is skipped and not dimensioned.
				If bln穴中抜き = True And (stu穴出力(byt回数).sngPCD + sng穴中央径 > sng文字幅 Or stu穴出力(byt回数).sngPCD - sng穴中央径 < sng文字列) Then

					'穴数設定
					byt穴 = 0
					Do While byt穴 < stu穴出力(byt回数).byt穴数
						' Holes are spaced evenly from the start angle in degrees and wrapped
						' once. For example, 4 holes at start 300 give 300, 390→30, 120 and 210.
						sng穴角度 = 360 * byt穴 / stu穴出力(byt回数).byt穴数
						'最初の穴の開始角
						sng穴角度 = sng穴角度 + stu穴出力(byt回数).sng開始角度
						If sng穴角度 >= 360 Then sng穴角度 = sng穴角度 - 360
						'PCDの角度の出力位置
						sng穴位置計算 = stu穴出力(byt回数).sngPCD * 0.5
						' The same fixed factor is applied to every angle passed to Math.Cos and
						' Math.Sin in this function, since both take radians.
						sng穴中心X = sng中心X + sng穴位置計算 * Math.Cos(sng穴角度 * 0.017453294444444444)
						sng穴中心Y = sng位置計算 + sng穴位置計算 * Math.Sin(sng穴角度 * 0.017453294444444444)
						'全てのPCDの円定義
						平面穴出力(LthWnd, sng中心X, sng位置計算, sng文字幅 * 0.5, sng文字列 * 0.5, sng穴中心X, sng穴中心Y, sng穴中央 * 0.5, stu穴出力(byt回数).sngPCD * 0.5)
						If bln穴開始出力 = True Then 平面穴出力(LthWnd, sng中心X, sng位置計算, sng文字幅 * 0.5, sng文字列 * 0.5, sng穴中心X, sng穴中心Y, sng穴開始 * 0.5, stu穴出力(byt回数).sngPCD * 0.5)
						If blnB型 = True Then 平面穴出力(LthWnd, sng中心X, sng位置計算, sng文字幅 * 0.5, sng文字列 * 0.5, sng穴中心X, sng穴中心Y, sngセンター穴径 * 0.5, stu穴出力(byt回数).sngPCD * 0.5)
						If stu穴出力(byt回数).byt種類 = gcon穴_テーパプラグ And stu穴出力(byt回数).bln向き = False Then 平面穴出力(LthWnd, sng中心X, sng位置計算, sng文字幅 * 0.5, sng文字列 * 0.5, sng穴中心X, sng穴中心Y, stu穴出力(byt回数).sng数値4 * 0.5, stu穴出力(byt回数).sngPCD * 0.5)
						' bln指定 is reused here. True means the first block below drew the full
						' radial line, so the second block is skipped.
						bln指定 = False

						' The radial line spans r1 = PCD/2 − d/2 − extra to r2 = PCD/2 + d/2 +
						' extra. This block starts at r1 when r1 is outside the band, cutting at
						' the band's inner edge if the line would cross it; the next block draws
						' the part beyond the outer edge. For example, band 100/40, PCD 90, hole
						' 10 and extra 5 give r1 35 (inside) and r2 55, so only 50 to 55 is drawn.
						sng穴位置計算 = stu穴出力(byt回数).sngPCD * 0.5 - sng穴中央径 * 0.5 - sng余分中央
						If sng穴位置計算 > sng文字幅 * 0.5 Or sng穴位置計算 < sng文字列 * 0.5 Then
							sngPx1 = sng中心X + sng穴位置計算 * Math.Cos(sng穴角度 * 0.017453294444444444)
							sngPy1 = sng位置計算 + sng穴位置計算 * Math.Sin(sng穴角度 * 0.017453294444444444)
							sng終端 = stu穴出力(byt回数).sngPCD * 0.5 + sng穴中央径 * 0.5 + sng余分中央
							If sng穴位置計算 < sng文字列 * 0.5 And sng終端 > sng文字列 * 0.5 Then
								sng終端 = sng文字列 * 0.5
							Else
								bln指定 = True
							End If
							sngPx2 = sng中心X + sng終端 * Math.Cos(sng穴角度 * 0.017453294444444444)
							sngPy2 = sng位置計算 + sng終端 * Math.Sin(sng穴角度 * 0.017453294444444444)
							If bln余分基準線出力 = True And stu穴出力(byt回数).sngPCD > 0 Then
								' Select Case on a Single compares exactly, so only holes lying
								' exactly on 0, 90, 180 or 270 degrees skip the radial line.
								Select Case sng穴角度
									Case 0
									Case 90
									Case 180
									Case 270
									Case Else
										'基準線を出力
										基準線出力(LthWnd, gcon基準線_直線, sngPx1, sngPy1, sngPx2, sngPy2, 0, 0)
								End Select
							End If
						End If

						If bln指定 = False Then
							'最大径範囲外
							sng穴位置計算 = stu穴出力(byt回数).sngPCD * 0.5 + sng穴中央径 * 0.5 + sng余分中央
							If sng穴位置計算 > sng文字幅 * 0.5 Or sng穴位置計算 < sng文字列 * 0.5 Then
								sngPx2 = sng中心X + sng穴位置計算 * Math.Cos(sng穴角度 * 0.017453294444444444)
								sngPy2 = sng位置計算 + sng穴位置計算 * Math.Sin(sng穴角度 * 0.017453294444444444)
								sng終端 = stu穴出力(byt回数).sngPCD * 0.5 - sng穴中央径 * 0.5 - sng余分中央
								If sng穴位置計算 > sng文字幅 * 0.5 And sng終端 < sng文字幅 * 0.5 Then
									sng終端 = sng文字幅 * 0.5
								End If
								sngPx1 = sng中心X + sng終端 * Math.Cos(sng穴角度 * 0.017453294444444444)
								sngPy1 = sng位置計算 + sng終端 * Math.Sin(sng穴角度 * 0.017453294444444444)
								If bln余分基準線出力 = True And stu穴出力(byt回数).sngPCD > 0 Then
									Select Case sng穴角度
										Case 0
										Case 90
										Case 180
										Case 270
										Case Else
											'基準線を出力
											基準線出力(LthWnd, gcon基準線_直線, sngPx1, sngPy1, sngPx2, sngPy2, 0, 0)
									End Select
								End If
							End If
						End If

						byt穴 = byt穴 + 1
					Loop

					' The PCD circle is drawn once per distinct PCD larger than sng文字幅. Because
					' rows are sorted by PCD, repeats sit next to each other and are caught by
					' comparing with the last value drawn.
					If bln余分基準線出力 = True And stu穴出力(byt回数).sngPCD > sng文字幅 And sng描画済みPCD <> stu穴出力(byt回数).sngPCD Then
						'中心点を出力
						基準線出力(LthWnd, gcon基準線_円, sng中心X, sng位置計算, sng中心X, sng位置計算 + stu穴出力(byt回数).sngPCD * 0.5, 0, 0)
						sng描画済みPCD = stu穴出力(byt回数).sngPCD
					End If

					'寸法出力用に穴を記録
					If stu穴出力(byt回数).bln向き = False Then
						rowNO(byt選択文字開始) = stu穴出力(byt回数).int番号
						sng穴径(byt選択文字開始) = stu穴出力(byt回数).sngPCD
						byt選択文字開始 = byt選択文字開始 + 1
					End If

				End If

				'キャンセルチェック
				SleepWait(0)
				'イベントチェック
				If GetInputState <> 0 Then System.Windows.Forms.Application.DoEvents()
				'割り込み処理
				If gblnキャンセル = True Then Return False

				byt回数 = byt回数 + 1
			Loop

			If bln寸法 = True Then

				' This form stays open while dimensions are written. It is closed before
				' each early return and at the normal end.
				frmダミー画面 = New frmダミー
				frmダミー画面.Show()

				' Text height is measured once with a sample string and then used to place every
				' leader note above or below the largest diameter.
				sng文字高さ = 文字高さ計算(テキスト種類.寸法文字, st引出線.sng文字サイズ, "Cボ沈")

				If gstuオプション.bln寸法線レイヤー使用 = True Then

					'レイヤーを寸法レイヤーに設定しておく
					strコマンド = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str寸法線レイヤー名 & vbCr & vbCr
					MSG送信(LthWnd, strコマンド)

					strコマンド = "CELTSCALE" & vbCr & gstuオプション.sng寸法線線種尺度.ToString("0.####") & vbCr
					MSG送信(LthWnd, strコマンド)

				End If

				' The first PCD dimension line sits to the right of the largest diameter by the
				' horizontal margin plus one step. Each later one moves further right by 寸法間余分 +
				' sng寸法間隔.
				sng寸法位置X = sng中心X + stuフランジチェック.sng最大径 * 0.5 + sng寸法開始横余分 + sng寸法間隔

				'穴の寸法を出力
				For byt回数 = 1 To 4

					穴数出力(byt回数) = False

				Next

				'同一PCDを２回出さない
				'PCD用の寸法方向指定
				strコマンド = "_DIMPOST" & vbCr & "PCD<>" & vbCr
				' The DIMPOST prefix makes each following linear dimension read as PCD followed by
				' the measured value.
				MSG送信(LthWnd, strコマンド)

				byt回数 = 0
				' Each recorded row gets at most one vertical PCD dimension and always one leader
				' note.
				Do While byt回数 < byt選択文字開始

					bln指定 = True
					' Only a PCD equal to the immediately preceding recorded one is skipped. PCD 0
					' (a center hole) never gets a dimension but still gets a leader.
					If byt回数 > 0 Then
						If sng穴径(byt回数) = sng穴径(byt回数 - 1) Then
							bln指定 = False
						End If
					End If
					If bln指定 = True And sng穴径(byt回数) > 0 Then

						' The dimension style is resent only when the leader style is active, and
						' the leader style is set after the dimension. byt寸法出力変化 tracks which
						' style was sent last: 0 for dimension, 1 for leader. A failed setup
						' closes the form before returning False.
						If byt寸法出力変化 <> 0 Then
							'文字スタイル設定
							bln結果 = 文字スタイル設定(LthWnd, gconスタイル_寸法)
							If bln結果 = False Then frmダミー画面.Close() : Return False
							bln結果 = 設定出力_寸法(LthWnd, st寸法, 設定出力寸法_寸法)
							If bln結果 = False Then frmダミー画面.Close() : Return False
							byt寸法出力変化 = 0
						End If

						sng寸法始点Y = sng位置計算 - sng穴径(byt回数) * 0.5
						sng円周点Y = sng位置計算 + sng穴径(byt回数) * 0.5
						' The vertical dimension spans the full PCD through the center, from
						' center − PCD/2 to center + PCD/2, with its dimension line at sng寸法位置X.
						strコマンド = "_DIMLINEAR" & vbCr & sng中心X.ToString("0.####") & "," & sng寸法始点Y.ToString("0.####") & vbCr & sng中心X.ToString("0.####") & "," & sng円周点Y.ToString("0.####") & vbCr & "V" & vbCr & sng寸法位置X.ToString("0.####") & "," & sng位置計算.ToString("0.####") & vbCr
						MSG送信(LthWnd, strコマンド)

						sng寸法位置X = sng寸法位置X + (sng寸法間余分 + sng寸法間隔)

					End If

					If byt寸法出力変化 <> 1 Then
						'文字スタイル設定
						bln結果 = 文字スタイル設定(LthWnd, gconスタイル_引出線)
						If bln結果 = False Then frmダミー画面.Close() : Return False
						bln結果 = 設定出力_寸法(LthWnd, st引出線, 設定出力寸法_引出線)
						If bln結果 = False Then frmダミー画面.Close() : Return False
						byt寸法出力変化 = 1
					End If

					byt開始段 = 1
					bln立面図あり = False

					' Finds the stored row whose 番号 matches; byt穴 indexes stu穴出力 from here on.
					For byt穴 = 0 To byt段数 - 1

						If stu穴出力(byt穴).int番号 = rowNO(byt回数) Then
							Exit For
						End If

					Next

					' A PCD-0 row gets start angle 45, which the quadrant search and the fallback
					' below both use.
					If stu穴出力(byt穴).sngPCD = 0 Then
						stu穴出力(byt穴).sng開始角度 = 45
					End If

					' Quadrants are tried in the order 1, 2, 4, 3, and the Select maps 3 to 5 to
					' end the loop. Each quadrant takes at most one leader: when 象限指定角度取得 returns
					' True, that quadrant is claimed and the search stops.
					Do While byt開始段 <= 4

						'センターを基準に検索
						If 穴数出力(byt開始段) = False Then
							bln立面図あり = 象限指定角度取得(stu穴出力(byt穴).byt穴数, stu穴出力(byt穴).sng開始角度, byt開始段, sng最少符号角度基準)
							If bln立面図あり = True Then
								'方向決定
								'始点終点用方向
								'１：→　２：↑　３：←　４：↓
								'方向決定（始点）
								穴数出力(byt開始段) = True
								Exit Do
							End If
						End If

						Select Case byt開始段
							Case 1
								byt開始段 = 2
							Case 2
								byt開始段 = 4
							Case 3
								byt開始段 = 5
							Case Else
								byt開始段 = 3
						End Select

					Loop

					' When no quadrant matched, the leader uses the row's start angle and the
					' first free quadrant in the order 1, 2, 4. Quadrant 3 is used when all three
					' are taken.
					If bln立面図あり = False Then
						sng最少符号角度基準 = stu穴出力(byt穴).sng開始角度
						If 穴数出力(1) = False Then
							byt開始段 = 1
						ElseIf 穴数出力(2) = False Then
							byt開始段 = 2
						ElseIf 穴数出力(4) = False Then
							byt開始段 = 4
						Else
							byt開始段 = 3
						End If
					End If

					' The label starts with a count prefix such as 4- when there is more than one
					' hole, then a type-specific name. str1ケガキ確認 becomes the second line (depth,
					' through or the PT form) and may stay empty.
					If stu穴出力(byt穴).byt穴数 > 1 Then
						str1穴名 = Format(stu穴出力(byt穴).byt穴数, "") & "-"
					Else
						str1穴名 = ""
					End If
					str1ケガキ確認 = ""

					Select Case stu穴出力(byt穴).byt種類
						Case gcon穴_ネジ穴, gcon穴_貫通ネジ穴, gcon穴_沈め穴, gcon穴_皿ビス沈め穴
							' The thread diameter comes from gstuネジサイズ at 基準サイズ and is placed into
							' a String under Option Strict Off.
							str新名称 = gstuネジサイズ(stu穴出力(byt穴).byt基準サイズ).sngネジ径
							str1穴名 = str1穴名 & "M" & str新名称
							Select Case stu穴出力(byt穴).byt種類
								Case gcon穴_ネジ穴, gcon穴_貫通ネジ穴
									str1穴名 = str1穴名 & "タップ"
									If stu穴出力(byt穴).bytピッチ表記 = gconピッチ表記_並目ネジ Then
										str1穴名 = str1穴名 & "×P" & ピッチ出力(stu穴出力(byt穴).byt基準サイズ, True, stu穴出力(byt穴).bytピッチ選択)
									ElseIf stu穴出力(byt穴).bytピッチ表記 = gconピッチ表記_細目ネジ Then
										str1穴名 = str1穴名 & "×P" & ピッチ出力(stu穴出力(byt穴).byt基準サイズ, False, stu穴出力(byt穴).bytピッチ選択)
									End If
									If stu穴出力(byt穴).bytネジ方向表記 = gconネジ切り表記_右ネジ Then
										str1穴名 = str1穴名 & " 右ネジ"
									ElseIf stu穴出力(byt穴).bytネジ方向表記 = gconネジ切り表記_左ネジ Then
										str1穴名 = str1穴名 & " 左ネジ"
									End If
									If stu穴出力(byt穴).byt種類 = gcon穴_ネジ穴 Then
										str1ケガキ確認 = "深さ" & Format(stu穴出力(byt穴).sng数値3, "") & "mm"
									Else
										str1ケガキ確認 = "貫通"
									End If
									' sng穴位置計算 is the leader anchor radius: PCD/2 plus half the
									' hole diameter, so the arrow lands on the hole's outer edge
									' along the leader angle. Center holes use only half their own
									' diameter.
									sng穴位置計算 = stu穴出力(byt穴).sngPCD * 0.5 + stu穴出力(byt穴).sng数値1 * 0.5
								Case gcon穴_沈め穴
									str1穴名 = str1穴名 & " CSボルト沈め穴"
									str1ケガキ確認 = "沈め深さ" & Format(stu穴出力(byt穴).sng数値2, "") & "mm"
									sng穴位置計算 = stu穴出力(byt穴).sngPCD * 0.5 + stu穴出力(byt穴).sng数値1 * 0.5
								Case gcon穴_皿ビス沈め穴
									str1穴名 = str1穴名 & " 皿ビス沈め穴"
									If stu穴出力(byt穴).sng数値1 > 0 Then
										str1ケガキ確認 = "沈め深さ" & Format(stu穴出力(byt穴).sng数値1, "") & "mm"
									End If
									sng穴位置計算 = stu穴出力(byt穴).sngPCD * 0.5 + stu穴出力(byt穴).sng数値2 * 0.5
							End Select

						Case gcon穴_下穴, gcon穴_貫通穴
							str1穴名 = str1穴名 & "φ" & Format(stu穴出力(byt穴).sng数値1, "") & "キリ穴"
							If stu穴出力(byt穴).byt種類 = gcon穴_下穴 Then
								str1ケガキ確認 = "深さ" & Format(stu穴出力(byt穴).sng数値2, "") & "mm"
							Else
								str1ケガキ確認 = "貫通"
							End If
							sng穴位置計算 = stu穴出力(byt穴).sngPCD * 0.5 + stu穴出力(byt穴).sng数値1 * 0.5

						Case gcon穴_テーパプラグ

							'ネジ方向の表記を設定
							Select Case stu穴出力(byt穴).bytネジ方向表記
								Case gconネジ切り表記_無し
									str1穴方向 = ""
									str2穴方向 = ""
								Case gconネジ切り表記_右ネジ
									str1穴方向 = " 右ネジ"
									str2穴方向 = " 右"
								Case gconネジ切り表記_左ネジ
									str1穴方向 = " 左ネジ"
									str2穴方向 = " 左"
							End Select
							str前文字 = gstuテーパプラグ(stu穴出力(byt穴).byt基準サイズ).str名称前文字
							str上文字 = gstuテーパプラグ(stu穴出力(byt穴).byt基準サイズ).str名称上文字
							str下文字 = gstuテーパプラグ(stu穴出力(byt穴).byt基準サイズ).str名称下文字
							'Rcの文字列長
							Select Case stu穴出力(byt穴).byt基準サイズ
								' Sizes 6 and 9 use the prefix text alone. All other sizes append
								' a stacked upper/lower part using the \S...#...; code, whose
								' width is measured separately at the leader size times 文字サイズ尺度.
								' This gives sng文字選択1 for the name and sng文字選択2 for the PT line.
								Case 6, 9
									str新名称 = str前文字
									bln指定 = True
								Case Else
									str新名称 = str前文字 & "\S" & str上文字 & "#" & str下文字 & ";"
									bln指定 = False
							End Select

							str1穴名 = str1穴名 & "Rc" & str新名称 & str1穴方向

							str1ケガキ確認 = "(PT" & str新名称 & str2穴方向 & ")"

							If bln指定 = False Then

								sng文字選択1 = 文字幅計算(テキスト種類.寸法文字, st引出線.sng文字サイズ, If(stu穴出力(byt穴).byt穴数 > 1, Format(stu穴出力(byt穴).byt穴数, "") & "-", "") & "Rc" & str前文字 & str1穴方向)
								sng文字選択1 = sng文字選択1 + 文字幅計算(テキスト種類.寸法文字, st引出線.sng文字サイズ * st寸法.sng文字サイズ尺度, str上文字 & str下文字)
								sng文字選択2 = 文字幅計算(テキスト種類.寸法文字, st引出線.sng文字サイズ, "(PT" & str前文字 & str2穴方向 & ")")
								sng文字選択2 = sng文字選択2 + 文字幅計算(テキスト種類.寸法文字, st引出線.sng文字サイズ * st寸法.sng文字サイズ尺度, str上文字 & str下文字)

							Else
								sng文字選択1 = 文字幅計算(テキスト種類.寸法文字, st引出線.sng文字サイズ, str1穴名)
								sng文字選択2 = 文字幅計算(テキスト種類.寸法文字, st引出線.sng文字サイズ, str1ケガキ確認)
							End If

							sng穴位置計算 = stu穴出力(byt穴).sngPCD * 0.5 + stu穴出力(byt穴).sng数値1 * 0.5

						Case gcon穴_センター穴
							Select Case stu穴出力(byt穴).byt形状
								Case 0
									str1穴名 = str1穴名 & "60°センター穴加工"
								Case 1
									str1穴名 = str1穴名 & "70°センター穴加工"
								Case 2
									str1穴名 = str1穴名 & "75°センター穴加工"
								Case 3
									str1穴名 = str1穴名 & "90°センター穴加工"
								Case 4
									str1穴名 = str1穴名 & "B型センター穴加工"
								Case 5
									str1穴名 = str1穴名 & "C型センター穴加工"
							End Select
							sng穴位置計算 = stu穴出力(byt穴).sng数値1 * 0.5
					End Select
					'PCD基点
					sngPx1 = sng中心X + sng穴位置計算 * Math.Cos(sng最少符号角度基準 * 0.017453294444444444)
					sngPy1 = sng位置計算 + sng穴位置計算 * Math.Sin(sng最少符号角度基準 * 0.017453294444444444)

					'文字の出力位置指定
					Select Case byt開始段
						' Quadrants 1 and 2 put the note above the largest diameter, 3 and 4 below
						' it. Quadrants 1 and 4 put it to the right of the anchor, 2 and 3 to the
						' left.
						Case 1, 2
							sngPy2 = sng位置計算 + stuフランジチェック.sng最大径 * 0.5 + sng寸法開始縦余分 * 0.5 + sng文字高さ + st引出線.sng文字オフセット * 2
						Case Else
							sngPy2 = sng位置計算 - stuフランジチェック.sng最大径 * 0.5 - sng寸法開始縦余分 * 0.5 - sng文字高さ
					End Select

					'文字の出力位置指定
					Select Case byt開始段
						Case 1, 4
							sngPx2 = sngPx1 + sng寸法開始横余分
							' On the right side, a name narrower than the second line is padded
							' with spaces until the measured widths match. Each width is measured
							' with an underscore in place of the final space, and that last space
							' is then replaced by the \~ code. Taper plugs keep the widths
							' computed above, which include the stacked part.
							If str1ケガキ確認 <> "" Then
								If stu穴出力(byt穴).byt種類 <> gcon穴_テーパプラグ Then
									sng文字選択1 = 文字幅計算(テキスト種類.寸法文字, st引出線.sng文字サイズ, str1穴名)
									sng文字選択2 = 文字幅計算(テキスト種類.寸法文字, st引出線.sng文字サイズ, str1ケガキ確認)
								End If
								If sng文字選択1 < sng文字選択2 Then
									str余分計算文字列 = ""
									sng余分計算文字幅 = 0
									Do Until sng文字選択1 + sng余分計算文字幅 >= sng文字選択2
										str余分計算確認 = str余分計算文字列 & "_"
										str余分計算文字列 = str余分計算文字列 & " "
										sng余分計算文字幅 = 文字幅計算(テキスト種類.寸法文字, st引出線.sng文字サイズ, str余分計算確認)
									Loop
									If str余分計算文字列 <> "" Then
										str1穴名 = str1穴名 & str余分計算文字列.Substring(0, str余分計算文字列.Length - 1) & "\~"
									End If
								End If
							End If
						Case Else
							sngPx2 = sngPx1 - sng寸法開始横余分
							If str1ケガキ確認 <> "" Then
								If stu穴出力(byt穴).byt種類 <> gcon穴_テーパプラグ Then
									sng文字選択1 = 文字幅計算(テキスト種類.寸法文字, st引出線.sng文字サイズ, str1穴名)
									sng文字選択2 = 文字幅計算(テキスト種類.寸法文字, st引出線.sng文字サイズ, str1ケガキ確認)
								End If
								' On the left side, whichever of the two lines is narrower is
								' padded the same way, so both lines measure about the same width
								' under the top-right placement.
								str余分計算文字列 = ""
								sng余分計算文字幅 = 0
								If sng文字選択1 < sng文字選択2 Then
									Do Until sng文字選択1 + sng余分計算文字幅 >= sng文字選択2
										str余分計算確認 = str余分計算文字列 & "_"
										str余分計算文字列 = str余分計算文字列 & " "
										sng余分計算文字幅 = 文字幅計算(テキスト種類.寸法文字, st引出線.sng文字サイズ, str余分計算確認)
									Loop
									If str余分計算文字列 <> "" Then
										str1穴名 = str1穴名 & str余分計算文字列.Substring(0, str余分計算文字列.Length - 1) & "\~"
									End If
								ElseIf sng文字選択1 > sng文字選択2 Then
									Do Until sng文字選択2 + sng余分計算文字幅 >= sng文字選択1
										str余分計算確認 = str余分計算文字列 & "_"
										str余分計算文字列 = str余分計算文字列 & " "
										sng余分計算文字幅 = 文字幅計算(テキスト種類.寸法文字, st引出線.sng文字サイズ, str余分計算確認)
									Loop
									If str余分計算文字列 <> "" Then
										str1ケガキ確認 = str1ケガキ確認 & str余分計算文字列.Substring(0, str余分計算文字列.Length - 1) & "\~"
									End If
								End If
							End If
					End Select

					'PCD寸法出力
					strコマンド = "_LEADER" & vbCr & sngPx1.ToString("0.####") & "," & sngPy1.ToString("0.####") & vbCr & sngPx2.ToString("0.####") & "," & sngPy2.ToString("0.####") & vbCr & vbCr & str1穴名 & vbCr & vbCr
					MSG送信(LthWnd, strコマンド)

					'文字を出力
					sngPy2 = sngPy2 - st引出線.sng文字オフセット

					Select Case byt開始段
						Case 1, 4
							strタグ = "TL"
							sngPx2 = sngPx2 + st引出線.sng文字オフセット
						Case Else
							strタグ = "TR"
							sngPx2 = sngPx2 - st引出線.sng文字オフセット
					End Select

					strコマンド = "-MTEXT" & vbCr & sngPx2.ToString("0.####") & "," & sngPy2.ToString("0.####") & vbCr & "J" & vbCr & strタグ & vbCr & "H" & vbCr & st引出線.sng文字サイズ.ToString("0.####") & vbCr & sngPx2.ToString("0.####") & "," & sngPy2.ToString("0.####") & vbCr & "\A1;" & str1ケガキ確認 & vbCr & vbCr
					MSG送信(LthWnd, strコマンド)

					'キャンセルチェック
					SleepWait(0)
					'イベントチェック
					If GetInputState <> 0 Then System.Windows.Forms.Application.DoEvents()
					'割り込み処理
					If gblnキャンセル = True Then
						' The form is closed before returning on cancel, as on every other early
						' exit inside the dimension block.
						frmダミー画面.Close()
						Return False
					End If

					byt回数 = byt回数 + 1
				Loop

				' Restores the figure-line layer so that later drawing is not left on the
				' dimension layer.
				If gstuオプション.bln図形線レイヤー使用 = True Then

					'レイヤーを図形線レイヤーに設定しておく
					strコマンド = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
					MSG送信(LthWnd, strコマンド)

					strコマンド = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
					MSG送信(LthWnd, strコマンド)

				End If

				frmダミー画面.Close()

			End If

		End If

		'基準線出力
		If bln基準線使用 = True Then
			基準線出力(LthWnd, gcon基準線_直線, sng中心X, sng位置計算 + (stuフランジチェック.sng最大径 * 0.5 + sng余分中央), sng中心X, sng位置計算 - (stuフランジチェック.sng最大径 * 0.5 + sng余分中央), 0, 0)
			基準線出力(LthWnd, gcon基準線_直線, sng中心X + (stuフランジチェック.sng最大径 * 0.5 + sng余分中央), sng位置計算, sng中心X - (stuフランジチェック.sng最大径 * 0.5 + sng余分中央), sng位置計算, 0, 0)
		End If

		Return True

	End Function

End Module

' Finds where a shaft seats inside a flange and returns the shaft's horizontal offset and the
' shaft diameter at the flange end face. The shaft is read as numbered segments from the left or
' right shaft table, and the flange's bore, optional second bore step and optional counterbore
' come from the flange table. A backward pass over the segments finds the segment whose diameter
' exceeds a bore step within that step's depth. Summing lengths from that segment gives the offset
' and the segment counts. Two more passes, toward lower-numbered and toward higher-numbered rows,
' set per-segment flags for diameters and widths that the flange's own dimensions already give;
' these flags, the counts and the flange dimension positions go back through the ByRef structures.
Option Strict Off
Option Explicit On
Imports System.Data.Oledb
Imports VB = Microsoft.VisualBasic
Partial Module bas出力
	
	
	'-----------------------------------------------------------------------
	'引数：軸横補正 - 軸配置の左端を示す座標
	'-----------------------------------------------------------------------
	Private Function 軸とフランジの位置(ByVal lngフランジ番号 As Long, ByRef sng軸横補正 As Single, ByRef stu軸チェック As 軸チェック用, ByRef stuフランジチェック As フランジチェック用, ByRef bln軸最根元径寸法無し As Boolean, ByRef sngフランジ端面軸径 As Single) As Boolean
		
		Dim strSQL As String
		Dim con接続 As New OleDbConnection
		Dim daFLM As OleDbDataAdapter
		Dim dsFLM As New DataSet
		Dim dtvFLM As DataView
		Dim drvFLM As DataRowView
		Dim sng外径 As Single
		Dim sng内径 As Single
		Dim sng全長 As Single
		Dim bln二段内径使用 As Boolean
		Dim sng二段目内径 As Single
		Dim sng一段目長さ As Single
		Dim bln中繰り使用 As Boolean
		Dim sng中繰り径 As Single
		Dim sng中繰り長 As Single
		Dim stu内径寸法 As 寸法公差
		Dim stu二段目内径寸法 As 寸法公差
		Dim stu中繰り径寸法 As 寸法公差
		'フランジ用軸径寸法
		Dim bln開先幅二段内径 As Boolean
		Dim bln中繰りまでの幅中繰り径 As Boolean
		'フランジへの軸取り付け位置
		Dim sng内径寸法位置 As Single
		Dim sng二段目内径寸法位置 As Single
		Dim sng中繰り径寸法位置 As Single
		'フランジ横位置用軸径データ
		Dim byt対象位置数 As Byte
		Dim sng位置径() As Single
		Dim sng位置幅() As Single
		Dim sng位置 As Single
		Dim byt位置 As Byte
		Dim bytフランジ位置() As Byte
		'軸チェック用変数
		Dim strSQL1 As String
		Dim daS1 As OleDbDataAdapter
		Dim dtv1 As New DataView
		Dim lng現在位置 As Long
		Dim drvS1 As DataRowView
		'軸用変数
		Dim stu軸データ As 追加軸データ
		Dim stu径寸法 As 寸法公差
		Dim bln下段径位置 As Boolean
		Dim bln段位置到達 As Boolean
		Dim lng軸最根元径番号 As Long
		Dim byt下段径から使用数 As Byte
		Dim byt使用径総数 As Byte
		Dim sng開先位置 As Single
		Dim sng境目幅 As Single
		Dim sng各部位置 As Single
		Dim sngテーパー値 As Single
		Dim sng軸横補正計算 As Single
		Dim sngフランジ端面軸径計算 As Single
		Dim bln内径寸法無し As Boolean
		Dim bln最下幅寸法無し As Boolean
		Dim bln径寸法無し() As Boolean
		Dim bln幅寸法無し() As Boolean
		Dim bln幅チェック済 As Boolean
		Dim bln中繰りを含む幅チェック済 As Boolean
		Dim bln中繰りをふくむ段目判定 As Boolean
		Dim bln下項目寸法無し As Boolean
		Dim bln下小計寸法無し As Boolean
		
		dtvFLM = New DataView
		ReDim sng位置径(3)
		ReDim sng位置幅(3)
		ReDim bytフランジ位置(3)
		' Flag arrays are indexed directly by a segment's 番号, so they cover 番号 0 through 30.
		ReDim bln径寸法無し(30)
		ReDim bln幅寸法無し(30)
		'径データの取得
		con接続.ConnectionString = gstr接続文字列
		' Only the first row returned for this drawing number is used; the same DataSet later also
		' receives the shaft table.
		strSQL = "SELECT * FROM TM_フランジ WHERE 図形番号 = " & lngフランジ番号 & (";")
		daFLM = New OleDbDataAdapter(strSQL, con接続)
		daFLM.Fill(dsFLM, "TM_フランジ")
		dtvFLM.Table = dsFLM.Tables("TM_フランジ")
		'
		If dtvFLM.Count = 0 Then
			Result = MsgBox("フランジテーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
			軸とフランジの位置 = False
			Exit Function
		End If
		drvFLM = dtvFLM.Item(0)
		sng外径 = drvFLM.Item("外径")
		sng内径 = drvFLM.Item("内径")
		sng全長 = drvFLM.Item("全長")
		bln二段内径使用 = drvFLM.Item("二段内径使用")
		sng二段目内径 = drvFLM.Item("二段目内径")
		sng一段目長さ = drvFLM.Item("一段目長さ")
		bln中繰り使用 = drvFLM.Item("中繰り使用")
		sng中繰り径 = drvFLM.Item("中繰り径")
		sng中繰り長 = drvFLM.Item("中繰り長さ")
		'内径
		stu内径寸法.str前文字 = IIf(IsDBNull(drvFLM.Item("内径寸法_前文字")), "", drvFLM.Item("内径寸法_前文字"))
		stu内径寸法.str後文字 = IIf(IsDBNull(drvFLM.Item("内径寸法_後文字")), "", drvFLM.Item("内径寸法_後文字"))
		stu内径寸法.str中文字 = IIf(IsDBNull(drvFLM.Item("内径寸法_中文字")), "", drvFLM.Item("内径寸法_中文字"))
		' With the standard-tolerance flag set, 規格公差 fills the tolerance from the 規格_頭 and 規格_数値
		' columns and the nominal diameter; otherwise the stored type and limits are copied.
		If drvFLM.Item("内径寸法_公差入力") = True Then
			Call 規格公差(1, drvFLM.Item("内径寸法_規格_頭"), drvFLM.Item("内径寸法_規格_数値"), sng内径, stu内径寸法)
		Else
			stu内径寸法.byt公差 = drvFLM.Item("内径寸法_公差")
			stu内径寸法.sng上数値 = drvFLM.Item("内径寸法_上数値")
			stu内径寸法.sng下数値 = drvFLM.Item("内径寸法_下数値")
			' A type-2 tolerance whose upper and lower values sum to zero (for example 0.05 and
			' -0.05) becomes type 1, so later comparisons match it on the upper value alone.
			If stu内径寸法.byt公差 = 2 And stu内径寸法.sng上数値 + stu内径寸法.sng下数値 = 0 Then stu内径寸法.byt公差 = 1
		End If
		'二段内径
		stu二段目内径寸法.str前文字 = IIf(IsDBNull(drvFLM.Item("二段目内径寸法_前文字")), "", drvFLM.Item("二段目内径寸法_前文字"))
		stu二段目内径寸法.str後文字 = IIf(IsDBNull(drvFLM.Item("二段目内径寸法_後文字")), "", drvFLM.Item("二段目内径寸法_後文字"))
		stu二段目内径寸法.str中文字 = IIf(IsDBNull(drvFLM.Item("二段目内径寸法_中文字")), "", drvFLM.Item("二段目内径寸法_中文字"))
		If drvFLM.Item("二段目内径寸法_公差入力") = True Then
			Call 規格公差(1, drvFLM.Item("二段目内径寸法_規格_頭"), drvFLM.Item("二段目内径寸法_規格_数値"), sng二段目内径, stu二段目内径寸法)
		Else
			stu二段目内径寸法.byt公差 = drvFLM.Item("二段目内径寸法_公差")
			stu二段目内径寸法.sng上数値 = drvFLM.Item("二段目内径寸法_上数値")
			stu二段目内径寸法.sng下数値 = drvFLM.Item("二段目内径寸法_下数値")
			If stu二段目内径寸法.byt公差 = 2 And stu二段目内径寸法.sng上数値 + stu二段目内径寸法.sng下数値 = 0 Then stu二段目内径寸法.byt公差 = 1
		End If
		'中繰り径
		stu中繰り径寸法.str前文字 = IIf(IsDBNull(drvFLM.Item("中繰り径寸法_前文字")), "", drvFLM.Item("中繰り径寸法_前文字"))
		stu中繰り径寸法.str後文字 = IIf(IsDBNull(drvFLM.Item("中繰り径寸法_後文字")), "", drvFLM.Item("中繰り径寸法_後文字"))
		stu中繰り径寸法.str中文字 = IIf(IsDBNull(drvFLM.Item("中繰り径寸法_中文字")), "", drvFLM.Item("中繰り径寸法_中文字"))
		If drvFLM.Item("中繰り径寸法_公差入力") = True Then
			Call 規格公差(1, drvFLM.Item("中繰り径寸法_規格_頭"), drvFLM.Item("中繰り径寸法_規格_数値"), sng中繰り径, stu中繰り径寸法)
		Else
			stu中繰り径寸法.byt公差 = drvFLM.Item("中繰り径寸法_公差")
			stu中繰り径寸法.sng上数値 = drvFLM.Item("中繰り径寸法_上数値")
			stu中繰り径寸法.sng下数値 = drvFLM.Item("中繰り径寸法_下数値")
			If stu中繰り径寸法.byt公差 = 2 And stu中繰り径寸法.sng上数値 + stu中繰り径寸法.sng下数値 = 0 Then stu中繰り径寸法.byt公差 = 1
		End If
		' With no counterbore, its length is forced to 0, which the boundary 全長 - 中繰り長 and the
		' counterbore checks below depend on.
		If Not bln中繰り使用 Then
			sng中繰り長 = 0
		End If
		'フランジへの軸取り付け位置を求める
		sng内径寸法位置 = stuフランジチェック.sng開先幅 * 0.5
		If bln二段内径使用 Then
			sng二段目内径寸法位置 = stuフランジチェック.sng開先幅 + stuフランジチェック.sng2段目幅 * 0.5
		End If
		If bln中繰り使用 Then
			sng中繰り径寸法位置 = sng全長 - sng中繰り長 * 0.5
		End If
		'径寸法有無確認設定
		bln開先幅二段内径 = False
		bln中繰りまでの幅中繰り径 = False
		' A step becomes a seat candidate only when it is narrower than the step before it. When
		' the second bore qualified, the counterbore must also be narrower than the second bore.
		If bln二段内径使用 And sng二段目内径 < sng内径 Then
			bln開先幅二段内径 = True
		End If
		If bln中繰り使用 And sng中繰り径 < sng内径 Then
			If bln開先幅二段内径 Then
				If sng中繰り径 < sng二段目内径 Then
					bln中繰りまでの幅中繰り径 = True
				End If
			Else
				bln中繰りまでの幅中繰り径 = True
			End If
		End If
		'軸径の数値と軸相対位置データ作成
		sng位置径(0) = sng内径
		sng位置幅(0) = 0
		bytフランジ位置(0) = 0
		byt対象位置数 = 0
		' Example: 内径 30 and a qualifying second bore of 20 with 一段目長さ 10 give 位置径 {30,20}, 位置幅
		' {0,10}, フランジ位置 {0,1} and byt対象位置数 1.
		If bln開先幅二段内径 Then
			byt対象位置数 = byt対象位置数 + 1
			sng位置径(byt対象位置数) = sng二段目内径
			sng位置幅(byt対象位置数) = sng一段目長さ
			bytフランジ位置(byt対象位置数) = 1
		End If
		If bln中繰りまでの幅中繰り径 Then
			byt対象位置数 = byt対象位置数 + 1
			sng位置径(byt対象位置数) = sng中繰り径
			sng位置幅(byt対象位置数) = stuフランジチェック.sng中繰りまでの幅
			bytフランジ位置(byt対象位置数) = 2
		End If
		'軸データの取得
		If stu軸チェック.bln左軸 Then
			strSQL1 = "TP_軸径"
		Else
			strSQL1 = "TP_軸径右"
		End If
		daS1 = New OleDbDataAdapter("SELECT * FROM " & strSQL1 & (";"), con接続)
		daS1.Fill(dsFLM, strSQL1)
		dtv1.Table = dsFLM.Tables(strSQL1)
		dtv1.Sort = "番号"
		If dtv1.Count = 0 Then
			Result = MsgBox("軸テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
			軸とフランジの位置 = False
			Exit Function
		End If
		'軸相対位置
		bln下段径位置 = False
		sng各部位置 = 0
		' Walks from the highest-numbered segment downward. A segment reaches a seat when its root
		' diameter exceeds the current candidate diameter. Once a seat has been found, a reach
		' also needs the length summed since then to fit within 位置 minus the candidate's depth;
		' otherwise the next lower candidate is tried.
		For lng現在位置 = dtv1.Count - 1 To 0 Step -1
			drvS1 = dtv1.Item(lng現在位置)
			stu軸データ.lng番号 = drvS1.Item("番号")
			' Table values are doubled so they compare directly with the flange diameters.
			stu軸データ.sng先端側径 = drvS1.Item("先端側径") * 2
			stu軸データ.sng根元側径 = drvS1.Item("根元側径") * 2
			stu軸データ.sng長さ = drvS1.Item("長さ")
			stu軸データ.byt先端角処理 = drvS1.Item("先端角処理")
			stu軸データ.sng先端角の大きさ = drvS1.Item("先端角の大きさ")
			stu軸データ.byt根元角処理 = drvS1.Item("根元角処理")
			stu軸データ.sng根元角の大きさ = drvS1.Item("根元角の大きさ")
			stu軸データ.byt先端円弧向き = drvS1.Item("先端円弧向き")
			stu軸データ.sng先端外相対X = drvS1.Item("先端外相対X")
			stu軸データ.sng先端外相対Y = drvS1.Item("先端外相対Y")
			stu軸データ.sng先端内相対X = drvS1.Item("先端内相対X")
			stu軸データ.sng先端内相対Y = drvS1.Item("先端内相対Y")
			stu軸データ.sng先端中心相対X = drvS1.Item("先端中心相対X")
			stu軸データ.sng先端中心相対Y = drvS1.Item("先端中心相対Y")
			stu軸データ.bln先端侵食 = drvS1.Item("先端侵食")
			stu軸データ.byt根元円弧向き = drvS1.Item("根元円弧向き")
			stu軸データ.sng根元外相対X = drvS1.Item("根元外相対X")
			stu軸データ.sng根元外相対Y = drvS1.Item("根元外相対Y")
			stu軸データ.sng根元内相対X = drvS1.Item("根元内相対X")
			stu軸データ.sng根元内相対Y = drvS1.Item("根元内相対Y")
			stu軸データ.sng根元中心相対X = drvS1.Item("根元中心相対X")
			stu軸データ.sng根元中心相対Y = drvS1.Item("根元中心相対Y")
			stu軸データ.bln根元侵食 = drvS1.Item("根元侵食")
			'指定位置に軸径があるかどうか
			bln段位置到達 = False
			If stu軸データ.sng根元側径 > sng位置径(byt対象位置数) Then
				If bln下段径位置 Then
					If sng各部位置 <= sng位置 - sng位置幅(byt対象位置数) Then
						bln段位置到達 = True
					Else
						byt対象位置数 = byt対象位置数 - 1
						If stu軸データ.sng根元側径 > sng位置径(byt対象位置数) And sng各部位置 <= sng位置 - sng位置幅(byt対象位置数) Then
							bln段位置到達 = True
						End If
					End If
				Else
					bln段位置到達 = True
				End If
			End If
			If bln段位置到達 Then
				'軸径がある位置の根元位置の判定と代入
				lng軸最根元径番号 = stu軸データ.lng番号
				sng各部位置 = 0
				byt位置 = byt対象位置数
				Do Until byt対象位置数 = 0
					byt対象位置数 = byt対象位置数 - 1
					If stu軸データ.sng根元側径 > sng位置径(byt対象位置数) Then
						byt位置 = byt対象位置数
					End If
				Loop
				sng位置 = sng位置幅(byt位置)
				byt対象位置数 = byt位置
				bln下段径位置 = True
				If byt対象位置数 = 0 Then Exit For
				byt対象位置数 = byt対象位置数 - 1
			End If
			'データの積算
			If bln下段径位置 Then
				sng各部位置 = sng各部位置 + stu軸データ.sng長さ
				If sng各部位置 > sng位置 Then Exit For
			End If
		Next lng現在位置
		' A shaft with no segment wider than any candidate cannot seat. The caller's strエラー付加 and
		' strエラー場所 supply the message text and title.
		If bln下段径位置 = False Then
			Result = MsgBox(stu軸チェック.strエラー付加 & "に適合する位置がありません", MsgBoxStyle.Information, stu軸チェック.strエラー場所)
			軸とフランジの位置 = False
			Exit Function
		End If
		'軸横補正位置以降の値と位置設定
		sng軸横補正計算 = -sng位置
		byt下段径から使用数 = 0
		byt使用径総数 = 0
		For lng現在位置 = lng軸最根元径番号 - 1 To 0 Step -1
			If sng軸横補正計算 + dtv1.Item(lng現在位置).Item("長さ") > 0 Then
				byt下段径から使用数 = byt下段径から使用数 + 1
				If sng軸横補正計算 < 0 Then
					byt使用径総数 = byt使用径総数 + 1
				End If
			Else
				byt使用径総数 = byt使用径総数 + 1
			End If
			sng軸横補正計算 = sng軸横補正計算 + dtv1.Item(lng現在位置).Item("長さ")
		Next lng現在位置
		' The seating row and every higher-numbered row also count toward the total.
		For lng現在位置 = lng軸最根元径番号 To dtv1.Count - 1
			byt使用径総数 = byt使用径総数 + 1
		Next lng現在位置
		'プロパティ用変数初期化
		bln最下幅寸法無し = False
		For lng現在位置 = 0 To 30
			bln径寸法無し(lng現在位置) = False
			bln幅寸法無し(lng現在位置) = False
		Next lng現在位置
		'フランジ対象位置があった場合
		If bytフランジ位置(byt位置) > 0 Then
			'軸径の寸法・幅有無確認
			sng各部位置 = 0
			bln幅チェック済 = False
			'径寸法幅寸法チェック対象幅選択
			If bytフランジ位置(byt位置) = 1 Then
				sng開先位置 = stuフランジチェック.sng開先幅
			Else
				sng開先位置 = stuフランジチェック.sng中繰りまでの幅
			End If
			'
			For lng現在位置 = lng軸最根元径番号 - 1 To 0 Step -1
				drvS1 = dtv1.Item(lng現在位置)
				stu軸データ.lng番号 = drvS1.Item("番号")
				stu軸データ.sng先端側径 = drvS1.Item("先端側径") * 2
				stu軸データ.sng根元側径 = drvS1.Item("根元側径") * 2
				stu軸データ.sng長さ = drvS1.Item("長さ")
				stu軸データ.byt先端角処理 = drvS1.Item("先端角処理")
				stu軸データ.sng先端角の大きさ = drvS1.Item("先端角の大きさ")
				stu軸データ.byt根元角処理 = drvS1.Item("根元角処理")
				stu軸データ.sng根元角の大きさ = drvS1.Item("根元角の大きさ")
				stu軸データ.byt先端円弧向き = drvS1.Item("先端円弧向き")
				stu軸データ.sng先端外相対X = drvS1.Item("先端外相対X")
				stu軸データ.sng先端外相対Y = drvS1.Item("先端外相対Y")
				stu軸データ.sng先端内相対X = drvS1.Item("先端内相対X")
				stu軸データ.sng先端内相対Y = drvS1.Item("先端内相対Y")
				stu軸データ.sng先端中心相対X = drvS1.Item("先端中心相対X")
				stu軸データ.sng先端中心相対Y = drvS1.Item("先端中心相対Y")
				stu軸データ.bln先端侵食 = drvS1.Item("先端侵食")
				stu軸データ.byt根元円弧向き = drvS1.Item("根元円弧向き")
				stu軸データ.sng根元外相対X = drvS1.Item("根元外相対X")
				stu軸データ.sng根元外相対Y = drvS1.Item("根元外相対Y")
				stu軸データ.sng根元内相対X = drvS1.Item("根元内相対X")
				stu軸データ.sng根元内相対Y = drvS1.Item("根元内相対Y")
				stu軸データ.sng根元中心相対X = drvS1.Item("根元中心相対X")
				stu軸データ.sng根元中心相対Y = drvS1.Item("根元中心相対Y")
				stu軸データ.bln根元侵食 = drvS1.Item("根元侵食")
				stu径寸法.str前文字 = IIf(IsDBNull(drvS1.Item("径寸法_前文字")), "", drvS1.Item("径寸法_前文字"))
				stu径寸法.str後文字 = IIf(IsDBNull(drvS1.Item("径寸法_後文字")), "", drvS1.Item("径寸法_後文字"))
				stu径寸法.str中文字 = IIf(IsDBNull(drvS1.Item("径寸法_中文字")), "", drvS1.Item("径寸法_中文字"))
				stu径寸法.byt公差 = drvS1.Item("径寸法_公差")
				stu径寸法.sng上数値 = drvS1.Item("径寸法_上数値")
				stu径寸法.sng下数値 = drvS1.Item("径寸法_下数値")
				' Taper is the change in radius per unit length, tip minus root here. For straight
				' segments, the previous value is left unchanged.
				If stu軸データ.sng先端側径 <> stu軸データ.sng根元側径 Then
					sngテーパー値 = (stu軸データ.sng先端側径 - stu軸データ.sng根元側径) * 0.5 / stu軸データ.sng長さ
				End If
				'幅計算
				sng各部位置 = sng各部位置 + stu軸データ.sng長さ
				'段に二段目幅があるかチェック
				If bytフランジ位置(byt位置) = 2 And bln二段内径使用 Then
					If stu軸データ.sng先端側径 = stu軸データ.sng根元側径 Then
						bln内径寸法無し = False
						' Tolerance rule used in every pass: the types must match. Type 0 needs
						' nothing more, type 1 needs equal upper values and type 2 needs equal
						' upper and lower values. Tapered segments are never flagged.
						Select Case True
							Case stu軸データ.sng先端側径 = sng二段目内径 And stu二段目内径寸法.byt公差 = stu径寸法.byt公差
								Select Case stu二段目内径寸法.byt公差
									Case 0
										bln内径寸法無し = True
									Case 1
										If stu二段目内径寸法.sng上数値 = stu径寸法.sng上数値 Then
											bln内径寸法無し = True
										End If
									Case 2
										If stu二段目内径寸法.sng上数値 = stu径寸法.sng上数値 And stu二段目内径寸法.sng下数値 = stu径寸法.sng下数値 Then
											bln内径寸法無し = True
										End If
								End Select
						End Select
						If bln内径寸法無し Then
							bln径寸法無し(stu軸データ.lng番号) = True
						End If
						If sng各部位置 = stuフランジチェック.sng2段目幅 And sng各部位置 = stu軸データ.sng長さ Then
							bln幅寸法無し(stu軸データ.lng番号) = True
						End If
					End If
					If sng各部位置 > stuフランジチェック.sng2段目幅 And bln幅チェック済 = False Then
						bln幅チェック済 = True
					End If
					'
					If sng各部位置 > stuフランジチェック.sng2段目幅 And sng各部位置 - stu軸データ.sng長さ < sng開先位置 Then
						If stu軸データ.sng先端側径 = stu軸データ.sng根元側径 Then
							bln内径寸法無し = False
							Select Case True
								Case stu軸データ.sng先端側径 = sng内径 And stu内径寸法.byt公差 = stu径寸法.byt公差
									Select Case stu内径寸法.byt公差
										Case 0
											bln内径寸法無し = True
										Case 1
											If stu内径寸法.sng上数値 = stu径寸法.sng上数値 Then
												bln内径寸法無し = True
											End If
										Case 2
											If stu内径寸法.sng上数値 = stu径寸法.sng上数値 And stu内径寸法.sng下数値 = stu径寸法.sng下数値 Then
												bln内径寸法無し = True
											End If
									End Select
							End Select
							If bln内径寸法無し Then
								bln径寸法無し(stu軸データ.lng番号) = True
							End If
							If sng各部位置 = sng開先位置 And sng各部位置 - stu軸データ.sng長さ = stuフランジチェック.sng2段目幅 Then
								bln幅寸法無し(stu軸データ.lng番号) = True
							End If
						End If
					End If
				Else
					If stu軸データ.sng先端側径 = stu軸データ.sng根元側径 Then
						bln内径寸法無し = False
						Select Case True
							Case stu軸データ.sng先端側径 = sng内径 And stu内径寸法.byt公差 = stu径寸法.byt公差
								Select Case stu内径寸法.byt公差
									Case 0
										bln内径寸法無し = True
									Case 1
										If stu内径寸法.sng上数値 = stu径寸法.sng上数値 Then
											bln内径寸法無し = True
										End If
									Case 2
										If stu内径寸法.sng上数値 = stu径寸法.sng上数値 And stu内径寸法.sng下数値 = stu径寸法.sng下数値 Then
											bln内径寸法無し = True
										End If
								End Select
						End Select
						If bln内径寸法無し Then
							bln径寸法無し(stu軸データ.lng番号) = True
						End If
						' A segment that alone fills exactly 開先位置 gets a width flag. One that
						' alone overshoots it sets 最下幅寸法無し, which the later offset walk uses.
						If sng各部位置 = sng開先位置 And sng各部位置 = stu軸データ.sng長さ Then
							bln幅寸法無し(stu軸データ.lng番号) = True
						ElseIf sng各部位置 > sng開先位置 And sng各部位置 = stu軸データ.sng長さ Then
							bln最下幅寸法無し = True
						End If
					End If
				End If
				'
				If sng各部位置 > sng開先位置 Then Exit For
				'
			Next lng現在位置
		End If
		' The second pass walks upward from the seating row, with its stop length and boundary set
		' by the seat type. A plain bore stops at 全長 with the boundary before the counterbore, a
		' second bore stops at 全長 minus 開先幅 with boundary 2段目幅, and a counterbore stops at its own
		' length.
		sng各部位置 = 0
		bln幅チェック済 = False
		bln中繰りを含む幅チェック済 = False
		Select Case bytフランジ位置(byt位置)
			Case 0
				sng開先位置 = sng全長
				sng境目幅 = sng全長 - sng中繰り長
			Case 1
				sng開先位置 = sng全長 - stuフランジチェック.sng開先幅 '最終幅
				sng境目幅 = stuフランジチェック.sng2段目幅
			Case 2
				sng開先位置 = sng中繰り長
		End Select
		'
		For lng現在位置 = lng軸最根元径番号 To dtv1.Count - 1
			'
			drvS1 = dtv1.Item(lng現在位置)
			stu軸データ.lng番号 = drvS1.Item("番号")
			stu軸データ.sng先端側径 = drvS1.Item("先端側径") * 2
			stu軸データ.sng根元側径 = drvS1.Item("根元側径") * 2
			stu軸データ.sng長さ = drvS1.Item("長さ")
			stu軸データ.byt先端角処理 = drvS1.Item("先端角処理")
			stu軸データ.sng先端角の大きさ = drvS1.Item("先端角の大きさ")
			stu軸データ.byt根元角処理 = drvS1.Item("根元角処理")
			stu軸データ.sng根元角の大きさ = drvS1.Item("根元角の大きさ")
			stu軸データ.byt先端円弧向き = drvS1.Item("先端円弧向き")
			stu軸データ.sng先端外相対X = drvS1.Item("先端外相対X")
			stu軸データ.sng先端外相対Y = drvS1.Item("先端外相対Y")
			stu軸データ.sng先端内相対X = drvS1.Item("先端内相対X")
			stu軸データ.sng先端内相対Y = drvS1.Item("先端内相対Y")
			stu軸データ.sng先端中心相対X = drvS1.Item("先端中心相対X")
			stu軸データ.sng先端中心相対Y = drvS1.Item("先端中心相対Y")
			stu軸データ.bln先端侵食 = drvS1.Item("先端侵食")
			stu軸データ.byt根元円弧向き = drvS1.Item("根元円弧向き")
			stu軸データ.sng根元外相対X = drvS1.Item("根元外相対X")
			stu軸データ.sng根元外相対Y = drvS1.Item("根元外相対Y")
			stu軸データ.sng根元内相対X = drvS1.Item("根元内相対X")
			stu軸データ.sng根元内相対Y = drvS1.Item("根元内相対Y")
			stu軸データ.sng根元中心相対X = drvS1.Item("根元中心相対X")
			stu軸データ.sng根元中心相対Y = drvS1.Item("根元中心相対Y")
			stu軸データ.bln根元侵食 = drvS1.Item("根元侵食")
			stu径寸法.str前文字 = IIf(IsDBNull(drvS1.Item("径寸法_前文字")), "", drvS1.Item("径寸法_前文字"))
			stu径寸法.str後文字 = IIf(IsDBNull(drvS1.Item("径寸法_後文字")), "", drvS1.Item("径寸法_後文字"))
			stu径寸法.str中文字 = IIf(IsDBNull(drvS1.Item("径寸法_中文字")), "", drvS1.Item("径寸法_中文字"))
			stu径寸法.byt公差 = drvS1.Item("径寸法_公差")
			stu径寸法.sng上数値 = drvS1.Item("径寸法_上数値")
			stu径寸法.sng下数値 = drvS1.Item("径寸法_下数値")
			If stu軸データ.sng先端側径 <> stu軸データ.sng根元側径 Then
				' The sign is reversed from the first pass: root minus tip.
				sngテーパー値 = (stu軸データ.sng根元側径 - stu軸データ.sng先端側径) * 0.5 / stu軸データ.sng長さ
			End If
			'幅計算
			sng各部位置 = sng各部位置 + stu軸データ.sng長さ
			'段が内径二段目を含む場合
			Select Case bytフランジ位置(byt位置)
				' For a plain-bore seat, segments starting inside 開先幅 are matched against the
				' bore. With a second bore, segments past 開先幅 that start before 境目幅 are matched
				' against it, and a segment spanning exactly 開先幅 to 開先幅 + 2段目幅 gets a width flag.
				Case 0
					'開先幅があれば幅寸法判定
					If sng各部位置 - stu軸データ.sng長さ < stuフランジチェック.sng開先幅 And stu軸データ.sng先端側径 = stu軸データ.sng根元側径 Then
						bln内径寸法無し = False
						Select Case True
							Case stu軸データ.sng先端側径 = sng内径 And stu内径寸法.byt公差 = stu径寸法.byt公差
								Select Case stu内径寸法.byt公差
									Case 0
										bln内径寸法無し = True
									Case 1
										If stu内径寸法.sng上数値 = stu径寸法.sng上数値 Then
											bln内径寸法無し = True
										End If
									Case 2
										If stu内径寸法.sng上数値 = stu径寸法.sng上数値 And stu内径寸法.sng下数値 = stu径寸法.sng下数値 Then
											bln内径寸法無し = True
										End If
								End Select
						End Select
						If bln内径寸法無し Then
							bln径寸法無し(stu軸データ.lng番号) = True
						End If
						If sng各部位置 = stuフランジチェック.sng開先幅 And sng各部位置 = stu軸データ.sng長さ Then
							bln幅寸法無し(stu軸データ.lng番号) = True
						End If
					End If
					If bln二段内径使用 And sng各部位置 > stuフランジチェック.sng開先幅 Then
						If sng各部位置 - stu軸データ.sng長さ < sng境目幅 And stu軸データ.sng先端側径 = stu軸データ.sng根元側径 Then
							bln内径寸法無し = False
							Select Case True
								Case stu軸データ.sng先端側径 = sng二段目内径 And stu二段目内径寸法.byt公差 = stu径寸法.byt公差
									Select Case stu二段目内径寸法.byt公差
										Case 0
											bln内径寸法無し = True
										Case 1
											If stu二段目内径寸法.sng上数値 = stu径寸法.sng上数値 Then
												bln内径寸法無し = True
											End If
										Case 2
											If stu二段目内径寸法.sng上数値 = stu径寸法.sng上数値 And stu二段目内径寸法.sng下数値 = stu径寸法.sng下数値 Then
												bln内径寸法無し = True
											End If
									End Select
							End Select
							If bln内径寸法無し Then
								bln径寸法無し(stu軸データ.lng番号) = True
							End If
							If sng各部位置 - stu軸データ.sng長さ = stuフランジチェック.sng開先幅 And sng各部位置 = stuフランジチェック.sng開先幅 + stuフランジチェック.sng2段目幅 Then
								bln幅寸法無し(stu軸データ.lng番号) = True
							End If
						End If
						If bln幅チェック済 = False Then
							bln幅チェック済 = True
						End If
					End If
				' For a second-bore seat, segments starting inside 2段目幅 are matched against the
				' second bore, and a single segment exactly that long gets a width flag.
				Case 1
					'開先幅があれば幅寸法判定
					If sng各部位置 - stu軸データ.sng長さ < stuフランジチェック.sng2段目幅 Then
						If stu軸データ.sng先端側径 = stu軸データ.sng根元側径 Then
							bln内径寸法無し = False
							Select Case True
								Case stu軸データ.sng先端側径 = sng二段目内径 And stu二段目内径寸法.byt公差 = stu径寸法.byt公差
									Select Case stu二段目内径寸法.byt公差
										Case 0
											bln内径寸法無し = True
										Case 1
											If stu二段目内径寸法.sng上数値 = stu径寸法.sng上数値 Then
												bln内径寸法無し = True
											End If
										Case 2
											If stu二段目内径寸法.sng上数値 = stu径寸法.sng上数値 And stu二段目内径寸法.sng下数値 = stu径寸法.sng下数値 Then
												bln内径寸法無し = True
											End If
									End Select
							End Select
							If bln内径寸法無し Then
								bln径寸法無し(stu軸データ.lng番号) = True
							End If
							If sng各部位置 = stuフランジチェック.sng2段目幅 And sng各部位置 = stu軸データ.sng長さ Then
								bln幅寸法無し(stu軸データ.lng番号) = True
							End If
						End If
					End If
				' For a counterbore seat, a single segment whose length equals 全長 - 中繰りまでの幅 gets a
				' width flag.
				Case Else
					'開先幅があれば幅寸法判定
					If sng各部位置 - stu軸データ.sng長さ < sng中繰り長 Then
						If stu軸データ.sng先端側径 = stu軸データ.sng根元側径 Then
							bln内径寸法無し = False
							Select Case True
								Case stu軸データ.sng先端側径 = sng中繰り径 And stu中繰り径寸法.byt公差 = stu径寸法.byt公差
									Select Case stu中繰り径寸法.byt公差
										Case 0
											bln内径寸法無し = True
										Case 1
											If stu中繰り径寸法.sng上数値 = stu径寸法.sng上数値 Then
												bln内径寸法無し = True
											End If
										Case 2
											If stu中繰り径寸法.sng上数値 = stu径寸法.sng上数値 And stu中繰り径寸法.sng下数値 = stu径寸法.sng下数値 Then
												bln内径寸法無し = True
											End If
									End Select
							End Select
							If bln内径寸法無し Then
								bln径寸法無し(stu軸データ.lng番号) = True
							End If
							If sng各部位置 = (sng全長 - stuフランジチェック.sng中繰りまでの幅) And sng各部位置 = stu軸データ.sng長さ Then
								bln幅寸法無し(stu軸データ.lng番号) = True
							End If
						End If
					End If
			End Select
			' For bore or second-bore seats with a counterbore, segments ending past 境目幅 are
			' matched against the counterbore. A segment spanning exactly 境目幅 to 境目幅 + 中繰り長 gets a
			' width flag.
			If bytフランジ位置(byt位置) <= 1 And bln中繰り使用 And sng各部位置 > sng境目幅 Then
				If stu軸データ.sng先端側径 = stu軸データ.sng根元側径 Then
					bln内径寸法無し = False
					Select Case True
						Case stu軸データ.sng先端側径 = sng中繰り径 And stu中繰り径寸法.byt公差 = stu径寸法.byt公差
							Select Case stu中繰り径寸法.byt公差
								Case 0
									bln内径寸法無し = True
								Case 1
									If stu中繰り径寸法.sng上数値 = stu径寸法.sng上数値 Then
										bln内径寸法無し = True
									End If
								Case 2
									If stu中繰り径寸法.sng上数値 = stu径寸法.sng上数値 And stu中繰り径寸法.sng下数値 = stu径寸法.sng下数値 Then
										bln内径寸法無し = True
									End If
							End Select
					End Select
					If bln内径寸法無し Then
						bln径寸法無し(stu軸データ.lng番号) = True
					End If
					If sng各部位置 - stu軸データ.sng長さ = sng境目幅 And sng各部位置 = sng境目幅 + sng中繰り長 Then
						bln幅寸法無し(stu軸データ.lng番号) = True
					End If
				End If
				If bln中繰りを含む幅チェック済 = False Then
					bln中繰りを含む幅チェック済 = True
				End If
			End If
			If sng各部位置 > sng開先位置 Then
				Exit For
			End If
		Next lng現在位置
		' Reports the diameter flag of the last row in 番号 order.
		bln軸最根元径寸法無し = bln径寸法無し(dtv1.Item(dtv1.Count - 1).Item("番号"))
		'軸相対位置計算
		bln下項目寸法無し = True
		bln下小計寸法無し = True
		If sng軸横補正計算 < stu軸チェック.sng全長 Then
			sng各部位置 = 0
			' From row 0, the first segment ending past the offset clears 下小計. The walk then
			' clears 下項目 and stops at the first segment without a width flag; a segment straddling
			' the offset is excused only by 最下幅寸法無し.
			For lng現在位置 = 0 To dtv1.Count - 1
				stu軸データ.lng番号 = dtv1.Item(lng現在位置).Item("番号")
				stu軸データ.sng先端側径 = dtv1.Item(lng現在位置).Item("先端側径") * 2
				stu軸データ.sng根元側径 = dtv1.Item(lng現在位置).Item("根元側径") * 2
				stu軸データ.sng長さ = dtv1.Item(lng現在位置).Item("長さ")
				'幅計算
				sng各部位置 = sng各部位置 + stu軸データ.sng長さ
				If sng各部位置 > sng軸横補正計算 Then
					bln下小計寸法無し = False
					If sng各部位置 - stu軸データ.sng長さ < sng軸横補正計算 Then
						If bln最下幅寸法無し Then
						Else
							bln下項目寸法無し = False
							Exit For
						End If
					Else
						If bln幅寸法無し(stu軸データ.lng番号) = False Then
							bln下項目寸法無し = False
							Exit For
						End If
					End If
				End If
			Next lng現在位置
		End If
		'フランジ横位置取り付け軸径
		sngフランジ端面軸径計算 = 0
		If sng軸横補正計算 < stu軸チェック.sng全長 Then
			sng各部位置 = 0
			For lng現在位置 = 0 To dtv1.Count - 1
				stu軸データ.sng根元側径 = dtv1.Item(lng現在位置).Item("根元側径") * 2
				stu軸データ.sng長さ = dtv1.Item(lng現在位置).Item("長さ")
				sng各部位置 = sng各部位置 + stu軸データ.sng長さ
				If sng各部位置 >= sng軸横補正計算 Then
					sngフランジ端面軸径計算 = stu軸データ.sng根元側径
					Exit For
				End If
			Next lng現在位置
		End If
		'軸データ品番用段数
		If byt下段径から使用数 > 1 Then
			bln中繰りをふくむ段目判定 = False
		Else
			bln中繰りをふくむ段目判定 = True
		End If
		'
		stu軸チェック.byt外段数 = byt下段径から使用数
		stu軸チェック.byt内段数 = byt使用径総数
		stu軸チェック.bln上小計寸法無し = bln中繰りをふくむ段目判定
		stu軸チェック.bln下項目寸法無し = bln下項目寸法無し
		stu軸チェック.bln下小計寸法無し = bln下小計寸法無し
		'フランジ横位置軸径幅計算等用
		For lng現在位置 = 0 To 30
			stu軸チェック.bln径寸法無し(lng現在位置) = bln径寸法無し(lng現在位置)
			stu軸チェック.bln幅寸法無し(lng現在位置) = bln幅寸法無し(lng現在位置)
		Next lng現在位置
		stuフランジチェック.sng内径寸法位置 = sng内径寸法位置
		stuフランジチェック.sng2段目内径寸法位置 = sng二段目内径寸法位置
		stuフランジチェック.sng中繰り径寸法位置 = sng中繰り径寸法位置
		sng軸横補正 = sng軸横補正計算
		sngフランジ端面軸径 = sngフランジ端面軸径計算
		軸とフランジの位置 = True
		
	End Function
	
	
End Module

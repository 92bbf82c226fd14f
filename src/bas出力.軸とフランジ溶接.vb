' Draws the weld marks between a shaft and a flange fitted on it. It reads one flange row and the
' shaft's segment rows from the drawing database, then calls 溶接出力 once for the upper edge and once
' for the lower edge of each weld. The outer weld walks the segments from the first row and sums
' their lengths until it reaches the flange position sng軸横補正. The inner weld walks the segments
' backwards from the total length in stu軸チェック用 to find a segment that lies inside the flange bore.
' The weld radius starts at sng半径 and the clamps only ever lower it, and each search stops at its
' first hit.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Partial Module bas出力
	
	'******************************************************************************
	'機能      :軸とフランジの溶接出力
	'
	'返り値    :True  - 成功、False - 失敗
	'
	'機能説明  :
	'
	'引数      :LthWnd          - 軸の呼び出し元フォームのハンドル値
	'          :lng軸番号       - 作図する軸の図形番号
	'          :lngフランジ番号 - 作図するフランジの図形番号
	'          :sng軸横補正     - 軸上のフランジ位置
	'          :stu軸チェック用 - 軸の特徴点
	'          :stuフランジチェック用     - フランジの特徴点
	'          :sng出力基準X             - 出力する位置のオフセット
	'          :sng出力基準Y             - 出力する位置のオフセット
	'          :bln根元右       - 軸の根元部分が右であれば真
	'          :bln外溶接       - 外部溶接があれば真
	'          :bln内溶接       - 内部溶接があれば真
	'          :sng半径         - 溶接の半径
	'
	'備考      :
	'******************************************************************************
	Private Function 軸とフランジ溶接(ByVal LthWnd As Long, ByVal lng軸番号 As Long, ByVal lngフランジ番号 As Long, ByVal sng軸横補正 As Single, ByVal stu軸チェック用 As 軸チェック用, ByVal stuフランジチェック用 As フランジチェック用, ByVal sng出力基準X As Single, ByVal sng出力基準Y As Single, ByVal bln根元右 As Boolean, ByVal bln外溶接 As Boolean, ByVal bln内溶接 As Boolean, ByVal sng半径 As Single) As Boolean
		
		' There is one adapter per table, and both fill the same DataSet ds軸データ under separate
		' table names.
		Dim ctdADODC_軸, ctdADODC_フランジ As OleDbDataAdapter
		
		Dim OLCN作図データ As New OleDbConnection
		
		Dim lngカウンタ As Long
		Dim rs軸データ As System.Data.DataRowView
		Dim ds軸データ As New DataSet
		
		Dim sngフランジ径_外径, sngフランジ径_内径, sngフランジ長 As Single
		Dim blnフランジ情報_二段内径 As Boolean
		Dim sngフランジ情報_二段内径 As Single
		Dim sngフランジ情報_二段内径長さ As Single
		Dim blnフランジ情報_中繰り As Boolean
		Dim sngフランジ情報_中繰り径 As Single
		Dim sngフランジ情報_中繰り長さ As Single
		
		' sng根元軸径 is the bore diameter at the flange's entry portion, and sng先端軸径 is that
		' portion's axial length despite its name; both are set only for the inner weld.
		Dim sng根元軸径, sng先端軸径 As Single
		Dim sng横補正基準 As Single
		' sng角度 holds a diameter, while sng溶接Y and sng溶接基準径 hold axial lengths; they are filled
		' only when a stepped bore matches the current segment.
		Dim sng溶接Y, sng角度, sng溶接基準径 As Single
		' The weld radius actually drawn is reset to sng半径 before each search and then only
		' lowered by the clamps that apply.
		Dim sng溶接半径補正 As Single
		
		' stu軸径 is the segment under test; stu軸径_前 is its neighbour, which is the following row in
		' the outer search and the previously visited, tip-side row in the inner search.
		Dim stu軸径, stu軸径_前 As 追加軸データ
		
		' Set when the current segment is straight and its diameter equals one of the flange's
		' bore diameters.
		Dim blnZ合わせ As Boolean
		Dim adcCMD作成 As New OleDbCommandBuilder
		Dim dts軸データ As New DataView
		Dim dts軸データ_フランジ As New DataView
		
		' Fill opens the connection if it is closed and closes it again, so no explicit Open or
		' Close is needed.
		OLCN作図データ.ConnectionString = gstr接続文字列
		
		'*************************
		'フランジデータの取得
		'*************************
		ctdADODC_フランジ = New OleDbDataAdapter("SELECT * FROM TM_フランジ " & _
			"WHERE 図形番号 = " & CStr(lngフランジ番号) & ";", OLCN作図データ)
		' The query is built by concatenating the numeric figure number, and only the first
		' returned row is used.
		ctdADODC_フランジ.Fill(ds軸データ, "TM_フランジ")
		dts軸データ_フランジ.Table = ds軸データ.Tables("TM_フランジ")
		
		'データの個数を正しく得る。
		If dts軸データ_フランジ.Count = 0 Then
			' When no row is found, the user is told and False is returned before anything is
			' drawn.
			Result = MsgBox("フランジテーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
			軸とフランジ溶接 = False
			Exit Function
		Else
			' rs軸データ is reused for shaft rows later, so every flange column is copied into locals
			' straight away.
			rs軸データ = dts軸データ_フランジ.Item(0)
		End If
		
		' Under Option Strict Off, columns convert implicitly to Single and Boolean, and a DBNull
		' value raises a cast error here.
		sngフランジ径_外径 = rs軸データ("外径")
		sngフランジ径_内径 = rs軸データ("内径")
		sngフランジ長 = rs軸データ("全長")
		
		blnフランジ情報_二段内径 = rs軸データ("二段内径使用")
		sngフランジ情報_二段内径 = rs軸データ("二段目内径")
		sngフランジ情報_二段内径長さ = rs軸データ("一段目長さ")
		
		blnフランジ情報_中繰り = rs軸データ("中繰り使用")
		sngフランジ情報_中繰り径 = rs軸データ("中繰り径")
		sngフランジ情報_中繰り長さ = rs軸データ("中繰り長さ")
		
		'*************************
		'軸データの取得
		'*************************
		ctdADODC_軸 = New OleDbDataAdapter("SELECT * FROM TM_軸径 WHERE 図形番号 = " & CStr(lng軸番号) & ";", OLCN作図データ)
		' Sorting by 番号 fixes the order in which segment lengths are summed in both searches.
		ctdADODC_軸.Fill(ds軸データ, "TM_軸径")
		dts軸データ.Table = ds軸データ.Tables("TM_軸径")
		dts軸データ.Sort = "番号"
		
		'データの個数を正しく得る。
		If dts軸データ.Count = 0 Then
			' This is the same early exit as for the flange table, so drawing needs rows in both
			' tables.
			Result = MsgBox("軸テーブルに異常があります", MsgBoxStyle.Information, "異常終了")
			軸とフランジ溶接 = False
			Exit Function
		End If
		
		'****************
		'外部溶接の出力
		'****************
		If bln外溶接 And sng軸横補正 > 0 Then
			' Summing from the first row, the first segment whose running end reaches sng軸横補正
			' carries the flange face. Example: with lengths 30, 50 and 40, position 80 stops at
			' the second segment with a sum of exactly 80, and position 60 also stops there,
			' overshooting by 20.
			sng横補正基準 = 0
			sng溶接半径補正 = sng半径
			
			For lngカウンタ = 0 To dts軸データ.Count - 1
				rs軸データ = dts軸データ.Item(lngカウンタ)
				
				stu軸径.sng先端側径 = rs軸データ("先端側径")
				stu軸径.sng根元側径 = rs軸データ("根元側径")
				stu軸径.sng長さ = rs軸データ("長さ")
				
				sng横補正基準 = sng横補正基準 + stu軸径.sng長さ
				
				'全長を超えたときの処理
				If sng横補正基準 >= sng軸横補正 Then
					' Reads the following segment into stu軸径_前; changing the counter is harmless
					' because the loop always exits after this block. Past the last row, stu軸径_前
					' stays as it was.
					lngカウンタ = lngカウンタ + 1
					
					'もしデータが残っていれば
					If lngカウンタ < dts軸データ.Count Then
						rs軸データ = dts軸データ.Item(lngカウンタ)
						stu軸径_前.sng先端側径 = rs軸データ("先端側径")
						stu軸径_前.sng根元側径 = rs軸データ("根元側径")
						stu軸径_前.sng長さ = rs軸データ("長さ")
					End If
					
					'溶接個所の場合
					If stu軸径.sng根元側径 <> stu軸径.sng先端側径 Then
						'NOP
						
						'1径地点と一致した場合
					ElseIf sng横補正基準 = sng軸横補正 Then 
						
						'一段目にあたるとき
						If stu軸径.sng根元側径 > sngフランジ径_内径 Then '一致した場合の対象とすべき径選択
							
							'長さをチェック
							If stu軸径.sng長さ < sng溶接半径補正 Then '小さくなる方を採用
								' This is the exact-end case for a straight segment wider than the
								' bore, so the radius cannot exceed that segment's length. A
								' tapered segment draws nothing, and so does one equal to the
								' bore.
								sng溶接半径補正 = stu軸径.sng長さ
							End If
							
							'フランジが一段目の場合
							If stu軸径.sng根元側径 = stuフランジチェック用.sng最大径 Then
								
								' When the diameter equals the flange's largest diameter, the
								' radius is also capped by the brim width if a brim is used,
								' otherwise by the whole flange length.
								If (stuフランジチェック用.bln鍔使用) Then
									If (stuフランジチェック用.sng鍔幅 < sng溶接半径補正) Then
										sng溶接半径補正 = stuフランジチェック用.sng鍔幅
									End If
									
								Else
									If (sngフランジ長 < sng溶接半径補正) Then
										sng溶接半径補正 = sngフランジ長
									End If
								End If
								
								'溶接出力
								Call 溶接出力(LthWnd, sng出力基準X, sng出力基準Y + stu軸径.sng根元側径 * 0.5, 3, 3, sng溶接半径補正)
								' The marks sit at half the shaft diameter above and below
								' sng出力基準Y.
								Call 溶接出力(LthWnd, sng出力基準X, sng出力基準Y - stu軸径.sng根元側径 * 0.5, 3, 1, sng溶接半径補正)
								
								'フランジがそれより小さい場合
							ElseIf stu軸径.sng根元側径 < stuフランジチェック用.sng最大径 Then 
								
								'差分の幅をチェック
								If (stuフランジチェック用.sng最大径 - stu軸径.sng根元側径) * 0.5 < sng溶接半径補正 Then
									' When the shaft is narrower than the flange's largest
									' diameter, the radial step caps the radius; for example, 60
									' and 50 give (60-50)*0.5 = 5.
									sng溶接半径補正 = (stuフランジチェック用.sng最大径 - stu軸径.sng根元側径) * 0.5
								End If
				
								' bln根元右 only swaps the orientation codes of the upper and lower
								' marks; the position stays the same.
								If bln根元右 Then
									Call 溶接出力(LthWnd, sng出力基準X, sng出力基準Y + stu軸径.sng根元側径 * 0.5, 8, 1, sng溶接半径補正)
									Call 溶接出力(LthWnd, sng出力基準X, sng出力基準Y - stu軸径.sng根元側径 * 0.5, 8, 2, sng溶接半径補正)
								Else
									Call 溶接出力(LthWnd, sng出力基準X, sng出力基準Y + stu軸径.sng根元側径 * 0.5, 8, 0, sng溶接半径補正)
									Call 溶接出力(LthWnd, sng出力基準X, sng出力基準Y - stu軸径.sng根元側径 * 0.5, 8, 3, sng溶接半径補正)
								End If
								
							Else
								
								'差分の幅をチェック
								If (stu軸径.sng根元側径 - stuフランジチェック用.sng最大径) * 0.5 < sng溶接半径補正 Then
									' When the shaft is wider than the flange's largest diameter,
									' the marks sit on the flange's outer edge instead of the
									' shaft's.
									sng溶接半径補正 = (stu軸径.sng根元側径 - stuフランジチェック用.sng最大径) * 0.5
								End If
								
								If bln根元右 Then
									Call 溶接出力(LthWnd, sng出力基準X, sng出力基準Y + stuフランジチェック用.sng最大径 * 0.5, 8, 0, sng溶接半径補正)
									Call 溶接出力(LthWnd, sng出力基準X, sng出力基準Y - stuフランジチェック用.sng最大径 * 0.5, 8, 3, sng溶接半径補正)
								Else
									Call 溶接出力(LthWnd, sng出力基準X, sng出力基準Y + stuフランジチェック用.sng最大径 * 0.5, 8, 1, sng溶接半径補正)
									Call 溶接出力(LthWnd, sng出力基準X, sng出力基準Y - stuフランジチェック用.sng最大径 * 0.5, 8, 2, sng溶接半径補正)
								End If
								
							End If
							
						ElseIf stu軸径.sng根元側径 < sngフランジ径_内径 Then 
							
							'前段が該当するか
							If stu軸径_前.sng先端側径 = sngフランジ径_内径 Then
								
								'サイズをチェック
								If stu軸径_前.sng長さ < (sng溶接半径補正 * 2) Then
									' When the shaft is narrower than the bore but the next
									' segment matches the bore, the radius must fit twice into
									' that next segment (length 8 with radius 5 gives 4) and is
									' then capped by the radial gap.
									sng溶接半径補正 = stu軸径_前.sng長さ * 0.5
								End If
								
								'差分の幅をチェック
								If (sngフランジ径_内径 - stu軸径.sng根元側径) * 0.5 < sng溶接半径補正 Then
									sng溶接半径補正 = (sngフランジ径_内径 - stu軸径.sng根元側径) * 0.5
								End If
								
								'溶接出力
								If bln根元右 Then
									' In this case both marks take the same orientation code,
									' which depends only on bln根元右.
									Call 溶接出力(LthWnd, sng出力基準X, sng出力基準Y + sngフランジ径_内径 * 0.5, 3, 0, sng溶接半径補正)
									Call 溶接出力(LthWnd, sng出力基準X, sng出力基準Y - sngフランジ径_内径 * 0.5, 3, 0, sng溶接半径補正)
								Else
									Call 溶接出力(LthWnd, sng出力基準X, sng出力基準Y + sngフランジ径_内径 * 0.5, 3, 2, sng溶接半径補正)
									Call 溶接出力(LthWnd, sng出力基準X, sng出力基準Y - sngフランジ径_内径 * 0.5, 3, 2, sng溶接半径補正)
								End If
								
							End If
							
						End If
						
					Else  '全長に先端が含まれるなら
						
						'対象が先端側なら、計算も単純
						'前のデータが有り得ないので、検索なし
						If ((stu軸径.sng長さ - (sng横補正基準 - sng軸横補正)) < sng溶接半径補正) Then
							' When the position lies inside the segment, its length minus the
							' overshoot is the distance from the segment's start to the flange
							' face; in the 60 example this is 50 - 20 = 30.
							sng溶接半径補正 = stu軸径.sng長さ - (sng横補正基準 - sng軸横補正)
						End If
						
						'溶接出力
						If bln根元右 Then
							' These marks are placed at the flange bore radius, not at the shaft
							' radius.
							Call 溶接出力(LthWnd, sng出力基準X, sng出力基準Y + sngフランジ径_内径 * 0.5, 8, 1, sng溶接半径補正)
							Call 溶接出力(LthWnd, sng出力基準X, sng出力基準Y - sngフランジ径_内径 * 0.5, 8, 2, sng溶接半径補正)
						Else
							Call 溶接出力(LthWnd, sng出力基準X, sng出力基準Y + sngフランジ径_内径 * 0.5, 8, 0, sng溶接半径補正)
							Call 溶接出力(LthWnd, sng出力基準X, sng出力基準Y - sngフランジ径_内径 * 0.5, 8, 3, sng溶接半径補正)
						End If
						
					End If
					
					'抜ける
					Exit For
				End If
			Next 
			
		End If
		
		' The inner weld runs whatever the outer weld did, and it does not require sng軸横補正 > 0.
		If bln内溶接 Then
			' The entry bore is chosen with the counterbore first, then the second inner step,
			' then the plain bore. Example: a flange length of 40 with a first step of 15 gives an
			' entry length of 25.
			If blnフランジ情報_中繰り Then
				sng根元軸径 = sngフランジ情報_中繰り径
				sng先端軸径 = sngフランジ情報_中繰り長さ
			ElseIf blnフランジ情報_二段内径 Then 
				sng根元軸径 = sngフランジ情報_二段内径
				sng先端軸径 = sngフランジ長 - sngフランジ情報_二段内径長さ
			Else
				sng根元軸径 = sngフランジ径_内径
				sng先端軸径 = sngフランジ長
			End If
			
			' sng横補正基準 is the distance from the flange position to the tip end of the segment
			' under test, and it drops by each segment's length as the loop moves toward the root.
			' Example: a total of 120 and a position of 80 give 40 for the last segment.
			sng横補正基準 = stu軸チェック用.sng全長 - sng軸横補正
			sng溶接半径補正 = sng半径
			
			' A zero length means there is no tip-side neighbour yet, which disables the neighbour
			' clamp for the first segment tested.
			stu軸径_前.sng先端側径 = 0
			stu軸径_前.sng長さ = 0
			
			'逆に検索
			For lngカウンタ = dts軸データ.Count - 1 To 0 Step -1
				
				stu軸径.sng先端側径 = dts軸データ.Item(lngカウンタ).Item("先端側径")
				stu軸径.sng根元側径 = dts軸データ.Item(lngカウンタ).Item("根元側径")
				stu軸径.sng長さ = dts軸データ.Item(lngカウンタ).Item("長さ")
				
				blnZ合わせ = False
				
				' Only straight segments whose diameter equals a bore diameter qualify, and the
				' segment's root end must also lie within the flange length.
				If stu軸径.sng根元側径 = stu軸径.sng先端側径 Then
					If blnフランジ情報_中繰り AndAlso stu軸径.sng根元側径 = sngフランジ情報_中繰り径 Then
						
						blnZ合わせ = True
						
					ElseIf blnフランジ情報_二段内径 AndAlso stu軸径.sng根元側径 = sngフランジ情報_二段内径 Then 
						
						blnZ合わせ = True
						
					ElseIf stu軸径.sng根元側径 = sngフランジ径_内径 Then 
						
						blnZ合わせ = True
						
					End If
				End If
				
				'フランジ内部に根元鍔部が含まれるとき
				If (sng横補正基準 - stu軸径.sng長さ <= sngフランジ長) And blnZ合わせ Then
					
					'フランジと同じサイズであれば溶接アーク長のみ
					If stu軸径.sng根元側径 = sng根元軸径 Then
						
						'FLの場合と同
						If sng横補正基準 = sngフランジ長 Then
							' Here the segment's tip end is flush with the flange face and it
							' matches the entry bore, so the radius is capped by the segment
							' length, the entry length and the step to the tip-side neighbour.
							If stu軸径.sng長さ < sng溶接半径補正 Then
								sng溶接半径補正 = stu軸径.sng長さ
							End If
							
							If sng先端軸径 < sng溶接半径補正 Then
								sng溶接半径補正 = sng先端軸径
							End If
							
							'先端側情報との比較
							If stu軸径_前.sng長さ > 0 Then '先に検索しているので、常に先端側情報
								' The neighbour was visited just before this segment, so its tip
								' diameter gives the radial step on the tip side.
								If ((stu軸径.sng根元側径 - stu軸径_前.sng先端側径) * 0.5) < sng溶接半径補正 Then
									sng溶接半径補正 = (stu軸径.sng根元側径 - stu軸径_前.sng先端側径) * 0.5
								End If
							End If
							
							If bln根元右 Then
								
								' The marks sit at the flange face, offset by the flange length to
								' the right or left of sng出力基準X according to bln根元右.
								Call 溶接出力(LthWnd, sng出力基準X + sngフランジ長, sng出力基準Y + stu軸径.sng根元側径 * 0.5, 0, 2, sng溶接半径補正)
								Call 溶接出力(LthWnd, sng出力基準X + sngフランジ長, sng出力基準Y - stu軸径.sng根元側径 * 0.5, 0, 2, sng溶接半径補正)
								
							Else
								
								Call 溶接出力(LthWnd, sng出力基準X - sngフランジ長, sng出力基準Y + stu軸径.sng根元側径 * 0.5, 0, 0, sng溶接半径補正)
								Call 溶接出力(LthWnd, sng出力基準X - sngフランジ長, sng出力基準Y - stu軸径.sng根元側径 * 0.5, 0, 0, sng溶接半径補正)
								
							End If
						ElseIf sng横補正基準 > sngフランジ長 Then 
							
							'sng横補正基準値の補正
							If (sng横補正基準 - sngフランジ長) < sng溶接半径補正 Then
								' When the segment runs past the flange face, the radius is capped
								' by the overhang and by the wall thickness (outer - inner)*0.5.
								' Example: 40 against a flange of length 25 caps it at 15.
								sng溶接半径補正 = sng横補正基準 - sngフランジ長
							End If
							
							'基準径値のチェック
							If ((sngフランジ径_外径 - sngフランジ径_内径) * 0.5 < sng溶接半径補正) Then
								sng溶接半径補正 = (sngフランジ径_外径 - sngフランジ径_内径) * 0.5
							End If
							
							If bln根元右 Then
								Call 溶接出力(LthWnd, sng出力基準X + sngフランジ長, sng出力基準Y + stu軸径.sng根元側径 * 0.5, 8, 0, sng溶接半径補正)
								Call 溶接出力(LthWnd, sng出力基準X + sngフランジ長, sng出力基準Y - stu軸径.sng根元側径 * 0.5, 8, 3, sng溶接半径補正)
							Else
								Call 溶接出力(LthWnd, sng出力基準X - sngフランジ長, sng出力基準Y + stu軸径.sng根元側径 * 0.5, 8, 1, sng溶接半径補正)
								Call 溶接出力(LthWnd, sng出力基準X - sngフランジ長, sng出力基準Y - stu軸径.sng根元側径 * 0.5, 8, 2, sng溶接半径補正)
							End If
							
						ElseIf sng横補正基準 > (sngフランジ長 - sng先端軸径) Then 
							
							'sng横補正基準値の補正
							If (sng横補正基準 - (sngフランジ長 - sng先端軸径)) < sng溶接半径補正 Then
								' When the segment ends inside the entry portion, the radius is
								' capped by its distance beyond the step at flange length minus
								' sng先端軸径, and the marks go at the segment's end.
								sng溶接半径補正 = sng横補正基準 - (sngフランジ長 - sng先端軸径)
							End If
							
							'先端側情報との比較
							If stu軸径_前.sng長さ > 0 Then
								If (stu軸径.sng根元側径 - stu軸径_前.sng先端側径) * 0.5 < sng溶接半径補正 Then
									sng溶接半径補正 = (stu軸径.sng根元側径 - stu軸径_前.sng先端側径) * 0.5
								End If
							End If
							
							If bln根元右 Then
								Call 溶接出力(LthWnd, sng出力基準X + sng横補正基準, sng出力基準Y + stu軸径.sng根元側径 * 0.5, 8, 3, sng溶接半径補正)
								Call 溶接出力(LthWnd, sng出力基準X + sng横補正基準, sng出力基準Y - stu軸径.sng根元側径 * 0.5, 8, 0, sng溶接半径補正)
							Else
								Call 溶接出力(LthWnd, sng出力基準X - sng横補正基準, sng出力基準Y + stu軸径.sng根元側径 * 0.5, 8, 2, sng溶接半径補正)
								Call 溶接出力(LthWnd, sng出力基準X - sng横補正基準, sng出力基準Y - stu軸径.sng根元側径 * 0.5, 8, 1, sng溶接半径補正)
							End If
						End If
						
						'二段目が溶接部にかからない場合
					Else
						
						' When the segment differs from the entry bore, a narrower inner step
						' behind it is sought; the code records its diameter, an axial length in
						' sng溶接Y, and the lower bound for sng横補正基準 in sng溶接基準径.
						blnZ合わせ = False
						If blnフランジ情報_中繰り Then
							If blnフランジ情報_二段内径 Then '中繰りが優先する
								' With both a counterbore and a second step, the second step
								' counts only if it is narrower than the counterbore. Example: a
								' flange length of 40, a first step of 10 and a counterbore length
								' of 12 give sng溶接Y = 18.
								If sngフランジ情報_二段内径 < sngフランジ情報_中繰り径 Then
									If stu軸径.sng根元側径 = sngフランジ情報_二段内径 Then
										
										blnZ合わせ = True
										sng角度 = sngフランジ情報_二段内径
										sng溶接Y = sngフランジ長 - sngフランジ情報_二段内径長さ - sngフランジ情報_中繰り長さ
										sng溶接基準径 = sngフランジ情報_二段内径長さ
									End If
								End If
							Else
								If sngフランジ径_内径 < sngフランジ情報_中繰り径 Then
									If stu軸径.sng根元側径 = sngフランジ径_内径 Then
										
										blnZ合わせ = True
										sng角度 = sngフランジ径_内径
										sng溶接Y = sngフランジ長 - sngフランジ情報_中繰り長さ
										sng溶接基準径 = 0
									End If
								End If
							End If
						ElseIf blnフランジ情報_二段内径 Then 
							If sngフランジ径_内径 < sngフランジ情報_二段内径 Then
								If stu軸径.sng根元側径 = sngフランジ径_内径 Then
									
									blnZ合わせ = True
									sng角度 = sngフランジ径_内径
									sng溶接Y = sngフランジ長 - sngフランジ情報_二段内径長さ
									sng溶接基準径 = 0
								End If
							End If
						End If
						
						If blnZ合わせ Then
							
							'横位置ぴったり
							If sng横補正基準 = sngフランジ長 - sng先端軸径 Then
								' When the segment ends exactly at the step, the radius is capped
								' by the segment length, sng溶接Y, half the difference between the
								' entry bore and the step, and the tip-side neighbour.
								If stu軸径.sng長さ < sng溶接半径補正 Then
									sng溶接半径補正 = stu軸径.sng長さ
								End If
								
								If sng溶接Y < sng溶接半径補正 Then
									sng溶接半径補正 = sng溶接Y
								End If
								
								If (sng根元軸径 - sng角度) * 0.5 < sng溶接半径補正 Then
									sng溶接半径補正 = (sng根元軸径 - sng角度) * 0.5
								End If
								
								'先端側情報との比較
								If stu軸径_前.sng長さ > 0 Then
									If ((stu軸径.sng根元側径 - stu軸径_前.sng先端側径) * 0.5) < sng溶接半径補正 Then
										sng溶接半径補正 = (stu軸径.sng根元側径 - stu軸径_前.sng先端側径) * 0.5
									End If
								End If
								
								'作図
								If bln根元右 Then
									
									Call 溶接出力(LthWnd, sng出力基準X + sng横補正基準, sng出力基準Y + stu軸径.sng根元側径 * 0.5, 0, 2, sng溶接半径補正)
									Call 溶接出力(LthWnd, sng出力基準X + sng横補正基準, sng出力基準Y - stu軸径.sng根元側径 * 0.5, 0, 2, sng溶接半径補正)
									
								Else
									
									Call 溶接出力(LthWnd, sng出力基準X - sng横補正基準, sng出力基準Y + stu軸径.sng根元側径 * 0.5, 0, 0, sng溶接半径補正)
									Call 溶接出力(LthWnd, sng出力基準X - sng横補正基準, sng出力基準Y - stu軸径.sng根元側径 * 0.5, 0, 0, sng溶接半径補正)
									
								End If
								
								'横位置より奥の場合
							ElseIf sng横補正基準 > sngフランジ長 - sng先端軸径 Then 
								
								'sng横補正基準値の補正
								If (sng横補正基準 - (sngフランジ長 - sng先端軸径)) < sng溶接半径補正 Then
									' When the segment passes the step, the radius is capped by
									' the overshoot and the half diameter difference, and the
									' marks go at the step itself.
									sng溶接半径補正 = sng横補正基準 - (sngフランジ長 - sng先端軸径)
								End If
								
								'差分の幅をチェック
								If (sng根元軸径 - sng角度) * 0.5 < sng溶接半径補正 Then
									sng溶接半径補正 = (sng根元軸径 - sng角度) * 0.5
								End If
								
								'作図
								If bln根元右 Then
									Call 溶接出力(LthWnd, sng出力基準X + (sngフランジ長 - sng先端軸径), sng出力基準Y + stu軸径.sng根元側径 * 0.5, 8, 0, sng溶接半径補正)
									Call 溶接出力(LthWnd, sng出力基準X + (sngフランジ長 - sng先端軸径), sng出力基準Y - stu軸径.sng根元側径 * 0.5, 8, 3, sng溶接半径補正)
								Else
									Call 溶接出力(LthWnd, sng出力基準X - (sngフランジ長 - sng先端軸径), sng出力基準Y + stu軸径.sng根元側径 * 0.5, 8, 1, sng溶接半径補正)
									Call 溶接出力(LthWnd, sng出力基準X - (sngフランジ長 - sng先端軸径), sng出力基準Y - stu軸径.sng根元側径 * 0.5, 8, 2, sng溶接半径補正)
								End If
								
								'横位置に達していなかった場合
							ElseIf sng横補正基準 > sng溶接基準径 Then 
								
								'sng横補正基準値の補正
								If (sngフランジ長 - sng先端軸径 - sng横補正基準) < sng溶接半径補正 Then
									' When the segment stops short of the step but beyond
									' sng溶接基準径, the remaining gap caps the radius.
									sng溶接半径補正 = sngフランジ長 - sng先端軸径 - sng横補正基準
								End If
								
								'先端側情報との比較
								If stu軸径_前.sng長さ > 0 Then
									If ((stu軸径.sng根元側径 - stu軸径_前.sng先端側径) * 0.5) < sng溶接半径補正 Then
										sng溶接半径補正 = (stu軸径.sng根元側径 - stu軸径_前.sng先端側径) * 0.5
									End If
								End If
								
								'作図
								If bln根元右 Then
									Call 溶接出力(LthWnd, sng出力基準X + sng横補正基準, sng出力基準Y + stu軸径.sng根元側径 * 0.5, 8, 3, sng溶接半径補正)
									Call 溶接出力(LthWnd, sng出力基準X + sng横補正基準, sng出力基準Y - stu軸径.sng根元側径 * 0.5, 8, 0, sng溶接半径補正)
								Else
									Call 溶接出力(LthWnd, sng出力基準X - sng横補正基準, sng出力基準Y + stu軸径.sng根元側径 * 0.5, 8, 2, sng溶接半径補正)
									Call 溶接出力(LthWnd, sng出力基準X - sng横補正基準, sng出力基準Y - stu軸径.sng根元側径 * 0.5, 8, 1, sng溶接半径補正)
								End If
								
							End If
							
							'一段目が溶接部
						ElseIf blnフランジ情報_中繰り And blnフランジ情報_二段内径 Then 
							
							' This is the fallback for a flange with both a counterbore and a
							' second step, ordered bore < second step < counterbore, when the
							' segment matches the plain bore; the same three cases are tested
							' against the first-step length.
							If sngフランジ情報_二段内径 < sngフランジ情報_中繰り径 And sngフランジ径_内径 < sngフランジ情報_二段内径 Then
								If stu軸径.sng根元側径 = sngフランジ径_内径 Then
									
									'横位置ぴったり
									If sng横補正基準 = sngフランジ情報_二段内径長さ Then
										If stu軸径.sng長さ < sng溶接半径補正 Then
											sng溶接半径補正 = stu軸径.sng長さ
										End If
										If sngフランジ情報_二段内径長さ < sng溶接半径補正 Then
											sng溶接半径補正 = sngフランジ情報_二段内径長さ
										End If
										
										If (sngフランジ情報_二段内径 - sngフランジ径_内径) * 0.5 < sng溶接半径補正 Then
											' The radial step between the second step and the bore
											' caps the radius; for example, 40 and 30 give 5.
											sng溶接半径補正 = (sngフランジ情報_二段内径 - sngフランジ径_内径) * 0.5
										End If
										
										'先端側情報との比較
										If stu軸径_前.sng長さ > 0 Then
											If ((stu軸径.sng根元側径 - stu軸径_前.sng先端側径) * 0.5) < sng溶接半径補正 Then
												sng溶接半径補正 = (stu軸径.sng根元側径 - stu軸径_前.sng先端側径) * 0.5
											End If
										End If
										
										'作図
										If bln根元右 Then
											
											Call 溶接出力(LthWnd, sng出力基準X + sng横補正基準, sng出力基準Y + stu軸径.sng根元側径 * 0.5, 0, 2, sng溶接半径補正)
											Call 溶接出力(LthWnd, sng出力基準X + sng横補正基準, sng出力基準Y - stu軸径.sng根元側径 * 0.5, 0, 2, sng溶接半径補正)
											
										Else
											
											Call 溶接出力(LthWnd, sng出力基準X - sng横補正基準, sng出力基準Y + stu軸径.sng根元側径 * 0.5, 0, 0, sng溶接半径補正)
											Call 溶接出力(LthWnd, sng出力基準X - sng横補正基準, sng出力基準Y - stu軸径.sng根元側径 * 0.5, 0, 0, sng溶接半径補正)
											
										End If
										
										'横位置より奥の場合
									ElseIf sng横補正基準 > sngフランジ情報_二段内径長さ Then 
										
										'sng横補正基準値の補正
										If (sng横補正基準 - sngフランジ情報_二段内径長さ) < sng溶接半径補正 Then
											' Past the first step, the overshoot caps the radius,
											' and the marks go at the first-step length.
											sng溶接半径補正 = sng横補正基準 - sngフランジ情報_二段内径長さ
										End If
										
										'差分の幅をチェック
										If (sngフランジ情報_二段内径 - sngフランジ径_内径) * 0.5 < sng溶接半径補正 Then
											sng溶接半径補正 = (sngフランジ情報_二段内径 - sngフランジ径_内径) * 0.5
										End If
										
										'作図
										If bln根元右 Then
											Call 溶接出力(LthWnd, sng出力基準X + sngフランジ情報_二段内径長さ, sng出力基準Y + stu軸径.sng根元側径 * 0.5, 8, 0, sng溶接半径補正)
											Call 溶接出力(LthWnd, sng出力基準X + sngフランジ情報_二段内径長さ, sng出力基準Y - stu軸径.sng根元側径 * 0.5, 8, 3, sng溶接半径補正)
										Else
											Call 溶接出力(LthWnd, sng出力基準X - sngフランジ情報_二段内径長さ, sng出力基準Y + stu軸径.sng根元側径 * 0.5, 8, 1, sng溶接半径補正)
											Call 溶接出力(LthWnd, sng出力基準X - sngフランジ情報_二段内径長さ, sng出力基準Y - stu軸径.sng根元側径 * 0.5, 8, 2, sng溶接半径補正)
										End If
										
										'横位置に達していなかった場合
									ElseIf sng横補正基準 > 0 Then 
										
										'sng横補正基準値の補正
										If (sngフランジ情報_二段内径長さ - sng横補正基準) < sng溶接半径補正 Then
											' Short of the first step, the remaining gap caps the
											' radius, and the marks go at the segment's end.
											sng溶接半径補正 = sngフランジ情報_二段内径長さ - sng横補正基準
										End If
										
										'先端側情報との比較
										If stu軸径_前.sng長さ > 0 Then
											If (stu軸径.sng根元側径 - stu軸径_前.sng先端側径) * 0.5 < sng溶接半径補正 Then
												sng溶接半径補正 = (stu軸径.sng根元側径 - stu軸径_前.sng先端側径) * 0.5
											End If
										End If
										
										'作図
										If bln根元右 Then
											Call 溶接出力(LthWnd, sng出力基準X + sng横補正基準, sng出力基準Y + stu軸径.sng根元側径 * 0.5, 8, 3, sng溶接半径補正)
											Call 溶接出力(LthWnd, sng出力基準X + sng横補正基準, sng出力基準Y - stu軸径.sng根元側径 * 0.5, 8, 0, sng溶接半径補正)
										Else
											Call 溶接出力(LthWnd, sng出力基準X - sng横補正基準, sng出力基準Y + stu軸径.sng根元側径 * 0.5, 8, 2, sng溶接半径補正)
											Call 溶接出力(LthWnd, sng出力基準X - sng横補正基準, sng出力基準Y - stu軸径.sng根元側径 * 0.5, 8, 1, sng溶接半径補正)
										End If
										
									End If
									
								End If
							End If
							
						End If
						
					End If
					
					'抜ける
					Exit For
				End If
				
				'前の情報の保持
				stu軸径_前.sng先端側径 = stu軸径.sng先端側径
				' This is reached only for a non-matching segment; the first matching segment from
				' the tip ends the search even if none of its cases draws anything.
				stu軸径_前.sng長さ = stu軸径.sng長さ
				
				'横位置の変更
				sng横補正基準 = sng横補正基準 - stu軸径.sng長さ
				
			Next 
		End If
		
		軸とフランジ溶接 = True
		
	End Function
End Module

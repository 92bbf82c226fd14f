' Sends drawing commands for one shaft figure to a CAD window: thread relief lines under the nut,
' optional keyways under the washer, shaft keyways and D-cut flats. All rows for the figure come
' from four tables filled into one DataSet. Each feature row finds its shaft segment by walking
' the TM_軸径 rows in 番号 order and summing their 長さ from the base X. Each shape becomes a text
' command, _LINE with two points or _ARC with three, passed to MSG送信 one at a time. Option Strict
' Off lets the Object column values be compared and used in arithmetic without casts.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Partial Module bas出力
	
	'機能      図面作成用にＤＢから読んだデータをＣＡＤに受け渡す (軸ネジとキー出力)
	'返り値    なし
	'備考      軸ナット下ネジとキーを出力する
	'【引き数】  LthWnd     : 出力するウィンドウのハンドル
	'            lng図形番号: 出力する図形の番号。
	'            bln軸の向き: 軸の向き。True:通常, False:逆
	'            sng基準X   : 基準点のＸ座標。
	'            sng基準Y   : 基準点のＹ座標。
	Private Sub 軸ナット下ネジとキー出力(ByVal LthWnd As Long, ByVal lng図形番号 As Long, ByVal bln軸の向き As Boolean, ByVal sng基準X As Single, ByVal sng基準Y As Single)
		
		Dim adoCn As New OleDbConnection
		Dim adoDa As OleDbDataAdapter
		Dim dstNet As New DataSet
		Dim intCnt As Integer
		Dim intDir As Integer
		Dim intIndex1 As Integer
		Dim intMax As Integer
		Dim drv軸径寸法 As DataRowView
		Dim drv基本パーツ寸法 As DataRowView
		Dim sng寸法1 As Single
		Dim sng寸法2 As Single
		Dim sng寸法3 As Single
		Dim sng寸法4 As Single
		Dim sng寸法5 As Single
		Dim sng寸法6 As Single
		Dim sng寸法7 As Single
		Dim sng寸法8 As Single
		Dim sng寸法9 As Single
		Dim sng寸法10 As Single
		Dim sng寸法11 As Single
		Dim sng寸法12 As Single
		Dim sng寸法13 As Single
		Dim dtv軸径 As DataView '軸径table
		Dim dtv子 As DataView
		Dim intMul As Integer
		Dim strCommand As String
		Dim curStr As String
		'軸の方向に応じて正負の方向を選択 
		' bln軸の向き true:通常, False:逆
		If bln軸の向き = True Then
			' intMul is the sign that turns shaft lengths into X offsets: in the normal
			' orientation the shaft runs toward smaller X, and when reversed toward larger X.
			intMul = -1
		Else
			intMul = 1
		End If
		
		' The connection is never opened here; each Fill below opens and closes it itself because
		' it is found closed.
		adoCn.ConnectionString = gstr接続文字列
		
		'軸径のテーブルを読んでデータセットに書き込む。
		adoDa = New OleDbDataAdapter("SELECT * FROM TM_軸径 WHERE 図形番号 = " & lng図形番号 & " ORDER BY 番号;", adoCn)
		adoDa.Fill(dstNet, "TM_軸径")
		
		'TM_軸径のビューをデータビュー変数に設定'
		dtv軸径 = New DataView
		dtv軸径.Table = dstNet.Tables("TM_軸径")
		
		'軸ナット下ネジのテーブルを読んでデータセットに書き込む。
		adoDa = New OleDbDataAdapter("SELECT * FROM TM_軸ナット下ネジ WHERE 図形番号 = " & lng図形番号 & " ORDER BY 番号;", adoCn)
		adoDa.Fill(dstNet, "TM_軸ナット下ネジ")
		
		'ナット下ネジのテーブルのビューをデータビュー変数に設定する。
		dtv子 = New DataView
		' dtv子 is reused for all three feature tables by swapping its Table, so Count always
		' reflects whichever table was assigned last.
		dtv子.Table = dstNet.Tables("TM_軸ナット下ネジ")
		
		For intCnt = 0 To dtv子.Count - 1
			
			'外部参照されているレコードを外部キーから検索
			drv基本パーツ寸法 = dtv子.Item(intCnt)
			
			'参照されているキーの軸径番号からその位置を計算する。
			intIndex1 = 0
			sng寸法13 = sng基準X
			' Every feature row's 軸径番号 must match some 番号 among this figure's TM_軸径 rows;
			' otherwise intIndex1 runs past the view's end and Item throws. On a match, sng寸法13 is
			' the X where that segment starts.
			Do Until dtv軸径.Item(intIndex1).Item("番号") = drv基本パーツ寸法.Item("軸径番号")
				sng寸法13 = sng寸法13 + intMul * (dtv軸径.Item(intIndex1).Item("長さ"))
				
				intIndex1 = intIndex1 + 1
			Loop 
			drv軸径寸法 = dtv軸径.Item(intIndex1)
			
			'この時点で統一ポイントまできているのないの更新にあわせて、位置を補正する。
			
			If drv基本パーツ寸法.Item("基準方向") = True Then
				intDir = intMul
				
			Else
				' With 基準方向 False the feature is measured from the segment's far end, so the start
				' moves forward by the segment's 長さ and drawing then runs back toward the base.
				intDir = -1 * intMul
				sng寸法13 = sng寸法13 + intMul * (drv軸径寸法.Item("長さ"))
				
			End If
			
			
			'勘合部の径でフィレットRが異なる
			If drv軸径寸法.Item("先端側径") >= 10 AndAlso drv軸径寸法.Item("先端側径") <= 20 Then
				
				' The fillet size steps with the tip-side diameter: 10–20 gives 0.5, 25–50 gives
				' 0.8, 55–150 gives 1, and any other value gives 1.5.
				sng寸法11 = 0.5
				
			ElseIf drv軸径寸法.Item("先端側径") >= 25 AndAlso drv軸径寸法.Item("先端側径") <= 50 Then 
				
				sng寸法11 = 0.8
				
			ElseIf drv軸径寸法.Item("先端側径") >= 55 AndAlso drv軸径寸法.Item("先端側径") <= 150 Then 
				
				sng寸法11 = 1
				
			Else
				
				sng寸法11 = 1.5
				
			End If
			
			sng寸法10 = drv軸径寸法.Item("先端側径") * 0.5
			
			' Example: 先端側径 30 gives fillet 0.8, radius 15 (sng寸法10) and thread-line offset 15 −
			' 0.8 = 14.2 (sng寸法12).
			sng寸法12 = (drv軸径寸法.Item("先端側径") * 0.5) - sng寸法11
			
			
			' With start X 100, intDir 1 and ネジ長さ 20, L1 is 120 and L2 is 120.8, so the slope
			' below spans exactly the fillet size along X.
			sng寸法6 = sng寸法13 + intDir * (drv基本パーツ寸法.Item("ネジ長さ")) 'L1
			sng寸法7 = sng寸法13 + intDir * (drv基本パーツ寸法.Item("ネジ長さ") + sng寸法11) 'L2
			
			'ナット
			sng寸法4 = sng基準Y + sng寸法12 'Y1
			' A _LINE command is two "x,y" points, each followed by vbCr; the extra vbCr ends the
			' command so the CAD does not wait for a third point. Coordinates keep at most four
			' decimals.
			curStr = ("_LINE" & vbCr & sng寸法13.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & sng寸法6.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & vbCr)
			MSG送信(LthWnd, curStr)
			'2回目
			sng寸法4 = sng基準Y - sng寸法12
			
			
			curStr = ("_LINE" & vbCr & sng寸法13.ToString("0.####") & "," & (sng基準Y - sng寸法12).ToString("0.####") & vbCr & sng寸法6.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & vbCr)
			MSG送信(LthWnd, curStr)
			
			
			
			'下刃（ネジ山）
			sng寸法4 = sng基準Y + sng寸法12
			sng寸法3 = sng基準Y + sng寸法10
			'上側
			
			
			curStr = ("_LINE" & vbCr & sng寸法6.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & sng寸法7.ToString("0.####") & "," & sng寸法3.ToString("0.####") & vbCr & vbCr)
			' Slope from the thread line at L1 out to the full radius at L2, drawn once above and
			' once below the centre line.
			MSG送信(LthWnd, curStr)
			'下側
			
			sng寸法4 = sng基準Y - sng寸法12
			sng寸法3 = sng基準Y - sng寸法10
			
			
			curStr = ("_LINE" & vbCr & sng寸法6.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & sng寸法7.ToString("0.####") & "," & sng寸法3.ToString("0.####") & vbCr & vbCr)
			MSG送信(LthWnd, curStr)
			'ワッシャーの下にキーを入れるかどう
			
			If drv基本パーツ寸法.Item("ワッシャ下キー使用") = True Then
				
				' The washer key's straight edges stop half a width short of 键長さ so the
				' semicircular end cap reaches exactly 键長さ from the start; with キー延長 the slot also
				' reaches back behind the start by 延長長さ.
				sng寸法1 = drv基本パーツ寸法.Item("キー幅") * 0.5
				sng寸法2 = sng寸法13 + intDir * ((drv基本パーツ寸法.Item("キー長さ") - sng寸法1))
				
				If drv基本パーツ寸法.Item("キー延長") = True Then
					sng寸法5 = sng寸法13 - intDir * (drv基本パーツ寸法.Item("延長長さ") - sng寸法1)
				Else
					sng寸法5 = sng寸法13
				End If
				
				sng寸法4 = sng基準Y + sng寸法12
				sng寸法3 = sng基準Y + sng寸法1
				
				
				' Short vertical lines at L1 close the thread end between the thread line and each
				' key edge, leaving the key's width open.
				curStr = ("_LINE" & vbCr & sng寸法6.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & sng寸法6.ToString("0.####") & "," & sng寸法3.ToString("0.####") & vbCr & vbCr)
				MSG送信(LthWnd, curStr)
				'下側
				sng寸法4 = sng基準Y - sng寸法12
				sng寸法3 = sng基準Y - sng寸法1
				
				
				curStr = ("_LINE" & vbCr & sng寸法6.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & sng寸法6.ToString("0.####") & "," & sng寸法3.ToString("0.####") & vbCr & vbCr)
				MSG送信(LthWnd, curStr)
				'上側横
				
				sng寸法4 = sng基準Y + sng寸法1
				
				
				curStr = ("_LINE" & vbCr & sng寸法5.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & sng寸法2.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & vbCr)
				MSG送信(LthWnd, curStr)
				
				'下側横
				
				sng寸法4 = sng基準Y - sng寸法1
				
				
				curStr = ("_LINE" & vbCr & sng寸法5.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & sng寸法2.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & vbCr)
				MSG送信(LthWnd, curStr)
				
				'右側の円弧
				If intDir = 1 Then
					
					' The end cap is a three-point arc: key edge, the tip one half-width further
					' out along intDir at the centre line, then the other key edge.
					sng寸法4 = sng基準Y - sng寸法1
					sng寸法9 = sng寸法2 + sng寸法1
					sng寸法3 = sng基準Y + sng寸法1
					
					
					' _ARC ends by itself after its third point, so only one trailing vbCr is
					' sent.
					curStr = ("_ARC" & vbCr & sng寸法2.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & sng寸法9.ToString("0.####") & "," & sng基準Y.ToString("0.####") & vbCr & sng寸法2.ToString("0.####") & "," & sng寸法3.ToString("0.####") & vbCr)
					MSG送信(LthWnd, curStr)
				Else
					
					sng寸法4 = sng基準Y + sng寸法1
					
					sng寸法9 = sng寸法2 - sng寸法1
					
					sng寸法3 = sng基準Y - sng寸法1
					
					
					curStr = ("_ARC" & vbCr & sng寸法2.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & sng寸法9.ToString("0.####") & "," & sng基準Y.ToString("0.####") & vbCr & sng寸法2.ToString("0.####") & "," & sng寸法3.ToString("0.####") & vbCr)
					MSG送信(LthWnd, curStr)
				End If
				' The extension end gets a matching cap pointing the opposite way, centred on
				' sng寸法5.
				If drv基本パーツ寸法.Item("キー延長") = True Then
					
					'延長部分
					If intDir = 1 Then
						
						
						sng寸法4 = sng基準Y + sng寸法1
						
						sng寸法9 = sng寸法5 - sng寸法1
						
						sng寸法8 = sng基準Y - sng寸法1
						
						
						curStr = ("_ARC" & vbCr & sng寸法5.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & sng寸法9.ToString("0.####") & "," & sng基準Y.ToString("0.####") & vbCr & sng寸法5.ToString("0.####") & "," & sng寸法8.ToString("0.####") & vbCr)
						MSG送信(LthWnd, curStr)
					Else
						
						sng寸法4 = sng基準Y - sng寸法1
						
						sng寸法9 = sng寸法5 + sng寸法1
						
						sng寸法8 = sng基準Y + sng寸法1
						
						
						curStr = ("_ARC" & vbCr & sng寸法5.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & sng寸法9.ToString("0.####") & "," & sng基準Y.ToString("0.####") & vbCr & sng寸法5.ToString("0.####") & "," & sng寸法8.ToString("0.####") & vbCr)
						MSG送信(LthWnd, curStr)
					End If
				End If
			Else
				
				' Without a washer key a single vertical line at L1 closes the thread end across
				' the whole thread diameter.
				sng寸法4 = sng基準Y + sng寸法12
				
				sng寸法3 = sng基準Y - sng寸法12
				
				
				curStr = ("_LINE" & vbCr & sng寸法6.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & sng寸法6.ToString("0.####") & "," & sng寸法3.ToString("0.####") & vbCr & vbCr)
				MSG送信(LthWnd, curStr)
			End If
		Next 
		
		'キーの出力
		
		'軸キーのテーブルを読んでデータセットに書き込む。
		adoDa = New OleDbDataAdapter("SELECT * FROM TM_軸キー WHERE 図形番号 = " & lng図形番号 & " ORDER BY 番号;", adoCn)
		adoDa.Fill(dstNet, "TM_軸キー")
		
		
		' Keyway rows reuse the same segment lookup and direction rule as the thread rows above.
		dtv子.Table = dstNet.Tables("TM_軸キー")
		
		
		intMax = dtv子.Count - 1
		
		For intCnt = 0 To intMax
			
			'外部参照されているレコードを外部キーから検索
			drv基本パーツ寸法 = dtv子.Item(intCnt)
			
			'参照されているキーの軸径番号からその位置を計算する。
			intIndex1 = 0
			sng寸法13 = sng基準X
			
			Do Until dtv軸径.Item(intIndex1).Item("番号") = drv基本パーツ寸法.Item("軸径番号")
				
				sng寸法13 = sng寸法13 + intMul * (dtv軸径.Item(intIndex1).Item("長さ"))
				
				
				intIndex1 = intIndex1 + 1
			Loop 
			drv軸径寸法 = dtv軸径.Item(intIndex1)
			
			'この時点で統一ポイントまできているのないの更新にあわせて、位置を補正する。
			
			If drv基本パーツ寸法.Item("基準方向") = True Then
				intDir = intMul
				
			Else
				intDir = -1 * intMul
				sng寸法13 = sng寸法13 + intMul * (drv軸径寸法.Item("長さ"))
				
				
			End If
			
			
			
			' Example: 幅 8, 距離 5, 長さ 40, start 100, intDir 1 and 基準側円弧 True give a straight
			' section 109–141 and caps reaching 105 and 145, so the slot spans 長さ starting 距離 from
			' the segment start.
			sng寸法1 = drv基本パーツ寸法.Item("幅") * 0.5
			sng寸法5 = sng寸法13
			If drv基本パーツ寸法.Item("基準側円弧") = True Then
				
				sng寸法5 = sng寸法5 + intDir * (drv基本パーツ寸法.Item("距離"))
				
			End If
			sng寸法2 = sng寸法5 + intDir * (drv基本パーツ寸法.Item("長さ"))
			If drv基本パーツ寸法.Item("基準側円弧") = True Then
				sng寸法5 = sng寸法5 + (intDir * sng寸法1)
			End If
			' Only the far end is always rounded; without 基準側円弧 the near end starts flat at the
			' segment start and gets no arc.
			sng寸法2 = sng寸法2 - (intDir * sng寸法1)
			
			sng寸法3 = sng基準Y + sng寸法1
			
			
			curStr = ("_LINE" & vbCr & sng寸法5.ToString("0.####") & "," & sng寸法3.ToString("0.####") & vbCr & sng寸法2.ToString("0.####") & "," & sng寸法3.ToString("0.####") & vbCr & vbCr)
			MSG送信(LthWnd, curStr)
			sng寸法3 = sng基準Y - sng寸法1
			
			
			curStr = ("_LINE" & vbCr & sng寸法5.ToString("0.####") & "," & sng寸法3.ToString("0.####") & vbCr & sng寸法2.ToString("0.####") & "," & sng寸法3.ToString("0.####") & vbCr & vbCr)
			MSG送信(LthWnd, curStr)
			
			' Far-end cap, built the same way as the washer-key cap, opening in the direction of
			' intDir.
			If intDir = 1 Then
				
				sng寸法3 = sng基準Y - sng寸法1
				sng寸法10 = sng寸法2 + sng寸法1
				sng寸法9 = sng基準Y + sng寸法1
				
				
				curStr = ("_ARC" & vbCr & sng寸法2.ToString("0.####") & "," & sng寸法3.ToString("0.####") & vbCr & sng寸法10.ToString("0.####") & "," & sng基準Y.ToString("0.####") & vbCr & sng寸法2.ToString("0.####") & "," & sng寸法9.ToString("0.####") & vbCr)
				MSG送信(LthWnd, curStr)
			Else
				
				sng寸法3 = sng基準Y + sng寸法1
				
				sng寸法10 = sng寸法2 - sng寸法1
				
				sng寸法8 = sng基準Y - sng寸法1
				
				
				curStr = ("_ARC" & vbCr & sng寸法2.ToString("0.####") & "," & sng寸法3.ToString("0.####") & vbCr & sng寸法10.ToString("0.####") & "," & sng基準Y.ToString("0.####") & vbCr & sng寸法2.ToString("0.####") & "," & sng寸法8.ToString("0.####") & vbCr)
				MSG送信(LthWnd, curStr)
			End If
			
			' Near-end cap, only when 基準側円弧 is set, opening against intDir.
			If drv基本パーツ寸法.Item("基準側円弧") = True Then
				If intDir = 1 Then
					
					
					sng寸法3 = sng基準Y + sng寸法1
					
					sng寸法9 = sng寸法5 - sng寸法1
					
					sng寸法8 = sng基準Y - sng寸法1
					
					
					curStr = ("_ARC" & vbCr & sng寸法5.ToString("0.####") & "," & sng寸法3.ToString("0.####") & vbCr & sng寸法9.ToString("0.####") & "," & sng基準Y.ToString("0.####") & vbCr & sng寸法5.ToString("0.####") & "," & sng寸法8.ToString("0.####") & vbCr)
					MSG送信(LthWnd, curStr)
				Else
					
					sng寸法3 = sng基準Y - sng寸法1
					
					sng寸法9 = sng寸法5 + sng寸法1
					
					sng寸法8 = sng基準Y + sng寸法1
					
					
					curStr = ("_ARC" & vbCr & sng寸法5.ToString("0.####") & "," & sng寸法3.ToString("0.####") & vbCr & sng寸法9.ToString("0.####") & "," & sng基準Y.ToString("0.####") & vbCr & sng寸法5.ToString("0.####") & "," & sng寸法8.ToString("0.####") & vbCr)
					MSG送信(LthWnd, curStr)
				End If
			End If
		Next 
		
		'Ｄカットの出力
		
		'ＤカットのテーブルをDＢから読んでデータセットに書き込む。
		adoDa = New OleDbDataAdapter("SELECT * FROM TM_軸Dカット WHERE 図形番号 = " & lng図形番号 & " ORDER BY 番号;", adoCn)
		adoDa.Fill(dstNet, "TM_軸Dカット")
		
		dtv子.Table = dstNet.Tables("TM_軸Dカット")
		
		
		intMax = dtv子.Count - 1
		
		' D-cut rows draw a rectangle along the shaft from the segment start to sng寸法3, with two
		' diagonals marking the flat face.
		For intCnt = 0 To intMax
			drv基本パーツ寸法 = dtv子.Item(intCnt)
			intIndex1 = 0
			sng寸法13 = sng基準X
			Do Until dtv軸径.Item(intIndex1).Item("番号") = drv基本パーツ寸法.Item("軸径番号")
				sng寸法13 = (sng寸法13 + intMul * ((dtv軸径.Item(intIndex1).Item("長さ"))))
				intIndex1 = (intIndex1 + 1)
			Loop
			drv軸径寸法 = dtv軸径.Item(intIndex1)
			If (drv基本パーツ寸法.Item("基準方向") = True) Then
				intDir = intMul
			Else
				intDir = (-1 * intMul)
				sng寸法13 = (sng寸法13 + intMul * ((drv軸径寸法.Item("長さ"))))
			End If
			sng寸法3 = sng寸法13 + (intDir * drv基本パーツ寸法.Item("長さ"))
			If drv基本パーツ寸法.Item("片側のみ") = True Then
				' The flat's half-height is the chord half-length where the cut meets the circle.
				' Example: 先端側径 20, 底幅 12 gives √(100 − 36) = 8 for a cut on both sides, and √(100
				' − 4) ≈ 9.798 when only one side is cut. Math.Abs keeps the square-root argument
				' from going negative.
				sng寸法11 = Math.Sqrt(Math.Abs((drv軸径寸法.Item("先端側径") * 0.5) ^ 2 - (drv基本パーツ寸法.Item("底幅") - (drv軸径寸法.Item("先端側径") * 0.5)) ^ 2))
			Else
				sng寸法11 = Math.Sqrt(Math.Abs((drv軸径寸法.Item("先端側径") * 0.5) ^ 2 - (drv基本パーツ寸法.Item("底幅") * 0.5) ^ 2))
			End If
			' Rounds the half-height to three decimals before it is used in the coordinates.
			sng寸法11 = Math.Round(sng寸法11 * 1000) * 0.001
			sng寸法4 = (sng基準Y + sng寸法11)
			strCommand = ("_LINE" & vbCr & sng寸法13.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & sng寸法3.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & vbCr)
			Call MSG送信(LthWnd, strCommand)
			sng寸法4 = (sng基準Y - sng寸法11)
			strCommand = ("_LINE" & vbCr & sng寸法13.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & sng寸法3.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & vbCr)
			Call MSG送信(LthWnd, strCommand)
			sng寸法4 = (sng基準Y + sng寸法11)
			sng寸法8 = (sng基準Y - sng寸法11)
			' Closing line across the cut's far end at sng寸法3.
			strCommand = ("_LINE" & vbCr & sng寸法3.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & sng寸法3.ToString("0.####") & "," & sng寸法8.ToString("0.####") & vbCr & vbCr)
			Call MSG送信(LthWnd, strCommand)
			sng寸法4 = (sng基準Y + sng寸法11)
			sng寸法8 = (sng基準Y - sng寸法11)
			' Two crossing diagonals, corner to opposite corner, complete the flat-face marking.
			strCommand = ("_LINE" & vbCr & sng寸法3.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & sng寸法13.ToString("0.####") & "," & sng寸法8.ToString("0.####") & vbCr & vbCr)
			Call MSG送信(LthWnd, strCommand)
			sng寸法4 = (sng基準Y + sng寸法11)
			sng寸法8 = (sng基準Y - sng寸法11)
			strCommand = ("_LINE" & vbCr & sng寸法13.ToString("0.####") & "," & sng寸法4.ToString("0.####") & vbCr & sng寸法3.ToString("0.####") & "," & sng寸法8.ToString("0.####") & vbCr & vbCr)
			Call MSG送信(LthWnd, strCommand)
		Next
	End Sub
End Module

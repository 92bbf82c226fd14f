' Works out an upper and lower deviation for a size from a letter code, a grade and the size
' itself, and writes them into the caller's 寸法公差 structure. The one routine first sets the display
' kind from the letter and then maps the size onto a band index from 0 to 40. Next it looks up a
' base deviation for that letter and band, asks 公差範囲 for the zone width, and places the width
' above or below the base deviation according to the letter and to whether lng公差_分類 is 0. For some
' letters, when lng公差_分類 is nonzero, 穴公差補正値 supplies an amount that depends on grade and band and
' is taken off the base deviation. Rejected combinations set byt公差 to 0 and jump to the exit
' label. Option Strict Off lets Double results be assigned straight to Single variables.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Module bas共通処理
	'===============================================================================
	'   機能      : 規格公差を返す
	'
	'   Parameter : IN. lng公差_分類 - 長, 規格公差の分類
	'             : IN. lng公差_頭   - 長, 規格公差の頭文字
	'             : IN. lng公差_等級 - 長, 規格公差の等級
	'             : IN. sng寸法      - 単, 規格公差の寸法基準
	'             : OUT. stu寸法公差 - 寸法公差, 規格公差の結果
	'
	'   Return    : なし
	'   Value     :  stu寸法公差.byt公差   - バイト, 公差種別
	'                                     0 : 公差なし
	'                                     1 : 右側に記す種類
	'                                     2 : 左右に記す種類
	'             :  stu寸法公差.sng上数値 - 単, 上公差
	'             :  stu寸法公差.sng下数値 - 単, 下公差
	'===============================================================================
	Public Sub 規格公差(ByVal lng公差_分類 As Long, ByVal lng公差_頭 As Long, ByVal lng公差_等級 As Long, ByVal sng寸法 As Single, ByRef stu寸法公差 As 寸法公差)
		
		' Band index chosen from sng寸法. Every lookup table below is keyed on it, and it is also
		' passed to 公差範囲 and 穴公差補正値.
		Dim bytランク As Byte
		' Zone width from 公差範囲. It is the distance kept between the final upper and lower values.
		Dim sng公差範囲 As Single
		' Base deviation from the letter's table. H sets it to 0, and JS and any code above 28
		' leave it at 0 because no case assigns it.
		Dim sng公差 As Single
		Dim sng上公差 As Single
		Dim sng下公差 As Single

		'頭文字毎に左右どちらに記すかを決める
		Select Case lng公差_頭
			Case 0 '無しの場合は、そのまま戻す
				stu寸法公差.byt公差 = 0
				' Each jump to 規格公差_Exit writes only byt公差, so the caller's sng上数値 and sng下数値 keep
				' whatever they held on entry.
				GoTo 規格公差_Exit
			' JS is the only letter given kind 1, and it later gets a symmetric ± pair.
			Case 12 'JS
				stu寸法公差.byt公差 = 1
			Case Else
				' Every other nonzero code gets kind 2, including codes above 28 that match no
				' table.
				stu寸法公差.byt公差 = 2
		End Select


		'公差の精度による違い
		'寸法の範囲によってランクを選んでいるので、if文を使う?

		'寸法に対するランク 1mmはそれ以下もランク0となる為
		If sng寸法 <= 3 Then
			' And binds tighter than Or, so this reads as A, or B, or N with a grade above 7.
			' These give no tolerance at sizes of 1 or less, whatever lng公差_分類 is. For example, A
			' at size 0.8 exits here, while A at size 2 goes on to band 0.
			If sng寸法 <= 1 And (lng公差_頭 = 1 Or lng公差_頭 = 2 Or lng公差_頭 = 16 And lng公差_等級 > 7) Then
				stu寸法公差.byt公差 = 0
				GoTo 規格公差_Exit
			End If
			' Band 0 covers everything up to 3, including zero and negative sizes, because no
			' lower bound is checked.
			bytランク = 0
		ElseIf sng寸法 > 3 And sng寸法 <= 6 Then 
			' Each band's upper bound is inclusive and its lower bound exclusive. Size 3 is band
			' 0, 3.5 is band 1, and 25 is band 6 (24 < 25 ≤ 30).
			bytランク = 1
		ElseIf sng寸法 > 6 And sng寸法 <= 10 Then 
			bytランク = 2
		ElseIf sng寸法 > 10 And sng寸法 <= 14 Then 
			bytランク = 3
		ElseIf sng寸法 > 14 And sng寸法 <= 18 Then 
			bytランク = 4
		ElseIf sng寸法 > 18 And sng寸法 <= 24 Then 
			bytランク = 5
		ElseIf sng寸法 > 24 And sng寸法 <= 30 Then 
			bytランク = 6
		ElseIf sng寸法 > 30 And sng寸法 <= 40 Then 
			bytランク = 7
		ElseIf sng寸法 > 40 And sng寸法 <= 50 Then 
			bytランク = 8
		ElseIf sng寸法 > 50 And sng寸法 <= 65 Then 
			bytランク = 9
		ElseIf sng寸法 > 65 And sng寸法 <= 80 Then 
			bytランク = 10
		ElseIf sng寸法 > 80 And sng寸法 <= 100 Then 
			bytランク = 11
		ElseIf sng寸法 > 100 And sng寸法 <= 120 Then 
			bytランク = 12
		ElseIf sng寸法 > 120 And sng寸法 <= 140 Then 
			bytランク = 13
		ElseIf sng寸法 > 140 And sng寸法 <= 160 Then 
			bytランク = 14
		ElseIf sng寸法 > 160 And sng寸法 <= 180 Then 
			bytランク = 15
		ElseIf sng寸法 > 180 And sng寸法 <= 200 Then 
			bytランク = 16
		ElseIf sng寸法 > 200 And sng寸法 <= 225 Then 
			bytランク = 17
		ElseIf sng寸法 > 225 And sng寸法 <= 250 Then 
			bytランク = 18
		ElseIf sng寸法 > 250 And sng寸法 <= 280 Then 
			bytランク = 19
		ElseIf sng寸法 > 280 And sng寸法 <= 315 Then 
			bytランク = 20
		ElseIf sng寸法 > 315 And sng寸法 <= 355 Then 
			bytランク = 21
		ElseIf sng寸法 > 355 And sng寸法 <= 400 Then 
			bytランク = 22
		ElseIf sng寸法 > 400 And sng寸法 <= 450 Then 
			bytランク = 23
		ElseIf sng寸法 > 450 And sng寸法 <= 500 Then 
			bytランク = 24
		ElseIf sng寸法 > 500 And sng寸法 <= 560 Then 
			bytランク = 25
		ElseIf sng寸法 > 560 And sng寸法 <= 630 Then 
			bytランク = 26
		ElseIf sng寸法 > 630 And sng寸法 <= 710 Then 
			bytランク = 27
		ElseIf sng寸法 > 710 And sng寸法 <= 800 Then 
			bytランク = 28
		ElseIf sng寸法 > 800 And sng寸法 <= 900 Then 
			bytランク = 29
		ElseIf sng寸法 > 900 And sng寸法 <= 1000 Then 
			bytランク = 30
		ElseIf sng寸法 > 1000 And sng寸法 <= 1120 Then 
			bytランク = 31
		ElseIf sng寸法 > 1120 And sng寸法 <= 1250 Then 
			bytランク = 32
		ElseIf sng寸法 > 1250 And sng寸法 <= 1400 Then 
			bytランク = 33
		ElseIf sng寸法 > 1400 And sng寸法 <= 1600 Then 
			bytランク = 34
		ElseIf sng寸法 > 1600 And sng寸法 <= 1800 Then 
			bytランク = 35
		ElseIf sng寸法 > 1800 And sng寸法 <= 2000 Then 
			bytランク = 36
		ElseIf sng寸法 > 2000 And sng寸法 <= 2240 Then 
			bytランク = 37
		ElseIf sng寸法 > 2240 And sng寸法 <= 2500 Then 
			bytランク = 38
		ElseIf sng寸法 > 2500 And sng寸法 <= 2800 Then 
			bytランク = 39
		ElseIf sng寸法 > 2800 And sng寸法 <= 3150 Then 
			bytランク = 40
		Else
			' Sizes above 3150 have no band, so no tolerance is produced.
			stu寸法公差.byt公差 = 0
			GoTo 規格公差_Exit
		End If


		' Picks the base deviation for the letter and band. Letters whose table stops short of
		' band 40 exit with kind 0 in their Case Else. D, DE, F, G, M, N, P, R, S, T and U cover
		' every band up to 40, so they need no Case Else.
		Select Case lng公差_頭
			Case 1 'A
				Select Case bytランク
					' A: size 5 is band 1 and gives 0.27. Bands above 24 (sizes over 500) have no
					' value and exit.
					Case 0, 1: sng公差 = 0.27
					Case 2: sng公差 = 0.28
					Case 3, 4: sng公差 = 0.29
					Case 5, 6: sng公差 = 0.3
					Case 7: sng公差 = 0.31
					Case 8: sng公差 = 0.32
					Case 9: sng公差 = 0.34
					Case 10: sng公差 = 0.36
					Case 11: sng公差 = 0.38
					Case 12: sng公差 = 0.41
					Case 13: sng公差 = 0.46
					Case 14: sng公差 = 0.52
					Case 15: sng公差 = 0.58
					Case 16: sng公差 = 0.66
					Case 17: sng公差 = 0.74
					Case 18: sng公差 = 0.82
					Case 19: sng公差 = 0.92
					Case 20: sng公差 = 1.05
					Case 21: sng公差 = 1.2
					Case 22: sng公差 = 1.35
					Case 23: sng公差 = 1.5
					Case 24: sng公差 = 1.65
					Case Else
						stu寸法公差.byt公差 = 0
						GoTo 規格公差_Exit
				End Select

				
			Case 2 'B
				Select Case bytランク
					' B: bands 0–1 share a value, as do bands 2–4. Like A, it exits above band 24.
					Case 0, 1: sng公差 = 0.14
					Case 2, 3, 4: sng公差 = 0.15
					Case 5, 6: sng公差 = 0.16
					Case 7: sng公差 = 0.17
					Case 8: sng公差 = 0.18
					Case 9: sng公差 = 0.19
					Case 10: sng公差 = 0.2
					Case 11: sng公差 = 0.22
					Case 12: sng公差 = 0.24
					Case 13: sng公差 = 0.26
					Case 14: sng公差 = 0.28
					Case 15: sng公差 = 0.31
					Case 16: sng公差 = 0.34
					Case 17: sng公差 = 0.38
					Case 18: sng公差 = 0.42
					Case 19: sng公差 = 0.48
					Case 20: sng公差 = 0.54
					Case 21: sng公差 = 0.6
					Case 22: sng公差 = 0.68
					Case 23: sng公差 = 0.76
					Case 24: sng公差 = 0.84
					Case Else
						stu寸法公差.byt公差 = 0
						GoTo 規格公差_Exit
				End Select


			Case 3 'C
				Select Case bytランク
					' C: from here on each band 0, 1 and 2 has its own value, and bands above 24
					' exit.
					Case 0: sng公差 = 0.06
					Case 1: sng公差 = 0.07
					Case 2: sng公差 = 0.08
					Case 3, 4: sng公差 = 0.095
					Case 5, 6: sng公差 = 0.11
					Case 7: sng公差 = 0.12
					Case 8: sng公差 = 0.13
					Case 9: sng公差 = 0.14
					Case 10: sng公差 = 0.15
					Case 11: sng公差 = 0.17
					Case 12: sng公差 = 0.18
					Case 13: sng公差 = 0.2
					Case 14: sng公差 = 0.21
					Case 15: sng公差 = 0.23
					Case 16: sng公差 = 0.24
					Case 17: sng公差 = 0.26
					Case 18: sng公差 = 0.28
					Case 19: sng公差 = 0.3
					Case 20: sng公差 = 0.33
					Case 21: sng公差 = 0.36
					Case 22: sng公差 = 0.4
					Case 23: sng公差 = 0.44
					Case 24: sng公差 = 0.48
					Case Else
						stu寸法公差.byt公差 = 0
						GoTo 規格公差_Exit
				End Select


			Case 4 'CD
				Select Case bytランク
					' CD stops at band 2, so any size above 10 gives kind 0. E and EF below have
					' the same three-band limit.
					Case 0: sng公差 = 0.034
					Case 1: sng公差 = 0.046
					Case 2: sng公差 = 0.056
					Case Else
						stu寸法公差.byt公差 = 0
						GoTo 規格公差_Exit
				End Select


			Case 5 'D
				Select Case bytランク
					' From band 3 on, neighbouring bands share values, so every size over 10 up to
					' 18 gives 0.05.
					Case 0: sng公差 = 0.02
					Case 1: sng公差 = 0.03
					Case 2: sng公差 = 0.04
					Case 3, 4: sng公差 = 0.05
					Case 5, 6: sng公差 = 0.065
					Case 7, 8: sng公差 = 0.08
					Case 9, 10: sng公差 = 0.1
					Case 11, 12: sng公差 = 0.12
					Case 13, 14, 15: sng公差 = 0.145
					Case 16, 17, 18: sng公差 = 0.17
					Case 19, 20: sng公差 = 0.19
					Case 21, 22: sng公差 = 0.21
					Case 23, 24: sng公差 = 0.23
					Case 25, 26: sng公差 = 0.26
					Case 27, 28: sng公差 = 0.29
					Case 29, 30: sng公差 = 0.32
					Case 31, 32: sng公差 = 0.35
					Case 33, 34: sng公差 = 0.39
					Case 35, 36: sng公差 = 0.43
					Case 37, 38: sng公差 = 0.48
					Case 39, 40: sng公差 = 0.52
				End Select


			Case 6 'DE
				Select Case bytランク
					Case 0: sng公差 = 0.014
					Case 1: sng公差 = 0.02
					Case 2: sng公差 = 0.025
					Case 3, 4: sng公差 = 0.032
					Case 5, 6: sng公差 = 0.04
					Case 7, 8: sng公差 = 0.05
					Case 9, 10: sng公差 = 0.06
					Case 11, 12: sng公差 = 0.072
					Case 13, 14, 15: sng公差 = 0.085
					Case 16, 17, 18: sng公差 = 0.1
					Case 19, 20: sng公差 = 0.11
					Case 21, 22: sng公差 = 0.125
					Case 23, 24: sng公差 = 0.135
					Case 25, 26: sng公差 = 0.145
					Case 27, 28: sng公差 = 0.16
					Case 29, 30: sng公差 = 0.17
					Case 31, 32: sng公差 = 0.195
					Case 33, 34: sng公差 = 0.22
					Case 35, 36: sng公差 = 0.24
					Case 37, 38: sng公差 = 0.26
					Case 39, 40: sng公差 = 0.29
				End Select


			Case 7 'E
				Select Case bytランク
					' E: same three-band limit as CD.
					Case 0: sng公差 = 0.01
					Case 1: sng公差 = 0.014
					Case 2: sng公差 = 0.018
					Case Else
						stu寸法公差.byt公差 = 0
						GoTo 規格公差_Exit
				End Select


			Case 8 'F
				Select Case bytランク
					Case 0: sng公差 = 0.006
					Case 1: sng公差 = 0.01
					Case 2: sng公差 = 0.013
					Case 3, 4: sng公差 = 0.016
					Case 5, 6: sng公差 = 0.02
					Case 7, 8: sng公差 = 0.025
					Case 9, 10: sng公差 = 0.03
					Case 11, 12: sng公差 = 0.036
					Case 13, 14, 15: sng公差 = 0.043
					Case 16, 17, 18: sng公差 = 0.05
					Case 19, 20: sng公差 = 0.056
					Case 21, 22: sng公差 = 0.062
					Case 23, 24: sng公差 = 0.068
					Case 25, 26: sng公差 = 0.076
					Case 27, 28: sng公差 = 0.08
					Case 29, 30: sng公差 = 0.086
					Case 31, 32: sng公差 = 0.098
					Case 33, 34: sng公差 = 0.11
					Case 35, 36: sng公差 = 0.12
					Case 37, 38: sng公差 = 0.13
					Case 39, 40: sng公差 = 0.145
				End Select

			Case 9 'EF
				Select Case bytランク
					' EF: same three-band limit as CD and E.
					Case 0: sng公差 = 0.004
					Case 1: sng公差 = 0.006
					Case 2: sng公差 = 0.008
					Case Else
						stu寸法公差.byt公差 = 0
						GoTo 規格公差_Exit
				End Select


			'穴Gは2が0.002 寸法が50以下は0.002
			'軸gは2が-0.002?  3~6が-0.004   7~10が-0.005   11~18が-0.006   19~30が-0.007   31~50が-0.009   51~80が-0.01   81~120が-0.012   121~180が-0.014   181~250が-0.015   251~315が-0.017   316~400が-0.018   401~500が-0.02

			Case 10 'G
				Select Case bytランク
					Case 0: sng公差 = 0.002
					Case 1: sng公差 = 0.004
					Case 2: sng公差 = 0.005
					Case 3, 4: sng公差 = 0.006
					Case 5, 6: sng公差 = 0.007
					Case 7, 8: sng公差 = 0.009
					Case 9, 10: sng公差 = 0.01
					Case 11, 12: sng公差 = 0.012
					Case 13, 14, 15: sng公差 = 0.014
					Case 16, 17, 18: sng公差 = 0.015
					Case 19, 20: sng公差 = 0.017
					Case 21, 22: sng公差 = 0.018
					Case 23, 24: sng公差 = 0.02
					Case 25, 26: sng公差 = 0.022
					Case 27, 28: sng公差 = 0.024
					Case 29, 30: sng公差 = 0.026
					Case 31, 32: sng公差 = 0.028
					Case 33, 34: sng公差 = 0.03
					Case 35, 36: sng公差 = 0.032
					Case 37, 38: sng公差 = 0.034
					Case 39, 40: sng公差 = 0.038
				End Select


			'穴H寸法400以下は0    寸法500以下は0.0005
			Case 11 'H
				' With a zero base deviation, H's pair runs from 0 down by the width when lng公差_分類
				' is 0, and from 0 up by the width otherwise.
				sng公差 = 0
				'等級・寸法別による違い

			Case 12 'JS

			'穴Jはそれぞれ等級によって正数になる場合と負数になる時がある!
			'穴J等級5は符号が負に、等級6は符号が正で値が同じに
			'穴J等級 ある寸法によって数値が変わ  る?  
			Case 13 'J
				' J is the only letter whose value also depends on grade. Both branches exit with
				' kind 0 for grades outside their table and for bands above 24.
				If lng公差_分類 = 0 Then
					'穴
					Select Case lng公差_等級
						Case 4, 5
							Select Case bytランク
								Case 0, 1, 2: sng公差 = 0.002
								Case 3, 4: sng公差 = 0.003
								Case 5, 6: sng公差 = 0.004
								Case 7, 8: sng公差 = 0.005
								Case 9, 10: sng公差 = 0.007
								Case 11, 12: sng公差 = 0.009
								Case 13, 14, 15: sng公差 = 0.011
								Case 16, 17, 18: sng公差 = 0.013
								Case 19, 20: sng公差 = 0.016
								Case 21, 22: sng公差 = 0.018
								Case 23, 24: sng公差 = 0.02
								Case Else
									stu寸法公差.byt公差 = 0
									GoTo 規格公差_Exit
							End Select
						Case 6
							Select Case bytランク
								Case 0, 1: sng公差 = 0.004
								Case 2: sng公差 = 0.005
								Case 3, 4: sng公差 = 0.006
								Case 5, 6: sng公差 = 0.008
								Case 7, 8: sng公差 = 0.01
								Case 9, 10: sng公差 = 0.012
								Case 11, 12: sng公差 = 0.015
								Case 13, 14, 15: sng公差 = 0.018
								Case 16, 17, 18: sng公差 = 0.021
								Case 19, 20: sng公差 = 0.026
								Case 21, 22: sng公差 = 0.028
								Case 23, 24: sng公差 = 0.032
								Case Else
									stu寸法公差.byt公差 = 0
									GoTo 規格公差_Exit
							End Select
						' Grade 7 has a value only in band 0, so any size over 3 exits.
						Case 7
							Select Case bytランク
								Case 0: sng公差 = 0.006
								Case Else
									stu寸法公差.byt公差 = 0
									GoTo 規格公差_Exit
							End Select
						Case Else '7より上や4より下の場合
							stu寸法公差.byt公差 = 0
							GoTo 規格公差_Exit
					End Select
				Else
					'軸
					Select Case lng公差_等級
						Case 5
							Select Case bytランク
								Case 0: sng公差 = 0.002
								Case 1, 2: sng公差 = 0.005
								Case 3, 4: sng公差 = 0.006
								Case 5, 6: sng公差 = 0.008
								Case 7, 8: sng公差 = 0.01
								Case 9, 10: sng公差 = 0.013
								Case 11, 12: sng公差 = 0.016
								Case 13, 14, 15: sng公差 = 0.018
								Case 16, 17, 18: sng公差 = 0.022
								Case 19, 20: sng公差 = 0.025
								Case 21, 22: sng公差 = 0.029
								Case 23, 24: sng公差 = 0.033
								Case Else
									stu寸法公差.byt公差 = 0
									GoTo 規格公差_Exit
							End Select
						Case 6
							Select Case bytランク
								Case 0: sng公差 = 0.004
								Case 1: sng公差 = 0.006
								Case 2: sng公差 = 0.008
								Case 3, 4: sng公差 = 0.01
								Case 5, 6: sng公差 = 0.012
								Case 7, 8: sng公差 = 0.014
								Case 9, 10: sng公差 = 0.018
								Case 11, 12: sng公差 = 0.022
								Case 13, 14, 15: sng公差 = 0.026
								Case 16, 17, 18: sng公差 = 0.03
								Case 19, 20: sng公差 = 0.036
								Case 21, 22: sng公差 = 0.039
								Case 23, 24: sng公差 = 0.043
								Case Else
									stu寸法公差.byt公差 = 0
									GoTo 規格公差_Exit
							End Select
						Case 7
							Select Case bytランク
								Case 0: sng公差 = 0.006
								Case 1: sng公差 = 0.01
								Case 2: sng公差 = 0.012
								Case 3, 4: sng公差 = 0.015
								Case 5, 6: sng公差 = 0.02
								Case 7, 8: sng公差 = 0.024
								Case 9, 10: sng公差 = 0.028
								Case 11, 12: sng公差 = 0.034
								Case 13, 14, 15: sng公差 = 0.041
								Case 16, 17, 18: sng公差 = 0.047
								Case 19, 20: sng公差 = 0.055
								Case 21, 22: sng公差 = 0.06
								Case 23, 24: sng公差 = 0.066
								Case Else
									stu寸法公差.byt公差 = 0
									GoTo 規格公差_Exit
							End Select
						Case Else '7より上や5より下の場合
							stu寸法公差.byt公差 = 0
							GoTo 規格公差_Exit
					End Select
				End If

			Case 14 'K
				' Unlike J, the branch for 分類 = 0 never exits. Grades outside 3–6 and bands above
				' 24 fall back to a deviation of 0.
				If lng公差_分類 = 0 Then
					'穴
					Select Case lng公差_等級
						Case 3, 4, 5, 6
							Select Case bytランク
								Case 0: sng公差 = 0
								Case 1, 2, 3, 4: sng公差 = 0.001
								Case 5, 6, 7, 8, 9, 10: sng公差 = 0.002
								Case 11, 12, 13, 14, 15: sng公差 = 0.003
								Case 16, 17, 18, 19, 20, 21, 22: sng公差 = 0.004
								Case 23, 24: sng公差 = 0.005
								Case Else
									sng公差 = 0
							End Select
						Case Else    '3よりも小さいor6よりも大きい
							sng公差 = 0
					End Select
				Else
					'軸
					Select Case lng公差_等級
						' Grades 0 and 1 give no tolerance for K when lng公差_分類 is nonzero.
						Case 0, 1
							stu寸法公差.byt公差 = 0
							GoTo 規格公差_Exit
						Case 2, 3, 4, 5, 6, 7
							Select Case bytランク
								Case 0					'№に相当しない場合、特筆の無い場合を0としている
									sng公差 = 0
								Case 1, 2, 3, 4
									sng公差 = 0.001
								Case 5, 6, 7, 8, 9, 10
									sng公差 = 0.002
								Case 11, 12, 13, 14, 15
									sng公差 = 0.003
								Case 16, 17, 18, 19, 20, 21, 22
									sng公差 = 0.004
								Case 23, 24
									sng公差 = 0.005
								Case Else
									sng公差 = 0
							End Select

							' The 穴公差補正値 amount is taken off the table value here. K is outside
							' the later 17 To 28 range, so this is its only correction. In band 0
							' the table value is 0, so the result is just minus the correction.
							sng公差 -= 穴公差補正値(lng公差_等級, bytランク)
						Case Else    '0よりも小さいor7よりも大きい
							' Grades above 7 or below 0 keep a zero deviation only in band 0, and
							' any larger size exits.
							Select Case bytランク
								Case 0
									sng公差 = 0
								Case Else
									stu寸法公差.byt公差 = 0
									GoTo 規格公差_Exit
							End Select
					End Select
				End If

			' M's table is used for both 分類 values. The adjustments below run only when lng公差_分類
			' is exactly 1.
			Case 15 'M
				Select Case bytランク
					Case 0: sng公差 = 0.002
					Case 1: sng公差 = 0.004
					Case 2: sng公差 = 0.006
					Case 3, 4: sng公差 = 0.007
					Case 5, 6: sng公差 = 0.008
					Case 7, 8: sng公差 = 0.009
					Case 9, 10: sng公差 = 0.011
					Case 11, 12: sng公差 = 0.013
					Case 13, 14, 15: sng公差 = 0.015
					Case 16, 17, 18: sng公差 = 0.017
					Case 19, 20: sng公差 = 0.02
					Case 21, 22: sng公差 = 0.021
					Case 23, 24: sng公差 = 0.023
					Case 25, 26: sng公差 = 0.026
					Case 27, 28: sng公差 = 0.03
					Case 29, 30: sng公差 = 0.034
					Case 31, 32: sng公差 = 0.04
					Case 33, 34: sng公差 = 0.048
					Case 35, 36: sng公差 = 0.058
					Case 37, 38: sng公差 = 0.068
					Case 39, 40: sng公差 = 0.076
				End Select

				If lng公差_分類 = 1 Then
					Select Case lng公差_等級
						Case 0, 1
							stu寸法公差.byt公差 = 0
							GoTo 規格公差_Exit
						Case 2, 3, 4, 5, 6, 7
							' Grade 5 in bands 19 and 20 (sizes over 250 up to 315) is a fixed
							' 0.009 that replaces the table value instead of subtracting a
							' correction. Grades outside 0–7 keep the plain table value.
							If lng公差_等級 = 5 And (bytランク = 19 Or bytランク = 20) Then
								sng公差 = 0.009
							Else
								sng公差 -= 穴公差補正値(lng公差_等級, bytランク)
							End If
					End Select
				End If

			Case 16 'Nは、公差等級8以上の場合があり、その時は補正値なし

				Select Case bytランク
					Case 0: sng公差 = 0.004
					Case 1: sng公差 = 0.008
					Case 2: sng公差 = 0.01
					Case 3, 4: sng公差 = 0.012
					Case 5, 6: sng公差 = 0.015
					Case 7, 8: sng公差 = 0.017
					Case 9, 10: sng公差 = 0.02
					Case 11, 12: sng公差 = 0.023
					Case 13, 14, 15: sng公差 = 0.027
					Case 16, 17, 18: sng公差 = 0.031
					Case 19, 20: sng公差 = 0.034
					Case 21, 22: sng公差 = 0.037
					Case 23, 24: sng公差 = 0.04
					Case 25, 26: sng公差 = 0.044
					Case 27, 28: sng公差 = 0.05
					Case 29, 30: sng公差 = 0.056
					Case 31, 32: sng公差 = 0.066
					Case 33, 34: sng公差 = 0.078
					Case 35, 36: sng公差 = 0.092
					Case 37, 38: sng公差 = 0.11
					Case 39, 40: sng公差 = 0.135
				End Select

				If lng公差_分類 = 1 Then
					Select Case lng公差_等級
						Case 0, 1
							stu寸法公差.byt公差 = 0
							GoTo 規格公差_Exit
						Case 2, 3, 4, 5, 6, 7
							sng公差 -= 穴公差補正値(lng公差_等級, bytランク)
						Case Else
							' For grades above 7 or below 0, the deviation drops to 0 only in
							' bands 1–24, while band 0 and bands 25–40 keep the table value. A
							' grade above 7 at a size of 1 or less never gets here, because it
							' already exited at the size check.
							Select Case bytランク
								Case 1 To 24
									sng公差 = 0
							End Select
					End Select
				End If

			' From P onward the table value is not corrected inside its own case. Instead, the 17
			' To 28 range near the end does it when lng公差_分類 is nonzero.
			Case 17 'P

				Select Case bytランク
					Case 0: sng公差 = 0.006
					Case 1: sng公差 = 0.012
					Case 2: sng公差 = 0.015
					Case 3, 4: sng公差 = 0.018
					Case 5, 6: sng公差 = 0.022
					Case 7, 8: sng公差 = 0.026
					Case 9, 10: sng公差 = 0.032
					Case 11, 12: sng公差 = 0.037
					Case 13, 14, 15: sng公差 = 0.043
					Case 16, 17, 18: sng公差 = 0.05
					Case 19, 20: sng公差 = 0.056
					Case 21, 22: sng公差 = 0.062
					Case 23, 24: sng公差 = 0.068
					Case 25, 26: sng公差 = 0.078
					Case 27, 28: sng公差 = 0.088
					Case 29, 30: sng公差 = 0.1
					Case 31, 32: sng公差 = 0.12
					Case 33, 34: sng公差 = 0.14
					Case 35, 36: sng公差 = 0.17
					Case 37, 38: sng公差 = 0.195
					Case 39, 40: sng公差 = 0.24
				End Select


			Case 18 'R
				Select Case bytランク
					Case 0: sng公差 = 0.01
					Case 1: sng公差 = 0.015
					Case 2: sng公差 = 0.019
					Case 3, 4: sng公差 = 0.023
					Case 5, 6: sng公差 = 0.028
					Case 7, 8: sng公差 = 0.034
					' From band 9 on, R, S, T and U give each band its own value rather than
					' sharing between neighbours.
					Case 9: sng公差 = 0.041
					Case 10: sng公差 = 0.043
					Case 11: sng公差 = 0.051
					Case 12: sng公差 = 0.054
					Case 13: sng公差 = 0.063
					Case 14: sng公差 = 0.065
					Case 15: sng公差 = 0.068
					Case 16: sng公差 = 0.077
					Case 17: sng公差 = 0.08
					Case 18: sng公差 = 0.084
					Case 19: sng公差 = 0.094
					Case 20: sng公差 = 0.098
					Case 21: sng公差 = 0.108
					Case 22: sng公差 = 0.114
					Case 23: sng公差 = 0.126
					Case 24: sng公差 = 0.132
					Case 25: sng公差 = 0.15
					Case 26: sng公差 = 0.155
					Case 27: sng公差 = 0.175
					Case 28: sng公差 = 0.185
					Case 29: sng公差 = 0.21
					Case 30: sng公差 = 0.22
					Case 31: sng公差 = 0.25
					Case 32: sng公差 = 0.26
					Case 33: sng公差 = 0.3
					Case 34: sng公差 = 0.33
					Case 35: sng公差 = 0.37
					Case 36: sng公差 = 0.4
					Case 37: sng公差 = 0.44
					Case 38: sng公差 = 0.46
					Case 39: sng公差 = 0.55
					Case 40: sng公差 = 0.58
				End Select


			Case 19 'S
				Select Case bytランク
					Case 0: sng公差 = 0.014
					Case 1: sng公差 = 0.019
					Case 2: sng公差 = 0.023
					Case 3, 4: sng公差 = 0.028
					Case 5, 6: sng公差 = 0.035
					Case 7, 8: sng公差 = 0.043
					Case 9: sng公差 = 0.053
					Case 10: sng公差 = 0.059
					Case 11: sng公差 = 0.071
					Case 12: sng公差 = 0.079
					Case 13: sng公差 = 0.092
					Case 14: sng公差 = 0.1
					Case 15: sng公差 = 0.108
					Case 16: sng公差 = 0.122
					Case 17: sng公差 = 0.13
					Case 18: sng公差 = 0.14
					Case 19: sng公差 = 0.158
					Case 20: sng公差 = 0.17
					Case 21: sng公差 = 0.19
					Case 22: sng公差 = 0.208
					Case 23: sng公差 = 0.232
					Case 24: sng公差 = 0.252
					Case 25: sng公差 = 0.28
					Case 26: sng公差 = 0.31
					Case 27: sng公差 = 0.34
					Case 28: sng公差 = 0.38
					Case 29: sng公差 = 0.43
					Case 30: sng公差 = 0.47
					Case 31: sng公差 = 0.52
					Case 32: sng公差 = 0.58
					Case 33: sng公差 = 0.64
					Case 34: sng公差 = 0.72
					Case 35: sng公差 = 0.82
					Case 36: sng公差 = 0.92
					Case 37: sng公差 = 1
					Case 38: sng公差 = 1.1
					Case 39: sng公差 = 1.25
					Case 40: sng公差 = 1.4
				End Select


			Case 20 'T
				Select Case bytランク
					' T starts at band 6 (sizes over 24), so smaller sizes give kind 0.
					Case 0, 1, 2, 3, 4, 5
						stu寸法公差.byt公差 = 0
						GoTo 規格公差_Exit
					Case 6: sng公差 = 0.041
					Case 7: sng公差 = 0.048
					Case 8: sng公差 = 0.054
					Case 9: sng公差 = 0.066
					Case 10: sng公差 = 0.075
					Case 11: sng公差 = 0.091
					Case 12: sng公差 = 0.104
					Case 13: sng公差 = 0.122
					Case 14: sng公差 = 0.134
					Case 15: sng公差 = 0.146
					Case 16: sng公差 = 0.166
					Case 17: sng公差 = 0.18
					Case 18: sng公差 = 0.196
					Case 19: sng公差 = 0.218
					Case 20: sng公差 = 0.24
					Case 21: sng公差 = 0.268
					Case 22: sng公差 = 0.294
					Case 23: sng公差 = 0.33
					Case 24: sng公差 = 0.36
					Case 25: sng公差 = 0.4
					Case 26: sng公差 = 0.45
					Case 27: sng公差 = 0.5
					Case 28: sng公差 = 0.56
					Case 29: sng公差 = 0.62
					Case 30: sng公差 = 0.68
					Case 31: sng公差 = 0.78
					Case 32: sng公差 = 0.84
					Case 33: sng公差 = 0.96
					Case 34: sng公差 = 1.05
					Case 35: sng公差 = 1.2
					Case 36: sng公差 = 1.35
					Case 37: sng公差 = 1.5
					Case 38: sng公差 = 1.65
					Case 39: sng公差 = 1.9
					Case 40: sng公差 = 2.1
				End Select

			Case 21 'U
				Select Case bytランク
					Case 0: sng公差 = 0.018
					Case 1: sng公差 = 0.023
					Case 2: sng公差 = 0.028
					Case 3, 4: sng公差 = 0.033
					Case 5: sng公差 = 0.041
					Case 6: sng公差 = 0.048
					Case 7: sng公差 = 0.06
					Case 8: sng公差 = 0.07
					Case 9: sng公差 = 0.087
					Case 10: sng公差 = 0.102
					Case 11: sng公差 = 0.124
					Case 12: sng公差 = 0.144
					Case 13: sng公差 = 0.17
					Case 14: sng公差 = 0.19
					Case 15: sng公差 = 0.21
					Case 16: sng公差 = 0.236
					Case 17: sng公差 = 0.258
					Case 18: sng公差 = 0.284
					Case 19: sng公差 = 0.315
					Case 20: sng公差 = 0.35
					Case 21: sng公差 = 0.39
					Case 22: sng公差 = 0.435
					Case 23: sng公差 = 0.49
					Case 24: sng公差 = 0.54
					Case 25: sng公差 = 0.6
					Case 26: sng公差 = 0.66
					Case 27: sng公差 = 0.74
					Case 28: sng公差 = 0.84
					Case 29: sng公差 = 0.94
					Case 30: sng公差 = 1.05
					Case 31: sng公差 = 1.15
					Case 32: sng公差 = 1.3
					Case 33: sng公差 = 1.45
					Case 34: sng公差 = 1.6
					Case 35: sng公差 = 1.85
					Case 36: sng公差 = 2
					Case 37: sng公差 = 2.3
					Case 38: sng公差 = 2.5
					Case 39: sng公差 = 2.9
					Case 40: sng公差 = 3.2
				End Select


			Case 22 'V
				Select Case bytランク
					' V is defined only for bands 4–24, so sizes of 14 or less and sizes over 500
					' give kind 0.
					Case 0, 1, 2, 3
						stu寸法公差.byt公差 = 0
						GoTo 規格公差_Exit
					Case 4: sng公差 = 0.039
					Case 5: sng公差 = 0.047
					Case 6: sng公差 = 0.055
					Case 7: sng公差 = 0.068
					Case 8: sng公差 = 0.081
					Case 9: sng公差 = 0.102
					Case 10: sng公差 = 0.12
					Case 11: sng公差 = 0.146
					Case 12: sng公差 = 0.172
					Case 13: sng公差 = 0.202
					Case 14: sng公差 = 0.228
					Case 15: sng公差 = 0.252
					Case 16: sng公差 = 0.284
					Case 17: sng公差 = 0.31
					Case 18: sng公差 = 0.34
					Case 19: sng公差 = 0.385
					Case 20: sng公差 = 0.425
					Case 21: sng公差 = 0.475
					Case 22: sng公差 = 0.53
					Case 23: sng公差 = 0.595
					Case 24: sng公差 = 0.66
					Case Else
						stu寸法公差.byt公差 = 0
						GoTo 規格公差_Exit
				End Select


			Case 23 'X
				Select Case bytランク
					Case 0: sng公差 = 0.02
					Case 1: sng公差 = 0.028
					Case 2: sng公差 = 0.034
					Case 3: sng公差 = 0.04
					Case 4: sng公差 = 0.045
					Case 5: sng公差 = 0.054
					Case 6: sng公差 = 0.064
					Case 7: sng公差 = 0.08
					Case 8: sng公差 = 0.097
					Case 9: sng公差 = 0.122
					Case 10: sng公差 = 0.146
					Case 11: sng公差 = 0.178
					Case 12: sng公差 = 0.21
					Case 13: sng公差 = 0.248
					Case 14: sng公差 = 0.28
					Case 15: sng公差 = 0.31
					Case 16: sng公差 = 0.35
					Case 17: sng公差 = 0.385
					Case 18: sng公差 = 0.425
					Case 19: sng公差 = 0.475
					Case 20: sng公差 = 0.525
					Case 21: sng公差 = 0.59
					Case 22: sng公差 = 0.66
					Case 23: sng公差 = 0.74
					Case 24: sng公差 = 0.82
					Case Else
						stu寸法公差.byt公差 = 0
						GoTo 規格公差_Exit
				End Select

			Case 24 'Y
				Select Case bytランク
					' Y covers bands 5–24 only. Sizes of 18 or less and sizes over 500 exit.
					Case 0, 1, 2, 3, 4
						stu寸法公差.byt公差 = 0
						GoTo 規格公差_Exit
					Case 5: sng公差 = 0.063
					Case 6: sng公差 = 0.075
					Case 7: sng公差 = 0.094
					Case 8: sng公差 = 0.114
					Case 9: sng公差 = 0.144
					Case 10: sng公差 = 0.174
					Case 11: sng公差 = 0.214
					Case 12: sng公差 = 0.254
					Case 13: sng公差 = 0.3
					Case 14: sng公差 = 0.34
					Case 15: sng公差 = 0.38
					Case 16: sng公差 = 0.425
					Case 17: sng公差 = 0.47
					Case 18: sng公差 = 0.52
					Case 19: sng公差 = 0.58
					Case 20: sng公差 = 0.65
					Case 21: sng公差 = 0.73
					Case 22: sng公差 = 0.82
					Case 23: sng公差 = 0.92
					Case 24: sng公差 = 1
					Case Else
						stu寸法公差.byt公差 = 0
						GoTo 規格公差_Exit
				End Select

			Case 25 'Z
				Select Case bytランク
					' Z through ZC cover bands 0–24 in full and exit for sizes over 500.
					Case 0: sng公差 = 0.026
					Case 1: sng公差 = 0.035
					Case 2: sng公差 = 0.042
					Case 3: sng公差 = 0.05
					Case 4: sng公差 = 0.06
					Case 5: sng公差 = 0.073
					Case 6: sng公差 = 0.088
					Case 7: sng公差 = 0.112
					Case 8: sng公差 = 0.136
					Case 9: sng公差 = 0.172
					Case 10: sng公差 = 0.21
					Case 11: sng公差 = 0.258
					Case 12: sng公差 = 0.31
					Case 13: sng公差 = 0.365
					Case 14: sng公差 = 0.415
					Case 15: sng公差 = 0.465
					Case 16: sng公差 = 0.52
					Case 17: sng公差 = 0.575
					Case 18: sng公差 = 0.64
					Case 19: sng公差 = 0.71
					Case 20: sng公差 = 0.79
					Case 21: sng公差 = 0.9
					Case 22: sng公差 = 1
					Case 23: sng公差 = 1.1
					Case 24: sng公差 = 1.25
					Case Else
						stu寸法公差.byt公差 = 0
						GoTo 規格公差_Exit
				End Select

			Case 26 'ZA
				Select Case bytランク
					Case 0: sng公差 = 0.032
					Case 1: sng公差 = 0.042
					Case 2: sng公差 = 0.052
					Case 3: sng公差 = 0.064
					Case 4: sng公差 = 0.077
					Case 5: sng公差 = 0.098
					Case 6: sng公差 = 0.118
					Case 7: sng公差 = 0.148
					Case 8: sng公差 = 0.18
					Case 9: sng公差 = 0.226
					Case 10: sng公差 = 0.274
					Case 11: sng公差 = 0.335
					Case 12: sng公差 = 0.4
					Case 13: sng公差 = 0.47
					Case 14: sng公差 = 0.535
					Case 15: sng公差 = 0.6
					Case 16: sng公差 = 0.67
					Case 17: sng公差 = 0.74
					Case 18: sng公差 = 0.82
					Case 19: sng公差 = 0.92
					Case 20: sng公差 = 1
					Case 21: sng公差 = 1.15
					Case 22: sng公差 = 1.3
					Case 23: sng公差 = 1.45
					Case 24: sng公差 = 1.6
					Case Else
						stu寸法公差.byt公差 = 0
						GoTo 規格公差_Exit
				End Select

			Case 27 'ZB
				Select Case bytランク
					Case 0: sng公差 = 0.04
					Case 1: sng公差 = 0.05
					Case 2: sng公差 = 0.067
					Case 3: sng公差 = 0.09
					Case 4: sng公差 = 0.108
					Case 5: sng公差 = 0.136
					Case 6: sng公差 = 0.16
					Case 7: sng公差 = 0.2
					Case 8: sng公差 = 0.242
					Case 9: sng公差 = 0.3
					Case 10: sng公差 = 0.36
					Case 11: sng公差 = 0.445
					Case 12: sng公差 = 0.525
					Case 13: sng公差 = 0.62
					Case 14: sng公差 = 0.7
					Case 15: sng公差 = 0.78
					Case 16: sng公差 = 0.88
					Case 17: sng公差 = 0.96
					Case 18: sng公差 = 1.05
					Case 19: sng公差 = 1.2
					Case 20: sng公差 = 1.3
					Case 21: sng公差 = 1.5
					Case 22: sng公差 = 1.65
					Case 23: sng公差 = 1.85
					Case 24: sng公差 = 2.1
					Case Else
						stu寸法公差.byt公差 = 0
						GoTo 規格公差_Exit
				End Select

			Case 28 'ZC
				Select Case bytランク
					Case 0: sng公差 = 0.06
					Case 1: sng公差 = 0.08
					Case 2: sng公差 = 0.097
					Case 3: sng公差 = 0.13
					Case 4: sng公差 = 0.15
					Case 5: sng公差 = 0.188
					Case 6: sng公差 = 0.218
					Case 7: sng公差 = 0.274
					Case 8: sng公差 = 0.325
					Case 9: sng公差 = 0.405
					Case 10: sng公差 = 0.48
					Case 11: sng公差 = 0.585
					Case 12: sng公差 = 0.69
					Case 13: sng公差 = 0.8
					Case 14: sng公差 = 0.9
					Case 15: sng公差 = 1
					Case 16: sng公差 = 1.15
					Case 17: sng公差 = 1.25
					Case 18: sng公差 = 1.35
					Case 19: sng公差 = 1.55
					Case 20: sng公差 = 1.7
					Case 21: sng公差 = 1.9
					Case 22: sng公差 = 2.1
					Case 23: sng公差 = 2.4
					Case 24: sng公差 = 2.6
					Case Else
						stu寸法公差.byt公差 = 0
						GoTo 規格公差_Exit
				End Select

		End Select
		
		'公差範囲(等級を取得する) 符号は関係ない
		sng公差範囲 = 公差範囲(lng公差_等級, bytランク)

		'上下公差(公差種別を取得する)
		If lng公差_頭 = 12 Then          'JSは特別
            '等級6~10
            If lng公差_等級 >= 6 And lng公差_等級 <= 10 Then      '範囲の外の場合に計算時の許容誤差を見込んで補正する?
                ' Tests whether the width is an exact multiple of 0.002, that is, whether half of
                ' it lands on a 0.001 step. If not, 0.001 is taken off first. For a width of
                ' 0.025, 12.5 is not whole, so the width becomes 0.024 and the pair is ±0.012.
                ' Grades outside 6–10 are halved without this step.
                If sng公差範囲 * 500 <> Int(sng公差範囲 * 500) Then sng公差範囲 -= 0.001
            End If
            ' Halves the width and rounds it to four decimal places with Math.Round, which sends
            ' exact midpoints to the even neighbour. The CStr/CDbl round trip and the
            ' Double-to-Single assignment rely on Option Strict Off. The table value sng公差 plays
            ' no part for JS.
            sng上公差 = CDbl(CStr(Round(sng公差範囲 * 0.5 * 10000))) * 0.0001
            ' The lower value mirrors the upper, giving the symmetric pair that kind 1 stands for.
            sng下公差 = -sng上公差
            
		ElseIf lng公差_分類 = 0 Then    '穴
			Select Case lng公差_頭
				Case 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11  'A~H
					' A to H: the negated base deviation is the upper value and the width is laid
					' below it. For example, A at size 2 is band 0 with 0.27. If 公差範囲 returned
					' 0.025, the pair would be -0.27 / -0.295.
					sng上公差 = -sng公差
					sng下公差 = CDbl(CStr(Round((sng上公差 - sng公差範囲) * 10000))) * 0.0001
				Case 13
					' J: the negated value is the lower bound and the width is added above it. At
					' grade 6, band 0 (0.004), with a width of 0.01, the pair is +0.006 / -0.004.
					sng下公差 = -sng公差
					sng上公差 = CDbl(CStr(Round((sng下公差 + sng公差範囲) * 10000))) * 0.0001
				Case Else
					' K to ZC, and any unlisted code: the table value itself is the lower bound.
					' For example, P in band 1 (0.012) with a width of 0.012 gives +0.024 /
					' +0.012.
					sng下公差 = sng公差
					sng上公差 = CDbl(CStr(Round((sng下公差 + sng公差範囲) * 10000))) * 0.0001
			End Select
		Else    '軸
			Select Case lng公差_頭
				' This range leaves out M and N because they already subtracted their correction
				' in their own cases, so the correction is applied only once. Grades 0 and 1 give
				' no tolerance, and grades above 6 get no correction.
				Case 17 To 28
					Select Case lng公差_等級
						Case 0, 1
							stu寸法公差.byt公差 = 0
							GoTo 規格公差_Exit
						Case 2, 3, 4, 5, 6
							' These letters reach the Case Else below, where the deviation is
							' negated. Subtracting a correction c here therefore raises both final
							' values by c.
							sng公差 -= 穴公差補正値(lng公差_等級, bytランク)
					End Select
			End Select

			' For any nonzero lng公差_分類, the placement mirrors the 分類 = 0 case: signs flip and the
			' width goes the other way.
			Select Case lng公差_頭
				Case 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
					' A to H: the table value is the lower bound and the width is added above it.
					' With H's zero deviation this gives 0 and +width.
					sng下公差 = sng公差
					sng上公差 = CDbl(CStr(Round((sng下公差 + sng公差範囲) * 10000))) * 0.0001
				Case 13
					' J: the table value is the upper bound and the width is taken below it.
					sng上公差 = sng公差
					sng下公差 = CDbl(CStr(Round((sng上公差 - sng公差範囲) * 10000))) * 0.0001
				Case Else
					' K to ZC: the negated, already corrected deviation is the upper bound. For
					' example, P at size 20 is band 5 with 0.022. With correction c, the upper
					' value is c − 0.022, and the lower value is that minus the width.
					sng上公差 = -sng公差
					sng下公差 = CDbl(CStr(Round((sng上公差 - sng公差範囲) * 10000))) * 0.0001
			End Select
		End If

		' Reached only when no exit was taken, so the kind set at the top (1 or 2) stands. Each
		' value derived from the width is rounded to four places, while a value taken straight
		' from the table is not.
		stu寸法公差.sng上数値 = sng上公差
		stu寸法公差.sng下数値 = sng下公差
		
規格公差_Exit: 
	End Sub
	
End Module

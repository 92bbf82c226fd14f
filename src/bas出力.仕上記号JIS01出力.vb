' Draws JIS surface-texture symbols in a CAD window. Two routines work out how far a symbol
' reaches to the left and right of its vertex. One routine draws the JIS01 form by sending _LINE,
' _CIRCLE and -MTEXT command strings through MSG送信. Every routine derives the leg geometry from
' sng記号サイズ and measures each label with 文字幅計算 while a frmダミー instance is open. Each routine closes
' that form before the widths are combined. The output routine repeats the width logic, places
' every point relative to the vertex (x1,y1) for the given angle and anchor, then sends the
' commands in a fixed order.
Option Strict Off
Option Explicit On
Partial Module bas出力
	
	''
	''仕上記号-JIS01の横幅を計算する。
	''
	Public Sub 仕上記号JIS01横幅(ByVal stu仕上 As 仕上渡し, ByRef sng左幅 As Single, ByRef sng右幅 As Single)
		
		' Results come back through sng左幅 and sng右幅. The logic mirrors the width part of
		' 仕上記号JIS01出力, except that no room is added here for the all-around circle.
		Dim sng縦線取付け位置 As Single
		Dim blnパラメータあり上 As Boolean
		Dim blnパラメータあり下 As Boolean
		Dim frmDummy As frmダミー
		Dim sng加工方法幅 As Single
		Dim sng上パラメータ幅 As Single
		Dim sng下パラメータ幅 As Single
		Dim sng上下幅 As Single
		Dim sng筋目方向幅 As Single
		Dim sng右幅1 As Single
		Dim sng右幅2 As Single
		Dim sng記号幅 As Single
		Dim sng削り代幅 As Single
		Dim strLabel As String
		
		' This is the horizontal spread of the short leg: size/3 divided by tan 30°, about 0.577 ×
		' size. For size 3 it is 1.732. The long leg's top lies at twice this value, so twice this
		' value is the smallest possible right width.
		sng縦線取付け位置 = stu仕上.sng記号サイズ / 3 / Math.Tan(30 / 180 * gconPi)
		strLabel = ""
		
		' The dummy form is shown and hidden before any 文字幅計算 call, and it is closed only after
		' the last measurement.
		frmDummy = New frmダミー
		frmDummy.Show()
		frmDummy.Hide()
		
		' A nonzero byt表記 means a processing method is set. Its label is taken in symbol or word
		' form, depending on bln記号で出力.
		If stu仕上.byt表記 Then
			If stu仕上.bln記号で出力 Then
				strLabel = gstr仕上加工出力(stu仕上.byt表記)
			Else
				strLabel = gstr仕上加工言葉出力(stu仕上.byt表記)
			End If
			sng加工方法幅 = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, strLabel)
		End If
		' Each lay direction maps to one character. The width of that character decides whether
		' the parameter text must start further right.
		If stu仕上.byt筋目方向 Then
			Select Case stu仕上.byt筋目方向
				Case gcon筋目方向_平行
					strLabel = "="
				Case gcon筋目方向_直角
					strLabel = "⊥"
				Case gcon筋目方向_交差
					strLabel = "X"
				Case gcon筋目方向_多方向
					strLabel = "M"
				Case gcon筋目方向_同心円状
					strLabel = "C"
				Case gcon筋目方向_放射状
					strLabel = "R"
				Case gcon筋目方向_粒子状
					strLabel = "P"
			End Select
			sng筋目方向幅 = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, strLabel)
		End If
		' The allowance value is drawn to the left of the vertex, so it widens only the left side.
		If stu仕上.bln削り代出力 Then
			
			sng記号幅 = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, stu仕上.sng粗さ)
			sng右幅1 = sng縦線取付け位置 + sng記号幅
		Else
			sng右幅1 = sng縦線取付け位置
		End If
		
		' The upper parameter counts as present unless it is 無し or an empty free description.
		' Numeric kinds are measured as the kind name followed by the value.
		blnパラメータあり上 = True
		Select Case stu仕上.byt上パラメータ
			Case gconパラメータ_無し
				blnパラメータあり上 = False
			Case gconパラメータ_記述
				If stu仕上.str上記述 = "" Then
					blnパラメータあり上 = False
				Else
					strLabel = stu仕上.str上記述
				End If
			Case gconパラメータ_Ra
				strLabel = "Ra " & stu仕上.sng上数値
			Case gconパラメータ_Rz
				strLabel = "Rz " & stu仕上.sng上数値
			Case gconパラメータ_Rzjis
				strLabel = "Rzjis " & stu仕上.sng上数値
		End Select
		
		If blnパラメータあり上 Then
			sng上パラメータ幅 = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, strLabel)
			Select Case stu仕上.byt上パラメータ
				Case gconパラメータ_Ra, gconパラメータ_Rz, gconパラメータ_Rzjis
					sng上パラメータ幅 = sng上パラメータ幅 + stu仕上.sng文字サイズ * 0.25 '上下に0.25文字ずつあけておく
			End Select
		End If
		
		blnパラメータあり下 = False
		' The lower parameter is considered only when byt上パラメータ is nonzero. Otherwise blnパラメータあり下
		' stays False, whatever byt下パラメータ holds.
		If stu仕上.byt上パラメータ Then
			blnパラメータあり下 = True
			Select Case stu仕上.byt下パラメータ
				Case gconパラメータ_無し
					blnパラメータあり下 = False
				Case gconパラメータ_記述
					If stu仕上.str下記述 = "" Then
						blnパラメータあり下 = False
					Else
						strLabel = stu仕上.str下記述
					End If
				Case gconパラメータ_Ra
					strLabel = "Ra " & stu仕上.sng下数値
				Case gconパラメータ_Rz
					strLabel = "Rz " & stu仕上.sng下数値
				Case gconパラメータ_Rzjis
					strLabel = "Rzjis " & stu仕上.sng下数値
			End Select
			If blnパラメータあり下 Then
				sng下パラメータ幅 = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, strLabel)
				Select Case stu仕上.byt下パラメータ
					Case gconパラメータ_Ra, gconパラメータ_Rz, gconパラメータ_Rzjis
						sng下パラメータ幅 = sng下パラメータ幅 + stu仕上.sng文字サイズ * 0.25 '上下に0.25文字ずつあけておく
				End Select
			End If
		End If
		
		frmDummy.Close()
		' With no lay, method or parameters there is no horizontal line, so the right width is
		' just the long leg's reach.
		If stu仕上.byt筋目方向 = gcon筋目方向_無し And stu仕上.byt表記 = gcon加工方法_無し And blnパラメータあり上 = False And blnパラメータあり下 = False Then
			sng右幅2 = sng縦線取付け位置 * 2
		Else
			' Otherwise the horizontal line is at least one character size long, or as long as the
			' method label when a method is set.
			If stu仕上.byt表記 = gcon加工方法_無し Then
				sng右幅2 = sng縦線取付け位置 * 2 + stu仕上.sng文字サイズ
			Else
				sng右幅2 = sng縦線取付け位置 * 2 + sng加工方法幅
			End If
			' Parameter text starts right of the long leg, or right of the lay symbol plus the
			' offset if that reaches further. The wider of the two parameter texts is then added.
			' Example: mount 1.732, lay width 1 and offset 0.5 give 3.232, so the start stays at
			' 3.464. With parameter widths 4 and 5 the total is 8.464, which replaces any shorter
			' line width.
			If blnパラメータあり上 Or blnパラメータあり下 Then
				sng上下幅 = sng縦線取付け位置 * 2
				If stu仕上.byt筋目方向 Then
					If sng縦線取付け位置 + sng筋目方向幅 + stu仕上.sng文字オフセット > sng上下幅 Then
						sng上下幅 = sng縦線取付け位置 + sng筋目方向幅 + stu仕上.sng文字オフセット
					End If
				End If
				sng削り代幅 = 0
				If blnパラメータあり上 Then
					sng削り代幅 = sng上パラメータ幅
				End If
				If blnパラメータあり下 Then
					If sng下パラメータ幅 > sng削り代幅 Then
						sng削り代幅 = sng下パラメータ幅
					End If
				End If
				sng上下幅 = sng上下幅 + sng削り代幅
				If sng上下幅 > sng右幅2 Then
					sng右幅2 = sng上下幅
				End If
			End If
		End If
		
		sng左幅 = sng右幅1
		sng右幅 = sng右幅2
		
	End Sub
	
	''
	''仕上記号-JIS01を出力する。
	''
	Public Sub 仕上記号JIS01出力(ByVal LthWnd As Long, ByVal sng出力基準X As Single, ByVal sng出力基準Y As Single, ByVal byt基準位置 As Byte, ByVal stu仕上 As 仕上渡し, ByVal bln全周面同一 As Boolean, ByVal sng角度 As Single)
		' Point roles are as follows. Point 1 is the vertex. Point 3 is the top of the short leg,
		' and point 2 is the point on the long leg at the same height. Point 4 is the top of the
		' long leg, and point 5 is the end of the horizontal line. Point 27 is the centre of the
		' no-removal circle. Points 12, 8 and 10 anchor the method, lay and allowance text, and
		' points 13 and 18 anchor the upper and lower parameter text.
		Dim strOut As String
		Dim x1 As Single
		Dim y1 As Single
		Dim x2 As Single
		Dim y2 As Single
		Dim x3 As Single
		Dim y3 As Single
		Dim x4 As Single
		Dim y4 As Single
		Dim x5 As Single
		Dim y5 As Single
		Dim x8 As Single
		Dim y8 As Single
		Dim x10 As Single
		Dim y10 As Single
		Dim x12 As Single
		Dim y12 As Single
		Dim x13 As Single
		Dim y13 As Single
		Dim x18 As Single
		Dim y18 As Single
		Dim x27 As Single
		Dim y27 As Single
		Dim sng縦線取付け位置 As Single
		Dim sng円半径 As Single
		Dim sng全幅 As Single
		Dim blnパラメータあり上 As Boolean
		Dim blnパラメータあり下 As Boolean
		Dim bln横線あり As Boolean
		Dim sng半長 As Double
		Dim sng半高 As Double
		Dim sng垂直X As Double
		Dim sng垂直Y As Double
		Dim 傾き As Double
		Dim 逆傾き As Double
		Dim frmDummy As frmダミー
		Dim sng左幅 As Single
		Dim sng最終出力幅 As Single
		Dim sng削り代幅 As Single
		Dim sng加工方法幅 As Single
		Dim sng筋目方向幅 As Single
		Dim sng上下サイズ As Single
		Dim sng全周幅 As Single
		Dim sng上下幅 As Single
		Dim sng上下文字位置 As Single
		Dim sng上パラメータ幅 As Single
		Dim sng下パラメータ幅 As Single
		Dim sng上下パラメータ幅 As Single
		Dim bln上下有り As Boolean
		Dim 小数点桁数上 As Byte
		Dim 小数点桁数下 As Byte
		Dim str上変換 As String
		Dim str下変換 As String
		Dim strLabel As String
		Dim strMark As String
		Dim strParam As String
		Dim sng符号補正1 As Integer
		Dim sng符号補正2 As Integer
		Dim sng符号補正3 As Integer
		Dim sng符号補正4 As Integer
		
		sng縦線取付け位置 = stu仕上.sng記号サイズ / 3 / Math.Tan(30 / 180 * gconPi)
		' The circle radius is one third of the symbol size, for example 1 for size 3.
		sng円半径 = stu仕上.sng記号サイズ / 3
		
		strMark = ""
		strLabel = ""
		strParam = ""
		
		If stu仕上.bln記号で出力 Then
			strMark = gstr仕上加工出力(stu仕上.byt表記)
		Else
			strMark = gstr仕上加工言葉出力(stu仕上.byt表記)
		End If
		Select Case stu仕上.byt筋目方向
			Case gcon筋目方向_平行
				strLabel = "="
			Case gcon筋目方向_直角
				strLabel = "⊥"
			Case gcon筋目方向_交差
				strLabel = "X"
			Case gcon筋目方向_多方向
				strLabel = "M"
			Case gcon筋目方向_同心円状
				strLabel = "C"
			Case gcon筋目方向_放射状
				strLabel = "R"
			Case gcon筋目方向_粒子状
				strLabel = "P"
		End Select
		' Decimal places are unified only when both the upper and lower parameters are numeric
		' (Ra, Rz or Rzjis).
		bln上下有り = False
		Select Case stu仕上.byt上パラメータ
			Case gconパラメータ_Ra, gconパラメータ_Rz, gconパラメータ_Rzjis
				Select Case stu仕上.byt下パラメータ
					Case gconパラメータ_Ra, gconパラメータ_Rz, gconパラメータ_Rzjis
						bln上下有り = True
				End Select
		End Select
		
		If bln上下有り = True Then
			小数点桁数上 = 小数点桁数(stu仕上.sng上数値)
			小数点桁数下 = 小数点桁数(stu仕上.sng下数値)
			
			If 小数点桁数上 < 小数点桁数下 Then
				小数点桁数上 = 小数点桁数下
			End If
			
			' Both strings use the format for the larger decimal count, so the upper and lower
			' values print with the same number of decimals.
			str上変換 = Format(stu仕上.sng上数値, 小数点桁数揃え(小数点桁数上))
			str下変換 = Format(stu仕上.sng下数値, 小数点桁数揃え(小数点桁数上))
		Else
			' Without alignment, the Single values are converted to strings implicitly, which
			' Option Strict Off allows.
			str上変換 = stu仕上.sng上数値
			str下変換 = stu仕上.sng下数値
		End If
		
		' The form stays shown during the measurements below and is closed once they are done.
		frmDummy = New frmダミー
		frmDummy.Show()
		
		If stu仕上.byt表記 Then
			sng加工方法幅 = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, strMark)
		End If
		If stu仕上.byt筋目方向 Then
			sng筋目方向幅 = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, strLabel)
		End If
		If stu仕上.bln削り代出力 Then
			
			sng削り代幅 = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, stu仕上.sng粗さ)
			sng左幅 = sng縦線取付け位置 + sng削り代幅
		Else
			sng左幅 = sng縦線取付け位置
		End If
		
		blnパラメータあり上 = True
		Select Case stu仕上.byt上パラメータ
			Case gconパラメータ_無し
				blnパラメータあり上 = False
			Case gconパラメータ_Ra
				strParam = "Ra " & str上変換
			Case gconパラメータ_Rz
				strParam = "Rz " & str上変換
			Case gconパラメータ_Rzjis
				strParam = "Rzjis " & str上変換
			Case gconパラメータ_記述
				If stu仕上.str上記述 = "" Then
					blnパラメータあり上 = False
				Else
					strParam = stu仕上.str上記述
				End If
		End Select
		
		If blnパラメータあり上 Then
			sng上パラメータ幅 = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, strParam)
			Select Case stu仕上.byt上パラメータ
				Case gconパラメータ_Ra, gconパラメータ_Rz, gconパラメータ_Rzjis
					sng上パラメータ幅 = sng上パラメータ幅 + stu仕上.sng文字サイズ * 0.25 '上下に0.25文字ずつあけておく
			End Select
		End If
		
		blnパラメータあり下 = False
		' As in the width routine, the lower parameter is read only when byt上パラメータ is nonzero.
		If stu仕上.byt上パラメータ Then
			blnパラメータあり下 = True
			Select Case stu仕上.byt下パラメータ
				Case gconパラメータ_無し
					blnパラメータあり下 = False
				Case gconパラメータ_Ra
					strParam = "Ra " & str下変換
				Case gconパラメータ_Rz
					strParam = "Rz " & str下変換
				Case gconパラメータ_Rzjis
					strParam = "Rzjis " & str下変換
				Case gconパラメータ_記述
					If stu仕上.str下記述 = "" Then
						blnパラメータあり下 = False
					Else
						strParam = stu仕上.str下記述
					End If
			End Select
			If blnパラメータあり下 Then
				sng下パラメータ幅 = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, strParam)
				Select Case stu仕上.byt下パラメータ
					Case gconパラメータ_Ra, gconパラメータ_Rz, gconパラメータ_Rzjis
						sng下パラメータ幅 = sng下パラメータ幅 + stu仕上.sng文字サイズ * 0.25 '上下に0.25文字ずつあけておく
				End Select
			End If
		End If
		
		frmDummy.Close()
		' The horizontal line is left out only when nothing is written beside the symbol and the
		' all-around mark is off.
		If bln全周面同一 = False And stu仕上.byt筋目方向 = gcon筋目方向_無し And stu仕上.byt表記 = gcon加工方法_無し And blnパラメータあり上 = False And blnパラメータあり下 = False Then
			bln横線あり = False
			sng最終出力幅 = sng縦線取付け位置 * 2
		Else
			bln横線あり = True
			' At this point sng上下サイズ holds the distance from the vertex to the line end. The
			' all-around circle adds one radius to the line and, through sng全周幅, to the start of
			' the parameter text.
			sng上下サイズ = sng縦線取付け位置 * 2 + stu仕上.sng文字サイズ
			sng全周幅 = 0
			If stu仕上.byt表記 Then
				sng上下サイズ = sng縦線取付け位置 * 2 + sng加工方法幅
			End If
			If bln全周面同一 Then
				sng上下サイズ = sng上下サイズ + sng円半径
				sng全周幅 = sng円半径
			End If
			If blnパラメータあり上 Or blnパラメータあり下 Then
				sng上下幅 = sng縦線取付け位置 * 2 + sng全周幅
				If stu仕上.byt筋目方向 Then
					If sng縦線取付け位置 + sng筋目方向幅 + stu仕上.sng文字オフセット > sng上下幅 Then
						sng上下幅 = sng縦線取付け位置 + sng筋目方向幅 + stu仕上.sng文字オフセット
					End If
				End If
				' This is where the parameter text starts, measured from the vertex along the
				' baseline.
				sng上下文字位置 = sng上下幅
				sng上下パラメータ幅 = 0
				If blnパラメータあり上 Then
					sng上下パラメータ幅 = sng上パラメータ幅
				End If
				If blnパラメータあり下 Then
					If sng下パラメータ幅 > sng上下パラメータ幅 Then
						sng上下パラメータ幅 = sng下パラメータ幅
					End If
				End If
				sng上下幅 = sng上下幅 + sng上下パラメータ幅
				If sng上下幅 > sng上下サイズ Then
					sng上下サイズ = sng上下幅
				End If
			End If
			sng最終出力幅 = sng上下サイズ
			' From here on, sng上下サイズ holds only the part of the line beyond the long leg's top,
			' which is used to get point 5 from point 4.
			sng上下サイズ = sng上下サイズ - (sng縦線取付け位置 * 2)
		End If
		
		' This is the total extent along the baseline, the left width plus the right width. The
		' anchor cases use it to centre the symbol.
		sng全幅 = sng最終出力幅 + sng左幅
		
		' At 0° and ±180° only the signs flip, at ±90° the axes swap, and any other angle uses its
		' tangent. Separate branches are needed because the slope formulas below divide by a
		' tangent that is zero or undefined at these angles.
		If sng角度 = 0 Or Math.Abs(sng角度) = 180 Then
			
			'角度が０ｏｒ＋/－１８０の場合
			
			If sng角度 = 0 Then
				'符号１
				sng符号補正1 = 1
				'符号２
				sng符号補正2 = 1
			Else
				'符号１
				sng符号補正1 = -1
				'符号２
				sng符号補正2 = -1
			End If
			'Y座標設定
			y1 = sng出力基準Y
			
			'X座標設定
			'基準点
			Select Case byt基準位置
				Case 0 '左下
					x1 = sng出力基準X
				Case 1 '中央
					' The symbol spans from x1 − 左幅 to x1 + 最終出力幅, so its midpoint is x1 + 最終出力幅 −
					' 全幅/2. Example: 左幅 2, 最終出力幅 6 and 全幅 8 put x1 two units before the anchor,
					' spanning −4 to +4.
					If sng最終出力幅 >= sng左幅 Then
						x1 = sng出力基準X - sng符号補正1 * (sng最終出力幅 - sng全幅 * 0.5)
					Else
						x1 = sng出力基準X + sng符号補正1 * (sng左幅 - sng全幅 * 0.5)
					End If
				Case 2 '右下
					' These cases shift the vertex by the left or right width, so that one end of
					' the symbol falls on the reference point.
					x1 = sng出力基準X + sng符号補正1 * sng左幅
				Case 3 '左上
					x1 = sng出力基準X - sng符号補正1 * sng最終出力幅
			End Select
			
			x2 = x1 + sng符号補正1 * sng縦線取付け位置 '参照点から、縦線取付け位置分移動
			y2 = y1 + sng符号補正2 * stu仕上.sng記号サイズ
			
			x3 = x1 - sng符号補正1 * sng縦線取付け位置 '参照点から、縦線取付け位置分逆方向に移動
			y3 = y2
			
			x4 = x1 + (sng符号補正1 * (sng縦線取付け位置 * 2))
			y4 = y1 + (sng符号補正2 * (stu仕上.sng記号サイズ * 2))
			
			x27 = x1
			y27 = y1 + sng符号補正2 * (stu仕上.sng記号サイズ / 1.5)
			
			x5 = x4 + (sng符号補正1 * sng上下サイズ)
			y5 = y4
			
			x12 = x4 + (sng符号補正1 * sng全周幅)
			y12 = y4 + (sng符号補正2 * stu仕上.sng文字オフセット)
			
			x8 = x2
			y8 = y1 + sng符号補正2 * stu仕上.sng文字オフセット
			
			x10 = x3
			y10 = y8
			
			' The top-left corner of the upper text sits one offset below the long leg's top. The
			' lower text goes a further character size plus one offset down.
			x13 = x1 + (sng符号補正1 * sng上下文字位置)
			y13 = y4 - (sng符号補正2 * stu仕上.sng文字オフセット)
			
			x18 = x13
			y18 = y13 - (sng符号補正2 * (stu仕上.sng文字サイズ + stu仕上.sng文字オフセット))
			
		ElseIf Math.Abs(sng角度) = 90 Then
			
			'角度が＋/－９０の場合
			
			If sng角度 = -90 Then
				' At −90° the baseline runs toward −Y and the symbol's upward direction points to
				' +X. At +90° both directions are reversed.
				sng符号補正1 = 1
				sng符号補正2 = -1
			Else
				sng符号補正1 = -1
				sng符号補正2 = 1
			End If
			'X座標設定
			x1 = sng出力基準X
			
			Select Case byt基準位置
				Case 0 'Y座標設定（左下）
					y1 = sng出力基準Y
				Case 1 'Y座標設定（中央）
					If sng最終出力幅 >= sng左幅 Then
						y1 = sng出力基準Y - (sng符号補正2 * (sng最終出力幅 - sng全幅 * 0.5))
					Else
						y1 = sng出力基準Y + (sng符号補正2 * (sng左幅 - sng全幅 * 0.5))
					End If
				Case 2 'Y座標設定（右下）
					y1 = sng出力基準Y + (sng符号補正2 * sng左幅)
				Case 3 'Y座標設定（左上）
					y1 = sng出力基準Y - (sng符号補正2 * sng最終出力幅)
			End Select
			
			x2 = x1 + (sng符号補正1 * stu仕上.sng記号サイズ)
			y2 = y1 + (sng符号補正2 * sng縦線取付け位置)
			
			x3 = x2
			y3 = y1 - (sng符号補正2 * sng縦線取付け位置)
			
			x4 = x1 + (sng符号補正1 * (stu仕上.sng記号サイズ * 2))
			y4 = y1 + (sng符号補正2 * (sng縦線取付け位置 * 2))
			
			x27 = x1 + (sng符号補正1 * (stu仕上.sng記号サイズ / 1.5))
			y27 = y1
			
			x5 = x4
			y5 = y4 + (sng符号補正2 * sng上下サイズ)
			
			x12 = x4 + (sng符号補正1 * stu仕上.sng文字オフセット)
			y12 = y4 + (sng符号補正2 * sng全周幅)
			
			x8 = x1 + (sng符号補正1 * stu仕上.sng文字オフセット)
			y8 = y2
			
			x10 = x8
			y10 = y3
			
			x13 = x4 - sng符号補正1 * stu仕上.sng文字オフセット
			y13 = y1 + (sng符号補正2 * sng上下文字位置)
			
			x18 = x13 - (sng符号補正1 * (stu仕上.sng文字サイズ + stu仕上.sng文字オフセット))
			y18 = y13
		Else
			
			'角度が-90deg < sng角度 < +90deg, 90deg < sng角度 < 270deg の場合
			
			'傾き取得(バックアップのため一応）
			逆傾き = Math.Tan(gconPi / 180 * sng角度)
			
			''傾き取得
			傾き = -1 / 逆傾き
			
			'符号取得
			If Math.Abs(sng角度) < 90 Then '-90 < sng角度 < 90deg
				' Square roots lose the sign. 符号補正1 therefore sets the x direction along the
				' baseline, and 符号補正4 sets it along the perpendicular so that the perpendicular is
				' the baseline turned +90°. For example, at 45° the baseline step is (+,+) and the
				' perpendicular step is (−,+).
				sng符号補正1 = 1
				sng符号補正3 = 1
			Else '90deg < sng角度 < 270deg
				sng符号補正1 = -1
				sng符号補正3 = -1
			End If
			
			If sng角度 > 0 Then
				sng符号補正2 = 1
				sng符号補正4 = -1
			Else '-90 < sng角度 < 0deg
				sng符号補正2 = -1
				sng符号補正4 = 1
			End If
			
			'X,Y座標設定
			'基準点
			Select Case byt基準位置
				Case 0 '左下
					x1 = sng出力基準X
					y1 = sng出力基準Y
					
				Case 1 '中央
					If sng最終出力幅 >= sng左幅 Then
						' The square root gives only the magnitude, so the branches choose the
						' sign of the shift along the baseline.
						sng半長 = -sng符号補正1 * Math.Sqrt((sng最終出力幅 - sng全幅 * 0.5) ^ 2 / (逆傾き ^ 2 + 1))
					Else
						sng半長 = sng符号補正1 * Math.Sqrt((sng左幅 - sng全幅 * 0.5) ^ 2 / (逆傾き ^ 2 + 1))
					End If
					sng半高 = 逆傾き * sng半長
					x1 = sng出力基準X + sng半長
					y1 = sng出力基準Y + sng半高
					
				Case 2 '右下
					sng半長 = sng符号補正1 * Math.Sqrt(sng左幅 ^ 2 / (逆傾き ^ 2 + 1))
					sng半高 = 逆傾き * sng半長
					x1 = sng出力基準X + sng半長
					y1 = sng出力基準Y + sng半高
					
				Case 3 '左上
					sng半長 = -sng符号補正1 * Math.Sqrt(sng最終出力幅 ^ 2 / (逆傾き ^ 2 + 1))
					sng半高 = 逆傾き * sng半長
					x1 = sng出力基準X + sng半長
					y1 = sng出力基準Y + sng半高
					
			End Select
			
			' sqrt(d²/(m²+1)) is the x component of a step of length d along slope m, and the y
			' component is m times that. For example, at 45° with d = √2 the step is (1, 1).
			sng半長 = sng符号補正1 * Math.Sqrt(sng縦線取付け位置 ^ 2 / (逆傾き ^ 2 + 1))
			sng半高 = 逆傾き * sng半長
			
			' This is the perpendicular step of length sng記号サイズ. Point 2 takes one mount step
			' forward plus it, point 3 takes one step back plus it, and point 4 doubles both.
			sng垂直X = sng符号補正4 * Math.Sqrt(stu仕上.sng記号サイズ ^ 2 / (傾き ^ 2 + 1))
			sng垂直Y = 傾き * sng垂直X
			
			x2 = x1 + sng半長 + sng垂直X
			y2 = y1 + sng半高 + sng垂直Y
			
			x3 = x1 - sng半長 + sng垂直X
			y3 = y1 - sng半高 + sng垂直Y
			
			x4 = x1 + ((sng半長 + sng垂直X) * 2)
			y4 = y1 + ((sng半高 + sng垂直Y) * 2)
			
			sng垂直X = sng符号補正4 * Math.Sqrt((stu仕上.sng記号サイズ / 1.5) ^ 2 / (傾き ^ 2 + 1))
			sng垂直Y = 傾き * sng垂直X
			x27 = x1 + sng垂直X
			y27 = y1 + sng垂直Y
			
			sng垂直X = sng符号補正4 * Math.Sqrt(stu仕上.sng文字オフセット ^ 2 / (傾き ^ 2 + 1))
			sng垂直Y = 傾き * sng垂直X
			x8 = x1 + sng半長 + sng垂直X
			y8 = y1 + sng半高 + sng垂直Y
			
			x10 = x1 - sng半長 + sng垂直X
			y10 = y1 - sng半高 + sng垂直Y
			
			sng半長 = sng符号補正1 * Math.Sqrt(sng上下サイズ ^ 2 / (逆傾き ^ 2 + 1))
			sng半高 = 逆傾き * sng半長
			x5 = x4 + sng半長
			y5 = y4 + sng半高
			
			sng半長 = sng符号補正1 * Math.Sqrt(sng全周幅 ^ 2 / (逆傾き ^ 2 + 1))
			sng半高 = 逆傾き * sng半長
			sng垂直X = sng符号補正4 * Math.Sqrt(stu仕上.sng文字オフセット ^ 2 / (傾き ^ 2 + 1))
			sng垂直Y = 傾き * sng垂直X
			x12 = x4 + sng半長 + sng垂直X
			y12 = y4 + sng半高 + sng垂直Y
			
			sng半長 = sng符号補正1 * Math.Sqrt(sng上下文字位置 ^ 2 / (逆傾き ^ 2 + 1))
			sng半高 = 逆傾き * sng半長
			' Here the text heights are measured up from the vertex. 2×size − offset equals the 0°
			' case's y4 − offset, and the lower text drops a further character size plus offset.
			sng垂直X = sng符号補正4 * Math.Sqrt((stu仕上.sng記号サイズ * 2 - stu仕上.sng文字オフセット) ^ 2 / (傾き ^ 2 + 1))
			sng垂直Y = 傾き * sng垂直X
			x13 = x1 + sng半長 + sng垂直X
			y13 = y1 + sng半高 + sng垂直Y
			
			sng垂直X = sng符号補正4 * Math.Sqrt((stu仕上.sng記号サイズ * 2 - stu仕上.sng文字オフセット * 2 - stu仕上.sng文字サイズ) ^ 2 / (傾き ^ 2 + 1))
			sng垂直Y = 傾き * sng垂直X
			x18 = x1 + sng半長 + sng垂直X
			y18 = y1 + sng半高 + sng垂直Y
		End If
		
		' Each _LINE command lists its points and ends with a blank line. Each -MTEXT command
		' gives a point, then the J, R and H options, then the point again and the content.
		strOut = "_LINE" & vbCr
		strOut = strOut & x1.ToString("0.####") & "," & y1.ToString("0.####") & vbCr
		strOut = strOut & x3.ToString("0.####") & "," & y3.ToString("0.####") & vbCr & vbCr
		MSG送信(LthWnd, strOut)
		
		strOut = "_LINE" & vbCr
		strOut = strOut & x1.ToString("0.####") & "," & y1.ToString("0.####") & vbCr
		strOut = strOut & x4.ToString("0.####") & "," & y4.ToString("0.####") & vbCr
		' The same _LINE command continues from point 4 to point 5 to draw the horizontal line.
		If bln横線あり Then
			strOut = strOut & x5 & "," & y5 & vbCr
		End If
		strOut = strOut & vbCr
		MSG送信(LthWnd, strOut)
		
		' The removal bar joins points 3 and 2. The no-removal variant instead draws a circle,
		' with its radius given by a point offset along X.
		If stu仕上.byt記号数 = gcon指示記号_除去有り Then
			strOut = "_LINE" & vbCr
			strOut = strOut & x3.ToString("0.####") & "," & y3.ToString("0.####") & vbCr
			strOut = strOut & x2.ToString("0.####") & "," & y2.ToString("0.####") & vbCr & vbCr
		ElseIf stu仕上.byt記号数 = gcon指示記号_除去無し Then
			strOut = "_CIRCLE " & x27.ToString("0.####") & "," & y27.ToString("0.####") & vbCr
			strOut = strOut & (x27 + sng円半径).ToString("0.####") & "," & y27.ToString("0.####") & vbCr
		End If
		' The command is sent only when byt記号数 is at most 1.
		If stu仕上.byt記号数 <= 1 Then MSG送信(LthWnd, strOut)
		
		' The all-around mark is a circle of the same radius, centred on the long leg's top.
		If bln全周面同一 Then
			strOut = "_CIRCLE " & x4.ToString("0.####") & "," & y4.ToString("0.####") & vbCr
			strOut = strOut & (x4 + sng円半径).ToString("0.####") & "," & y4.ToString("0.####") & vbCr
			MSG送信(LthWnd, strOut)
		End If
		
		If stu仕上.byt表記 Then
			strOut = "-MTEXT" & vbCr
			strOut = strOut & x12.ToString("0.####") & "," & y12.ToString("0.####") & vbCr
			strOut = strOut & "J" & vbCr
			strOut = strOut & "BL" & vbCr
			strOut = strOut & "R" & vbCr
			strOut = strOut & sng角度.ToString("0.####") & vbCr
			strOut = strOut & "H" & vbCr
			strOut = strOut & stu仕上.sng文字サイズ.ToString("0.####") & vbCr
			strOut = strOut & x12.ToString("0.####") & "," & y12.ToString("0.####") & vbCr
			strOut = strOut & strMark & vbCr & vbCr
			MSG送信(LthWnd, strOut)
		End If
		
		If stu仕上.byt筋目方向 Then
			strOut = "-MTEXT" & vbCr
			strOut = strOut & x8.ToString("0.####") & "," & y8.ToString("0.####") & vbCr
			strOut = strOut & "J" & vbCr
			strOut = strOut & "BL" & vbCr
			strOut = strOut & "R" & vbCr
			strOut = strOut & sng角度.ToString("0.####") & vbCr
			strOut = strOut & "H" & vbCr
			strOut = strOut & stu仕上.sng文字サイズ.ToString("0.####") & vbCr
			strOut = strOut & x8.ToString("0.####") & "," & y8.ToString("0.####") & vbCr
			strOut = strOut & strLabel & vbCr & vbCr
			MSG送信(LthWnd, strOut)
		End If
		
		If stu仕上.bln削り代出力 Then
			strOut = "-MTEXT" & vbCr
			strOut = strOut & x10.ToString("0.####") & "," & y10.ToString("0.####") & vbCr
			strOut = strOut & "J" & vbCr
			' The allowance text is right-justified (BR), so it extends to the left, away from the
			' vertex.
			strOut = strOut & "BR" & vbCr
			strOut = strOut & "R" & vbCr
			strOut = strOut & sng角度.ToString("0.####") & vbCr
			strOut = strOut & "H" & vbCr
			strOut = strOut & stu仕上.sng文字サイズ.ToString("0.####") & vbCr
			strOut = strOut & x10.ToString("0.####") & "," & y10.ToString("0.####") & vbCr
			strOut = strOut & stu仕上.sng粗さ.ToString("0.####") & vbCr & vbCr
			MSG送信(LthWnd, strOut)
			
		End If
		
		If blnパラメータあり上 Then
			strOut = "-MTEXT" & vbCr
			strOut = strOut & x13.ToString("0.####") & "," & y13.ToString("0.####") & vbCr
			strOut = strOut & "J" & vbCr
			strOut = strOut & "TL" & vbCr
			strOut = strOut & "R" & vbCr
			strOut = strOut & sng角度.ToString("0.####") & vbCr
			strOut = strOut & "H" & vbCr
			strOut = strOut & stu仕上.sng文字サイズ.ToString("0.####") & vbCr
			strOut = strOut & x13.ToString("0.####") & "," & y13.ToString("0.####") & vbCr
			If stu仕上.byt上パラメータ = gconパラメータ_記述 Then
				strOut = strOut & stu仕上.str上記述 & vbCr & vbCr
			Else
				Select Case stu仕上.byt上パラメータ
					Case gconパラメータ_Ra
						' \Q15; slants the parameter name by 15 degrees, and \Q0; restores upright
						' text before the value.
						strOut = strOut & "\Q15;" & "Ra" & "\Q0; "
					Case gconパラメータ_Rz
						strOut = strOut & "\Q15;" & "Rz" & "\Q0; "
					Case Else
						strOut = strOut & "\Q15;" & "Rzjis" & "\Q0; "
				End Select
				strOut = strOut & str上変換 & vbCr & vbCr
			End If
			MSG送信(LthWnd, strOut)
		End If
		
		If blnパラメータあり下 Then
			strOut = "-MTEXT" & vbCr
			strOut = strOut & x18.ToString("0.####") & "," & y18.ToString("0.####") & vbCr
			strOut = strOut & "J" & vbCr
			strOut = strOut & "TL" & vbCr
			strOut = strOut & "R" & vbCr
			strOut = strOut & sng角度.ToString("0.####") & vbCr
			strOut = strOut & "H" & vbCr
			strOut = strOut & stu仕上.sng文字サイズ.ToString("0.####") & vbCr
			strOut = strOut & x18.ToString("0.####") & "," & y18.ToString("0.####") & vbCr
			If stu仕上.byt下パラメータ = gconパラメータ_記述 Then
				strOut = strOut & stu仕上.str下記述 & vbCr & vbCr
			Else
				Select Case stu仕上.byt下パラメータ
					Case gconパラメータ_Ra
						strOut = strOut & "\Q15;" & "Ra" & "\Q0; "
					Case gconパラメータ_Rz
						strOut = strOut & "\Q15;" & "Rz" & "\Q0; "
					Case Else
						strOut = strOut & "\Q15;" & "Rzjis" & "\Q0; "
				End Select
				strOut = strOut & str下変換 & vbCr & vbCr
			End If
			MSG送信(LthWnd, strOut)
		End If
		
	End Sub
	
	''
	''仕上記号-JIS94の横幅を計算する。
	''
	Public Sub 仕上記号JIS94横幅(ByVal stu仕上 As 仕上渡し, ByRef sng左幅 As Single, ByRef sng右幅 As Single)
		
		' The width rule is the same as in 仕上記号JIS01横幅, but the upper and lower parameters are
		' free descriptions only. A non-empty string counts as present, no padding is added, and
		' the lower description is measured whether or not the upper one is set.
		Dim sng縦線取付け位置 As Single
		Dim frmDummy As frmダミー
		Dim 右幅1 As Single
		Dim 右幅2 As Single
		Dim sng削り代幅 As Single
		Dim sng加工方法幅 As Single
		Dim sng筋目方向幅 As Single
		Dim 上パラメータ幅 As Single
		Dim 下パラメータ幅 As Single
		Dim 上下幅 As Single
		Dim 上下パラメータ幅 As Single
		Dim strLabel As String
		
		sng縦線取付け位置 = stu仕上.sng記号サイズ / 3 / Math.Tan(30 / 180 * gconPi)
		
		frmDummy = New frmダミー
		frmDummy.Show()
		
		If stu仕上.byt表記 Then
			If stu仕上.bln記号で出力 Then
				strLabel = gstr仕上加工出力(stu仕上.byt表記)
			Else
				strLabel = gstr仕上加工言葉出力(stu仕上.byt表記)
			End If
			sng加工方法幅 = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, strLabel)
		End If
		If stu仕上.byt筋目方向 Then
			Select Case stu仕上.byt筋目方向
				Case gcon筋目方向_平行
					strLabel = "="
				Case gcon筋目方向_直角
					strLabel = "⊥"
				Case gcon筋目方向_交差
					strLabel = "X"
				Case gcon筋目方向_多方向
					strLabel = "M"
				Case gcon筋目方向_同心円状
					strLabel = "C"
				' Any other nonzero lay code is measured as R here.
				Case Else
					strLabel = "R"
			End Select
			sng筋目方向幅 = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, strLabel)
		End If
		If stu仕上.bln削り代出力 Then
			
			sng削り代幅 = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, stu仕上.sng粗さ)
			右幅1 = sng縦線取付け位置 + sng削り代幅
		Else
			右幅1 = sng縦線取付け位置
		End If
		If stu仕上.str上記述 = "" Then
			上パラメータ幅 = 0
		Else
			上パラメータ幅 = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, stu仕上.str上記述)
		End If
		If stu仕上.str下記述 = "" Then
			下パラメータ幅 = 0
		Else
			下パラメータ幅 = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, stu仕上.str下記述)
		End If
		frmDummy.Close()
		If stu仕上.byt筋目方向 = gcon筋目方向_無し And stu仕上.byt表記 = gcon加工方法_無し And stu仕上.str上記述 = "" And stu仕上.str下記述 = "" Then
			右幅2 = sng縦線取付け位置 * 2
		Else
			If stu仕上.byt表記 = gcon加工方法_無し Then
				右幅2 = sng縦線取付け位置 * 2 + stu仕上.sng文字サイズ
			Else
				右幅2 = sng縦線取付け位置 * 2 + sng加工方法幅
			End If
			' Parameter text starts after the long leg or after the lay symbol, whichever reaches
			' further, and the wider description is added to that start.
			If stu仕上.str上記述 <> "" Or stu仕上.str下記述 <> "" Then
				上下幅 = sng縦線取付け位置 * 2
				If stu仕上.byt筋目方向 Then
					If sng縦線取付け位置 + sng筋目方向幅 + stu仕上.sng文字オフセット > 上下幅 Then
						上下幅 = sng縦線取付け位置 + sng筋目方向幅 + stu仕上.sng文字オフセット
					End If
				End If
				上下パラメータ幅 = 0
				If stu仕上.str上記述 <> "" Then
					上下パラメータ幅 = 上パラメータ幅
				End If
				If stu仕上.str下記述 <> "" Then
					If 下パラメータ幅 > 上下パラメータ幅 Then
						上下パラメータ幅 = 下パラメータ幅
					End If
				End If
				上下幅 = 上下幅 + 上下パラメータ幅
				If 上下幅 > 右幅2 Then
					右幅2 = 上下幅
				End If
			End If
		End If
		
		sng左幅 = 右幅1
		sng右幅 = 右幅2
		
	End Sub
End Module

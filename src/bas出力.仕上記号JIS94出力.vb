' Lays out a surface-finish symbol with its texts at any angle and draws it by sending CAD
' command-line strings, and separately measures the horizontal extent of the older symbol style.
' Both routines measure text with 文字幅計算 while a frmダミー instance is shown, and close it before any
' geometry. The drawing routine measures every text, then derives the fold width 削代折れ幅 and the
' leader lengths 寸法部11 and 寸法部10. It then places the base vertex 基礎3 from the anchor mode, builds
' every other point from that vertex, and sends one command per stroke and per text to LthWnd
' through MSG送信.
Option Strict Off
Option Explicit On
Partial Module bas出力

	''' <summary>
	''' byt基準位置 picks which point lands on the reference point: 0 the vertex, 1 the middle of the
	''' whole span, 2 the fold end, 3 the leader end; any other value leaves the base coordinate
	''' that is computed from it at 0. Angles 0, ±180 and ±90 take axis-aligned branches; all other
	''' angles use tangents.
	''' </summary>
	Public Sub 仕上記号JIS94出力(ByVal LthWnd As Long, ByVal sng出力基準X As Single, ByVal sng出力基準Y As Single, ByVal byt基準位置 As Byte, ByVal stu仕上 As 仕上渡し, ByVal sng角度 As Single)
		'JIS94仕上記号の出力
Dim sngOffset As Single
' sngOffset is size/3/tan30°, the sideways half-spread of the V; for 記号サイズ 3 it is about 1.732.
' sngTestOffset is size/3 and serves as the circle radius.
Dim sngTestOffset As Single
Dim sngUAsukeW As Single
Dim sngLAsukeW As Single
Dim sng表記W As Single
Dim sng筋目W As Single
Dim sng削代W As Single
Dim sng上記述W As Single
Dim sng下記述W As Single
Dim byt上桁数 As Byte
Dim byt下桁数 As Byte
Dim strMoji As String
Dim str上値 As String
Dim str下値 As String
Dim str筋目 As String
Dim strＭＳＧ As String
Dim sngTANθ As Double
Dim sngTANｊθ As Double
Dim sngDX As Double
Dim sngDY As Double
Dim sngDXj As Double
Dim sngDYj As Double
Dim frmD As frmダミー
Dim intHoko1 As Integer
Dim intHoko2 As Integer
Dim intHoko1j As Integer
Dim intHoko2j As Integer
Dim sngArrow先端ｘ As Single
Dim sngArrow先端ｙ As Single
Dim sng基礎3ｘ As Single
Dim sng基礎3ｙ As Single
Dim sng上記3ｘ As Single
Dim sng上記3ｙ As Single
Dim sng中心3ｘ As Single
Dim sng中心3ｙ As Single
Dim sng文字基点ｘ As Single
Dim sng文字基点ｙ As Single
Dim sng上実文字基点ｘ As Single
Dim sng上実文字基点ｙ As Single
Dim sng表記文字基点ｘ As Single
Dim sng表記文字基点ｙ As Single
Dim sng筋目文字基点ｘ As Single
Dim sng筋目文字基点ｙ As Single
Dim sng記号部13ｘ As Single
Dim sng記号部13ｙ As Single
Dim sng記号部14ｘ As Single
Dim sng記号部14ｙ As Single
Dim sng寸法部10 As Single
Dim sng寸法部11 As Single
Dim sng寸法部12 As Single
Dim sng削代文字基点ｘ As Single
Dim sng削代文字基点ｙ As Single
Dim sng下記述文字基点ｘ As Single
Dim sng下記述文字基点ｙ As Single
Dim sng上記述文字基点ｘ As Single
Dim sng上記述文字基点ｙ As Single
Dim sng筋目記述部長さ As Single
Dim sng記述部長さ As Single
Dim sng表記位置 As Single
Dim sng削代折れ幅 As Single
Dim sng削代全長 As Single
Dim bln筋目記述有り As Boolean

		'仕上記号の中心オフセット
sngOffset = stu仕上.sng記号サイズ / 3 / Math.Tan(30 * gconラジアンへ変換)
'仮距離設定
sngTestOffset = stu仕上.sng記号サイズ / 3

		If stu仕上.bln記号で出力 Then
			strMoji = gstr仕上加工出力(stu仕上.byt表記)
			Else
			strMoji = gstr仕上加工言葉出力(stu仕上.byt表記)
		End If

		' Any code not listed here falls to "R"; the character is only measured when byt筋目方向 is
		' nonzero and only drawn when it differs from 無し.
		Select Case stu仕上.byt筋目方向
			Case gcon筋目方向_平行
				str筋目 = "="
				Case gcon筋目方向_直角
				str筋目 = "⊥"
				Case gcon筋目方向_交差
				str筋目 = "X"
				Case gcon筋目方向_多方向
				str筋目 = "M"
				Case gcon筋目方向_同心円状
				str筋目 = "C"
				Case Else
				str筋目 = "R"
		End Select

		'文字数を求めるための桁数調整
		byt上桁数 = 小数点桁数(stu仕上.sng上数値)
		byt下桁数 = 小数点桁数(stu仕上.sng下数値)
		' With two values shown, the upper decimal count is raised to the lower one, and both are
		' formatted with it: upper 6.3 and lower 0.25 become "6.30" and "0.25". The lower value
		' always uses the upper count.
		If stu仕上.byt上パラメータ >= 2 And byt下桁数 > byt上桁数 Then
			byt上桁数 = byt下桁数
		End If
		str上値 = Format$(stu仕上.sng上数値, 小数点桁数揃え(byt上桁数))
		str下値 = Format$(stu仕上.sng下数値, 小数点桁数揃え(byt上桁数))

		'文字の幅を求めておく

		frmD = New frmダミー
		frmD.Show()


		' Nonzero byt上パラメータ measures the upper value; 2 or more also measures the lower one.
		If stu仕上.byt上パラメータ Then
			sngUAsukeW = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, str上値)
		End If
		If stu仕上.byt上パラメータ >= 2 Then
			sngLAsukeW = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, str下値)
		End If

		If stu仕上.byt表記 Then
			sng表記W = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, strMoji)
		End If

		If stu仕上.byt筋目方向 Then
			sng筋目W = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, str筋目)
		End If

		If stu仕上.bln削り代出力 Then
			sng削代W = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, CStr(stu仕上.sng粗さ))
		End If

		If stu仕上.str上記述 = "" Then
			sng上記述W = 0
		Else
			sng上記述W = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, stu仕上.str上記述)
		End If

		If stu仕上.str下記述 = "" Then
			sng下記述W = 0
		Else
			sng下記述W = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, stu仕上.str下記述)
		End If

		frmD.Close()


		' The fold is the stroke behind the vertex that carries the allowance text, widened so
		' each value text, less one offset, fits. Example: offset 1.732, allowance 2, upper value
		' 5 gives max(3.732, 3.268) = 3.732.
		If stu仕上.bln削り代出力 Then
			sng削代折れ幅 = sngOffset + sng削代W
		Else
			sng削代折れ幅 = sngOffset
		End If

		If stu仕上.byt上パラメータ Then
			If sng削代折れ幅 < sngUAsukeW - sngOffset Then sng削代折れ幅 = sngUAsukeW - sngOffset
		End If

		If stu仕上.byt上パラメータ >= 2 Then
			If sng削代折れ幅 < sngLAsukeW - sngOffset Then sng削代折れ幅 = sngLAsukeW - sngOffset
		End If

		'矢印の全長を求める
		If stu仕上.byt筋目方向 = gcon筋目方向_無し And stu仕上.byt表記 = gcon加工方法_無し And stu仕上.str上記述 = "" And stu仕上.str下記述 = "" Then
			' A bare symbol has no extension, so point 14 is not drawn and the leader is just the
			' long arm.
			bln筋目記述有り = False
			sng寸法部11 = sngOffset * 2 '裸表示の場合は記号中心から150度方向に2×オフセットの長さ
			Else
			bln筋目記述有り = True
			' 寸法部10 first holds the arm plus the wider of one text size or the method text. The
			' note case builds 寸法部12 from the grain text start plus the longer note, and the
			' larger of the two wins. Example: offset 1.732, method 4, notes 5, grain 1, text
			' offset 0.5 give 12 = 3.464 + 5 = 8.464, so 11 = 8.464 and 10 ends at 5.0.
			sng寸法部10 = sngOffset * 2 + stu仕上.sng文字サイズ
			sng表記位置 = 0
			'表記の大きい方に合わせる
			If stu仕上.byt表記 Then sng寸法部10 = sngOffset * 2 + sng表記W

			If stu仕上.str上記述 <> "" Or stu仕上.str下記述 <> "" Then
				'記述は１段で固定とする
				sng寸法部12 = sngOffset * 2 + sng表記位置
				If stu仕上.byt筋目方向 Then
					If sngOffset + sng筋目W + stu仕上.sng文字オフセット > sng寸法部12 Then sng寸法部12 = sngOffset + sng筋目W + stu仕上.sng文字オフセット
				End If
				sng筋目記述部長さ = sng寸法部12

				'記述部の長さは記述文字の長い方に合わせる
				sng記述部長さ = 0
				If stu仕上.str上記述 <> "" Then sng記述部長さ = sng上記述W
				If stu仕上.str下記述 <> "" Then
					If sng下記述W > sng記述部長さ Then sng記述部長さ = sng下記述W
				End If

				sng寸法部12 = sng寸法部12 + sng記述部長さ

				If sng寸法部12 > sng寸法部10 Then sng寸法部10 = sng寸法部12
			End If

			sng寸法部11 = sng寸法部10

			' From here 寸法部10 is only the extension beyond the arrow tip, while 寸法部11 keeps the
			' full length from the vertex.
			sng寸法部10 = sng寸法部10 - sngOffset * 2
		End If

		sng削代全長 = sng寸法部11 + sng削代折れ幅

		' At 180° (or -180°) both signs flip, mirroring the whole symbol through the vertex.
		If sng角度 = 0 Or Math.Abs(sng角度) = 180 Then
			If sng角度 = 0 Then
				intHoko1 = 1
				intHoko2 = 1
				Else
				intHoko1 = -1
				intHoko2 = -1
			End If

			sng基礎3ｙ = sng出力基準Y
				Select Case byt基準位置
					Case 0
						sng基礎3ｘ = sng出力基準X
					Case 1
						' Mode 1 puts the midpoint of the span from base−fold to base+leader on
						' the reference point. Example: leader 8, fold 4 puts the base at X−2 and
						' the span from X−6 to X+6.
						If sng寸法部11 >= sng削代折れ幅 Then
							sng基礎3ｘ = sng出力基準X - intHoko1 * (sng寸法部11 - sng削代全長 * 0.5)
							Else
							sng基礎3ｘ = sng出力基準X + intHoko1 * (sng削代折れ幅 - sng削代全長 * 0.5)
						End If
					Case 2
						sng基礎3ｘ = sng出力基準X + intHoko1 * sng削代折れ幅
					Case 3
						sng基礎3ｘ = sng出力基準X - intHoko1 * sng寸法部11
				End Select
			' 上記3 and 中心3 are the two upper ends of the V at one symbol size up, the arrow tip is
			' the long arm at twice that, and 記号部13 is the circle centre at size/1.5.
			sng上記3ｘ = sng基礎3ｘ + intHoko1 * sngOffset
			sng上記3ｙ = sng基礎3ｙ + intHoko2 * stu仕上.sng記号サイズ
			sng中心3ｘ = sng基礎3ｘ - intHoko1 * sngOffset
			sng中心3ｙ = sng上記3ｙ

			sngArrow先端ｘ = sng基礎3ｘ + intHoko1 * (sngOffset * 2)
			sngArrow先端ｙ = sng基礎3ｙ + intHoko2 * (stu仕上.sng記号サイズ * 2)
			sng記号部13ｘ = sng基礎3ｘ
			sng記号部13ｙ = sng基礎3ｙ + intHoko2 * (stu仕上.sng記号サイズ / 1.5)

			sng記号部14ｘ = sngArrow先端ｘ + intHoko1 * sng寸法部10
			sng記号部14ｙ = sngArrow先端ｙ

			sng文字基点ｘ = sng上記3ｘ
			' The value text sits one text offset past the V; when two values are shown, the upper
			' one is shifted a further text size plus offset.
			sng文字基点ｙ = sng上記3ｙ + intHoko2 * stu仕上.sng文字オフセット

			sng上実文字基点ｘ = sng上記3ｘ
				If stu仕上.byt上パラメータ = gconRa表示_上下限値 Then
					sng上実文字基点ｙ = sng文字基点ｙ + intHoko2 * (stu仕上.sng文字サイズ + stu仕上.sng文字オフセット)
					Else
					sng上実文字基点ｙ = sng文字基点ｙ
				End If

			sng表記文字基点ｘ = sngArrow先端ｘ + intHoko1 * sng表記位置
			sng表記文字基点ｙ = sngArrow先端ｙ + intHoko2 * stu仕上.sng文字オフセット
			sng筋目文字基点ｘ = sng上記3ｘ
			sng筋目文字基点ｙ = sng基礎3ｙ + intHoko2 * stu仕上.sng文字オフセット
			sng削代文字基点ｘ = sng中心3ｘ
			sng削代文字基点ｙ = sng筋目文字基点ｙ

			' Note texts start 筋目記述部長さ along the leader, one text offset under the extension line,
			' and the lower note is one row further down.
			sng上記述文字基点ｘ = sng基礎3ｘ + intHoko1 * sng筋目記述部長さ
			sng上記述文字基点ｙ = sngArrow先端ｙ - intHoko2 * stu仕上.sng文字オフセット
			sng下記述文字基点ｘ = sng上記述文字基点ｘ
			sng下記述文字基点ｙ = sng上記述文字基点ｙ - intHoko2 * (stu仕上.sng文字サイズ + stu仕上.sng文字オフセット)

			Else
			' At ±90° the roles of x and y swap, and the signs choose which side the symbol faces.
			If Math.Abs(sng角度) = 90 Then
				If sng角度 = -90 Then
					intHoko1 = 1
					intHoko2 = -1
					Else
					intHoko1 = -1
					intHoko2 = 1
				End If
				sng基礎3ｘ = sng出力基準X
				Select Case byt基準位置
					Case 0
						sng基礎3ｙ = sng出力基準Y
					Case 1
						If sng寸法部11 >= sng削代折れ幅 Then
							sng基礎3ｙ = sng出力基準Y - intHoko2 * (sng寸法部11 - sng削代全長 * 0.5)
							Else
							sng基礎3ｙ = sng出力基準Y + intHoko2 * (sng削代折れ幅 - sng削代全長 * 0.5)
						End If
					Case 2
						sng基礎3ｙ = sng出力基準Y + intHoko2 * sng削代折れ幅
					Case 3
						sng基礎3ｙ = sng出力基準Y - intHoko2 * sng寸法部11
				End Select
				sng上記3ｘ = sng基礎3ｘ + intHoko1 * stu仕上.sng記号サイズ
				sng上記3ｙ = sng基礎3ｙ + intHoko2 * sngOffset
				sng中心3ｘ = sng上記3ｘ
				sng中心3ｙ = sng基礎3ｙ - intHoko2 * sngOffset

				sngArrow先端ｘ = sng基礎3ｘ + intHoko1 * (stu仕上.sng記号サイズ * 2)
				sngArrow先端ｙ = sng基礎3ｙ + intHoko2 * (sngOffset * 2)
				sng記号部13ｘ = sng基礎3ｘ + intHoko1 * (stu仕上.sng記号サイズ / 1.5)
				sng記号部13ｙ = sng基礎3ｙ
				sng記号部14ｘ = sngArrow先端ｘ
				sng記号部14ｙ = sngArrow先端ｙ + intHoko2 * sng寸法部10

				sng文字基点ｘ = sng上記3ｘ + intHoko1 * stu仕上.sng文字オフセット
				sng文字基点ｙ = sng上記3ｙ
				sng上実文字基点ｙ = sng上記3ｙ
					If stu仕上.byt上パラメータ = gconRa表示_上下限値 Then
						sng上実文字基点ｘ = sng文字基点ｘ + intHoko1 * (stu仕上.sng文字サイズ + stu仕上.sng文字オフセット)
						Else
						sng上実文字基点ｘ = sng文字基点ｘ
					End If

				sng表記文字基点ｘ = sngArrow先端ｘ + intHoko1 * stu仕上.sng文字オフセット
				sng表記文字基点ｙ = sngArrow先端ｙ

				sng筋目文字基点ｘ = sng基礎3ｘ + intHoko1 * stu仕上.sng文字オフセット
				sng筋目文字基点ｙ = sng上記3ｙ
				sng削代文字基点ｘ = sng筋目文字基点ｘ
				sng削代文字基点ｙ = sng中心3ｙ

				sng上記述文字基点ｘ = sngArrow先端ｘ - intHoko1 * stu仕上.sng文字オフセット
				sng上記述文字基点ｙ = sng基礎3ｙ + intHoko2 * sng筋目記述部長さ
				sng下記述文字基点ｘ = sng上記述文字基点ｘ - intHoko1 * (stu仕上.sng文字サイズ + stu仕上.sng文字オフセット)
				sng下記述文字基点ｙ = sng上記述文字基点ｙ
				Else
				' gconラジアンへ変換 is π/180, so the angle becomes radians. A length L along the symbol
				' is split as dx = ±√(L²/(tan²θ+1)) = ±L·cosθ and dy = tanθ·dx; for θ = 30° and L
				' = 2 that gives 1.732 and 1.0. The direction signs restore the quadrant that the
				' square root drops.
				sngTANθ = Math.Tan(gconラジアンへ変換 * sng角度)
				' The j slope is −1/tanθ, so j vectors point 90° counter-clockwise from the
				' leader, the symbol's upward side. For θ = 30° and length 1 they give x −0.5 and
				' y 0.866.
				sngTANｊθ = 1 / sngTANθ * -1

				' The sign of x along the leader follows cosθ and the j sign follows −sinθ,
				' restoring the quadrant that each square root drops; this holds for angles
				' between −180° and 180°.
				If Math.Abs(sng角度) < 90 Then
					intHoko1 = 1
					intHoko1j = 1
					Else
					intHoko1 = -1
					intHoko1j = -1
				End If

				If sng角度 > 0 Then
					intHoko2 = 1
					intHoko2j = -1
					Else
					intHoko2 = -1
					intHoko2j = 1
				End If

				Select Case byt基準位置
					Case 0
						sng基礎3ｘ = sng出力基準X
						sng基礎3ｙ = sng出力基準Y
					Case 1
						If sng寸法部11 >= sng削代折れ幅 Then
							sngDX = -intHoko1 * Math.Sqrt(((sng寸法部11 - sng削代全長 * 0.5) ^ 2) / (sngTANθ ^ 2 + 1))
							Else
							sngDX = intHoko1 * Math.Sqrt(((sng削代折れ幅 - sng削代全長 * 0.5) ^ 2) / (sngTANθ ^ 2 + 1))
						End If

						sngDY = sngTANθ * sngDX
						sng基礎3ｘ = sng出力基準X + sngDX
						sng基礎3ｙ = sng出力基準Y + sngDY
					Case 2
						sngDX = intHoko1 * Math.Sqrt((sng削代折れ幅 ^ 2) / (sngTANθ ^ 2 + 1))
						sngDY = sngTANθ * sngDX
						sng基礎3ｘ = sng出力基準X + sngDX
						sng基礎3ｙ = sng出力基準Y + sngDY
					Case 3
						sngDX = -intHoko1 * Math.Sqrt((sng寸法部11 ^ 2) / (sngTANθ ^ 2 + 1))
						sngDY = sngTANθ * sngDX
						sng基礎3ｘ = sng出力基準X + sngDX
						sng基礎3ｙ = sng出力基準Y + sngDY
				End Select

				sngDX = intHoko1 * Math.Sqrt((sngOffset ^ 2) / (sngTANθ ^ 2 + 1))
				sngDY = sngTANθ * sngDX

				sngDXj = intHoko2j * Math.Sqrt((stu仕上.sng記号サイズ ^ 2) / (sngTANｊθ ^ 2 + 1))
				sngDYj = sngTANｊθ * sngDXj

				sng上記3ｘ = sng基礎3ｘ + sngDX + sngDXj
				sng上記3ｙ = sng基礎3ｙ + sngDY + sngDYj
				sng中心3ｘ = sng基礎3ｘ - sngDX + sngDXj
				sng中心3ｙ = sng基礎3ｙ - sngDY + sngDYj

				sngArrow先端ｘ = sng基礎3ｘ + (sngDX + sngDXj) * 2
				sngArrow先端ｙ = sng基礎3ｙ + (sngDY + sngDYj) * 2

				' sngDXj and sngDYj are reused for each perpendicular length, so each point must
				' be computed right after its own pair.
				sngDXj = intHoko2j * Math.Sqrt(((stu仕上.sng記号サイズ / 1.5) ^ 2) / (sngTANｊθ ^ 2 + 1))
				sngDYj = sngTANｊθ * sngDXj
				sng記号部13ｘ = sng基礎3ｘ + sngDXj
				sng記号部13ｙ = sng基礎3ｙ + sngDYj

				sngDXj = intHoko2j * Math.Sqrt((stu仕上.sng文字オフセット ^ 2) / (sngTANｊθ ^ 2 + 1))
				sngDYj = sngTANｊθ * sngDXj
				sng筋目文字基点ｘ = sng基礎3ｘ + sngDX + sngDXj
				sng筋目文字基点ｙ = sng基礎3ｙ + sngDY + sngDYj
				sng削代文字基点ｘ = sng基礎3ｘ - sngDX + sngDXj
				sng削代文字基点ｙ = sng基礎3ｙ - sngDY + sngDYj

				sng文字基点ｘ = sng上記3ｘ + sngDXj
				sng文字基点ｙ = sng上記3ｙ + sngDYj
					If stu仕上.byt上パラメータ = gconRa表示_上下限値 Then
						sngDXj = intHoko2j * Math.Sqrt((stu仕上.sng文字サイズ + stu仕上.sng文字オフセット) ^ 2 / (sngTANｊθ ^ 2 + 1))
						sngDYj = sngTANｊθ * sngDXj
						sng上実文字基点ｘ = sng文字基点ｘ + sngDXj
						sng上実文字基点ｙ = sng文字基点ｙ + sngDYj
						Else
						sng上実文字基点ｘ = sng文字基点ｘ
						sng上実文字基点ｙ = sng文字基点ｙ
					End If

				sngDX = intHoko1 * Math.Sqrt(sng寸法部10 ^ 2 / (sngTANθ ^ 2 + 1))
				sngDY = sngTANθ * sngDX
				sng記号部14ｘ = sngArrow先端ｘ + sngDX
				sng記号部14ｙ = sngArrow先端ｙ + sngDY

				sngDX = intHoko1 * Math.Sqrt(sng表記位置 ^ 2 / (sngTANθ ^ 2 + 1))
				sngDY = sngTANθ * sngDX
				sngDXj = intHoko2j * Math.Sqrt(stu仕上.sng文字オフセット ^ 2 / (sngTANｊθ ^ 2 + 1))
				sngDYj = sngTANｊθ * sngDXj
				sng表記文字基点ｘ = sngArrow先端ｘ + sngDX + sngDXj
				sng表記文字基点ｙ = sngArrow先端ｙ + sngDY + sngDYj

				sngDX = intHoko1 * Math.Sqrt(sng筋目記述部長さ ^ 2 / (sngTANθ ^ 2 + 1))
				sngDY = sngTANθ * sngDX

				' The upper note sits 2·size minus one text offset up, which is the arrow-tip
				' height less the offset, as in the axis-aligned branches.
				sngDXj = intHoko2j * Math.Sqrt((stu仕上.sng記号サイズ * 2 - stu仕上.sng文字オフセット) ^ 2 / (sngTANｊθ ^ 2 + 1))
				sngDYj = sngTANｊθ * sngDXj
				sng上記述文字基点ｘ = sng基礎3ｘ + sngDX + sngDXj
				sng上記述文字基点ｙ = sng基礎3ｙ + sngDY + sngDYj

				sngDXj = intHoko2j * Math.Sqrt((stu仕上.sng記号サイズ * 2 - stu仕上.sng文字オフセット * 2 - stu仕上.sng文字サイズ) ^ 2 / (sngTANｊθ ^ 2 + 1))
				sngDYj = sngTANｊθ * sngDXj
				sng下記述文字基点ｘ = sng基礎3ｘ + sngDX + sngDXj
				sng下記述文字基点ｙ = sng基礎3ｙ + sngDY + sngDYj

			End If
		End If

	'出力文字列生成
		strＭＳＧ = "_LINE" & vbCr & sng基礎3ｘ.ToString("0.####") & "," & sng基礎3ｙ.ToString("0.####") & vbCr & sng中心3ｘ.ToString("0.####") & "," & sng中心3ｙ.ToString("0.####") & vbCr & vbCr

	'CADへのメッセージの送信
		Call MSG送信(LthWnd, strＭＳＧ)

		' A _LINE command lists points separated by carriage returns, and an empty entry ends it;
		' coordinates keep up to four decimals.
		strＭＳＧ = "_LINE" & vbCr & sng基礎3ｘ.ToString("0.####") & "," & sng基礎3ｙ.ToString("0.####") & vbCr & sngArrow先端ｘ.ToString("0.####") & "," & sngArrow先端ｙ.ToString("0.####") & vbCr
		If bln筋目記述有り Then
			strＭＳＧ = strＭＳＧ & sng記号部14ｘ.ToString("0.####") & "," & sng記号部14ｙ.ToString("0.####") & vbCr & vbCr
			Else
			strＭＳＧ = strＭＳＧ & vbCr
		End If
	'CADへのメッセージの送信
		Call MSG送信(LthWnd, strＭＳＧ)

		' A bar across the top of the V marks removal required, and a circle marks removal
		' prohibited; for any other code nothing is sent, and the guard below keeps the previous
		' message from being sent again.
		If stu仕上.byt記号数 = gcon指示記号_除去有り Then
			strＭＳＧ = "_LINE" & vbCr & sng中心3ｘ.ToString("0.####") & "," & sng中心3ｙ.ToString("0.####") & vbCr & sng上記3ｘ.ToString("0.####") & "," & sng上記3ｙ.ToString("0.####") & vbCr & vbCr
			Else
			If stu仕上.byt記号数 = gcon指示記号_除去無し Then
				strＭＳＧ = "_CIRCLE " & sng記号部13ｘ.ToString("0.####") & "," & sng記号部13ｙ.ToString("0.####") & vbCr & (sng記号部13ｘ + sngTestOffset).ToString("0.####") & "," & sng記号部13ｙ.ToString("0.####") & vbCr
			End If
		End If
		If stu仕上.byt記号数 = gcon指示記号_除去有り Or stu仕上.byt記号数 = gcon指示記号_除去無し Then Call MSG送信(LthWnd, strＭＳＧ)

		' Each -MTEXT gives the insertion point, justification, rotation equal to the symbol
		' angle, height equal to the text size, the same point as the opposite corner, then the
		' text and a blank line.
		If stu仕上.byt上パラメータ <> gconRa表示_無し Then
		'出力文字列生成
		strＭＳＧ = "-MTEXT" & vbCr & sng上実文字基点ｘ.ToString("0.####") & "," & sng上実文字基点ｙ.ToString("0.####") & vbCr & "J" & vbCr & "BR" & vbCr & "R" & vbCr & sng角度.ToString("0.####") & vbCr & "H" & vbCr & stu仕上.sng文字サイズ.ToString("0.####") & vbCr & sng上実文字基点ｘ.ToString("0.####") & "," & sng上実文字基点ｙ.ToString("0.####") & vbCr & str上値 & vbCr & vbCr

			'CADへのメッセージの送信
		Call MSG送信(LthWnd, strＭＳＧ)
		End If

		' The lower value goes at 文字基点, with the upper value already pushed one row beyond it.
		If stu仕上.byt上パラメータ = gconRa表示_上下限値 Then
			'出力文字列生成
            strＭＳＧ = "-MTEXT" & vbCr & sng文字基点ｘ.ToString("0.####") & "," & sng文字基点ｙ.ToString("0.####") & vbCr & "J" & vbCr & "BR" & vbCr & "R" & vbCr & sng角度.ToString("0.####") & vbCr & "H" & vbCr & stu仕上.sng文字サイズ.ToString("0.####") & vbCr & sng文字基点ｘ.ToString("0.####") & "," & sng文字基点ｙ.ToString("0.####") & vbCr & str下値 & vbCr & vbCr

			'CADへのメッセージの送信
			Call MSG送信(LthWnd, strＭＳＧ)
		End If

		If stu仕上.byt表記 <> gcon加工方法_無し Then
			'出力文字列生成
			strＭＳＧ = "-MTEXT" & vbCr & sng表記文字基点ｘ.ToString("0.####") & "," & sng表記文字基点ｙ.ToString("0.####") & vbCr & "J" & vbCr & "BL" & vbCr & "R" & vbCr & sng角度.ToString("0.####") & vbCr & "H" & vbCr & stu仕上.sng文字サイズ.ToString("0.####") & vbCr & sng表記文字基点ｘ.ToString("0.####") & "," & sng表記文字基点ｙ.ToString("0.####") & vbCr & strMoji & vbCr & vbCr

			'CADへのメッセージの送信
			Call MSG送信(LthWnd, strＭＳＧ)
		End If

		If stu仕上.byt筋目方向 <> gcon筋目方向_無し Then
			'出力文字列生成
			strＭＳＧ = "-MTEXT" & vbCr & sng筋目文字基点ｘ.ToString("0.####") & "," & sng筋目文字基点ｙ.ToString("0.####") & vbCr & "J" & vbCr & "BL" & vbCr & "R" & vbCr & sng角度.ToString("0.####") & vbCr & "H" & vbCr & stu仕上.sng文字サイズ.ToString("0.####") & vbCr & sng筋目文字基点ｘ.ToString("0.####") & "," & sng筋目文字基点ｙ.ToString("0.####") & vbCr & str筋目 & vbCr & vbCr

			'CADへのメッセージの送信
			Call MSG送信(LthWnd, strＭＳＧ)
		End If

		' The allowance text is sng粗さ converted by default string conversion, right-justified
		' under the fold.
		If stu仕上.bln削り代出力 Then
			'出力文字列生成
            strＭＳＧ = "-MTEXT" & vbCr & sng削代文字基点ｘ.ToString("0.####") & "," & sng削代文字基点ｙ.ToString("0.####") & vbCr & "J" & vbCr & "BR" & vbCr & "R" & vbCr & sng角度.ToString("0.####") & vbCr & "H" & vbCr & stu仕上.sng文字サイズ.ToString("0.####") & vbCr & sng削代文字基点ｘ.ToString("0.####") & "," & sng削代文字基点ｙ.ToString("0.####") & vbCr & stu仕上.sng粗さ & vbCr & vbCr

			'CADへのメッセージの送信
		Call MSG送信(LthWnd, strＭＳＧ)
		End If

		' Notes are top-left justified, hanging below the extension line.
		If stu仕上.str上記述 <> "" Then
			'出力文字列生成
            strＭＳＧ = "-MTEXT" & vbCr & sng上記述文字基点ｘ.ToString("0.####") & "," & sng上記述文字基点ｙ.ToString("0.####") & vbCr & "J" & vbCr & "TL" & vbCr & "R" & vbCr & sng角度.ToString("0.####") & vbCr & "H" & vbCr & stu仕上.sng文字サイズ.ToString("0.####") & vbCr & sng上記述文字基点ｘ.ToString("0.####") & "," & sng上記述文字基点ｙ.ToString("0.####") & vbCr & stu仕上.str上記述 & vbCr & vbCr

			'CADへのメッセージの送信
			Call MSG送信(LthWnd, strＭＳＧ)
		End If

		If stu仕上.str下記述 <> "" Then
			'出力文字列生成
            strＭＳＧ = "-MTEXT" & vbCr & sng下記述文字基点ｘ.ToString("0.####") & "," & sng下記述文字基点ｙ.ToString("0.####") & vbCr & "J" & vbCr & "TL" & vbCr & "R" & vbCr & sng角度.ToString("0.####") & vbCr & "H" & vbCr & stu仕上.sng文字サイズ.ToString("0.####") & vbCr & sng下記述文字基点ｘ.ToString("0.####") & "," & sng下記述文字基点ｙ.ToString("0.####") & vbCr & stu仕上.str下記述 & vbCr & vbCr

			'CADへのメッセージの送信
			Call MSG送信(LthWnd, strＭＳＧ)

		End If
End Sub

''' <summary>
''' Returns the half-widths left and right of the symbol centre for the older style, widened for its
''' texts.
''' </summary>
Public Sub 仕上記号JIS70横幅(ByVal stu仕上 As 仕上渡し, ByRef sng左幅 As Single, ByRef sng右幅 As Single)

		'JIS70仕上記号描画時の横幅
Dim sng文字幅 As Single
Dim sng仕様オフセット As Single
Dim str文字 As String
Dim frmD As frmダミー

		' Example: size 3 and 記号数 1 give 3·0.3333/tan30°·2·2 ≈ 6.93, so each side starts at about
		' 3.46.
		sng仕様オフセット = stu仕上.sng記号サイズ * 0.3333 / Math.Tan(30 * gconラジアンへ変換) * 2 * (stu仕上.byt記号数 + 1)

		sng左幅 = sng仕様オフセット * 0.5
		sng右幅 = sng左幅 '初期設定

		If stu仕上.byt表記 <> gcon仕上表記_無し Then
			frmD = New frmダミー
			frmD.Show()

			Select Case stu仕上.byt表記
				Case gcon仕上表記_波線
					str文字 = "～"
				Case gcon仕上表記_バフ
					str文字 = "バフ"
				Case gcon仕上表記_S
					str文字 = stu仕上.sng粗さ & "S"
				Case Else
					str文字 = "G"
			End Select
			sng文字幅 = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, str文字)

			' The label is centred, so both sides grow together to half its width when it is wider
			' than the symbol.
			If sng左幅 < sng文字幅 * 0.5 Then
				sng左幅 = sng文字幅 * 0.5
				sng右幅 = sng左幅
			End If

			' For codes 5 and up, the right side is instead the half symbol plus the text offset
			' plus the width of the roughness with "S", for example "6.3S"; the left side keeps
			' its value.
			If stu仕上.byt表記 >= 5 Then
				str文字 = stu仕上.sng粗さ & "S"

				sng文字幅 = 文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, str文字)

				sng右幅 = sng仕様オフセット * 0.5 + stu仕上.sng文字オフセット + sng文字幅
			End If
			frmD.Close()
		End If

End Sub

End Module

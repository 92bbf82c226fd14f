' Draws the old JIS-70 surface finish mark into a CAD window by sending command-line text through
' basCAD処理.MSG送信. The mark is a row of touching triangles whose apexes sit on a line rotated by
' sng角度, with optional text beside it. 仕上記号JIS70出力 first sizes the mark: the triangle half-width,
' the short side and the text side. It then places the text reference point according to byt基準位置,
' using fixed ±1 signs for 0, ±180 and ±90 degrees and slope-based offsets for every other angle.
' Last, it sends -MTEXT commands for the text and one _LINE command per triangle, advancing the
' apex along the line after each.
Partial Module bas出力

	Public Sub 仕上記号JIS70出力(ByVal LthWnd As Long, ByVal sng出力基準X As Single, ByVal sng出力基準Y As Single, ByVal byt基準位置 As Byte, ByVal stu仕上 As 仕上渡し, ByVal sng角度 As Single)

		'********************************************************************************
		'機能      :仕上記号（JIS-70  旧基本記号）を出力する
		'
		'返り値    :なし
		'
		'履歴      :2005/10/05  作成
		'********************************************************************************

		Dim i As Byte
		Dim s As String

		Dim sng短辺長さ As Single
		Dim sng文字列長さ As Single

		Dim sng直線傾き_仮垂直 As Double
		Dim sng直線傾き_本垂直 As Double

		Dim sng本垂直_基準_X As Double
		Dim sng本垂直_基準_Y As Double
		Dim sng水平_基準_X As Single
		Dim sng水平_基準_Y As Single
		Dim sng記号出力始X As Single
		Dim sng記号出力始Y As Single
		Dim sng記号出力終X As Single
		Dim sng記号出力終Y As Single

		Dim sng線分_dX As Double
		Dim sng線分_dY As Double
		Dim sng垂線_dX As Double
		Dim sng垂線_dY As Double

		Dim sng仮垂直_X As Single
		Dim sng仮垂直_Y As Single
		Dim sng本垂直_X As Single
		Dim sng本垂直_Y As Single
		Dim sng水平_X As Single
		Dim sng水平_Y As Single

		Dim sng終点基準_X As Single

		Dim sng左傾き As Integer
		Dim sng上傾き As Integer
		Dim sng右傾き As Integer
		Dim sng下傾き As Integer

		Dim byt記号数 As Byte
		Dim sng高さ記号 As Single

		Dim obj As frmダミー

		Dim sng半分表記長さ As Single

		Dim sng全長さ As Single

		Dim st As String
		Dim st基準 As String

		'短辺決定(長辺側に記号を出力するため必要)
		byt記号数 = stu仕上.byt記号数 + 1
		' sng高さ記号 is half the top width of one triangle and half the spacing between apexes; 記号サイズ
		' 3 gives 3*0.3333/tan30° ≈ 1.732. byt記号数 is one more than the stored count.
		sng高さ記号 = stu仕上.sng記号サイズ * 0.3333 / Math.Tan(gconPi / 180 * 30)
		' 短辺長さ is half the whole triangle row; for 3 triangles of 1.732 it is 5.196.
		sng短辺長さ = sng高さ記号 * byt記号数

		'長辺
		sng文字列長さ = sng短辺長さ
		If stu仕上.byt表記 <> gcon仕上表記_無し Then

			' The frmダミー window is open only while 文字幅計算 measures the text, and it is closed again
			' below, so the two calls stay paired.
			obj = New frmダミー
			obj.Show()

			Select Case stu仕上.byt表記
				Case gcon仕上表記_波線
					st = "～"
				Case gcon仕上表記_バフ
					st = "バフ"
				Case gcon仕上表記_S
					st = CStr(stu仕上.sng粗さ) & "S"
				Case Else
					st = "G"
			End Select

			sng半分表記長さ = bas共通処理.文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, st)

			'短辺
			If sng短辺長さ < sng半分表記長さ * 0.5 Then
				sng短辺長さ = sng半分表記長さ * 0.5
				sng文字列長さ = sng短辺長さ
			End If

			' For byt表記 of 5 and above, the text side becomes the triangle run plus 文字オフセット plus
			' the width of the roughness with "S", leaving room for the roughness text at the
			' symbol end.
			If stu仕上.byt表記 >= 5 Then
				st = CStr(stu仕上.sng粗さ) & "S"
				sng全長さ = bas共通処理.文字幅計算(gconスタイル_仕上記号, stu仕上.sng文字サイズ, st)
				sng文字列長さ = sng高さ記号 * byt記号数 + stu仕上.sng文字オフセット + sng全長さ
			End If

			obj.Close()

		End If

		' 終点基準_X is the full length of both sides; the 中央 cases below subtract half of it to
		' centre the mark on the reference point.
		sng終点基準_X = sng文字列長さ + sng短辺長さ

		'用紙角度による線の傾きは定数を使う
		If sng角度 = 0 Or Math.Abs(sng角度) = 180 Then

			If sng角度 = 0 Then
				sng左傾き = 1
				sng右傾き = 1
			Else
				sng左傾き = -1
				sng右傾き = -1
			End If

			sng記号出力始Y = sng出力基準Y
			sng水平_基準_Y = sng出力基準Y + sng右傾き * (stu仕上.sng記号サイズ + stu仕上.sng文字オフセット)
			sng記号出力終Y = sng出力基準Y + sng右傾き * stu仕上.sng記号サイズ

			' For 中央 with no text, 短辺 = 文字列 = 5.196 and 終点基準 = 10.392, so 文字列 - 終点基準/2 = 0 and the
			' text point stays on the reference.
			Select Case byt基準位置
				Case gcon仕上基準位置_三角先端
					sng水平_基準_X = sng出力基準X
				Case gcon仕上基準位置_中央
					If sng文字列長さ >= sng短辺長さ Then
						sng水平_基準_X = sng出力基準X - sng左傾き * (sng文字列長さ - sng終点基準_X * 0.5)
					Else
						sng水平_基準_X = sng出力基準X + sng左傾き * (sng短辺長さ - sng終点基準_X * 0.5)
					End If
				Case gcon仕上基準位置_左
					sng水平_基準_X = sng出力基準X + sng左傾き * sng短辺長さ
				Case gcon仕上基準位置_右
					sng水平_基準_X = sng出力基準X - sng左傾き * sng文字列長さ
			End Select

			' The first apex is stu.byt記号数 half-widths behind the text point. With a stored count
			' of 2 there are 3 triangles, and the apexes land at ref-3.464, ref and ref+3.464, so
			' the middle apex sits under the BC-justified text.
			sng記号出力始X = sng水平_基準_X - sng左傾き * (stu仕上.byt記号数 * sng高さ記号)
			' 記号出力終 lies 記号サイズ off the line and 文字オフセット past the last triangle's outer corner; it
			' is the ML insertion point for the roughness text.
			sng記号出力終X = sng水平_基準_X + sng左傾き * (byt記号数 * sng高さ記号 + stu仕上.sng文字オフセット)

		ElseIf Math.Abs(sng角度) = 90 Then

			' Here the roles swap: 上傾き sets the direction along Y, and 下傾き sets on which side in X
			' the triangles rise.
			If sng角度 = -90 Then
				sng上傾き = -1
				sng下傾き = 1
			Else
				sng上傾き = 1
				sng下傾き = -1
			End If

			sng記号出力始X = sng出力基準X
			sng水平_基準_X = sng出力基準X + sng下傾き * (stu仕上.sng記号サイズ + stu仕上.sng文字オフセット)
			sng記号出力終X = sng出力基準X + sng下傾き * stu仕上.sng記号サイズ

			Select Case byt基準位置
				Case gcon仕上基準位置_三角先端
					sng水平_基準_Y = sng出力基準Y
				Case gcon仕上基準位置_中央
					If sng文字列長さ >= sng短辺長さ Then
						sng水平_基準_Y = sng出力基準Y - sng上傾き * (sng文字列長さ - sng終点基準_X * 0.5)
					Else
						sng水平_基準_Y = sng出力基準Y + sng上傾き * (sng短辺長さ - sng終点基準_X * 0.5)
					End If
				Case gcon仕上基準位置_左
					sng水平_基準_Y = sng出力基準Y + sng上傾き * sng短辺長さ
				Case gcon仕上基準位置_右
					sng水平_基準_Y = sng出力基準Y - sng上傾き * sng文字列長さ
			End Select

			sng記号出力始Y = sng水平_基準_Y - sng上傾き * (stu仕上.byt記号数 * sng高さ記号)
			sng記号出力終Y = sng水平_基準_Y + sng上傾き * (byt記号数 * sng高さ記号 + stu仕上.sng文字オフセット)

		Else

			' The line slope is m = tan(angle) and its perpendicular is -1/m. An offset of length
			' L along slope k is dX = ±L/sqrt(k²+1), dY = k·dX, with the sign from 左傾き or 下傾き; at
			' 45° with 記号サイズ 3 the perpendicular is dX ≈ -2.121, dY ≈ 2.121.
			sng直線傾き_仮垂直 = Math.Tan(gconPi / 180 * sng角度)
			sng直線傾き_本垂直 = -1 / sng直線傾き_仮垂直

			' 左傾き makes offsets along the line go toward +X when |angle| < 90 and toward -X
			' otherwise.
			If Math.Abs(sng角度) < 90 Then
				sng左傾き = 1
				sng右傾き = 1
			Else
				sng左傾き = -1
				sng右傾き = -1
			End If

			If sng角度 > 0 Then
				sng上傾き = 1
				sng下傾き = -1
			Else
				sng上傾き = -1
				sng下傾き = 1
			End If

			Select Case byt基準位置
				Case gcon仕上基準位置_三角先端
					'基準点＝中心点
					sng水平_基準_X = sng出力基準X
					sng水平_基準_Y = sng出力基準Y

				Case gcon仕上基準位置_中央
					If sng文字列長さ >= sng短辺長さ Then
						sng線分_dX = -sng左傾き * Math.Sqrt(((sng文字列長さ - sng終点基準_X * 0.5) ^ 2) / (sng直線傾き_仮垂直 ^ 2 + 1))
					Else
						sng線分_dX = sng左傾き * Math.Sqrt(((sng短辺長さ - sng終点基準_X * 0.5) ^ 2) / (sng直線傾き_仮垂直 ^ 2 + 1))
					End If
					sng線分_dY = sng直線傾き_仮垂直 * sng線分_dX
					sng水平_基準_X = sng出力基準X + sng線分_dX
					sng水平_基準_Y = sng出力基準Y + sng線分_dY

				Case gcon仕上基準位置_左
					sng線分_dX = sng左傾き * Math.Sqrt((sng短辺長さ ^ 2) / (sng直線傾き_仮垂直 ^ 2 + 1))
					sng線分_dY = sng直線傾き_仮垂直 * sng線分_dX
					sng水平_基準_X = sng出力基準X + sng線分_dX
					sng水平_基準_Y = sng出力基準Y + sng線分_dY

				Case gcon仕上基準位置_右
					sng線分_dX = -1 * sng左傾き * Math.Sqrt((sng文字列長さ ^ 2) / (sng直線傾き_仮垂直 ^ 2 + 1))
					sng線分_dY = sng直線傾き_仮垂直 * sng線分_dX
					sng水平_基準_X = sng出力基準X + sng線分_dX
					sng水平_基準_Y = sng出力基準Y + sng線分_dY

			End Select

			'記号出力始点
			sng線分_dX = -1 * sng左傾き * Math.Sqrt(((stu仕上.byt記号数 * sng高さ記号) ^ 2) / (sng直線傾き_仮垂直 ^ 2 + 1))
			sng線分_dY = sng直線傾き_仮垂直 * sng線分_dX
			sng記号出力始X = sng水平_基準_X + sng線分_dX
			sng記号出力始Y = sng水平_基準_Y + sng線分_dY

			'記号出力終点
			sng線分_dX = sng左傾き * Math.Sqrt(((byt記号数 * sng高さ記号 + stu仕上.sng文字オフセット) ^ 2) / (sng直線傾き_仮垂直 ^ 2 + 1))
			sng線分_dY = sng直線傾き_仮垂直 * sng線分_dX
			sng垂線_dX = sng下傾き * Math.Sqrt((stu仕上.sng記号サイズ ^ 2) / (sng直線傾き_本垂直 ^ 2 + 1))
			sng垂線_dY = sng直線傾き_本垂直 * sng垂線_dX
			sng記号出力終X = sng水平_基準_X + sng線分_dX + sng垂線_dX
			sng記号出力終Y = sng水平_基準_Y + sng線分_dY + sng垂線_dY

			'文字列位置
			sng垂線_dX = sng下傾き * Math.Sqrt(((stu仕上.sng記号サイズ + stu仕上.sng文字オフセット) ^ 2) / (sng直線傾き_本垂直 ^ 2 + 1))
			sng垂線_dY = sng直線傾き_本垂直 * sng垂線_dX
			sng水平_基準_X = sng水平_基準_X + sng垂線_dX
			sng水平_基準_Y = sng水平_基準_Y + sng垂線_dY

			' These four values end as one half-width step along the line and one 記号サイズ step
			' across it, and the loop reuses them for every triangle. They must be set after the
			' start and end points, which overwrite the same variables.
			sng線分_dX = sng左傾き * Math.Sqrt((sng高さ記号 ^ 2) / (sng直線傾き_仮垂直 ^ 2 + 1))
			sng線分_dY = sng直線傾き_仮垂直 * sng線分_dX
			sng垂線_dX = sng下傾き * Math.Sqrt((stu仕上.sng記号サイズ ^ 2) / (sng直線傾き_本垂直 ^ 2 + 1))
			sng垂線_dY = sng直線傾き_本垂直 * sng垂線_dX

		End If

		'メッセージ送信
		If stu仕上.byt表記 <> gcon仕上表記_無し Then
			Select Case stu仕上.byt表記
				Case gcon仕上表記_波線
					st = "～"
					' Setting byt記号数 to 0 stops the loop from drawing triangles, so 波線 prints only
					' the wave text at the reference point, justified by 基準位置.
					byt記号数 = 0
				Case gcon仕上表記_バフ
					st = "バフ"
				Case gcon仕上表記_S
					st = CStr(stu仕上.sng粗さ) & "S"
				Case Else
					st = "G"
			End Select
			'文字記入

			If stu仕上.byt表記 = gcon仕上表記_波線 Then
				Select Case byt基準位置 '基準位置
					Case gcon仕上基準位置_三角先端, gcon仕上基準位置_中央
						st基準 = "BC"
					Case gcon仕上基準位置_左
						st基準 = "BL"
					Case Else
						st基準 = "BR"
				End Select

				' -MTEXT answers the command-line prompts in order: insertion point, J
				' justification, R rotation, H height, the same point as the opposite corner, the
				' text, then an empty line to finish.
				s = "-MTEXT" & vbCr & sng出力基準X.ToString("0.####") & "," & sng出力基準Y.ToString("0.####") & vbCr _
				& "J" & vbCr & st基準 & vbCr & "R" & vbCr & sng角度.ToString("0.####") & vbCr & "H" & vbCr & CStr(stu仕上.sng文字サイズ) & vbCr _
				 & sng出力基準X.ToString("0.####") & "," & sng出力基準Y.ToString("0.####") & vbCr & st & vbCr & vbCr

			Else

				s = "-MTEXT" & vbCr & sng水平_基準_X.ToString("0.####") & "," & sng水平_基準_Y.ToString("0.####") & vbCr _
				& "J" & vbCr & "BC" & vbCr & "R" & vbCr & sng角度.ToString("0.####") & vbCr & "H" & vbCr & stu仕上.sng文字サイズ.ToString("0.####") & vbCr _
				& sng水平_基準_X.ToString("0.####") & "," & sng水平_基準_Y.ToString("0.####") & vbCr & st & vbCr & vbCr
			End If

			basCAD処理.MSG送信(LthWnd, s)

			' For GとS, the roughness with a full-width Ｓ is written middle-left at 記号出力終, past the
			' end of the triangles.
			Select Case stu仕上.byt表記
				Case gcon仕上表記_GとS
					'文字記入
					s = "-MTEXT" & vbCr & sng記号出力終X.ToString("0.####") & "," & sng記号出力終Y.ToString("0.####") & vbCr _
					& "J" & vbCr & "ML" & vbCr & "R" & vbCr & sng角度.ToString("0.####") & vbCr & "H" & vbCr & stu仕上.sng文字サイズ.ToString("0.####") & vbCr _
					& sng記号出力終X.ToString("0.####") & "," & sng記号出力終Y.ToString("0.####") & vbCr & stu仕上.sng粗さ.ToString("0.####") & "Ｓ" & vbCr & vbCr
					basCAD処理.MSG送信(LthWnd, s)
			End Select
		End If

		' Each pass sends one closed triangle: apex 水平 on the line, then forward corner 仮垂直, then
		' back corner 本垂直, then the apex again. The apex then moves two half-widths, so
		' neighbouring triangles share a top corner.
		For i = 1 To byt記号数

			sng水平_X = sng記号出力始X
			sng水平_Y = sng記号出力始Y

			If sng角度 = 0 Or Math.Abs(sng角度) = 180 Then

				sng仮垂直_Y = sng記号出力始Y + sng右傾き * stu仕上.sng記号サイズ
				sng本垂直_Y = sng仮垂直_Y

				sng仮垂直_X = sng記号出力始X + sng左傾き * sng高さ記号
				sng本垂直_X = sng記号出力始X - sng左傾き * sng高さ記号

				sng記号出力始X = sng記号出力始X + sng左傾き * (sng高さ記号 * 2)

			ElseIf Math.Abs(sng角度) = 90 Then

				sng仮垂直_X = sng記号出力始X + sng下傾き * stu仕上.sng記号サイズ
				sng本垂直_X = sng仮垂直_X

				sng仮垂直_Y = sng記号出力始Y + sng上傾き * sng高さ記号
				sng本垂直_Y = sng記号出力始Y - sng上傾き * sng高さ記号

				sng記号出力始Y = sng記号出力始Y + sng上傾き * (sng高さ記号 * 2)

			Else

				sng本垂直_基準_X = sng記号出力始X + sng垂線_dX
				sng本垂直_基準_Y = sng記号出力始Y + sng垂線_dY

				sng仮垂直_X = sng本垂直_基準_X + sng線分_dX
				sng仮垂直_Y = sng本垂直_基準_Y + sng線分_dY

				sng本垂直_X = sng本垂直_基準_X - sng線分_dX
				sng本垂直_Y = sng本垂直_基準_Y - sng線分_dY

				sng記号出力始X = sng記号出力始X + sng線分_dX * 2
				sng記号出力始Y = sng記号出力始Y + sng線分_dY * 2
			End If

			'線分出力
			s = "_LINE" & vbCr & sng水平_X.ToString("0.####") & "," & sng水平_Y.ToString("0.####") & vbCr _
			& sng仮垂直_X.ToString("0.####") & "," & sng仮垂直_Y.ToString("0.####") & vbCr _
			& sng本垂直_X.ToString("0.####") & "," & sng本垂直_Y.ToString("0.####") & vbCr _
			& sng水平_X.ToString("0.####") & "," & sng水平_Y.ToString("0.####") & vbCr & vbCr

			basCAD処理.MSG送信(LthWnd, s)
		Next

	End Sub

End Module

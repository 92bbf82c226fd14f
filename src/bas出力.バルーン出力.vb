' Builds CAD command strings for a balloon and sends them to window LthWnd through MSG送信 in three
' messages. First a leader runs from the start point to where its line toward the end point (the
' balloon centre) meets the balloon outline. Then the outline is drawn as a circle, triangle or
' square, by shape code. Last, the text is centred on the end point.
Option Strict Off
Option Explicit On

Partial Module bas出力
	
	Public Sub バルーン出力(ByVal LthWnd As Long, ByVal stuバルーン As bas共通変数.バルーン, ByVal sng開始X As Single, ByVal sng開始Y As Single, ByVal sng終了X As Single, ByVal sng終了Y As Single, ByVal str内容 As String)
		Dim vbSTR命令 As String ''コマンド格納用
		Dim vbdblA, vbdblB, vbdbl定数, vbDBLY, vbDBLX As Double
		Dim vblng係数X, vblng係数Y As Integer
		Dim vbsng長AB As Single
		Dim vbsng作業長 As Single
		Dim vbsng作業X, vbsng作業Y As Single
		Dim vbsng半径X As Single

		vbsng長AB = sng終了X - sng開始X
		vbsng作業長 = sng終了Y - sng開始Y
		vbsng作業X = sng終了X
		vbsng作業Y = sng終了Y


		' Half-width of the triangle's base.
		vbsng半径X = stuバルーン.sngバルーン半径 * gcon三角横幅倍率

		' When dx is zero the leader is vertical. From below, it stops one radius under the
		' centre. Otherwise it stops at the top, which for the triangle is its apex two radii up.
		If vbsng長AB = 0 Then
			If vbsng作業長 > 0 Then ''Y切片
				vbsng作業Y = vbsng作業Y - stuバルーン.sngバルーン半径
			Else
				If stuバルーン.bytバルーン形状 = gconバルーン形状_三角 Then ''ビックリマークの場合
					vbsng作業Y = vbsng作業Y + stuバルーン.sngバルーン半径 * 2
				Else
					vbsng作業Y = vbsng作業Y + stuバルーン.sngバルーン半径
				End If
			End If

		ElseIf vbsng作業長 = 0 Then ''X切片
			If stuバルーン.bytバルーン形状 = gconバルーン形状_三角 Then ''ビックリマークの場合
				vbdblA = -3 * stuバルーン.sngバルーン半径 / vbsng半径X
				vbdblB = stuバルーン.sngバルーン半径 * 2

				' A horizontal leader meets the triangle's slanted side at 2·半径X/3 from the
				' centre; for example, 半径X 6 gives 4.
				vbdbl定数 = -vbdblB / vbdblA

				If vbsng長AB > 0 Then
					vbsng作業X = vbsng作業X - vbdbl定数
				Else
					vbsng作業X = vbsng作業X + vbdbl定数
				End If
			Else
				If vbsng長AB > 0 Then
					vbsng作業X = vbsng作業X - stuバルーン.sngバルーン半径
				Else
					vbsng作業X = vbsng作業X + stuバルーン.sngバルーン半径
				End If
			End If

		Else
			vbdblA = vbsng作業長 / vbsng長AB

			If vbsng長AB > 0 Then
				vblng係数X = -1
			Else
				vblng係数X = 1
			End If

			If vbsng作業長 > 0 Then
				vblng係数Y = -1
			Else
				vblng係数Y = 1
			End If

			Select Case stuバルーン.bytバルーン形状
				Case 0 ''円形の場合 
					' This is the point on the circle along slope A: offset r/sqrt(A²+1), signed
					' back toward the start. For example, start (0,0), end (4,3) and r 5 give A
					' 0.75 and offsets -4, -3, so the leader ends at (0,0).
					vbdbl定数 = vblng係数X * System.Math.Sqrt(System.Math.Abs((System.Math.Pow(stuバルーン.sngバルーン半径, 2)) / (System.Math.Pow(vbdblA, 2) + 1)))
					vbDBLY = vbdblA * vbdbl定数

				Case 1 ''ビックリマークの場合
					' A steep enough slope meets the base at y = -r. Otherwise the slanted side y
					' = B·x + 2r is met at x = 2r/(A-B).
					If (vbsng長AB > 0 And vbdblA >= stuバルーン.sngバルーン半径 / vbsng半径X) Or (vbsng長AB < 0 And vbdblA <= -stuバルーン.sngバルーン半径 / vbsng半径X) Then
						vbDBLY = -stuバルーン.sngバルーン半径
						vbdbl定数 = vbDBLY / vbdblA
					Else
						If vbsng長AB < 0 Then
							vbdblB = -3 * stuバルーン.sngバルーン半径 / vbsng半径X
						Else
							vbdblB = 3 * stuバルーン.sngバルーン半径 / vbsng半径X
						End If
						vbDBLX = stuバルーン.sngバルーン半径 * 2
						vbdbl定数 = vbDBLX / (vbdblA - vbdblB)
						vbDBLY = vbdblA * vbdbl定数

					End If

				Case Else ''四角の場合
					' Slopes within ±1 meet a vertical side at x = ±r; steeper slopes meet a
					' horizontal side at y = ±r.
					If vbdblA <= 1 And vbdblA >= -1 Then
						vbdbl定数 = vblng係数X * stuバルーン.sngバルーン半径
						vbDBLY = vbdblA * vbdbl定数
					Else
						vbDBLY = vblng係数Y * stuバルーン.sngバルーン半径
						vbdbl定数 = vbDBLY / vbdblA
					End If

			End Select

			vbsng作業X = vbsng作業X + vbdbl定数
			vbsng作業Y = vbsng作業Y + vbDBLY

		End If

		''構築線の描画
		vbSTR命令 = "_QLEADER" & vbCr & sng開始X.ToString("0.####") & "," & sng開始Y.ToString("0.####") & vbCr & vbsng作業X.ToString("0.####") & "," & vbsng作業Y.ToString("0.####") & vbCr & Chr(27)

		Call MSG送信((LthWnd), vbSTR命令)

		Select Case stuバルーン.bytバルーン形状
			Case 0 ''円形の場合
				vbSTR命令 = "_CIRCLE " & sng終了X.ToString("0.####") & "," & sng終了Y.ToString("0.####") & vbCr & vbsng作業X.ToString("0.####") & "," & vbsng作業Y.ToString("0.####") & vbCr
			Case 1 ''ビックリマークの場合
				' Closed triangle with base corners at Y minus the radius and apex at Y plus twice
				' the radius.
				vbSTR命令 = "_LINE" & vbCr & (sng終了X - vbsng半径X).ToString("0.####") & "," & (sng終了Y - stuバルーン.sngバルーン半径).ToString("0.####") & vbCr & (sng終了X + vbsng半径X).ToString("0.####") & "," & (sng終了Y - stuバルーン.sngバルーン半径).ToString("0.####") & vbCr & sng終了X.ToString("0.####") & "," & (sng終了Y + stuバルーン.sngバルーン半径 * 2).ToString("0.####") & vbCr & "C" & vbCr
			Case Else ''四角の場合
				vbSTR命令 = "_LINE" & vbCr & (sng終了X - stuバルーン.sngバルーン半径).ToString("0.####") & "," & (sng終了Y - stuバルーン.sngバルーン半径).ToString("0.####") & vbCr & (sng終了X + stuバルーン.sngバルーン半径).ToString("0.####") & "," & (sng終了Y - stuバルーン.sngバルーン半径).ToString("0.####") & vbCr & (sng終了X + stuバルーン.sngバルーン半径).ToString("0.####") & "," & (sng終了Y + stuバルーン.sngバルーン半径).ToString("0.####") & vbCr & (sng終了X - stuバルーン.sngバルーン半径).ToString("0.####") & "," & (sng終了Y + stuバルーン.sngバルーン半径).ToString("0.####") & vbCr & "C" & vbCr
		End Select

		Call MSG送信((LthWnd), vbSTR命令)

		''文字の入力
		vbSTR命令 = "-MTEXT" & vbCr & sng終了X.ToString("0.####") & "," & sng終了Y.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr
		vbSTR命令 = vbSTR命令 & "H" & vbCr & (stuバルーン.sng文字サイズ).ToString("0.####") & vbCr
		vbSTR命令 = vbSTR命令 & sng終了X.ToString("0.####") & "," & sng終了Y.ToString("0.####") & vbCr
		vbSTR命令 = vbSTR命令 & str内容 & vbCr & vbCr

		Call MSG送信((LthWnd), vbSTR命令)

	End Sub

End Module

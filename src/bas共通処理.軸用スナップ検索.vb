' Holds shared helpers for shaft design values and program setup. Two lookups turn a nominal
' diameter into nut-relief dimensions and shaft snap groove dimensions, returned through ByRef
' outputs. A loader reads two company tables from the database into global arrays. Small string
' helpers filter text down to katakana and format decimal digits. The lookups keep no state and
' can be called in any order, while the loader writes the module-level globals gstu相手先, gstu自社 and
' their record counts, which must be filled before anything reads them.
Partial Module bas共通処理

	'************************************************************************************************
	'
	'   機能：ナット下逃げデータを求める
	'
	'   戻値：
	'
	'   備考：
	'
	'************************************************************************************************
	Public Sub ナット下データ(ByVal sng径 As Single, ByRef sngキー幅 As Single, ByRef sngキー深さ As Single, ByRef sngピッチ As Single)

		' Listed diameters match exactly or by inclusive range. Any other value, including one
		' between listed entries such as 22 or anything above 170, falls to Case Else and gets
		' 20.5.
		Select Case sng径
			Case 10, 12
				sngキー幅 = 3.5
			Case 15 To 20
				sngキー幅 = 4.5
			Case 25, 30
				sngキー幅 = 5.5
			Case 35 To 50
				sngキー幅 = 6.5
			Case 55 To 75
				sngキー幅 = 8.5
			Case 80 To 95
				sngキー幅 = 10.5
			Case 100 To 115
				sngキー幅 = 12.5
			Case 120 To 135
				sngキー幅 = 14.5
			Case 140 To 155
				sngキー幅 = 16.5
			Case 160 To 170
				sngキー幅 = 18.5
			Case Else
				sngキー幅 = 20.5
		End Select

		' Depth uses its own bands, separate from the width bands. 155 and 165 give 8, while 160
		' and any unlisted value fall to Case Else and get 6.5.
		Select Case sng径
			Case 10 To 20
				sngキー深さ = 2
			Case 25
				sngキー深さ = 2.5
			Case 30 To 65
				sngキー深さ = 3
			Case 70 To 100
				sngキー深さ = 4
			Case 105 To 115
				sngキー深さ = 5
			Case 120 To 150
				sngキー深さ = 5.5
			Case 155, 165
				sngキー深さ = 8
			Case Else
				sngキー深さ = 6.5
		End Select

		' The tests use inclusive upper limits in ascending order, so the first true test wins; a
		' diameter of 30 yields width 5.5, depth 3 and pitch 1.5.
		If sng径 <= 10 Then
			sngピッチ = 0.75
		ElseIf sng径 <= 20 Then
			sngピッチ = 1
		ElseIf sng径 <= 50 Then
			sngピッチ = 1.5
		ElseIf sng径 <= 150 Then
			sngピッチ = 2
		Else
			sngピッチ = 3
		End If

	End Sub

	'************************************************************************************************
	'
	'   機能： 自社、相手先データのコンボ ボックスへのロード
	'
	'   戻値：
	'
	'   備考：
	'************************************************************************************************
	Public Sub 会社データ読込()

		Dim myDataAdapter As OleDb.OleDbDataAdapter
		Dim myConnect As New OleDb.OleDbConnection()
		Dim i As Integer
		Dim myDataset As New DataSet()
		Dim myView As New DataView()
		Dim myException1 As Exception
		Dim myException2 As Exception

		Try

			' The connection string comes from the global gstr接続文字列, which must be set before this
			' runs; Fill opens and closes the connection itself.
			myConnect.ConnectionString = gstr接続文字列


			myDataAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM TM_図面枠相手先;", myConnect)

			myDataAdapter.Fill(myDataset, "TM_図面枠相手先")

			myView.Table = myDataset.Tables("TM_図面枠相手先")
			' Sorting by reading and then by number sets the order of the global array, so its
			' indexes follow this sort rather than the table's key order.
			myView.Sort = "読み, 番号"

			gint相手先レコード数 = myView.Count

			' ReDim takes an upper bound, so the array has one more element than the record count,
			' and only indexes 0 to count-1 are filled.
			ReDim gstu相手先(gint相手先レコード数)

			For i = 0 To myView.Count - 1
				gstu相手先(i).int番号 = myView.Item(i).Item("番号")
				' A null company name becomes an empty string, so the string field never receives
				' DBNull.
				gstu相手先(i).str社名 = IIf(IsDBNull(myView.Item(i).Item("社名")), "", myView.Item(i).Item("社名"))
			Next

		Catch myException1
			' Any error in this block shows a critical message, and End stops the whole
			' application, so the own-company table is never read.
			Result = MsgBox("相手先テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
			End
		End Try

		Try
			' The same connection, DataSet and DataView are reused; the view is pointed at the new
			' table and its sort is set again before Count is read.
			myDataAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM TM_図面枠自社;", myConnect)

			myDataAdapter.Fill(myDataset, "TM_図面枠自社")

			myView.Table = myDataset.Tables("TM_図面枠自社")
			myView.Sort = "読み, 番号"

			gint自社レコード数 = myView.Count

			ReDim gstu自社(gint自社レコード数)

			For i = 0 To myView.Count - 1
				gstu自社(i).int番号 = myView.Item(i).Item("番号")
				gstu自社(i).str社名 = IIf(IsDBNull(myView.Item(i).Item("社名")), "", myView.Item(i).Item("社名"))
			Next

		Catch myException2
			Result = MsgBox("自社テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
			End
		End Try

	End Sub

	'************************************************************************************************
	'
	'   機能：カタカナ変換
	'
	'   戻値：
	'
	'   備考：カタカナ以外の文字は削除する
	'************************************************************************************************
	Public Function カタカナ変換(ByVal str文字列 As String) As String

		Dim byti As Byte
		Dim str変換後文字 As String
		Dim str後 As String

		str後 = ""

		For byti = 1 To Len(str文字列)
			' StrConv to narrow katakana turns hiragana and full-width katakana into half-width. A
			' voiced character such as ガ becomes two characters, ｶﾞ, so both the first and the
			' last character of the result are checked.
			str変換後文字 = StrConv(Mid(str文字列, byti, 1), vbNarrow + vbKatakana)
			' Only half-width kana, the voicing marks, the long-vowel mark and small kana are
			' kept, so "Aあガ1" yields "ｱｶﾞ".
			If Left(str変換後文字, 1) Like "[ｱ-ﾝﾞﾟｰｯｬｭｮｧｨｩｪｫ]" Then
				str後 &= Left(str変換後文字, 1)
			End If
			If Len(str変換後文字) > 1 Then
				If Right(str変換後文字, 1) Like "[ｱ-ﾝﾞﾟｰｯｬｭｮｧｨｩｪｫ]" Then
					str後 &= Right(str変換後文字, 1)
				End If
			End If
		Next

		カタカナ変換 = str後

	End Function

	'************************************************************************************************
	'
	'   機能：小数点桁数の返却
	'
	'   戻値：
	'
	'   備考：
	'************************************************************************************************
	Public Function 小数点桁数(ByVal sng数値 As Single) As Byte

		Dim str数値 As String
		Dim byti数値 As Byte
		Dim byt小数点位置 As Byte

		' The count is taken from the text form of the number, so 1.25 is read as "1.25".
		str数値 = CStr(sng数値)
		byt小数点位置 = 0

		' A string of two characters or fewer is treated as having no decimal part; a longer one
		' is scanned for the first ".".
		If Len(str数値) > 2 Then
			For byti数値 = 1 To Len(str数値) - 1
				If Mid(str数値, byti数値, 1) = "." Then Exit For
			Next
			' When no point is found, the For loop leaves the counter at Len, so this test tells
			' "not found" from "found". For "1.25" the point is at 2, which is below 4.
			If byti数値 < Len(str数値) Then
				byt小数点位置 = byti数値
			End If
		End If

		' Digits after the point are the length minus the point's position: 4 - 2 = 2 for "1.25",
		' while whole numbers such as "10" return 0.
		If byt小数点位置 > 0 Then
			byt小数点位置 = Len(str数値) - byt小数点位置
		End If

		小数点桁数 = byt小数点位置

	End Function

	'************************************************************************************************
	'
	'   機能：小数点桁数揃え文字列返却
	'
	'   戻値：
	'
	'   備考：
	'************************************************************************************************
	Public Function 小数点桁数揃え(ByVal byt桁数 As Byte) As String

		Dim byt数 As Byte

		Dim str文字列 As String

		byt数 = 0
		str文字列 = "0"

		' Builds "0", then a point and one zero per digit, so 2 gives "0.00" and 0 gives just "0".
		If byt桁数 > 0 Then
			str文字列 += "."
			For byt数 = 0 To byt桁数 - 1
				str文字列 += "0"
			Next byt数
		End If

		小数点桁数揃え = str文字列

	End Function

	'************************************************************************************************
	'
	'   機能：軸用スナップ検索
	'
	'   戻値：
	'
	'   備考：
	'************************************************************************************************
	Public Function 軸用スナップ検索(ByVal sng基準径 As Single,
	ByRef sngバック溝底径 As Single,
	ByRef sngバック溝底径_上数値 As Single,
	ByRef sngバック溝底径_下数値 As Single,
	ByRef sngバック溝幅 As Single,
	ByRef sngバック溝幅_上数値 As Single,
	ByRef sngバック溝幅_下数値 As Single,
	ByRef sngバックスナップ径 As Single,
	ByRef sngバックスナップ幅 As Single) As Boolean

		' sngバック溝深さ仮
		Dim sngバック溝深さ仮 As Single
		' sngバック溝深さ
		Dim sngバック溝深さ As Single

		' Only the exact diameters in this list are accepted. Any other value, such as 31 or a
		' fractional Single, goes to Case Else, returns False and leaves every ByRef output as the
		' caller passed it.
		Select Case sng基準径

			Case 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 32, 34, 35, 36, 38, 40, 42, 45, 47, 48, 50, 52, 55, 56, 58, 60, 62, 63, 65, 68, 70, 72, 75, 78, 80, 82, 85, 88, 90, 95, 100, 105, 110, 115, 120, 125, 130, 135, 140, 145, 150, 155, 160, 165, 170, 175, 180, 185, 190, 195, 200, 210, 220, 230, 240, 250, 260, 270, 280, 290, 300

				' None of the inner Select blocks has a Case Else. A diameter added to the outer
				' list must also be added to each of them, or that output keeps the caller's
				' value; ranges such as 8 To 10 only ever see listed values.
				Select Case sng基準径
					Case 3
						sngバック溝底径 = sng基準径 - 0.15
					Case 4, 5
						sngバック溝底径 = sng基準径 - 0.2
					Case 6, 7
						sngバック溝底径 = sng基準径 - 0.3
					Case 8 To 10
						sngバック溝底径 = sng基準径 - 0.4
					Case 11, 12
						sngバック溝底径 = sng基準径 - 0.5
					Case 13, 14
						sngバック溝底径 = sng基準径 - 0.6
					Case 15
						sngバック溝底径 = sng基準径 - 0.7
					Case 16, 17
						sngバック溝底径 = sng基準径 - 0.8
					Case 18 To 23
						sngバック溝底径 = sng基準径 - 1
					Case 24 To 26
						sngバック溝底径 = sng基準径 - 1.1
					Case 27
						sngバック溝底径 = sng基準径 - 1.2
					Case 28 To 30
						sngバック溝底径 = sng基準径 - 1.4
					Case 32, 34
						sngバック溝底径 = sng基準径 - 1.7
					Case 35 To 40
						sngバック溝底径 = sng基準径 - 2
					Case 42 To 48
						sngバック溝底径 = sng基準径 - 2.5
					Case 50 To 78
						sngバック溝底径 = sng基準径 - 3
					Case 80 To 100
						sngバック溝底径 = sng基準径 - 3.5
					Case 105 To 145
						sngバック溝底径 = sng基準径 - 4
					Case 150 To 200
						sngバック溝底径 = sng基準径 - 5
					Case 210 To 250
						sngバック溝底径 = sng基準径 - 6
					Case 260 To 300
						sngバック溝底径 = sng基準径 - 8
				End Select

				' The bottom diameter tolerance is zero above and negative below, so 20 gives 19
				' with 0 / -0.21.
				sngバック溝底径_上数値 = 0

				Select Case sng基準径
					Case 3 To 6
						sngバック溝底径_下数値 = -0.04
					Case 7 To 9
						sngバック溝底径_下数値 = -0.06
					Case 10
						sngバック溝底径_下数値 = -0.09
					Case 11 To 19
						sngバック溝底径_下数値 = -0.11
					Case 20 To 30
						sngバック溝底径_下数値 = -0.21
					Case 32 To 52
						sngバック溝底径_下数値 = -0.25
					Case 55 To 82
						sngバック溝底径_下数値 = -0.3
					Case 85 To 100
						sngバック溝底径_下数値 = -0.35
					Case 105 To 120
						sngバック溝底径_下数値 = -0.54
					Case 125 To 185
						sngバック溝底径_下数値 = -0.63
					Case 190 To 250
						sngバック溝底径_下数値 = -0.72
					Case 260 To 300
						sngバック溝底径_下数値 = -0.81
				End Select

				Select Case sng基準径
					Case 3
						sngバック溝幅 = 0.35
					Case 4
						sngバック溝幅 = 0.5
					Case 5
						sngバック溝幅 = 0.7
					Case 6
						sngバック溝幅 = 0.8
					Case 7, 8
						sngバック溝幅 = 0.9
					Case 9 To 17
						sngバック溝幅 = 1.15
					Case 18 To 27
						sngバック溝幅 = 1.35
					Case 28 To 35
						sngバック溝幅 = 1.65
					Case 36 To 48
						sngバック溝幅 = 1.9
					Case 50 To 63
						sngバック溝幅 = 2.2
					Case 65 To 82
						sngバック溝幅 = 2.7
					Case 85 To 100
						sngバック溝幅 = 3.2
					Case 105 To 200
						sngバック溝幅 = 4.2
					Case 210 To 300
						sngバック溝幅 = 5.2
				End Select

				Select Case sng基準径
					Case 3 To 8
						sngバック溝幅_上数値 = 0.1
					Case 9 To 82
						sngバック溝幅_上数値 = 0.14
					Case 85 To 125
						sngバック溝幅_上数値 = 0.18
					Case 130 To 200
						sngバック溝幅_上数値 = 0.2
					Case 210 To 300
						sngバック溝幅_上数値 = 0.25
				End Select

				' The width tolerance runs the other way, plus above and zero below, so 20 gives
				' 1.35 with +0.14 / 0.
				sngバック溝幅_下数値 = 0

				' This provisional depth is used only to size the snap diameter at the end, while
				' the separate depth table below feeds the snap width.
				Select Case sng基準径
					Case 3
						sngバック溝深さ仮 = 1.7
					Case 4
						sngバック溝深さ仮 = 2.2
					Case 5
						sngバック溝深さ仮 = 2.4
					Case 6
						sngバック溝深さ仮 = 2.8
					Case 7, 8
						sngバック溝深さ仮 = 3
					Case 9
						sngバック溝深さ仮 = 3.2
					Case 10
						sngバック溝深さ仮 = 3
					Case 11
						sngバック溝深さ仮 = 3.1
					Case 12
						sngバック溝深さ仮 = 3.2
					Case 13
						sngバック溝深さ仮 = 3.3
					Case 14
						sngバック溝深さ仮 = 3.4
					Case 15
						sngバック溝深さ仮 = 3.5
					Case 16
						sngバック溝深さ仮 = 3.6
					Case 17
						sngバック溝深さ仮 = 3.7
					Case 18, 19
						sngバック溝深さ仮 = 3.8
					Case 20
						sngバック溝深さ仮 = 3.9
					Case 21
						sngバック溝深さ仮 = 4
					Case 22
						sngバック溝深さ仮 = 4.1
					Case 23
						sngバック溝深さ仮 = 4.5
					Case 24
						sngバック溝深さ仮 = 4.2
					Case 25
						sngバック溝深さ仮 = 4.3
					Case 26
						sngバック溝深さ仮 = 4.4
					Case 27
						sngバック溝深さ仮 = 4.5
					Case 28
						sngバック溝深さ仮 = 4.6
					Case 29
						sngバック溝深さ仮 = 4.7
					Case 30
						sngバック溝深さ仮 = 4.8
					Case 32
						sngバック溝深さ仮 = 5
					Case 34
						sngバック溝深さ仮 = 5.3
					Case 35, 36
						sngバック溝深さ仮 = 5.4
					Case 38
						sngバック溝深さ仮 = 5.6
					Case 40
						sngバック溝深さ仮 = 5.8
					Case 42
						sngバック溝深さ仮 = 6.2
					Case 45
						sngバック溝深さ仮 = 6.3
					Case 47
						sngバック溝深さ仮 = 6.6
					Case 48
						sngバック溝深さ仮 = 6.5
					Case 50
						sngバック溝深さ仮 = 6.7
					Case 52
						sngバック溝深さ仮 = 6.8
					Case 55, 56
						sngバック溝深さ仮 = 7
					Case 58
						sngバック溝深さ仮 = 7.1
					Case 60, 62
						sngバック溝深さ仮 = 7.2
					Case 63
						sngバック溝深さ仮 = 7.3
					Case 65
						sngバック溝深さ仮 = 7.4
					Case 68, 70
						sngバック溝深さ仮 = 7.8
					Case 72, 75
						sngバック溝深さ仮 = 7.9
					Case 78
						sngバック溝深さ仮 = 8.1
					Case 80
						sngバック溝深さ仮 = 8.2
					Case 82
						sngバック溝深さ仮 = 8.3
					Case 85
						sngバック溝深さ仮 = 8.4
					Case 88
						sngバック溝深さ仮 = 8.6
					Case 90
						sngバック溝深さ仮 = 8.7
					Case 95
						sngバック溝深さ仮 = 9.1
					Case 100
						sngバック溝深さ仮 = 9.5
					Case 105
						sngバック溝深さ仮 = 9.8
					Case 110
						sngバック溝深さ仮 = 10
					Case 115
						sngバック溝深さ仮 = 10.5
					Case 120
						sngバック溝深さ仮 = 10.9
					Case 125
						sngバック溝深さ仮 = 11.3
					Case 130, 135
						sngバック溝深さ仮 = 11.5
					Case 140, 145
						sngバック溝深さ仮 = 11.8
					Case 150
						sngバック溝深さ仮 = 12.3
					Case 155
						sngバック溝深さ仮 = 12.7
					Case 160
						sngバック溝深さ仮 = 12.9
					Case 165
						sngバック溝深さ仮 = 13.1
					Case 170, 175
						sngバック溝深さ仮 = 12.9
					Case 180, 185
						sngバック溝深さ仮 = 13.5
					Case 190 To 250
						sngバック溝深さ仮 = 14
					Case 260 To 300
						sngバック溝深さ仮 = 16
				End Select

				Select Case sng基準径
					Case 3
						sngバック溝深さ = 0.25
					Case 4
						sngバック溝深さ = 0.4
					Case 5
						sngバック溝深さ = 0.6
					Case 6
						sngバック溝深さ = 0.7
					Case 7, 8
						sngバック溝深さ = 0.8
					Case 9 To 17
						sngバック溝深さ = 1
					Case 18 To 27
						sngバック溝深さ = 1.2
					Case 28 To 35
						sngバック溝深さ = 1.5
					Case 36 To 48
						sngバック溝深さ = 1.75
					Case 50 To 63
						sngバック溝深さ = 2
					Case 65 To 82
						sngバック溝深さ = 2.5
					Case 85 To 100
						sngバック溝深さ = 3
					Case 105 To 200
						sngバック溝深さ = 4
					Case 210 To 300
						sngバック溝深さ = 5
				End Select

				' The provisional depth is added on both sides: for 20, 19 + 3.9 × 2 = 26.8.
				sngバックスナップ径 = sngバック溝底径 + sngバック溝深さ仮 * 2

				' The snap width is taken from the depth table, so for 20 it is 1.2.
				sngバックスナップ幅 = sngバック溝深さ

				軸用スナップ検索 = True

			Case Else

				軸用スナップ検索 = False

		End Select

	End Function

End Module

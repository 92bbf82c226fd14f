' Measures how wide and tall a string will be drawn, and checks and repairs the database behind
' the drawings. For measuring, the font comes from the option settings; a font that is not
' installed falls back to a fixed font. A comma in the font name switches to a mode that measures
' single-byte and double-byte characters separately in two fonts. The database routines each build
' their own OLE DB connection from gstr接続文字列. テーブル確認 relies on テーブル存在確認, and メンテナンス deletes
' orphaned rows between TM_図形 and its related tables, then zeroes references to missing figures.
' Most database routines show an error message and terminate the program with End on any
' exception.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Partial Module bas共通処理

	'Ｓ．Ｉ        ： 文字幅計算
	'Ｓ．Ｏ        ：
	'機能説明      ： 文字の横幅を求める
	Public Function 文字幅計算(ByVal bytスタイル As Byte, ByVal sng文字サイズ As Single, ByVal str文字列 As String) As Single

		' When True, half-width and full-width characters are measured separately in different
		' fonts. It is set only when the chosen font name contains a comma.
		Dim fl As Boolean

		' The dummy form supplies the Graphics used by MeasureString. It is disposed just before
		' the result is returned.
		Dim gra As Graphics = frmダミー.CreateGraphics

		Dim i As Long
		Dim p As Long
		Dim len As Long

		Dim size As SizeF

		' Shift_JIS byte counts classify each character: 1 byte means half-width, 2 bytes means
		' full-width.
		Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

		Dim sng余白整列 As Single
		Dim sng文字幅計算 As Single
		Dim str文字列フォント As String

		'スタイル使用の場合
		If gstuオプション.blnスタイル使用 = True Then
			' With styles enabled, the font name is looked up per style, using bytスタイル as the
			' index.
			str文字列フォント = gstuオプション.strフォント名(bytスタイル)
		Else
			str文字列フォント = gstuオプション.strフォント
		End If

		'*******************************************************************************
		'１ フォント存在チェック
		'*******************************************************************************
		fl = False
		' Linear search of the installed-font list. If the name is not found, the loop ends with i
		' equal to gintフォント数, which is what the next test checks.
		For i = 0 To gintフォント数 - 1
			If gstrフォント名(i) = str文字列フォント Then Exit For
		Next i

		' For an unlisted name without a comma, the code falls back to HG丸ｺﾞｼｯｸM-PRO. With a
		' comma, the part before it is kept: "ABC,XYZ" gives p = 4 and "ABC". That part is
		' searched for again and falls back the same way if still missing.
		If i >= gintフォント数 Then
			p = InStr(1, str文字列フォント, ",", CompareMethod.Text)
			If p = 0 Then
				str文字列フォント = "HG丸ｺﾞｼｯｸM-PRO"
			Else
				fl = True
				str文字列フォント = Left(str文字列フォント, p - 1)

				For i = 0 To gintフォント数 - 1
					If gstrフォント名(i) = str文字列フォント Then Exit For
				Next i
				If i >= gintフォント数 Then str文字列フォント = "HG丸ｺﾞｼｯｸM-PRO"
			End If
		ElseIf str文字列フォント = "Txt,bigfont" Then
			fl = True
			str文字列フォント = "Txt"
		End If

		'２ 文字間隔
		sng余白整列 = sng文字サイズ / 6 * 3

		'３ 文字幅計算
		sng文字幅計算 = 0

		' The margin is half the font size, so size 12 gives 6. It is subtracted once per measured
		' segment, so a mixed string loses it twice.
		If fl = True Then
			'半角／全角混合文字列

			'文字列の長さを求める
			len = VB.Len(str文字列)

			'半角文字，文字列，全角文字，文字列を求める
			Dim str文字 As String
			Dim str半文字列 As String
			Dim str全文字列 As String

			str半文字列 = ""
			str全文字列 = ""
			' Each character goes to exactly one of the two strings. Order within each kind is
			' kept, but the interleaving between kinds is lost; only total width matters here.
			For i = 1 To len
				str文字 = VB.Mid(str文字列, i, 1)
				If enc.GetByteCount(str文字) = 1 Then
					str半文字列 = str半文字列 & str文字
				Else
					str全文字列 = str全文字列 & str文字
				End If
			Next i

			Dim fnt As Font

			'文字列の幅を求める
			If str半文字列 <> "" Then
				fnt = New Font(str文字列フォント, sng文字サイズ)
				size = gra.MeasureString(str半文字列, fnt)
				fnt.Dispose()
				' Half-width text uses the resolved font, while full-width text below always uses
				' HG明朝B. For example, size 10 gives margin 5; a half part measuring 40 and a full
				' part measuring 30 give 35 + 25 = 60.
				sng文字幅計算 = (size.Width - sng余白整列)
			End If

			If str全文字列 <> "" Then
				'文字列の幅を求める
				fnt = New Font("HG明朝B", sng文字サイズ)
				size = gra.MeasureString(str全文字列, fnt)
				fnt.Dispose()

				' The full-width width is added to the half-width result, since both parts sit on
				' one line.
				sng文字幅計算 = sng文字幅計算 + (size.Width - sng余白整列)
			End If
		Else
			'文字列の長さを求める
			len = VB.Len(str文字列)

			' Rebuilds the string one character at a time; the result equals str文字列.
			Dim str文字列D As String
			str文字列D = ""
			For i = 1 To len
				str文字列D = str文字列D & VB.Mid(str文字列, i, 1)
			Next i

			Dim fnt As Font
			fnt = New Font(str文字列フォント, sng文字サイズ)

			'文字列の幅を求める
			size = gra.MeasureString(str文字列D, fnt)
			fnt.Dispose()

			sng文字幅計算 = (size.Width - sng余白整列)
		End If

		' The result is widened by 5%, so the 60 from the example above becomes 63.
		gra.Dispose()
		文字幅計算 = sng文字幅計算 * 1.05

	End Function

	'Ｓ．Ｉ        ： 文字高さ計算
	'Ｓ．Ｏ        ：
	'機能説明      ： 文字の縦幅を求める
	Public Function 文字高さ計算(ByVal bytスタイル As Byte, ByVal sng文字サイズ As Single, ByVal str文字列 As String) As Single

		' Same font resolution as 文字幅計算, but the two parts' heights are combined by maximum, not
		' by sum.
		Dim fl As Boolean

		Dim gra As Graphics = frmダミー.CreateGraphics

		Dim i As Long
		Dim p As Long
		Dim len As Long

		Dim size As SizeF

		Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

		Dim sng余白整列 As Single
		Dim sng文字高さ計算 As Single
		Dim str文字列フォント As String

		'スタイル使用の場合
		If gstuオプション.blnスタイル使用 = True Then
			str文字列フォント = gstuオプション.strフォント名(bytスタイル)
		Else
			str文字列フォント = gstuオプション.strフォント
		End If

		'*******************************************************************************
		'１ フォント存在チェック
		'*******************************************************************************
		fl = False

		For i = 0 To gintフォント数 - 1
			If gstrフォント名(i) = str文字列フォント Then Exit For
		Next i

		If i >= gintフォント数 Then
			p = InStr(1, str文字列フォント, ",", CompareMethod.Text)
			If p = 0 Then
				str文字列フォント = "HG丸ｺﾞｼｯｸM-PRO"
			Else
				fl = True
				str文字列フォント = Left(str文字列フォント, p - 1)

				For i = 0 To gintフォント数 - 1
					If gstrフォント名(i) = str文字列フォント Then Exit For
				Next i
				If i >= gintフォント数 Then str文字列フォント = "HG丸ｺﾞｼｯｸM-PRO"
			End If
		ElseIf str文字列フォント = "Txt,bigfont" Then
			fl = True
			str文字列フォント = "Txt"
		End If

		'２ 文字間隔
		sng余白整列 = sng文字サイズ / 6 * 3

		'３ 文字高さ計算
		If fl = True Then
			'半角／全角混合文字列

			'文字列の長さを求める
			len = VB.Len(str文字列)

			'半角文字，文字列，全角文字，文字列を求める
			Dim str文字 As String
			Dim str半文字列 As String
			Dim str全文字列 As String

			str半文字列 = ""
			str全文字列 = ""
			For i = 1 To len
				str文字 = VB.Mid(str文字列, i, 1)
				' Unlike the width routine, a half-width space is routed to the full-width part,
				' so a space is measured in HG明朝B.
				If enc.GetByteCount(str文字) = 1 And str文字 <> " " Then
					str半文字列 = str半文字列 & str文字
				Else
					str全文字列 = str全文字列 & str文字
				End If
			Next i

			Dim fnt As Font

			If str半文字列 <> "" Then
				'文字列の高さを求める
				fnt = New Font(str文字列フォント, sng文字サイズ)
				size = gra.MeasureString(str半文字列, fnt)
				fnt.Dispose()

				' When there is no half-width part, height starts at 0, so the full-width part
				' alone decides the result.
				sng文字高さ計算 = (size.Height - sng余白整列)
			Else
				sng文字高さ計算 = 0
			End If

			If str全文字列 <> "" Then
				'文字列の高さを求める
				fnt = New Font("HG明朝B", sng文字サイズ)
				size = gra.MeasureString(str全文字列, fnt)
				fnt.Dispose()

				' Keeps the taller of the two parts. For example, size 10 gives margin 5; heights
				' of 16 and 20 give max(11, 15) = 15, which becomes 20.25 after the ×1.35 below.
				If (sng文字高さ計算 < (size.Height - sng余白整列)) Then
					sng文字高さ計算 = (size.Height - sng余白整列)
				End If
			End If
		Else
			Dim fnt As Font

			fnt = New Font(str文字列フォント, sng文字サイズ)

			'文字列の高さを求める
			size = gra.MeasureString(str文字列, fnt)
			fnt.Dispose()

			sng文字高さ計算 = (size.Height - sng余白整列)
		End If

		gra.Dispose()
		文字高さ計算 = sng文字高さ計算 * 1.35

	End Function

	''' <summary>
	''' Checks 50 fixed table names in order and stops at the first missing one. It returns False in
	''' that case, or True when all exist.
	''' </summary>
	Public Function テーブル確認() As Boolean

		Dim bytPhase As Byte
		Dim blnFind As Boolean
		Dim strテーブル名 As String

		blnFind = True

		' Phases 1 to 49 name tables explicitly, and phase 50 falls to Case Else, giving TS_図形種類.
		For bytPhase = 1 To 50
			Select Case bytPhase
				Case 1
					strテーブル名 = "TM_Oリング"
				Case 2
					strテーブル名 = "TM_アダプタナット"
				Case 3
					strテーブル名 = "TM_アダプタワッシャ"
				Case 4
					strテーブル名 = "TM_キー"
				Case 5
					strテーブル名 = "TM_ナット下ネジ"
				Case 6
					strテーブル名 = "TM_ネジ"
				Case 7
					strテーブル名 = "TM_ネジ穴"
				Case 8
					strテーブル名 = "TM_バージョン"
				Case 9
					strテーブル名 = "TM_ハッチング"
				Case 10
					strテーブル名 = "TM_バルーン"
				Case 11
					strテーブル名 = "TM_フランジ"
				Case 12
					strテーブル名 = "TM_フランジ穴"
				Case 13
					strテーブル名 = "TM_ベアリング"
				Case 14
					strテーブル名 = "TM_ボックス"
				Case 15
					strテーブル名 = "TM_レジスト"
				Case 16
					strテーブル名 = "TM_ロール"
				Case 17
					strテーブル名 = "TM_ロール穴"
				Case 18
					strテーブル名 = "TM_引出線"
				Case 19
					strテーブル名 = "TM_角処理"
				Case 20
					strテーブル名 = "TM_基準点"
				Case 21
					strテーブル名 = "TM_仕上記号JIS01"
				Case 22
					strテーブル名 = "TM_仕上記号JIS70"
				Case 23
					strテーブル名 = "TM_仕上記号JIS94"
				Case 24
					strテーブル名 = "TM_仕上記号選択"
				Case 25
					strテーブル名 = "TM_軸"
				Case 26
					strテーブル名 = "TM_軸キー"
				Case 27
					strテーブル名 = "TM_軸スナップ"
				Case 28
					strテーブル名 = "TM_軸ナット下ネジ"
				Case 29
					strテーブル名 = "TM_軸径"
				Case 30
					strテーブル名 = "TM_軸穴"
				Case 31
					strテーブル名 = "TM_図形"
				Case 32
					strテーブル名 = "TM_図形オプション"
				Case 33
					strテーブル名 = "TM_図面枠"
				Case 34
					strテーブル名 = "TM_図面枠部品"
				Case 35
					strテーブル名 = "TM_垂線"
				Case 36
					strテーブル名 = "TM_寸法"
				Case 37
					strテーブル名 = "TM_精度表"
				Case 38
					strテーブル名 = "TM_全体オプション"
				Case 39
					strテーブル名 = "TM_注記"
				Case 40
					strテーブル名 = "TM_注記その他"
				Case 41
					strテーブル名 = "TM_特殊線"
				Case 42
					strテーブル名 = "TM_日時"
				Case 43
					strテーブル名 = "TM_表面図柄"
				Case 44
					strテーブル名 = "TM_文字"
				Case 45
					strテーブル名 = "TM_平ワッシャ"
				Case 46
					strテーブル名 = "TM_面取り寸法"
				Case 47
					strテーブル名 = "TM_溶接"
				Case 48
					strテーブル名 = "TM_流水路"
				Case 49
					strテーブル名 = "TS_材質"
				Case Else
					strテーブル名 = "TS_図形種類"
			End Select

			' Each check opens a fresh connection and rereads the whole schema.
			blnFind = テーブル存在確認(strテーブル名)

			If blnFind = False Then
				Exit For
			End If
		Next

		テーブル確認 = blnFind

	End Function

	''' <summary>
	''' Returns True if a base table with exactly this name exists. A connection or schema failure
	''' shows a message and ends the program, so dtSchema is never used unfilled.
	''' </summary>
	Public Function テーブル存在確認(ByVal strテーブル名 As String) As Boolean

		Dim dtSchema As DataTable = Nothing

		Dim blnFLG As Boolean
		Dim oleDcn As New OleDbConnection()
		Dim drテーブル As DataRow

		Try
			oleDcn.ConnectionString = gstr接続文字列
			oleDcn.Open()
			' The restriction array is catalog, schema, table name and table type. Only "TABLE" is
			' given, so views and system tables are excluded.
			dtSchema = oleDcn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
			oleDcn.Close()
		Catch ex As Exception
			If Not oleDcn Is Nothing Then
				oleDcn.Close()
			End If
			Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
			End
		End Try

		blnFLG = False
		For Each drテーブル In dtSchema.Rows
			' Column 2 of the OLE DB Tables schema rowset is TABLE_NAME.
			If drテーブル(2) = strテーブル名 Then
				blnFLG = True
				Exit For
			End If
		Next

		テーブル存在確認 = blnFLG

	End Function

	''' <summary>
	''' Loads every row of the table just to read its column list, so cost grows with the row count.
	''' There is no Catch, so errors propagate to the caller after Finally disposes the objects.
	''' </summary>
	Public Function フィールド存在確認(ByVal strテーブル名 As String, ByVal strフィールド名 As String) As Boolean

		Dim oleDad As OleDbDataAdapter

		Dim blnFLG As Boolean
		Dim oleDcn As New OleDbConnection()
		Dim i As Integer
		Dim oleDs As New DataSet()
		Dim oleDv As New DataView()

		Try
			oleDcn.ConnectionString = gstr接続文字列
			' The table name is concatenated unquoted into the SQL, so it must be a bare table
			' name.
			oleDad = New OleDbDataAdapter("SELECT * FROM " & strテーブル名, oleDcn)
			oleDad.Fill(oleDs, strテーブル名)
			oleDv.Table = oleDs.Tables(strテーブル名)

			blnFLG = False

			For i = 0 To oleDv.Table.Columns.Count - 1
				' Matches on Caption, which for a filled DataTable defaults to the column name.
				If oleDv.Table.Columns(i).Caption = strフィールド名 Then
					blnFLG = True
					Exit For
				End If
			Next i
		Finally
			oleDs.Dispose()
			oleDcn.Dispose()
		End Try

		フィールド存在確認 = blnFLG

	End Function

	''' <summary>
	''' Runs five repair passes in order: delete related rows missing from TM_図形, delete child rows
	''' whose parent table lacks the figure, delete TM_図形 rows with no parent-table row, zero
	''' dangling references in TM_ロール, and zero them in TM_注記.
	''' </summary>
	Public Sub メンテナンス()

		Dim oleDad図形 As OleDbDataAdapter
		Dim oleDad付属 As OleDbDataAdapter

		Dim fl更新 As Boolean
		Dim bytPhase As Byte
		Dim bytNO As Byte

		Dim oleCmb As OleDbCommandBuilder
		Dim oleCmd As OleDbCommand
		Dim oleDcn As New OleDbConnection()

		Dim intUPD As Integer

		Dim oleDs図形 As New DataSet()
		Dim oleDs付属 As New DataSet()
		Dim strTBL名 As String
		Dim strTBL名2 As String
		Dim oleDv図形 As New DataView()
		Dim oleDv付属 As New DataView()

		' The builder is attached to oleDad付属 before each Update so it can generate the UPDATE
		' command from that adapter's SELECT.
		oleCmb = New OleDbCommandBuilder()

		Try
			oleDcn.ConnectionString = gstr接続文字列

			'-------------------------------------------------------------------------------
			' TM_図形に無くて関連TBLに存在する図形を探す start 2006/9/1
			'-------------------------------------------------------------------------------
			oleDad図形 = New OleDbDataAdapter("SELECT * FROM TM_図形;", oleDcn)
			' TM_図形 is loaded once and filtered in memory for every table of the first pass.
			oleDad図形.Fill(oleDs図形, "TM_図形")
			oleDv図形.Table = oleDs図形.Tables("TM_図形")

			' Maps each phase to a related table and the 種類 code it belongs to: 1 for axis tables,
			' 2 for flange, 3 for roll, 4 for notes, 5 for the precision table and 6 for the
			' drawing frame.
			For bytPhase = 1 To 19
				Select Case bytPhase
					Case 1, 2, 3, 4, 5, 6, 7
						Select Case bytPhase
							Case 1
								strTBL名 = "TM_軸"
							Case 2
								strTBL名 = "TM_軸径"
							Case 3
								strTBL名 = "TM_軸穴"
							Case 4
								strTBL名 = "TM_軸スナップ"
							Case 5
								strTBL名 = "TM_軸ナット下ネジ"
							Case 6
								strTBL名 = "TM_軸キー"
							Case Else
								strTBL名 = "TM_軸Dカット"
						End Select
						bytNO = 1
					Case 8, 9, 10
						Select Case bytPhase
							Case 8
								strTBL名 = "TM_フランジ"
							Case 9
								strTBL名 = "TM_フランジ穴"
							Case Else
								strTBL名 = "TM_フランジスナップ"
						End Select
						bytNO = 2
					Case 11, 12, 13, 14
						Select Case bytPhase
							Case 11
								strTBL名 = "TM_ロール"
							Case 12
								strTBL名 = "TM_ロール寸法"
							Case 13
								strTBL名 = "TM_ロール穴"
							Case Else
								strTBL名 = "TM_ロールスナップ"
						End Select
						bytNO = 3
					Case 15, 16
						If bytPhase = 15 Then
							strTBL名 = "TM_注記"
						Else
							strTBL名 = "TM_注記その他"
						End If
						bytNO = 4
					Case 17
						strTBL名 = "TM_精度表"
						bytNO = 5
					Case Else
						If bytPhase = 18 Then
							strTBL名 = "TM_図面枠"
						Else
							strTBL名 = "TM_図面枠部品"
						End If
						bytNO = 6
				End Select

				oleDs付属.Clear()
				' GROUP BY yields each positive 図形番号 once, so each orphan number triggers one
				' DELETE. Rows with 0 or less are never touched.
				oleDad付属 = New OleDbDataAdapter("SELECT 図形番号 FROM " & strTBL名 & " WHERE 図形番号 > 0 GROUP BY 図形番号;", oleDcn)
				oleDad付属.Fill(oleDs付属, strTBL名)
				oleDv付属.Table = oleDs付属.Tables(strTBL名)

				If oleDv付属.Count > 0 Then
					For intUPD = 0 To oleDv付属.Count - 1
						' A related number survives only if TM_図形 holds that number with the
						' matching 種類. For example, 7 in TM_フランジ穴 with no TM_図形 row (7, 2) deletes
						' every TM_フランジ穴 row numbered 7.
						oleDv図形.RowFilter = "図形番号 = " & oleDv付属(intUPD)("図形番号") & " AND 種類 = " & bytNO
						If oleDv図形.Count = 0 Then
							' The connection is opened only around each DELETE; Fill opens and
							' closes it on its own.
							oleDcn.Open()
							oleCmd = New OleDbCommand("DELETE * FROM " & strTBL名 & " WHERE 図形番号 = " & oleDv付属(intUPD)("図形番号") & ";", oleDcn)
							oleCmd.ExecuteNonQuery()
							oleDcn.Close()
						End If
					Next intUPD
				End If
			Next bytPhase
			'-------------------------------------------------------------------------------
			' TM_図形に無くて関連TBLに存在する図形を探す end 2006/9/1
			'-------------------------------------------------------------------------------

			'-------------------------------------------------------------------------------
			' 軸Dの関連TBL又は無くて　軸に存在する図形を探す start 2006/9/1
			'-------------------------------------------------------------------------------
			For bytPhase = 1 To 12
				' Second pass: each child table is checked against its parent table (axis, flange,
				' roll, note or frame) rather than against TM_図形.
				Select Case bytPhase
					Case 1, 2, 3, 4, 5, 6
						Select Case bytPhase
							Case 1
								strTBL名 = "TM_軸径"
							Case 2
								strTBL名 = "TM_軸穴"
							Case 3
								strTBL名 = "TM_軸スナップ"
							Case 4
								strTBL名 = "TM_軸ナット下ネジ"
							Case 5
								strTBL名 = "TM_軸キー"
							Case Else
								strTBL名 = "TM_軸Dカット"
						End Select
						strTBL名2 = "TM_軸"
					Case 7, 8
						If bytPhase = 7 Then
							strTBL名 = "TM_フランジ穴"
						Else
							strTBL名 = "TM_フランジスナップ"
						End If
						strTBL名2 = "TM_フランジ"
					Case 9, 10
						If bytPhase = 9 Then
							strTBL名 = "TM_ロール穴"
						Else
							strTBL名 = "TM_ロールスナップ"
						End If
						strTBL名2 = "TM_ロール"
					Case 11
						strTBL名 = "TM_注記その他"
						strTBL名2 = "TM_注記"
					Case Else
						strTBL名 = "TM_図面枠部品"
						strTBL名2 = "TM_図面枠"
				End Select

				oleDs付属.Clear()
				oleDad付属 = New OleDbDataAdapter("SELECT 図形番号 FROM " & strTBL名 & " WHERE 図形番号 > 0 GROUP BY 図形番号;", oleDcn)
				oleDad付属.Fill(oleDs付属, strTBL名)
				oleDv付属.Table = oleDs付属.Tables(strTBL名)
				If oleDv付属.Count > 0 Then
					' The parent table's numbers are loaded only when the child table has rows to
					' check.
					oleDs図形.Clear()
					oleDad図形 = New OleDbDataAdapter("SELECT 図形番号 FROM " & strTBL名2 & " WHERE 図形番号 > 0;", oleDcn)
					oleDad図形.Fill(oleDs図形, strTBL名2)
					oleDv図形.Table = oleDs図形.Tables(strTBL名2)
					For intUPD = 0 To oleDv付属.Count - 1
						oleDv図形.RowFilter = "図形番号 = " & oleDv付属(intUPD)("図形番号")
						If oleDv図形.Count = 0 Then
							oleDcn.Open()
							oleCmd = New OleDbCommand("DELETE * FROM " & strTBL名 & " WHERE 図形番号 = " & oleDv付属(intUPD)("図形番号") & ";", oleDcn)
							oleCmd.ExecuteNonQuery()
							oleDcn.Close()
						End If
					Next intUPD
				End If
			Next bytPhase
			'-------------------------------------------------------------------------------
			' 軸Dの関連TBL又は無くて　軸に存在する図形を探す end 2006/9/1
			'-------------------------------------------------------------------------------

			'-------------------------------------------------------------------------------
			' TM_図形に有って関連TBLに無い図形を探す start 2006/9/1
			'-------------------------------------------------------------------------------
			oleDs付属.Clear()
			' Ordering by 種類 lets the parent table be reloaded only when the 種類 changes. Starting
			' bytNO at 0 forces the first load.
			oleDad付属 = New OleDbDataAdapter("SELECT 図形番号, 種類 FROM TM_図形 ORDER BY 種類;", oleDcn)
			oleDad付属.Fill(oleDs付属, "TM_図形")
			oleDv付属.Table = oleDs付属.Tables("TM_図形")

			If oleDv付属.Count > 0 Then
				bytNO = 0
				For intUPD = 0 To oleDv付属.Count - 1
					If bytNO <> oleDv付属(intUPD)("種類") Then
						bytNO = oleDv付属(intUPD)("種類")

						Select Case bytNO
							Case 1
								strTBL名 = "TM_軸"
							Case 2
								strTBL名 = "TM_フランジ"
							Case 3
								strTBL名 = "TM_ロール"
							Case 4
								strTBL名 = "TM_注記"
							Case 5
								strTBL名 = "TM_精度表"
							' Any 種類 other than 1 to 5 is checked against TM_図面枠.
							Case Else
								strTBL名 = "TM_図面枠"
						End Select

						oleDs図形.Clear()
						oleDad図形 = New OleDbDataAdapter("SELECT 図形番号 FROM " & strTBL名 & ";", oleDcn)
						oleDad図形.Fill(oleDs図形, strTBL名)
						oleDv図形.Table = oleDs図形.Tables(strTBL名)
					End If

					'フィルタ適用
					oleDv図形.RowFilter = "図形番号 = " & oleDv付属(intUPD)("図形番号")

					'適用後レコード数
					If oleDv図形.Count = 0 Then
						'該当レコード除去
						oleDcn.Open()
						' Removes the TM_図形 row whose number is absent from its parent table.
						oleCmd = New OleDbCommand("DELETE * FROM TM_図形 WHERE 図形番号 = " & oleDv付属(intUPD)("図形番号") & ";", oleDcn)
						oleCmd.ExecuteNonQuery()
						oleDcn.Close()
					End If
				Next intUPD
			End If
			'-------------------------------------------------------------------------------
			' TM_図形に有って関連TBLに無い図形を探す end 2006/9/1
			'-------------------------------------------------------------------------------

			'-------------------------------------------------------------------------------
			' TM_ロールの左右フランジが存在しない時に図形番号を０にする
			'-------------------------------------------------------------------------------
			oleDs付属.Clear()
			' Roll rows carry flange and axis references, which are checked against TM_図形 with 種類
			' 2 and 1 respectively.
			oleDad付属 = New OleDbDataAdapter("SELECT 図形番号, 左フランジ番号, 右フランジ番号, 左軸番号, 右軸番号 FROM TM_ロール WHERE 図形番号 > 0;", oleDcn)
			oleDad付属.Fill(oleDs付属, "TM_ロール")
			oleDv付属.Table = oleDs付属.Tables("TM_ロール")

			If oleDv付属.Count > 0 Then
				oleDs図形.Clear()
				oleDad図形 = New OleDbDataAdapter("SELECT 図形番号, 種類 FROM TM_図形;", oleDcn)
				oleDad図形.Fill(oleDs図形, "TM_図形")
				oleDv図形.Table = oleDs図形.Tables("TM_図形")
				For intUPD = 0 To oleDv付属.Count - 1
					fl更新 = False
					' Only positive references are checked, and a missing one is set to 0 in the
					' in-memory row.
					If oleDv付属(intUPD)("左フランジ番号") > 0 Then
						oleDv図形.RowFilter = "図形番号 = " & oleDv付属(intUPD)("左フランジ番号") & " AND 種類 = " & 2
						If oleDv図形.Count = 0 Then
							oleDv付属(intUPD)("左フランジ番号") = 0
							fl更新 = True
						End If
					End If

					If oleDv付属(intUPD)("右フランジ番号") > 0 Then
						oleDv図形.RowFilter = "図形番号 = " & oleDv付属(intUPD)("右フランジ番号") & " AND 種類 = " & 2
						If oleDv図形.Count = 0 Then
							oleDv付属(intUPD)("右フランジ番号") = 0
							fl更新 = True
						End If
					End If

					If oleDv付属(intUPD)("左軸番号") > 0 Then
						oleDv図形.RowFilter = "図形番号 = " & oleDv付属(intUPD)("左軸番号") & " AND 種類 = " & 1
						If oleDv図形.Count = 0 Then
							oleDv付属(intUPD)("左軸番号") = 0
							fl更新 = True
						End If
					End If

					If oleDv付属(intUPD)("右軸番号") > 0 Then
						oleDv図形.RowFilter = "図形番号 = " & oleDv付属(intUPD)("右軸番号") & " AND 種類 = " & 1
						If oleDv図形.Count = 0 Then
							oleDv付属(intUPD)("右軸番号") = 0
							fl更新 = True
						End If
					End If

					If fl更新 = True Then
						' Update writes every modified row still pending in the table, so it runs
						' whenever the current row changed.
						oleCmb.DataAdapter = oleDad付属
						oleDad付属.Update(oleDs付属, "TM_ロール")
					End If
				Next intUPD
			End If
			'-------------------------------------------------------------------------------
			' TM_ロールの左右フランジが存在しない時に図形番号を０にする
			'-------------------------------------------------------------------------------

			'-------------------------------------------------------------------------------
			' TM_注記の精度表が存在しない時に図形番号を０にする
			'-------------------------------------------------------------------------------
			oleDs付属.Clear()
			' Only notes that already reference a precision table are loaded.
			oleDad付属 = New OleDbDataAdapter("SELECT 図形番号, 精度表番号 FROM TM_注記 WHERE 図形番号 > 0 AND 精度表番号 > 0;", oleDcn)
			oleDad付属.Fill(oleDs付属, "TM_注記")
			oleDv付属.Table = oleDs付属.Tables("TM_注記")

			If oleDv付属.Count > 0 Then
				oleDs図形.Clear()
				' Only 種類 5 rows are loaded, so the filter below needs just the number.
				oleDad図形 = New OleDbDataAdapter("SELECT 図形番号 FROM TM_図形 WHERE 種類 = " & 5 & ";", oleDcn)
				oleDad図形.Fill(oleDs図形, "TM_図形")
				oleDv図形.Table = oleDs図形.Tables("TM_図形")
				For intUPD = 0 To oleDv付属.Count - 1
					fl更新 = False

					oleDv図形.RowFilter = "図形番号 = " & oleDv付属(intUPD)("精度表番号")
					If oleDv図形.Count = 0 Then
						oleDv付属(intUPD)("精度表番号") = 0
						fl更新 = True
					End If

					If fl更新 = True Then
						oleCmb.DataAdapter = oleDad付属
						oleDad付属.Update(oleDs付属, "TM_注記")
					End If
				Next intUPD
			End If
			'-------------------------------------------------------------------------------
			' TM_注記の精度表が存在しない時に図形番号を０にする
			'-------------------------------------------------------------------------------

		Catch ex As Exception
			' An exception in any pass ends the program after the message, so passes completed
			' earlier stay applied.
			Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
			End
		End Try

	End Sub

	' 関数名：指定された図面・図形に付属するオブジェクトの数をカウント
	' 戻り値：レコード数
	Public Function 付属数カウント(ByVal strテーブル名 As String, ByVal lng図形番号 As Long) As Byte

		' 付属数カウント returns how many rows of the given table carry the figure number.
		Dim oleDad付属 As OleDbDataAdapter
		Dim oleDcn As New OleDbConnection()
		Dim oleDs付属 As New DataSet()
		Dim oleDv付属 As New DataView()

		付属数カウント = 0

		Try
			oleDcn.ConnectionString = gstr接続文字列

			' The number is concatenated as a literal, and the table name is concatenated
			' unquoted.
			oleDad付属 = New OleDbDataAdapter("SELECT * FROM " & strテーブル名 & " WHERE 図形番号 = " & lng図形番号 & ";", oleDcn)
			oleDad付属.Fill(oleDs付属, strテーブル名)
			oleDv付属.Table = oleDs付属.Tables(strテーブル名)

			付属数カウント = CByte(oleDv付属.Count)
		Catch ex As Exception
			' CByte throws for more than 255 rows. That exception, like a query error, lands here
			' and ends the program.
			Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
			End
		End Try

	End Function

End Module

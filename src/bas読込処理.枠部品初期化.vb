' Rebuilds the frame-part master table TM_枠部品 and its remarks table TM_枠部品備考 from values written
' directly in the code, using the global connection string gstr接続文字列. Both tables are first
' emptied with direct DELETE commands on an opened connection. They are then refilled through one
' DataSet, one DataView and one OleDbCommandBuilder, which are re-pointed from the parts table to
' the remarks table. The first pass adds 35 parts numbered 1 to 35; the second pass walks the same
' numbers and adds each part's material or size remarks, linked back through 枠部品番号. Rows reach the
' database only when Update is called, so the order delete, fill, add, EndEdit, update must be
' kept, and any exception shows a critical message and ends the application.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Partial Module bas読込処理
	
	'********************************************************************************
	'機能　　：枠部品テーブルの設定を行う。
	'       　データベースに接続されていることが前提条件である
	'引数　　：なし
	'戻り値　：なし
	'備考　　：テーブル変更時、追加・削除時は要修正！！
	'********************************************************************************
	Public Sub 枠部品初期化()
		' Opened explicitly only for the two DELETE commands; after that, Fill and Update open the
		' closed connection themselves and close it again when they finish.
		Dim con As OleDbConnection
		Dim adp As OleDbDataAdapter
		Dim bld As OleDbCommandBuilder
		Dim cmd As OleDbCommand
		' Holds both tables side by side: TM_枠部品 is filled first, and TM_枠部品備考 is later added to
		' the same DataSet under its own table name.
		Dim ds As DataSet
		' One view serves both passes; rows are created through dv.AddNew, so whichever table
		' dv.Table points at receives them.
		Dim dv As DataView
		Dim drv As DataRowView
		' Loop counter of the remarks pass, also written as 枠部品番号; as a Byte it covers the loop
		' range 0 to 35, and it reaches 36 when the loop ends.
		Dim dat As Byte
		' 順番 counter. In the parts pass it runs from 1 upward across all parts; in the remarks
		' pass it is reset to 1 for each part, so every part's remarks are ordered from 1.
		Dim flg As Byte
		' 通し番号 counter for remarks; it is set to 1 once and never reset, so it numbers the remarks
		' of all parts in one continuous sequence.
		Dim flg1 As Integer
		
		con = New OleDbConnection
		ds = New DataSet
		dv = New DataView
		' Created without an adapter; it is attached to an adapter before that adapter's first
		' Update so the adapter can get an INSERT command derived from its SELECT.
		bld = New OleDbCommandBuilder
		Try
			'データベース接続
			con.ConnectionString = gstr接続文字列
			' Must be open before the DELETE commands, because they run through OleDbCommand on
			' this connection rather than through an adapter.
			con.Open()

			'テーブル内容クリア処理
			cmd = New OleDbCommand("DELETE * FROM [TM_枠部品];", con)
			' Clearing the table first makes the part rows after a successful run exactly the 35
			' rows written below; the bracketed name and DELETE * form follow Access SQL syntax.
			cmd.ExecuteNonQuery()
			' The remarks table is emptied as well, because every remark is rebuilt below with
			' 通し番号 starting again at 1.
			cmd = New OleDbCommand("DELETE * FROM [TM_枠部品備考];", con)
			cmd.ExecuteNonQuery()
			' Closed here because the adapters below handle the connection on their own for each
			' Fill and Update.
			con.Close()


			' The first part gets 順番 1; since flg rises by one per part and 番号 is written 1, 2, 3
			' and so on, 順番 equals 番号 for every part row.
			flg = 1 '順番
			' After the DELETE this SELECT returns no rows, so Fill only builds the table's
			' columns in ds; the same SELECT is what the command builder derives its INSERT from.
			adp = New OleDbDataAdapter("SELECT * FROM TM_枠部品;", con)
			adp.Fill(ds, "TM_枠部品")
			' Binding the view to the freshly filled table makes each dv.AddNew below create a row
			' of TM_枠部品.
			dv.Table = ds.Tables("TM_枠部品")

			'ゴム巻
			drv = dv.AddNew
			' 番号 is the value the remarks pass writes into 枠部品番号 for this part's remarks, and the
			' matching Case value there must be the same, here 1 for ゴム巻.
			drv("番号") = 1
			drv("順番") = flg
			drv("品名") = "ゴム巻"
			' EndEdit commits the new row from the view into the table; until then the row is not
			' part of the table and Update would not send it.
			drv.EndEdit()
			' Advanced after each part so the next part gets the next 順番; after part 35 flg is 36,
			' well inside the Byte range.
			flg = flg + 1

			'パイプ
			drv = dv.AddNew
			drv("番号") = 2
			drv("順番") = flg
			drv("品名") = "パイプ"
			drv.EndEdit()
			flg = flg + 1

			'外筒
			drv = dv.AddNew
			drv("番号") = 3
			drv("順番") = flg
			drv("品名") = "外筒"
			drv.EndEdit()
			flg = flg + 1

			'内筒
			drv = dv.AddNew
			drv("番号") = 4
			drv("順番") = flg
			drv("品名") = "内筒"
			drv.EndEdit()
			flg = flg + 1

			'インナーパイプ
			drv = dv.AddNew
			drv("番号") = 5
			drv("順番") = flg
			drv("品名") = "インナーパイプ"
			drv.EndEdit()
			flg = flg + 1

			'フランジ
			drv = dv.AddNew
			drv("番号") = 6
			drv("順番") = flg
			drv("品名") = "フランジ"
			drv.EndEdit()
			flg = flg + 1

			'ハウジング
			drv = dv.AddNew
			drv("番号") = 7
			drv("順番") = flg
			drv("品名") = "ハウジング"
			drv.EndEdit()
			flg = flg + 1

			'ボス
			drv = dv.AddNew
			drv("番号") = 8
			drv("順番") = flg
			drv("品名") = "ボス"
			drv.EndEdit()
			flg = flg + 1

			'軸
			drv = dv.AddNew
			drv("番号") = 9
			drv("順番") = flg
			drv("品名") = "軸"
			drv.EndEdit()
			flg = flg + 1

			'側板
			drv = dv.AddNew
			drv("番号") = 10
			drv("順番") = flg
			drv("品名") = "側板"
			drv.EndEdit()
			flg = flg + 1

			' Attaches the builder before the first Update so the adapter has an INSERT command;
			' the later assignments of the same adapter change nothing.
			bld.DataAdapter = adp
			' Sends the ten rows added so far (番号 1 to 10) as inserts; Update then marks them
			' unchanged, so the next Update sends only rows added after this point.
			adp.Update(ds, "TM_枠部品")

			'支え板
			drv = dv.AddNew
			drv("番号") = 11
			drv("順番") = flg
			drv("品名") = "支え板"
			drv.EndEdit()
			flg = flg + 1

			'化粧板
			drv = dv.AddNew
			drv("番号") = 12
			drv("順番") = flg
			drv("品名") = "化粧板"
			drv.EndEdit()
			flg = flg + 1

			'スパイラルフィン
			drv = dv.AddNew
			drv("番号") = 13
			drv("順番") = flg
			drv("品名") = "スパイラルフィン"
			drv.EndEdit()
			flg = flg + 1

			'仕切板
			drv = dv.AddNew
			drv("番号") = 14
			drv("順番") = flg
			drv("品名") = "仕切板"
			drv.EndEdit()
			flg = flg + 1

			'スリーブ
			drv = dv.AddNew
			drv("番号") = 15
			drv("順番") = flg
			drv("品名") = "スリーブ"
			drv.EndEdit()
			flg = flg + 1

			'スペーサー
			drv = dv.AddNew
			drv("番号") = 16
			drv("順番") = flg
			drv("品名") = "スペーサー"
			drv.EndEdit()
			flg = flg + 1

			'シャフト
			drv = dv.AddNew
			drv("番号") = 17
			drv("順番") = flg
			drv("品名") = "シャフト"
			drv.EndEdit()
			flg = flg + 1

			'ベアリング
			drv = dv.AddNew
			drv("番号") = 18
			drv("順番") = flg
			drv("品名") = "ベアリング"
			drv.EndEdit()
			flg = flg + 1

			'スナップリング
			drv = dv.AddNew
			drv("番号") = 19
			drv("順番") = flg
			drv("品名") = "スナップリング"
			drv.EndEdit()
			flg = flg + 1

			'アダプタナット
			drv = dv.AddNew
			drv("番号") = 20
			drv("順番") = flg
			drv("品名") = "アダプタナット"
			drv.EndEdit()
			flg = flg + 1

			bld.DataAdapter = adp
			' Inserts parts 11 to 20 only, because parts 1 to 10 were already accepted by the
			' previous Update.
			adp.Update(ds, "TM_枠部品")

			'アダプタワッシャ
			drv = dv.AddNew
			drv("番号") = 21
			drv("順番") = flg
			drv("品名") = "アダプタワッシャ"
			drv.EndEdit()
			flg = flg + 1

			'パッキン
			drv = dv.AddNew
			drv("番号") = 22
			drv("順番") = flg
			drv("品名") = "パッキン"
			drv.EndEdit()
			flg = flg + 1

			'Oリング
			drv = dv.AddNew
			drv("番号") = 23
			drv("順番") = flg
			drv("品名") = "Oリング"
			drv.EndEdit()
			flg = flg + 1

			'平行キー
			drv = dv.AddNew
			drv("番号") = 24
			drv("順番") = flg
			drv("品名") = "平行キー"
			drv.EndEdit()
			flg = flg + 1

			'CSボルト
			drv = dv.AddNew
			drv("番号") = 25
			drv("順番") = flg
			drv("品名") = "CSボルト"
			drv.EndEdit()
			flg = flg + 1

			'六角ボルト
			drv = dv.AddNew
			drv("番号") = 26
			drv("順番") = flg
			drv("品名") = "六角ボルト"
			drv.EndEdit()
			flg = flg + 1

			'皿ビス
			drv = dv.AddNew
			drv("番号") = 27
			drv("順番") = flg
			drv("品名") = "皿ビス"
			drv.EndEdit()
			flg = flg + 1

			'ホロセット
			drv = dv.AddNew
			drv("番号") = 28
			drv("順番") = flg
			drv("品名") = "ホロセット"
			drv.EndEdit()
			flg = flg + 1

			'テーパプラグ浮き
			drv = dv.AddNew
			drv("番号") = 29
			drv("順番") = flg
			drv("品名") = "テーパプラグ浮き"
			drv.EndEdit()
			flg = flg + 1

			'テーパプラグ沈み
			drv = dv.AddNew
			drv("番号") = 30
			drv("順番") = flg
			drv("品名") = "テーパプラグ沈み"
			drv.EndEdit()
			flg = flg + 1

			bld.DataAdapter = adp
			' Inserts parts 21 to 30.
			adp.Update(ds, "TM_枠部品")

			'スプリングワッシャ
			drv = dv.AddNew
			drv("番号") = 31
			drv("順番") = flg
			drv("品名") = "スプリングワッシャ"
			drv.EndEdit()
			flg = flg + 1

			'平ワッシャ
			drv = dv.AddNew
			drv("番号") = 32
			drv("順番") = flg
			drv("品名") = "平ワッシャ"
			drv.EndEdit()
			flg = flg + 1

			'ヘリサート
			drv = dv.AddNew
			drv("番号") = 33
			drv("順番") = flg
			drv("品名") = "ヘリサート"
			drv.EndEdit()
			flg = flg + 1

			'テーパピン
			drv = dv.AddNew
			drv("番号") = 34
			drv("順番") = flg
			drv("品名") = "テーパピン"
			drv.EndEdit()
			flg = flg + 1

			'ロールピン
			drv = dv.AddNew
			drv("番号") = 35
			drv("順番") = flg
			drv("品名") = "ロールピン"
			drv.EndEdit()
			flg = flg + 1

			bld.DataAdapter = adp
			' Final batch, parts 31 to 35; all 35 part rows are now in the database and stay there
			' even if the remarks pass fails.
			adp.Update(ds, "TM_枠部品")

			'枠部品備考
			'材質
			flg1 = 1 '通し番号
			' A new adapter for the remarks table replaces the parts adapter in adp; after the
			' DELETE its SELECT again returns no rows and only supplies the column layout.
			adp = New OleDbDataAdapter("SELECT * FROM TM_枠部品備考;", con)
			' Adds TM_枠部品備考 as a second table in the same DataSet; TM_枠部品 stays in ds but is not
			' touched again.
			adp.Fill(ds, "TM_枠部品備考")
			' Re-pointing the shared view means every dv.AddNew in the loop now creates a remark
			' row instead of a part row.
			dv.Table = ds.Tables("TM_枠部品備考")
			' Walks the part numbers written above; 0 is included but matches no Case, so that
			' iteration adds nothing and its Update has nothing to send.
			For dat = 0 To 35
				' Restarting at 1 for each part makes 順番 the position of a remark within its part,
				' e.g. the third remark of any part has 順番 3.
				flg = 1 '順番
				' Each Case holds the remarks of the part whose 番号 equals dat; parts sharing one
				' list are grouped in one Case, and each of them still gets its own rows with its
				' own 通し番号.
				Select Case dat
					Case 1 'ゴム巻
						drv = dv.AddNew
						' For ゴム巻 the 17 remarks get 通し番号 1 to 17, so flg1 is 18 when part 2
						' starts.
						drv("通し番号") = flg1
						' Links the remark to the part row whose 番号 equals dat.
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "#SW95"
						drv.EndEdit()
						' Both counters advance after every remark: flg1 across the whole table,
						' flg only within the current part.
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "ECクリーナーピンク"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "EC270"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "N970"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "NBR20～30°"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "クリーナーグリーン"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "シリコン赤40°"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "ダイナ白70"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "タイタン黒95°"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "ネオパロン黒70°±5°"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "バイトン黒70°"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "白970"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "黄ESP25"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "黒370"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "赤H960"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "導電性NBR(黒)70°"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "超高分子ポリエチレン"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						'パイプ/外筒/内筒/インナーパイプ
					Case 2, 3, 4, 5
						' Parts 2 to 5 each add the same 17 remarks: starting with flg1 at 18,
						' part 2 takes 通し番号 18 to 34, part 3 35 to 51, part 4 52 to 68 and part 5
						' 69 to 85.
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "A2017"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "A5052"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "A5052TDH34"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "A5052H112"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "A6063T1 リム式"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "CFRP E≒20tf"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SS400巻パイプ"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SS400巻パイプ 焼鈍材"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "STKM13A"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "STKM13A-AR"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "STKM13A-SR"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "STPG-SH"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SUJ2-NR"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SUS3004TPS"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SUS304TPS"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SUS304TKA"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SUS420J2"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						'フランジ,ハウジング,ボス,軸
					Case 6, 7, 8, 9
						' Parts 6 to 9 share a list of 16 remarks, with one extra entry inserted
						' for part 8 and one for part 9, so those two parts get 17 rows; part 6
						' takes 通し番号 86 to 101.
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "A2017T4"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "A5056"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "A6061"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "A7075T1"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						' Only part 8 gets BC-6, as 順番 5; its later remarks shift up by one, e.g.
						' S25C becomes 順番 6 instead of 5.
						If dat = 8 Then
							drv = dv.AddNew
							drv("通し番号") = flg1
							drv("枠部品番号") = dat
							drv("順番") = flg
							drv("備考") = "BC-6"
							drv.EndEdit()
							flg1 = flg1 + 1
							flg = flg + 1
						End If

						' From here the list is shared again by all four parts; for parts 6 and 7
						' S25C is 順番 5.
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "S25C"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "S25C-NR"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "S35C"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "S45C"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "S45C-NR"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SCM435-NR"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SCM440-NR"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SDK-11 真空焼入"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SS400"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						' Only part 9 gets SS41-D 黒染, directly after SS400: for part 9 SS400 is 順番
						' 13, SS41-D 黒染 is 14 and SUS303 moves to 15.
						If dat = 9 Then
							drv = dv.AddNew
							drv("通し番号") = flg1
							drv("枠部品番号") = dat
							drv("順番") = flg
							drv("備考") = "SS41-D 黒染"
							drv.EndEdit()
							flg1 = flg1 + 1
							flg = flg + 1
						End If

						' The last three remarks end the list at 順番 16 for parts 6 and 7 and at 順番
						' 17 for parts 8 and 9.
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SUS303"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SUS304"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SUS440C"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						'側板,支え板
					Case 10, 11
						' Parts 10 and 11 each get the same six remarks, 順番 1 to 6.
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "A2017"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "BSBM"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "S25C"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SS400"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SUS303"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SUS304"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

					' Six remarks for part 12; SUS304 and SUS304 2B are separate entries at 順番 5
					' and 6.
					Case 12 '化粧板
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "A2017"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "A5052TD"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "PVC"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SUS303"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SUS304"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SUS304 2B"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

					' Two remarks for part 13, 順番 1 and 2.
					Case 13 'スパイラルフィン
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SS400"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SUS304"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

					' Two remarks for part 14; SS400 and SS400フラットバー are separate entries.
					Case 14 '仕切板
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SS400"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SS400フラットバー"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						'スリーブ,スペーサー
					Case 15, 16
						' Parts 15 and 16 share eleven remarks, so each adds 11 rows and advances
						' flg1 by 11.
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "BC6"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "S25C"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "S25C-NR"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "S45C"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "S45C-NR"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "S45C 黒染"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SDK-11 真空焼入"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SS400"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SUJ2-NR"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SUS303"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SUS304"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

					' The part row written with 番号 17 is シャフト; it gets three remarks.
					Case 17
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SS41-D 黒染"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SUS304"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "SUS316"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

					' 番号 18 is ベアリング; two remarks.
					Case 18
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "6001ZZ-C3"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "6203"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

					' 番号 19 is スナップリング; four remarks, each size in a plain and a SUS製 entry.
					Case 19
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "穴用呼28"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "穴用呼28 SUS製"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "軸用呼28"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "軸用呼28 SUS製"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

					' 番号 20 is アダプタナット; two remarks.
					Case 20
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "AN10"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "AN10 SUS製"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

					' 番号 21 is アダプタワッシャ; two remarks.
					Case 21
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "AW10"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "AW10 SUS製"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

					' 番号 22 is パッキン; two remarks.
					Case 22
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "バイトン"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "バルカー6500"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

					' 番号 23 is Oリング; three remarks.
					Case 23
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "G55 バイトン"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "P65 NBR"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "S34"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

					' 番号 24 is 平行キー; it is the only part here with a single remark, 順番 1.
					Case 24
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "12×8×60 両丸 新JIS"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						'CSボルト,六角ボルト,皿ビス,ホロセット,
					Case 25, 26, 27, 28
						' Parts 25 to 28 all start with the same two size remarks, 順番 1 and 2.
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "M6×30"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "M6×30 SUS製"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						' Parts 25, 26 and 27 get a third remark, M6×30 SCM製, at 順番 3; part 28
						' stops at two rows.
						If dat <> 28 Then
							drv = dv.AddNew
							drv("通し番号") = flg1
							drv("枠部品番号") = dat
							drv("順番") = flg
							drv("備考") = "M6×30 SCM製"
							drv.EndEdit()
							flg1 = flg1 + 1
							flg = flg + 1
						End If

						'テーパプラグ浮きテーパプラグ沈み
					Case 29, 30
						' Both taper plug parts get the same four remarks, 順番 1 to 4.
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "R3/8"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "R3/8 SUS製"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "R1 1/2"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "R1 1/2 SUS製"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						'スプリングワッシャ,平ワッシャ,
					Case 31, 32
						' Both washer parts get M6 and M6 SUS製, 順番 1 and 2.
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "M6"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "M6 SUS製"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

					' Two thread sizes for part 33.
					Case 33 'ヘリサート
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "M6×2D"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "M10×2.5D"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

					' Single remark for part 34.
					Case 34 'テーパピン
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "φ12×40"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

					' Single remark for part 35, the last part; after it flg1 holds one more than
					' the total number of remarks.
					Case 35 'ロールピン
						drv = dv.AddNew
						drv("通し番号") = flg1
						drv("枠部品番号") = dat
						drv("順番") = flg
						drv("備考") = "φ6×60"
						drv.EndEdit()
						flg1 = flg1 + 1
						flg = flg + 1

				End Select

				' This assignment moves the builder from the parts adapter to the new remarks
				' adapter, which otherwise has no INSERT command and could not send added rows;
				' repeating it each iteration has no further effect.
				bld.DataAdapter = adp
				' Writes the current part's remarks after each part, so at most one part's rows
				' are pending at a time; remarks already sent stay in the database if a later part
				' fails.
				adp.Update(ds, "TM_枠部品備考")
			Next dat

		Catch ex As Exception
			' Any failure in either pass lands here, including a DELETE, Fill or Update error; the
			' user sees only this fixed message, and End then terminates the whole application
			' instead of returning to the caller.
			Result = MsgBox("枠部品テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
			End
		End Try
	End Sub
End Module

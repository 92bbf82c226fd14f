Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module bas更新処理

    '=========================================================
    'バージョンアップ処理 (ver1.6.4 → ver1.6.5)
    '機能      :バージョンアップに伴なうデータベースの構造変更
    '返り値    :成否(True/False)
    '=========================================================
    Private Function バージョンアップ1_6_5() As Boolean

        ' Runs every step of the upgrade to the new schema in one pass, on one connection. It
        ' returns True only when every step succeeds. Any exception ends the whole application in
        ' the Catch block, so a failed upgrade never returns False to the caller. Most steps first
        ' check whether their table or column already exists, so a later run skips work that is
        ' already done. The UPDATE steps that set initial values have no such check and run every
        ' time.
        Dim cn As New System.Data.OleDb.OleDbConnection 'コネクションオブジェクト
        ' cm is replaced by a fresh command for every statement, always bound to cn. None of these
        ' commands is given a transaction, so each statement stands on its own.
        Dim cm As System.Data.OleDb.OleDbCommand 'コマンドオブジェクト
        ' ds is the read side of the copy steps. Each source table is filled into it through da
        ' and viewed through dv2. Tables pile up in it over the whole run, because only the D-cut
        ' step clears it, and that clear removes rows but keeps the tables.
        Dim ds As New DataSet
        ' dv is the view over the table being written. It is pointed at a new table in ds2 for
        ' each step, and the renumbering and TM_キー steps also edit existing rows through it.
        Dim dv As New DataView
        ' da only fills ds and never updates anything, so the command builder is never attached to
        ' it.
        Dim da As System.Data.OleDb.OleDbDataAdapter
        ' dv2 views the source table held in ds. Its rows are read by position, from 0 to Count -
        ' 1.
        Dim dv2 As New DataView
        ' da2 is the adapter for the table being written. Each step replaces it with a new adapter
        ' whose SELECT names the target table, and cb is pointed at it again before every Update.
        Dim da2 As System.Data.OleDb.OleDbDataAdapter
        ' ds2 holds the target tables. Tables filled into it stay for the whole run, so each step
        ' fills its own table by name and always passes that same name to Update.
        Dim ds2 As New DataSet
        ' dr is reused for different kinds of row: a new row from dv.AddNew in the copy steps, an
        ' existing row in the renumbering and TM_キー steps, and the source row in the
        ' roll-dimension copy.
        Dim dr As DataRowView
        ' dr2 is used only in the roll-dimension copy. There it holds the new TM_ロール寸法 row, while
        ' dr holds the source TM_ロール row.
        Dim dr2 As DataRowView
        ' lngZuNo holds the 図形番号 of the group being numbered in the two renumbering loops. A
        ' different value on the next row starts a new group.
        Dim lngZuNo As Long
        ' lngTooshi carries the next 通し番号. The D-cut copy counts it up from 1, and the snap copies
        ' take it from 番号検索.
        Dim lngTooshi As Long
        ' bytBangou is the per-figure 番号. As a Byte it holds 0 to 255, the same range as the BYTE
        ' columns it is written to.
        Dim bytBangou As Byte
        ' intRow is shared by every loop in turn. Each For statement sets it again, so no loop
        ' depends on the value the previous loop left behind.
        Dim intRow As Integer
        Dim intCol As Integer
        ' intCount counts the rows changed since the last Update in the renumbering loops. It is
        ' set to 0 at the start of each loop and again after each saved batch.
        Dim intCount As Integer
        ' strSQL holds the longer CREATE TABLE and UPDATE statements before they are handed to a
        ' command. Shorter statements are written inline.
        Dim strSQL As String
        ' One command builder serves every Update in the function. It builds its INSERT and UPDATE
        ' commands from whichever adapter is assigned to its DataAdapter property, so that
        ' property must point at the right adapter before each Update.
        Dim cb As New System.Data.OleDb.OleDbCommandBuilder

        ' The steps run in a fixed order: shaft tables first, then flange and roll tables, then
        ' the compact and backup call. After that come the added roll columns, the TM_キー change,
        ' and finally the drawing-frame, figure-option and note tables.
        Try
            'データベースに接続する
            cn.ConnectionString = gstr接続文字列
            ' Every command and adapter below shares this one connection, apart from the TM_キー
            ' step, which runs while the connection is closed.
            cn.Open()

            '軸のナット下ネジと軸キーの未使用レコードを削除
            cm = New System.Data.OleDb.OleDbCommand("DELETE * FROM TM_軸ナット下ネジ WHERE 使用 = 0;", cn)
            ' Unused rows are deleted before the renumbering steps below, so the new 番号 values
            ' count only the rows that remain.
            cm.ExecuteNonQuery()
            ' TM_軸キー gets the same cleanup as the nut-screw table so that its renumbering further
            ' down sees only the rows that remain. A row whose 使用 is Null does not match 使用 = 0
            ' and is kept.
            cm = New System.Data.OleDb.OleDbCommand("DELETE * FROM TM_軸キー WHERE 使用 = 0;", cn)
            cm.ExecuteNonQuery()

            '軸径の番号の型をバイトに変更
            If フィールド存在確認("TM_軸径", "番号") = True Then
                ' This runs every time the column exists, even when the column is already BYTE.
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_軸径] ALTER COLUMN [番号] BYTE;", cn)
                ' ALTER COLUMN changes the type in place and keeps the rows. The D-cut table below
                ' is different: it is rebuilt by copying its rows out and back.
                cm.ExecuteNonQuery()
            End If

            '軸のDカットテーブルの構造を変更
            If フィールド存在確認("TM_軸Dカット", "通し番号") = False Then
                ' The copy table may already exist if an earlier run stopped partway through. In
                ' that case it is reused instead of being created again.
                If テーブル存在確認("TM_軸Dカット2") = False Then
                    'Dカットテーブルの複製テーブルを作成
                    strSQL = "CREATE TABLE TM_軸Dカット2 (" & _
                                            "[通し番号] LONG CONSTRAINT MyFieldConstraint PRIMARY KEY, " & _
                                            "[図形番号] LONG, " & _
                                            "[番号] BYTE, " & _
                                            "[軸径番号] BYTE, " & _
                                            "[基準方向] BIT, " & _
                                            "[底幅] SINGLE, " & _
                                            "[長さ] SINGLE, " & _
                                            "[片側のみ] BIT);"
                    ' A failure here reaches the Catch before the original D-cut table has been
                    ' touched, so no D-cut data has been removed at this point.
                    cm = New System.Data.OleDb.OleDbCommand(strSQL, cn)
                    cm.ExecuteNonQuery()
                End If

                'Dカットの複製テーブルにレコードコピー
                da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_軸Dカット WHERE 使用 = -1;", cn)
                ' Only rows with 使用 = -1 are read, which is how Access stores True in a BIT
                ' column. Rows with any other 使用 value are not copied, and they are gone once the
                ' original table is dropped below.
                da.Fill(ds, "TM_軸Dカット")
                dv2.Table = ds.Tables("TM_軸Dカット")
                da2 = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_軸Dカット2;", cn)
                ' Reading the copy table also brings in any rows left over from an earlier
                ' interrupted run. The count check inside the loop depends on how many rows this
                ' returns.
                da2.Fill(ds2, "TM_軸Dカット2")
                dv.Table = ds2.Tables("TM_軸Dカット2")
                ' When there are no used D-cut rows, nothing is copied, but the original table is
                ' still dropped and rebuilt empty.
                If dv2.Count > 0 Then
                    ' 通し番号 is handed out as 1, 2, 3 and so on, in the order the rows are read. It
                    ' becomes the primary key of the copy table.
                    lngTooshi = 1
                    For intRow = 0 To dv2.Count - 1
                        ' A row is added only while the copy table holds exactly lngTooshi - 1
                        ' rows. Example: an empty copy table and 3 source rows give counts 0, 1
                        ' and 2, which match lngTooshi 1, 2 and 3, so keys 1 to 3 are added. If
                        ' the copy table already held 3 rows, the count is 3 while lngTooshi stays
                        ' 1, so the check fails on every pass and no row is added.
                        If dv.Count = lngTooshi - 1 Then
                            ' AddNew on the view creates a row for the copy table. The row joins
                            ' the table only when EndEdit runs.
                            dr = dv.AddNew
                            ' Because rows are only added to a copy table whose row count matches,
                            ' an empty copy table receives the keys 1, 2, 3 and so on with no
                            ' duplicates.
                            dr.Item("通し番号") = lngTooshi
                            dr.Item("図形番号") = dv2.Item(intRow).Item("図形番号")
                            ' Every copied D-cut row gets 番号 = 1.
                            dr.Item("番号") = 1
                            dr.Item("軸径番号") = dv2.Item(intRow).Item("軸径番号")
                            dr.Item("基準方向") = dv2.Item(intRow).Item("基準方向")
                            dr.Item("底幅") = dv2.Item(intRow).Item("底幅")
                            dr.Item("長さ") = dv2.Item(intRow).Item("長さ")
                            dr.Item("片側のみ") = dv2.Item(intRow).Item("片側のみ")
                            ' EndEdit commits the new row to the table in the Added state, so the
                            ' next Update sends an INSERT for it.
                            dr.EndEdit()
                            lngTooshi = lngTooshi + 1
                            ' The single command builder is pointed at the adapter that is about
                            ' to be used. This way the INSERT and UPDATE commands it generates
                            ' match that adapter's SELECT.
                            cb.DataAdapter = da2
                            ' Update sends every pending change in that table, which here is the
                            ' one row just added. After the INSERT the row is accepted, so it is
                            ' not sent again on the next pass.
                            da2.Update(ds2, "TM_軸Dカット2")
                        End If
                    Next intRow
                End If

                'Dカットテーブルを一旦、削除
                cm = New System.Data.OleDb.OleDbCommand("DROP TABLE TM_軸Dカット;", cn)
                ' The original table is dropped only after the copy table has been written. From
                ' here until the copy-back below, TM_軸Dカット2 is the only place that holds this
                ' data.
                cm.ExecuteNonQuery()

                'Dカットテーブルを再作成
                strSQL = "CREATE TABLE TM_軸Dカット (" & _
                                        "[通し番号] LONG CONSTRAINT MyFieldConstraint PRIMARY KEY, " & _
                                        "[図形番号] LONG, " & _
                                        "[番号] BYTE, " & _
                                        "[軸径番号] BYTE, " & _
                                        "[基準方向] BIT, " & _
                                        "[底幅] SINGLE, " & _
                                        "[長さ] SINGLE, " & _
                                        "[片側のみ] BIT);"
                ' The recreated table has the same definition as the copy table, with 通し番号 as its
                ' primary key and without 使用.
                cm = New System.Data.OleDb.OleDbCommand(strSQL, cn)
                ' Once this table exists with 通し番号, the guard at the top of the block skips the
                ' whole rebuild on later runs, even if the copy-back below has not finished.
                cm.ExecuteNonQuery()

                ' Clear removes the rows from every table in ds but keeps the tables themselves.
                ' The Fill below then adds TM_軸Dカット2 next to them.
                ds.Clear()
                'Dカットテーブルに複製レコードコピー
                da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_軸Dカット2;", cn)
                ' ds now holds the emptied TM_軸Dカット table and the newly filled TM_軸Dカット2 table.
                ' dv2 is pointed at the second one.
                da.Fill(ds, "TM_軸Dカット2")
                dv2.Table = ds.Tables("TM_軸Dカット2")
                ' This empties the TM_軸Dカット2 table that ds2 held from the first pass. The new
                ' TM_軸Dカット target table is then filled next to it under its own name.
                ds2.Clear()
                ' The target is read so the command builder gets its schema from the SELECT. The
                ' table is newly created and empty at this point.
                da2 = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_軸Dカット;", cn)
                da2.Fill(ds2, "TM_軸Dカット")
                ' dv is pointed at the empty target table, and the AddNew calls below add the
                ' copied rows to it.
                dv.Table = ds2.Tables("TM_軸Dカット")
                If dv2.Count > 0 Then
                    ' Every copy-table row is written back in the order the SELECT returns it,
                    ' with its 通し番号 unchanged.
                    For intRow = 0 To dv2.Count - 1
                        dr = dv.AddNew
                        ' Values are copied by column position, not by name. This relies on
                        ' TM_軸Dカット2 and the recreated TM_軸Dカット having the same columns in the same
                        ' order, as the two CREATE TABLE statements above define them. Changing
                        ' one column list without the other puts values into the wrong fields.
                        For intCol = 0 To dv2.Table.Columns.Count - 1
                            dr.Item(intCol) = dv2.Item(intRow).Item(intCol)
                        Next intCol
                        cb.DataAdapter = da2
                        ' Each row gets its own INSERT. If any row fails, the rows before it are
                        ' already in TM_軸Dカット, while TM_軸Dカット2 still holds all of them.
                        da2.Update(ds2, "TM_軸Dカット")
                    Next intRow
                End If

                '複製テーブルを削除
                cm = New System.Data.OleDb.OleDbCommand("DROP TABLE TM_軸Dカット2;", cn)
                ' The copy table is dropped only after all of its rows have been written back. If
                ' a run stops before this line, the next run finds TM_軸Dカット2 still there and
                ' reuses it.
                cm.ExecuteNonQuery()
            End If
            '軸のナット下ネジテーブルの番号フィールド更新
            da2 = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_軸ナット下ネジ ORDER BY 図形番号, 番号;", cn)
            ' ds2 still holds the tables filled earlier. Update only writes the table it is given
            ' by name, so those other tables are not touched.
            da2.Fill(ds2, "TM_軸ナット下ネジ")
            ' dv now views the nut-screw rows. The grouping below depends on the ORDER BY, because
            ' all rows of one 図形番号 must arrive one after another.
            dv.Table = ds2.Tables("TM_軸ナット下ネジ")
            If dv.Count > 0 Then
                ' 0 stands for "no figure yet", so the first row starts a new group unless its own
                ' 図形番号 is 0.
                lngZuNo = 0
                bytBangou = 1
                intCount = 0
                For intRow = 0 To dv.Count - 1
                    ' With Option Strict Off, the Long is compared with the cell value at run
                    ' time. A Null 図形番号 makes this comparison throw, and the Catch then ends the
                    ' application.
                    If lngZuNo <> dv.Item(intRow).Item("図形番号") Then
                        '図形番号が違う場合
                        lngZuNo = dv.Item(intRow).Item("図形番号")
                        ' Each new group starts again at 1, whatever 番号 its first row stores.
                        ' Example: a figure whose rows hold 2 and 4 ends up with 1 and 2.
                        bytBangou = 1
                    Else
                        ' bytBangou is a Byte. A single 図形番号 with more than 255 rows raises an
                        ' overflow here, and the Catch then ends the application.
                        bytBangou = bytBangou + 1
                    End If
                    ' The rows are read ordered by 図形番号 and then 番号, and the numbering starts
                    ' again at 1 for each new 図形番号. Example: the rows (5,1), (5,3) and (7,2)
                    ' become (5,1), (5,2) and (7,1), so only the second and third rows are changed
                    ' and counted. This closes the gaps left where the earlier DELETE removed rows
                    ' with 使用 = 0.
                    If bytBangou <> dv.Item(intRow).Item("番号") Then
                        '番号更新が必要な場合
                        dr = dv.Item(intRow)
                        ' The row is edited in place through its DataRowView. EndEdit marks it
                        ' Modified, so the UPDATE generated by the builder writes this change.
                        dr.Item("番号") = bytBangou
                        dr.EndEdit()
                        ' Only rows whose value actually changes are counted. A table already
                        ' numbered 1, 2, 3 within each figure causes no writes at all.
                        intCount = intCount + 1
                        ' The counter has to pass 10 before a save happens, so each batch writes
                        ' 11 changed rows. Example: 25 changed rows are saved as 11 + 11, and the
                        ' remaining 3 are written by the check after the loop.
                        If intCount > 10 Then
                            '10レコード更新ごとに保存する
                            cb.DataAdapter = da2
                            ' OleDbCommandBuilder builds the UPDATE from the SELECT on da2. That
                            ' only works when the selected columns include a primary key or a
                            ' unique column. Without one, this Update throws, and the Catch ends
                            ' the application.
                            da2.Update(ds2, "TM_軸ナット下ネジ")
                            ' Update accepts the rows it wrote, so the next batch sends only rows
                            ' changed after this point.
                            intCount = 0
                        End If
                    End If
                Next intRow
                ' Writes the rows left over after the last full batch. When no row needed a new
                ' number, intCount is 0 and nothing is sent to the database.
                If intCount > 0 Then
                    cb.DataAdapter = da2
                    ' Rows saved in earlier batches have already been accepted, so this final
                    ' Update writes only the 1 to 10 rows still pending.
                    da2.Update(ds2, "TM_軸ナット下ネジ")
                End If
            End If
            '軸のキーテーブルの番号フィールド更新
            da2 = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_軸キー ORDER BY 図形番号, 番号;", cn)
            ' This is the same renumbering as for the nut-screw table above, applied to TM_軸キー:
            ' the same ordering, a restart at 1 for each 図形番号, and saves in batches of 11.
            da2.Fill(ds2, "TM_軸キー")
            dv.Table = ds2.Tables("TM_軸キー")
            ' An empty key table skips both the loop and its final save.
            If dv.Count > 0 Then
                lngZuNo = 0
                bytBangou = 1
                intCount = 0
                For intRow = 0 To dv.Count - 1
                    If lngZuNo <> dv.Item(intRow).Item("図形番号") Then
                        '図形番号が違う場合
                        lngZuNo = dv.Item(intRow).Item("図形番号")
                        bytBangou = 1
                    Else
                        ' The Byte limit applies here too. More than 255 key rows for one 図形番号
                        ' raise an overflow, and the Catch ends the application.
                        bytBangou = bytBangou + 1
                    End If
                    ' As with 図形番号 above, comparing with a Null 番号 throws under late binding.
                    If bytBangou <> dv.Item(intRow).Item("番号") Then
                        '番号更新が必要な場合
                        dr = dv.Item(intRow)
                        dr.Item("番号") = bytBangou
                        dr.EndEdit()
                        intCount = intCount + 1
                        ' The batch size is the same as above: the counter has to reach 11 before
                        ' a save.
                        If intCount > 10 Then
                            '10レコード更新ごとに保存する
                            cb.DataAdapter = da2
                            da2.Update(ds2, "TM_軸キー")
                            intCount = 0
                        End If
                    End If
                Next intRow
                If intCount > 0 Then
                    cb.DataAdapter = da2
                    ' Writes the key rows left over after the last full batch.
                    da2.Update(ds2, "TM_軸キー")
                End If
            End If

            'フランジのスナップテーブルの構造を変更
            If テーブル存在確認("TM_フランジスナップ") = False Then
                'スナップテーブルを作成
                strSQL = "CREATE TABLE TM_フランジスナップ (" & _
                                       "[通し番号] LONG CONSTRAINT MyFieldConstraint PRIMARY KEY, " & _
                                       "[図形番号] LONG, " & _
                                       "[番号] BYTE, " & _
                                       "[基準位置] BYTE, " & _
                                       "[基準方向] BIT, " & _
                                       "[距離] SINGLE, " & _
                                       "[距離_公差] BYTE, " & _
                                       "[距離_上数値] SINGLE, " & _
                                       "[距離_下数値] SINGLE, " & _
                                       "[スナップリング使用] BIT, " & _
                                       "[ベアリング使用] BIT);"
                cm = New System.Data.OleDb.OleDbCommand(strSQL, cn)
                ' The flange snap table is created empty. The block below fills it from the flange
                ' rows.
                cm.ExecuteNonQuery()
            End If
            ' The flange snap data is moved only while TM_フランジ still has スナップ使用. The columns are
            ' dropped at the end of this block, so the move happens once.
            If フィールド存在確認("TM_フランジ", "スナップ使用") = True Then
                'フランジのレコードから[スナップ使用] = -1のレコードを抽出
                da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_フランジ WHERE スナップ使用 = -1;", cn)
                ' Only flanges with スナップ使用 = -1 (True) are read. Other flanges get no snap row,
                ' and their snap values are lost when the columns are dropped below.
                da.Fill(ds, "TM_フランジ")
                dv2.Table = ds.Tables("TM_フランジ")
                '対応するレコードをスナップテーブルにコピー
                da2 = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_フランジスナップ;", cn)
                ' Reading the existing snap rows lets the filter below see them. Rows added in
                ' this loop go into the same table, so the filter sees those as well.
                da2.Fill(ds2, "TM_フランジスナップ")
                dv.Table = ds2.Tables("TM_フランジスナップ")
                If dv2.Count > 0 Then
                    For intRow = 0 To dv2.Count - 1
                        ' The filter looks for snap rows that already exist for this 図形番号. A
                        ' figure that already has one is skipped, so running this again does not
                        ' create duplicates.
                        dv.RowFilter = "図形番号 = " & dv2.Item(intRow).Item("図形番号")
                        ' A count above 0 means this 図形番号 already has a snap row, and the flange
                        ' is skipped.
                        If dv.Count = 0 Then
                            ' The returned value becomes 通し番号, which is the primary key. It
                            ' therefore has to be a value the table does not contain yet, or the
                            ' Update below fails.
                            lngTooshi = 番号検索("TM_フランジスナップ", "通し番号")
                            dr = dv.AddNew
                            ' The number from 番号検索 is stored unchanged as the row's key.
                            dr.Item("通し番号") = lngTooshi
                            dr.Item("図形番号") = dv2.Item(intRow).Item("図形番号")
                            ' Each flange gets a single snap row, so 番号 is always 1 here.
                            dr.Item("番号") = 1
                            ' Each flange column with the スナップ prefix maps to the snap column of
                            ' the same name without the prefix. スナップリング使用 and ベアリング使用 keep their
                            ' names.
                            dr.Item("基準位置") = dv2.Item(intRow).Item("スナップ基準位置")
                            dr.Item("基準方向") = dv2.Item(intRow).Item("スナップ基準方向")
                            dr.Item("距離") = dv2.Item(intRow).Item("スナップ距離")
                            dr.Item("距離_公差") = dv2.Item(intRow).Item("スナップ距離_公差")
                            dr.Item("距離_上数値") = dv2.Item(intRow).Item("スナップ距離_上数値")
                            dr.Item("距離_下数値") = dv2.Item(intRow).Item("スナップ距離_下数値")
                            dr.Item("スナップリング使用") = dv2.Item(intRow).Item("スナップリング使用")
                            dr.Item("ベアリング使用") = dv2.Item(intRow).Item("ベアリング使用")
                            ' Once EndEdit commits the row, the filtered view counts it. A second
                            ' flange row with the same 図形番号 would then be skipped.
                            dr.EndEdit()
                            cb.DataAdapter = da2
                            ' Each row is saved before the next flange is read, so rows written
                            ' before a failure stay in TM_フランジスナップ.
                            da2.Update(ds2, "TM_フランジスナップ")
                        End If
                    Next intRow
                End If
                'フランジのスナップ関連フィールドを削除
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] DROP COLUMN [スナップ使用];", cn)
                ' Each column is dropped by its own statement. The first one removes スナップ使用, the
                ' column the guard above checks. If a later drop fails, a rerun skips this whole
                ' block, and the remaining snap columns stay in TM_フランジ.
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] DROP COLUMN [スナップ基準位置];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] DROP COLUMN [スナップ基準方向];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] DROP COLUMN [スナップ距離];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] DROP COLUMN [スナップ距離_公差];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] DROP COLUMN [スナップ距離_上数値];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] DROP COLUMN [スナップ距離_下数値];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] DROP COLUMN [スナップリング使用];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] DROP COLUMN [ベアリング使用];", cn)
                ' After this last drop, none of the nine snap columns is left in TM_フランジ.
                cm.ExecuteNonQuery()
            End If
            'フランジの穴テーブルの番号フィールド更新
            If フィールド存在確認("TM_フランジ穴", "番号") = True Then
                ' As with TM_軸径, this changes the column type in place on every run for as long as
                ' the column exists.
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ穴] ALTER COLUMN [番号] BYTE;", cn)
                cm.ExecuteNonQuery()
            End If
            'フランジの鍔右関連フィールド追加
            If フィールド存在確認("TM_フランジ", "鍔右外角処理") = False Then
                ' Each of the four columns is added only when it is missing, so these additions
                ' can run on every call without failing on a column that already exists.
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ADD COLUMN [鍔右外角処理] BYTE;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "鍔右外角の大きさ") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ADD COLUMN [鍔右外角の大きさ] SINGLE;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "鍔右内角処理") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ADD COLUMN [鍔右内角処理] BYTE;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "鍔右内角の大きさ") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ADD COLUMN [鍔右内角の大きさ] SINGLE;", cn)
                cm.ExecuteNonQuery()
            End If
            '初期値設定
            da2 = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_フランジ;", cn)
            da2.Fill(ds2, "TM_フランジ")
            dv.Table = ds2.Tables("TM_フランジ")
            ' This sets all four values to 0 on every row, on every run, and not only when the
            ' columns were just added. Values entered after an earlier upgrade are reset as well.
            strSQL = "UPDATE [TM_フランジ] SET 鍔右外角処理 = 0, 鍔右外角の大きさ = 0, 鍔右内角処理 = 0, 鍔右内角の大きさ = 0;"
            cm = New System.Data.OleDb.OleDbCommand(strSQL, cn)
            ' The UPDATE has no WHERE clause, so it changes every TM_フランジ row. On an empty table
            ' it changes nothing.
            cm.ExecuteNonQuery()

            'ロールテーブルの構造を変更
            If テーブル存在確認("TM_ロール寸法") = False Then
                'テーブルを作成
                strSQL = "CREATE TABLE TM_ロール寸法 (" & _
                                        "[図形番号] LONG CONSTRAINT MyFieldConstraint PRIMARY KEY, " & _
                                        "[ゴム巻径寸法_前文字] TEXT(50), " & _
                                        "[ゴム巻径寸法_中文字] TEXT(50), " & _
                                        "[ゴム巻径寸法_後文字] TEXT(50), " & _
                                        "[ゴム巻径寸法_公差入力] BIT, " & _
                                        "[ゴム巻径寸法_規格_頭] BYTE, " & _
                                        "[ゴム巻径寸法_規格_数値] BYTE, " & _
                                        "[ゴム巻径寸法_公差] BYTE, " & _
                                        "[ゴム巻径寸法_上数値] SINGLE, " & _
                                        "[ゴム巻径寸法_下数値] SINGLE, " & _
                                        "[ゴム巻長さ寸法_前文字] TEXT(50), " & _
                                        "[ゴム巻長さ寸法_中文字] TEXT(50), " & _
                                        "[ゴム巻長さ寸法_後文字] TEXT(50), " & _
                                        "[ゴム巻長さ寸法_公差] BYTE, " & _
                                        "[ゴム巻長さ寸法_上数値] SINGLE, " & _
                                        "[ゴム巻長さ寸法_下数値] SINGLE, " & _
                                        "[外径寸法_前文字] TEXT(50), " & _
                                        "[外径寸法_中文字] TEXT(50), " & _
                                        "[外径寸法_後文字] TEXT(50), " & _
                                        "[外径寸法_公差入力] BIT, " & _
                                        "[外径寸法_規格_頭] BYTE, " & _
                                        "[外径寸法_規格_数値] BYTE, " & _
                                        "[外径寸法_公差] BYTE, " & _
                                        "[外径寸法_上数値] SINGLE, " & _
                                        "[外径寸法_下数値] SINGLE, " & _
                                        "[内径寸法_前文字] TEXT(50), " & _
                                        "[内径寸法_中文字] TEXT(50), " & _
                                        "[内径寸法_後文字] TEXT(50), " & _
                                        "[内径寸法_公差入力] BIT, " & _
                                        "[内径寸法_規格_頭] BYTE, " & _
                                        "[内径寸法_規格_数値] BYTE, " & _
                                        "[内径寸法_公差] BYTE, " & _
                                        "[内径寸法_上数値] SINGLE, " & _
                                        "[内径寸法_下数値] SINGLE, " & _
                                        "[長さ寸法_前文字] TEXT(50), " & _
                                        "[長さ寸法_中文字] TEXT(50), " & _
                                        "[長さ寸法_後文字] TEXT(50), " & _
                                        "[長さ寸法_公差] BYTE, " & _
                                        "[長さ寸法_上数値] SINGLE, " & _
                                        "[長さ寸法_下数値] SINGLE, " & _
                                        "[左開先径寸法_前文字] TEXT(50), " & _
                                        "[左開先径寸法_中文字] TEXT(50), " & _
                                        "[左開先径寸法_後文字] TEXT(50), " & _
                                        "[左開先径寸法_公差入力] BIT, " & _
                                        "[左開先径寸法_規格_頭] BYTE, " & _
                                        "[左開先径寸法_規格_数値] BYTE, " & _
                                        "[左開先径寸法_公差] BYTE, " & _
                                        "[左開先径寸法_上数値] SINGLE, " & _
                                        "[左開先径寸法_下数値] SINGLE, " & _
                                        "[左開先長さ寸法_前文字] TEXT(50), " & _
                                        "[左開先長さ寸法_中文字] TEXT(50), " & _
                                        "[左開先長さ寸法_後文字] TEXT(50), " & _
                                        "[左開先長さ寸法_公差] BYTE, " & _
                                        "[左開先長さ寸法_上数値] SINGLE, " & _
                                        "[左開先長さ寸法_下数値] SINGLE, " & _
                                        "[右開先径寸法_前文字] TEXT(50), " & _
                                        "[右開先径寸法_中文字] TEXT(50), " & _
                                        "[右開先径寸法_後文字] TEXT(50), " & _
                                        "[右開先径寸法_公差入力] BIT, " & _
                                        "[右開先径寸法_規格_頭] BYTE, " & _
                                        "[右開先径寸法_規格_数値] BYTE, " & _
                                        "[右開先径寸法_公差] BYTE, " & _
                                        "[右開先径寸法_上数値] SINGLE, " & _
                                        "[右開先径寸法_下数値] SINGLE, " & _
                                        "[右開先長さ寸法_前文字] TEXT(50), " & _
                                        "[右開先長さ寸法_中文字] TEXT(50), " & _
                                        "[右開先長さ寸法_後文字] TEXT(50), " & _
                                        "[右開先長さ寸法_公差] BYTE, " & _
                                        "[右開先長さ寸法_上数値] SINGLE, " & _
                                        "[右開先長さ寸法_下数値] SINGLE, " & _
                                        "[左二開先径寸法_前文字] TEXT(50), " & _
                                        "[左二開先径寸法_中文字] TEXT(50), " & _
                                        "[左二開先径寸法_後文字] TEXT(50), " & _
                                        "[左二開先径寸法_公差入力] BIT, " & _
                                        "[左二開先径寸法_規格_頭] BYTE, " & _
                                        "[左二開先径寸法_規格_数値] BYTE, " & _
                                        "[左二開先径寸法_公差] BYTE, " & _
                                        "[左二開先径寸法_上数値] SINGLE, " & _
                                        "[左二開先径寸法_下数値] SINGLE, " & _
                                        "[左二開先長さ寸法_前文字] TEXT(50), " & _
                                        "[左二開先長さ寸法_中文字] TEXT(50), " & _
                                        "[左二開先長さ寸法_後文字] TEXT(50), " & _
                                        "[左二開先長さ寸法_公差] BYTE, " & _
                                        "[左二開先長さ寸法_上数値] SINGLE, " & _
                                        "[左二開先長さ寸法_下数値] SINGLE, " & _
                                        "[右二開先径寸法_前文字] TEXT(50), " & _
                                        "[右二開先径寸法_中文字] TEXT(50), " & _
                                        "[右二開先径寸法_後文字] TEXT(50), " & _
                                        "[右二開先径寸法_公差入力] BIT, " & _
                                        "[右二開先径寸法_規格_頭] BYTE, " & _
                                        "[右二開先径寸法_規格_数値] BYTE, " & _
                                        "[右二開先径寸法_公差] BYTE, " & _
                                        "[右二開先径寸法_上数値] SINGLE, " & _
                                        "[右二開先径寸法_下数値] SINGLE, " & _
                                        "[右二開先長さ寸法_前文字] TEXT(50), " & _
                                        "[右二開先長さ寸法_中文字] TEXT(50), " & _
                                        "[右二開先長さ寸法_後文字] TEXT(50), " & _
                                        "[右二開先長さ寸法_公差] BYTE, " & _
                                        "[右二開先長さ寸法_上数値] SINGLE, " & _
                                        "[右二開先長さ寸法_下数値] SINGLE, " & _
                                        "[ゴム巻径_仕上げ使用] BIT, " & _
                                        "[ゴム巻径_記号数] BYTE, " & _
                                        "[ゴム巻径_表記] BYTE, " & _
                                        "[ゴム巻径_粗さ] SINGLE, " & _
                                        "[ゴム巻径_筋目方向] BYTE, " & _
                                        "[ゴム巻径_削り代出力] BIT, " & _
                                        "[ゴム巻径_上パラメータ] BYTE, " & _
                                        "[ゴム巻径_下パラメータ] BYTE, " & _
                                        "[ゴム巻径_上数値] SINGLE, " & _
                                        "[ゴム巻径_下数値] SINGLE, " & _
                                        "[ゴム巻径_上記述] TEXT(30), " & _
                                        "[ゴム巻径_下記述] TEXT(30), " & _
                                        "[外径_仕上げ使用] BIT, " & _
                                        "[外径_記号数] BYTE, " & _
                                        "[外径_表記] BYTE, " & _
                                        "[外径_粗さ] SINGLE, " & _
                                        "[外径_筋目方向] BYTE, " & _
                                        "[外径_削り代出力] BIT, " & _
                                        "[外径_上パラメータ] BYTE, " & _
                                        "[外径_下パラメータ] BYTE, " & _
                                        "[外径_上数値] SINGLE, " & _
                                        "[外径_下数値] SINGLE, " & _
                                        "[外径_上記述] TEXT(30), " & _
                                        "[外径_下記述] TEXT(30), " & _
                                        "[内径_仕上げ使用] BIT, " & _
                                        "[内径_記号数] BYTE, " & _
                                        "[内径_表記] BYTE, " & _
                                        "[内径_粗さ] SINGLE, " & _
                                        "[内径_筋目方向] BYTE, " & _
                                        "[内径_削り代出力] BIT, " & _
                                        "[内径_上パラメータ] BYTE, " & _
                                        "[内径_下パラメータ] BYTE, " & _
                                        "[内径_上数値] SINGLE, " & _
                                        "[内径_下数値] SINGLE, " & _
                                        "[内径_上記述] TEXT(30), " & _
                                        "[内径_下記述] TEXT(30), " & _
                                        "[左開先径_仕上げ使用] BIT, " & _
                                        "[左開先径_記号数] BYTE, " & _
                                        "[左開先径_表記] BYTE, " & _
                                        "[左開先径_粗さ] SINGLE, " & _
                                        "[左開先径_筋目方向] BYTE, " & _
                                        "[左開先径_削り代出力] BIT, " & _
                                        "[左開先径_上パラメータ] BYTE, " & _
                                        "[左開先径_下パラメータ] BYTE, " & _
                                        "[左開先径_上数値] SINGLE, " & _
                                        "[左開先径_下数値] SINGLE, " & _
                                        "[左開先径_上記述] TEXT(30), " & _
                                        "[左開先径_下記述] TEXT(30), " & _
                                        "[右開先径_仕上げ使用] BIT, " & _
                                        "[右開先径_記号数] BYTE, " & _
                                        "[右開先径_表記] BYTE, " & _
                                        "[右開先径_粗さ] SINGLE, " & _
                                        "[右開先径_筋目方向] BYTE, " & _
                                        "[右開先径_削り代出力] BIT, " & _
                                        "[右開先径_上パラメータ] BYTE, " & _
                                        "[右開先径_下パラメータ] BYTE, " & _
                                        "[右開先径_上数値] SINGLE, " & _
                                        "[右開先径_下数値] SINGLE, " & _
                                        "[右開先径_上記述] TEXT(30), " & _
                                        "[右開先径_下記述] TEXT(30), " & _
                                        "[左二開先径_仕上げ使用] BIT, " & _
                                        "[左二開先径_記号数] BYTE, " & _
                                        "[左二開先径_表記] BYTE, " & _
                                        "[左二開先径_粗さ] SINGLE, " & _
                                        "[左二開先径_筋目方向] BYTE, " & _
                                        "[左二開先径_削り代出力] BIT, " & _
                                        "[左二開先径_上パラメータ] BYTE, " & _
                                        "[左二開先径_下パラメータ] BYTE, " & _
                                        "[左二開先径_上数値] SINGLE, " & _
                                        "[左二開先径_下数値] SINGLE, " & _
                                        "[左二開先径_上記述] TEXT(30), " & _
                                        "[左二開先径_下記述] TEXT(30), " & _
                                        "[右二開先径_仕上げ使用] BIT, " & _
                                        "[右二開先径_記号数] BYTE, " & _
                                        "[右二開先径_表記] BYTE, " & _
                                        "[右二開先径_粗さ] SINGLE, " & _
                                        "[右二開先径_筋目方向] BYTE, " & _
                                        "[右二開先径_削り代出力] BIT, " & _
                                        "[右二開先径_上パラメータ] BYTE, " & _
                                        "[右二開先径_下パラメータ] BYTE, " & _
                                        "[右二開先径_上数値] SINGLE, " & _
                                        "[右二開先径_下数値] SINGLE, " & _
                                        "[右二開先径_上記述] TEXT(30), " & _
                                        "[右二開先径_下記述] TEXT(30), " & _
                                        "[左側面_仕上げ使用] BIT, " & _
                                        "[左側面_記号数] BYTE, " & _
                                        "[左側面_表記] BYTE, " & _
                                        "[左側面_粗さ] SINGLE, " & _
                                        "[左側面_筋目方向] BYTE, " & _
                                        "[左側面_削り代出力] BIT, " & _
                                        "[左側面_上パラメータ] BYTE, " & _
                                        "[左側面_下パラメータ] BYTE, " & _
                                        "[左側面_上数値] SINGLE, " & _
                                        "[左側面_下数値] SINGLE, " & _
                                        "[左側面_上記述] TEXT(30), " & _
                                        "[左側面_下記述] TEXT(30), " & _
                                        "[右側面_仕上げ使用] BIT, " & _
                                        "[右側面_記号数] BYTE, " & _
                                        "[右側面_表記] BYTE, " & _
                                        "[右側面_粗さ] SINGLE, " & _
                                        "[右側面_筋目方向] BYTE, " & _
                                        "[右側面_削り代出力] BIT, " & _
                                        "[右側面_上パラメータ] BYTE, " & _
                                        "[右側面_下パラメータ] BYTE, " & _
                                        "[右側面_上数値] SINGLE, " & _
                                        "[右側面_下数値] SINGLE, " & _
                                        "[右側面_上記述] TEXT(30), " & _
                                        "[右側面_下記述] TEXT(30), " & _
                                        "[寸法_文字サイズ] SINGLE, " & _
                                        "[寸法_文字オフセット] SINGLE, " & _
                                        "[寸法_矢印種類] BYTE, " & _
                                        "[寸法_矢印サイズ] SINGLE, " & _
                                        "[寸法_文字サイズ尺度] SINGLE, " & _
                                        "[寸法_寸法線延長長さ] SINGLE, " & _
                                        "[寸法_起点オフセット] SINGLE, " & _
                                        "[寸法_延長線長さ] SINGLE, " & _
                                        "[引出線_文字サイズ] SINGLE, " & _
                                        "[引出線_文字サイズ尺度] SINGLE, " & _
                                        "[引出線_文字オフセット] SINGLE, " & _
                                        "[引出線_矢印種類] BYTE, " & _
                                        "[引出線_矢印サイズ] SINGLE, " & _
                                        "[面取り寸法_文字サイズ] SINGLE, " & _
                                        "[面取り寸法_文字オフセット] SINGLE, " & _
                                        "[面取り寸法_矢印種類] BYTE, " & _
                                        "[面取り寸法_矢印サイズ] SINGLE, " & _
                                        "[仕上_文字サイズ] SINGLE, " & _
                                        "[仕上_文字オフセット] SINGLE, " & _
                                        "[仕上_記号サイズ] SINGLE);"
                cm = New System.Data.OleDb.OleDbCommand(strSQL, cn)
                ' The new table's primary key is 図形番号 itself, not a separate running number, so
                ' each roll has at most one dimension row.
                cm.ExecuteNonQuery()

                ' Every TM_ロール row becomes exactly one TM_ロール寸法 row with the same 図形番号. 図形番号 is
                ' the primary key of the new table, so two roll rows with the same 図形番号 make the
                ' Update fail, and the Catch ends the application.
                da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_ロール;", cn)
                ' This Fill creates a TM_ロール table in ds with every roll row and every column,
                ' including the columns that are dropped further down.
                da.Fill(ds, "TM_ロール")
                dv2.Table = ds.Tables("TM_ロール")
                da2 = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_ロール寸法;", cn)
                ' The new table is still empty here, so this Fill only loads its schema for the
                ' command builder.
                da2.Fill(ds2, "TM_ロール寸法")
                dv.Table = ds2.Tables("TM_ロール寸法")
                If dv2.Count > 0 Then
                    For intRow = 0 To dv2.Count - 1
                        ' AddNew on dv creates the target row, and dr is then pointed at the
                        ' source row. In this loop dr and dr2 therefore swap their usual roles.
                        dr2 = dv.AddNew
                        dr = dv2.Item(intRow)
                        ' Values are copied by column name. The source column and the target
                        ' column share the same name on every copied line.
                        dr2.Item("図形番号") = dr.Item("図形番号")
                        ' The ゴム巻径寸法 group sets the pattern for the diameter groups: three text
                        ' parts, the tolerance-input flag, the standard head and number, the
                        ' tolerance, and the upper and lower values.
                        dr2.Item("ゴム巻径寸法_前文字") = dr.Item("ゴム巻径寸法_前文字")
                        dr2.Item("ゴム巻径寸法_中文字") = dr.Item("ゴム巻径寸法_中文字")
                        dr2.Item("ゴム巻径寸法_後文字") = dr.Item("ゴム巻径寸法_後文字")
                        dr2.Item("ゴム巻径寸法_公差入力") = dr.Item("ゴム巻径寸法_公差入力")
                        dr2.Item("ゴム巻径寸法_規格_頭") = dr.Item("ゴム巻径寸法_規格_頭")
                        dr2.Item("ゴム巻径寸法_規格_数値") = dr.Item("ゴム巻径寸法_規格_数値")
                        dr2.Item("ゴム巻径寸法_公差") = dr.Item("ゴム巻径寸法_公差")
                        dr2.Item("ゴム巻径寸法_上数値") = dr.Item("ゴム巻径寸法_上数値")
                        dr2.Item("ゴム巻径寸法_下数値") = dr.Item("ゴム巻径寸法_下数値")
                        ' The length groups, such as ゴム巻長さ寸法 here, have only the three text parts,
                        ' the tolerance and the upper and lower values. They have no input flag
                        ' and no standard fields.
                        dr2.Item("ゴム巻長さ寸法_前文字") = dr.Item("ゴム巻長さ寸法_前文字")
                        dr2.Item("ゴム巻長さ寸法_中文字") = dr.Item("ゴム巻長さ寸法_中文字")
                        dr2.Item("ゴム巻長さ寸法_後文字") = dr.Item("ゴム巻長さ寸法_後文字")
                        dr2.Item("ゴム巻長さ寸法_公差") = dr.Item("ゴム巻長さ寸法_公差")
                        dr2.Item("ゴム巻長さ寸法_上数値") = dr.Item("ゴム巻長さ寸法_上数値")
                        dr2.Item("ゴム巻長さ寸法_下数値") = dr.Item("ゴム巻長さ寸法_下数値")
                        ' 外径寸法 and 内径寸法 repeat the nine-field diameter pattern, and 長さ寸法 repeats
                        ' the six-field length pattern.
                        dr2.Item("外径寸法_前文字") = dr.Item("外径寸法_前文字")
                        dr2.Item("外径寸法_中文字") = dr.Item("外径寸法_中文字")
                        dr2.Item("外径寸法_後文字") = dr.Item("外径寸法_後文字")
                        dr2.Item("外径寸法_公差入力") = dr.Item("外径寸法_公差入力")
                        dr2.Item("外径寸法_規格_頭") = dr.Item("外径寸法_規格_頭")
                        dr2.Item("外径寸法_規格_数値") = dr.Item("外径寸法_規格_数値")
                        dr2.Item("外径寸法_公差") = dr.Item("外径寸法_公差")
                        dr2.Item("外径寸法_上数値") = dr.Item("外径寸法_上数値")
                        dr2.Item("外径寸法_下数値") = dr.Item("外径寸法_下数値")
                        dr2.Item("内径寸法_前文字") = dr.Item("内径寸法_前文字")
                        dr2.Item("内径寸法_中文字") = dr.Item("内径寸法_中文字")
                        dr2.Item("内径寸法_後文字") = dr.Item("内径寸法_後文字")
                        dr2.Item("内径寸法_公差入力") = dr.Item("内径寸法_公差入力")
                        dr2.Item("内径寸法_規格_頭") = dr.Item("内径寸法_規格_頭")
                        dr2.Item("内径寸法_規格_数値") = dr.Item("内径寸法_規格_数値")
                        dr2.Item("内径寸法_公差") = dr.Item("内径寸法_公差")
                        dr2.Item("内径寸法_上数値") = dr.Item("内径寸法_上数値")
                        dr2.Item("内径寸法_下数値") = dr.Item("内径寸法_下数値")
                        dr2.Item("長さ寸法_前文字") = dr.Item("長さ寸法_前文字")
                        dr2.Item("長さ寸法_中文字") = dr.Item("長さ寸法_中文字")
                        dr2.Item("長さ寸法_後文字") = dr.Item("長さ寸法_後文字")
                        dr2.Item("長さ寸法_公差") = dr.Item("長さ寸法_公差")
                        dr2.Item("長さ寸法_上数値") = dr.Item("長さ寸法_上数値")
                        dr2.Item("長さ寸法_下数値") = dr.Item("長さ寸法_下数値")
                        ' The first-step bevel groups for the left and right sides are copied the
                        ' same way, with nine fields for each 径 group and six for each 長さ group.
                        dr2.Item("左開先径寸法_前文字") = dr.Item("左開先径寸法_前文字")
                        dr2.Item("左開先径寸法_中文字") = dr.Item("左開先径寸法_中文字")
                        dr2.Item("左開先径寸法_後文字") = dr.Item("左開先径寸法_後文字")
                        dr2.Item("左開先径寸法_公差入力") = dr.Item("左開先径寸法_公差入力")
                        dr2.Item("左開先径寸法_規格_頭") = dr.Item("左開先径寸法_規格_頭")
                        dr2.Item("左開先径寸法_規格_数値") = dr.Item("左開先径寸法_規格_数値")
                        dr2.Item("左開先径寸法_公差") = dr.Item("左開先径寸法_公差")
                        dr2.Item("左開先径寸法_上数値") = dr.Item("左開先径寸法_上数値")
                        dr2.Item("左開先径寸法_下数値") = dr.Item("左開先径寸法_下数値")
                        dr2.Item("左開先長さ寸法_前文字") = dr.Item("左開先長さ寸法_前文字")
                        dr2.Item("左開先長さ寸法_中文字") = dr.Item("左開先長さ寸法_中文字")
                        dr2.Item("左開先長さ寸法_後文字") = dr.Item("左開先長さ寸法_後文字")
                        dr2.Item("左開先長さ寸法_公差") = dr.Item("左開先長さ寸法_公差")
                        dr2.Item("左開先長さ寸法_上数値") = dr.Item("左開先長さ寸法_上数値")
                        dr2.Item("左開先長さ寸法_下数値") = dr.Item("左開先長さ寸法_下数値")
                        dr2.Item("右開先径寸法_前文字") = dr.Item("右開先径寸法_前文字")
                        dr2.Item("右開先径寸法_中文字") = dr.Item("右開先径寸法_中文字")
                        dr2.Item("右開先径寸法_後文字") = dr.Item("右開先径寸法_後文字")
                        dr2.Item("右開先径寸法_公差入力") = dr.Item("右開先径寸法_公差入力")
                        dr2.Item("右開先径寸法_規格_頭") = dr.Item("右開先径寸法_規格_頭")
                        dr2.Item("右開先径寸法_規格_数値") = dr.Item("右開先径寸法_規格_数値")
                        dr2.Item("右開先径寸法_公差") = dr.Item("右開先径寸法_公差")
                        dr2.Item("右開先径寸法_上数値") = dr.Item("右開先径寸法_上数値")
                        dr2.Item("右開先径寸法_下数値") = dr.Item("右開先径寸法_下数値")
                        dr2.Item("右開先長さ寸法_前文字") = dr.Item("右開先長さ寸法_前文字")
                        dr2.Item("右開先長さ寸法_中文字") = dr.Item("右開先長さ寸法_中文字")
                        dr2.Item("右開先長さ寸法_後文字") = dr.Item("右開先長さ寸法_後文字")
                        dr2.Item("右開先長さ寸法_公差") = dr.Item("右開先長さ寸法_公差")
                        dr2.Item("右開先長さ寸法_上数値") = dr.Item("右開先長さ寸法_上数値")
                        dr2.Item("右開先長さ寸法_下数値") = dr.Item("右開先長さ寸法_下数値")
                        ' The second-step bevel fields do not exist in TM_ロール, so they get fixed
                        ' starting values instead of copied ones. 中文字 and 後文字 are not set for
                        ' these fields and stay Null.
                        dr2.Item("左二開先径寸法_前文字") = "φ"
                        ' True is stored in the BIT column as Access's -1.
                        dr2.Item("左二開先径寸法_公差入力") = True
                        dr2.Item("左二開先径寸法_規格_頭") = 0
                        ' The value 6 is written unchanged into every new row, for the left and
                        ' right second-step bevels alike.
                        dr2.Item("左二開先径寸法_規格_数値") = 6
                        dr2.Item("左二開先径寸法_公差") = 0
                        dr2.Item("左二開先径寸法_上数値") = 0
                        dr2.Item("左二開先径寸法_下数値") = 0
                        ' For the second-step length groups, only the tolerance and the upper and
                        ' lower values are set. Their 前文字, 中文字 and 後文字 stay Null.
                        dr2.Item("左二開先長さ寸法_公差") = 0
                        dr2.Item("左二開先長さ寸法_上数値") = 0
                        dr2.Item("左二開先長さ寸法_下数値") = 0
                        dr2.Item("右二開先径寸法_前文字") = "φ"
                        dr2.Item("右二開先径寸法_公差入力") = True
                        dr2.Item("右二開先径寸法_規格_頭") = 0
                        dr2.Item("右二開先径寸法_規格_数値") = 6
                        dr2.Item("右二開先径寸法_公差") = 0
                        dr2.Item("右二開先径寸法_上数値") = 0
                        dr2.Item("右二開先径寸法_下数値") = 0
                        dr2.Item("右二開先長さ寸法_公差") = 0
                        dr2.Item("右二開先長さ寸法_上数値") = 0
                        dr2.Item("右二開先長さ寸法_下数値") = 0
                        ' From here the finish settings are copied one field at a time for the
                        ' ゴム巻径, 外径, 内径 and first-step bevel surfaces, twelve fields each.
                        dr2.Item("ゴム巻径_仕上げ使用") = dr.Item("ゴム巻径_仕上げ使用")
                        dr2.Item("ゴム巻径_記号数") = dr.Item("ゴム巻径_記号数")
                        dr2.Item("ゴム巻径_表記") = dr.Item("ゴム巻径_表記")
                        dr2.Item("ゴム巻径_粗さ") = dr.Item("ゴム巻径_粗さ")
                        dr2.Item("ゴム巻径_筋目方向") = dr.Item("ゴム巻径_筋目方向")
                        dr2.Item("ゴム巻径_削り代出力") = dr.Item("ゴム巻径_削り代出力")
                        dr2.Item("ゴム巻径_上パラメータ") = dr.Item("ゴム巻径_上パラメータ")
                        dr2.Item("ゴム巻径_下パラメータ") = dr.Item("ゴム巻径_下パラメータ")
                        dr2.Item("ゴム巻径_上数値") = dr.Item("ゴム巻径_上数値")
                        dr2.Item("ゴム巻径_下数値") = dr.Item("ゴム巻径_下数値")
                        dr2.Item("ゴム巻径_上記述") = dr.Item("ゴム巻径_上記述")
                        dr2.Item("ゴム巻径_下記述") = dr.Item("ゴム巻径_下記述")
                        dr2.Item("外径_仕上げ使用") = dr.Item("外径_仕上げ使用")
                        dr2.Item("外径_記号数") = dr.Item("外径_記号数")
                        dr2.Item("外径_表記") = dr.Item("外径_表記")
                        dr2.Item("外径_粗さ") = dr.Item("外径_粗さ")
                        dr2.Item("外径_筋目方向") = dr.Item("外径_筋目方向")
                        dr2.Item("外径_削り代出力") = dr.Item("外径_削り代出力")
                        dr2.Item("外径_上パラメータ") = dr.Item("外径_上パラメータ")
                        dr2.Item("外径_下パラメータ") = dr.Item("外径_下パラメータ")
                        dr2.Item("外径_上数値") = dr.Item("外径_上数値")
                        dr2.Item("外径_下数値") = dr.Item("外径_下数値")
                        dr2.Item("外径_上記述") = dr.Item("外径_上記述")
                        dr2.Item("外径_下記述") = dr.Item("外径_下記述")
                        dr2.Item("内径_仕上げ使用") = dr.Item("内径_仕上げ使用")
                        dr2.Item("内径_記号数") = dr.Item("内径_記号数")
                        dr2.Item("内径_表記") = dr.Item("内径_表記")
                        dr2.Item("内径_粗さ") = dr.Item("内径_粗さ")
                        dr2.Item("内径_筋目方向") = dr.Item("内径_筋目方向")
                        dr2.Item("内径_削り代出力") = dr.Item("内径_削り代出力")
                        dr2.Item("内径_上パラメータ") = dr.Item("内径_上パラメータ")
                        dr2.Item("内径_下パラメータ") = dr.Item("内径_下パラメータ")
                        dr2.Item("内径_上数値") = dr.Item("内径_上数値")
                        dr2.Item("内径_下数値") = dr.Item("内径_下数値")
                        dr2.Item("内径_上記述") = dr.Item("内径_上記述")
                        dr2.Item("内径_下記述") = dr.Item("内径_下記述")
                        dr2.Item("左開先径_仕上げ使用") = dr.Item("左開先径_仕上げ使用")
                        dr2.Item("左開先径_記号数") = dr.Item("左開先径_記号数")
                        dr2.Item("左開先径_表記") = dr.Item("左開先径_表記")
                        dr2.Item("左開先径_粗さ") = dr.Item("左開先径_粗さ")
                        dr2.Item("左開先径_筋目方向") = dr.Item("左開先径_筋目方向")
                        dr2.Item("左開先径_削り代出力") = dr.Item("左開先径_削り代出力")
                        dr2.Item("左開先径_上パラメータ") = dr.Item("左開先径_上パラメータ")
                        dr2.Item("左開先径_下パラメータ") = dr.Item("左開先径_下パラメータ")
                        dr2.Item("左開先径_上数値") = dr.Item("左開先径_上数値")
                        dr2.Item("左開先径_下数値") = dr.Item("左開先径_下数値")
                        dr2.Item("左開先径_上記述") = dr.Item("左開先径_上記述")
                        dr2.Item("左開先径_下記述") = dr.Item("左開先径_下記述")
                        dr2.Item("右開先径_仕上げ使用") = dr.Item("右開先径_仕上げ使用")
                        dr2.Item("右開先径_記号数") = dr.Item("右開先径_記号数")
                        dr2.Item("右開先径_表記") = dr.Item("右開先径_表記")
                        dr2.Item("右開先径_粗さ") = dr.Item("右開先径_粗さ")
                        dr2.Item("右開先径_筋目方向") = dr.Item("右開先径_筋目方向")
                        dr2.Item("右開先径_削り代出力") = dr.Item("右開先径_削り代出力")
                        dr2.Item("右開先径_上パラメータ") = dr.Item("右開先径_上パラメータ")
                        dr2.Item("右開先径_下パラメータ") = dr.Item("右開先径_下パラメータ")
                        dr2.Item("右開先径_上数値") = dr.Item("右開先径_上数値")
                        dr2.Item("右開先径_下数値") = dr.Item("右開先径_下数値")
                        dr2.Item("右開先径_上記述") = dr.Item("右開先径_上記述")
                        dr2.Item("右開先径_下記述") = dr.Item("右開先径_下記述")
                        ' The finish settings for the second-step bevels and for both sides have
                        ' no source columns either. They get the same fixed values on every row.
                        dr2.Item("左二開先径_仕上げ使用") = False
                        dr2.Item("左二開先径_記号数") = 0
                        dr2.Item("左二開先径_表記") = 0
                        ' The Double literals 0.1, 1.6 and 0.2 are converted to Single when they
                        ' are assigned, because these columns are SINGLE.
                        dr2.Item("左二開先径_粗さ") = 0.1
                        dr2.Item("左二開先径_筋目方向") = 0
                        dr2.Item("左二開先径_削り代出力") = 0
                        dr2.Item("左二開先径_上パラメータ") = 1
                        dr2.Item("左二開先径_下パラメータ") = 0
                        dr2.Item("左二開先径_上数値") = 1.6
                        ' The 上記述 and 下記述 fields of these fixed-value groups are not set, so they
                        ' stay Null.
                        dr2.Item("左二開先径_下数値") = 0.2
                        dr2.Item("右二開先径_仕上げ使用") = False
                        dr2.Item("右二開先径_記号数") = 0
                        dr2.Item("右二開先径_表記") = 0
                        dr2.Item("右二開先径_粗さ") = 0.1
                        dr2.Item("右二開先径_筋目方向") = 0
                        dr2.Item("右二開先径_削り代出力") = 0
                        dr2.Item("右二開先径_上パラメータ") = 1
                        dr2.Item("右二開先径_下パラメータ") = 0
                        dr2.Item("右二開先径_上数値") = 1.6
                        dr2.Item("右二開先径_下数値") = 0.2
                        dr2.Item("左側面_仕上げ使用") = False
                        dr2.Item("左側面_記号数") = 0
                        dr2.Item("左側面_表記") = 0
                        dr2.Item("左側面_粗さ") = 0.1
                        dr2.Item("左側面_筋目方向") = 0
                        dr2.Item("左側面_削り代出力") = 0
                        dr2.Item("左側面_上パラメータ") = 1
                        dr2.Item("左側面_下パラメータ") = 0
                        dr2.Item("左側面_上数値") = 1.6
                        dr2.Item("左側面_下数値") = 0.2
                        dr2.Item("右側面_仕上げ使用") = False
                        dr2.Item("右側面_記号数") = 0
                        dr2.Item("右側面_表記") = 0
                        dr2.Item("右側面_粗さ") = 0.1
                        dr2.Item("右側面_筋目方向") = 0
                        dr2.Item("右側面_削り代出力") = 0
                        dr2.Item("右側面_上パラメータ") = 1
                        dr2.Item("右側面_下パラメータ") = 0
                        dr2.Item("右側面_上数値") = 1.6
                        dr2.Item("右側面_下数値") = 0.2
                        ' The dimension, leader, chamfer-dimension and finish text settings are
                        ' copied unchanged from the roll row.
                        dr2.Item("寸法_文字サイズ") = dr.Item("寸法_文字サイズ")
                        dr2.Item("寸法_文字オフセット") = dr.Item("寸法_文字オフセット")
                        dr2.Item("寸法_矢印種類") = dr.Item("寸法_矢印種類")
                        dr2.Item("寸法_矢印サイズ") = dr.Item("寸法_矢印サイズ")
                        dr2.Item("寸法_文字サイズ尺度") = dr.Item("寸法_文字サイズ尺度")
                        dr2.Item("寸法_寸法線延長長さ") = dr.Item("寸法_寸法線延長長さ")
                        dr2.Item("寸法_起点オフセット") = dr.Item("寸法_起点オフセット")
                        dr2.Item("寸法_延長線長さ") = dr.Item("寸法_延長線長さ")
                        dr2.Item("引出線_文字サイズ") = dr.Item("引出線_文字サイズ")
                        dr2.Item("引出線_文字サイズ尺度") = dr.Item("引出線_文字サイズ尺度")
                        dr2.Item("引出線_文字オフセット") = dr.Item("引出線_文字オフセット")
                        dr2.Item("引出線_矢印種類") = dr.Item("引出線_矢印種類")
                        dr2.Item("引出線_矢印サイズ") = dr.Item("引出線_矢印サイズ")
                        dr2.Item("面取り寸法_文字サイズ") = dr.Item("面取り寸法_文字サイズ")
                        dr2.Item("面取り寸法_文字オフセット") = dr.Item("面取り寸法_文字オフセット")
                        dr2.Item("面取り寸法_矢印種類") = dr.Item("面取り寸法_矢印種類")
                        dr2.Item("面取り寸法_矢印サイズ") = dr.Item("面取り寸法_矢印サイズ")
                        dr2.Item("仕上_文字サイズ") = dr.Item("仕上_文字サイズ")
                        dr2.Item("仕上_文字オフセット") = dr.Item("仕上_文字オフセット")
                        dr2.Item("仕上_記号サイズ") = dr.Item("仕上_記号サイズ")
                        ' EndEdit commits the row to TM_ロール寸法 in ds2 in the Added state, so the
                        ' Update below sends an INSERT.
                        dr2.EndEdit()
                        cb.DataAdapter = da2
                        ' Each new row is saved as soon as it is complete. A failure part way
                        ' through the loop leaves the rows written so far in TM_ロール寸法.
                        da2.Update(ds2, "TM_ロール寸法")
                    Next intRow
                End If

                'フィールド削除
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [ゴム巻径寸法_前文字], [ゴム巻径寸法_中文字], [ゴム巻径寸法_後文字];", cn)
                ' The columns are dropped in groups of two or three per statement. This only
                ' happens after every roll row has been copied, because the copy reads these
                ' columns.
                cm.ExecuteNonQuery()
                ' Each statement drops two or three columns of one group. If one statement fails,
                ' the groups before it are already gone from TM_ロール.
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [ゴム巻径寸法_公差入力], [ゴム巻径寸法_規格_頭], [ゴム巻径寸法_規格_数値];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [ゴム巻径寸法_公差], [ゴム巻径寸法_上数値], [ゴム巻径寸法_下数値];", cn)
                ' The guard on this block only checks that TM_ロール寸法 is missing. A rerun after a
                ' failure anywhere past the CREATE TABLE therefore skips both the copy and all of
                ' these drops, and any columns not yet dropped stay in TM_ロール.
                cm.ExecuteNonQuery()

                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [ゴム巻長さ寸法_前文字], [ゴム巻長さ寸法_中文字], [ゴム巻長さ寸法_後文字];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [ゴム巻長さ寸法_公差], [ゴム巻長さ寸法_上数値], [ゴム巻長さ寸法_下数値];", cn)
                cm.ExecuteNonQuery()

                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [外径寸法_前文字], [外径寸法_中文字], [外径寸法_後文字];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [外径寸法_公差入力], [外径寸法_規格_頭], [外径寸法_規格_数値];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [外径寸法_公差], [外径寸法_上数値], [外径寸法_下数値];", cn)
                cm.ExecuteNonQuery()

                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [内径寸法_前文字], [内径寸法_中文字], [内径寸法_後文字];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [内径寸法_公差入力], [内径寸法_規格_頭], [内径寸法_規格_数値];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [内径寸法_公差], [内径寸法_上数値], [内径寸法_下数値];", cn)
                cm.ExecuteNonQuery()

                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [長さ寸法_前文字], [長さ寸法_中文字], [長さ寸法_後文字];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [長さ寸法_公差], [長さ寸法_上数値], [長さ寸法_下数値];", cn)
                cm.ExecuteNonQuery()

                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [左開先径寸法_前文字], [左開先径寸法_中文字], [左開先径寸法_後文字];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [左開先径寸法_公差入力], [左開先径寸法_規格_頭], [左開先径寸法_規格_数値];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [左開先径寸法_公差], [左開先径寸法_上数値], [左開先径寸法_下数値];", cn)
                cm.ExecuteNonQuery()

                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [左開先長さ寸法_前文字], [左開先長さ寸法_中文字], [左開先長さ寸法_後文字];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [左開先長さ寸法_公差], [左開先長さ寸法_上数値], [左開先長さ寸法_下数値];", cn)
                cm.ExecuteNonQuery()

                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [右開先径寸法_前文字], [右開先径寸法_中文字], [右開先径寸法_後文字];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [右開先径寸法_公差入力], [右開先径寸法_規格_頭], [右開先径寸法_規格_数値];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [右開先径寸法_公差], [右開先径寸法_上数値], [右開先径寸法_下数値];", cn)
                cm.ExecuteNonQuery()

                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [右開先長さ寸法_前文字], [右開先長さ寸法_中文字], [右開先長さ寸法_後文字];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [右開先長さ寸法_公差], [右開先長さ寸法_上数値], [右開先長さ寸法_下数値];", cn)
                cm.ExecuteNonQuery()

                ' Each finish group is dropped in five statements, with three, three, two, two and
                ' two columns.
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [ゴム巻径_仕上げ使用], [ゴム巻径_記号数], [ゴム巻径_表記];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [ゴム巻径_粗さ], [ゴム巻径_筋目方向], [ゴム巻径_削り代出力];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [ゴム巻径_上パラメータ], [ゴム巻径_下パラメータ];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [ゴム巻径_上数値], [ゴム巻径_下数値];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [ゴム巻径_上記述], [ゴム巻径_下記述];", cn)
                cm.ExecuteNonQuery()

                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [外径_仕上げ使用], [外径_記号数], [外径_表記];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [外径_粗さ], [外径_筋目方向], [外径_削り代出力];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [外径_上パラメータ], [外径_下パラメータ];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [外径_上数値], [外径_下数値];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [外径_上記述], [外径_下記述];", cn)
                cm.ExecuteNonQuery()

                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [内径_仕上げ使用], [内径_記号数], [内径_表記];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [内径_粗さ], [内径_筋目方向], [内径_削り代出力];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [内径_上パラメータ], [内径_下パラメータ];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [内径_上数値], [内径_下数値];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [内径_上記述], [内径_下記述];", cn)
                cm.ExecuteNonQuery()

                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [左開先径_仕上げ使用], [左開先径_記号数], [左開先径_表記];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [左開先径_粗さ], [左開先径_筋目方向], [左開先径_削り代出力];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [左開先径_上パラメータ], [左開先径_下パラメータ];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [左開先径_上数値], [左開先径_下数値];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [左開先径_上記述], [左開先径_下記述];", cn)
                cm.ExecuteNonQuery()

                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [右開先径_仕上げ使用], [右開先径_記号数], [右開先径_表記];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [右開先径_粗さ], [右開先径_筋目方向], [右開先径_削り代出力];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [右開先径_上パラメータ], [右開先径_下パラメータ];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [右開先径_上数値], [右開先径_下数値];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [右開先径_上記述], [右開先径_下記述];", cn)
                cm.ExecuteNonQuery()

                ' The style columns come next: eight 寸法 columns in three statements, five 引出線
                ' columns in two, four 面取り寸法 columns in two, and three 仕上 columns in one.
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [寸法_文字サイズ], [寸法_文字オフセット], [寸法_矢印種類];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [寸法_矢印サイズ], [寸法_文字サイズ尺度], [寸法_寸法線延長長さ];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [寸法_起点オフセット], [寸法_延長線長さ];", cn)
                cm.ExecuteNonQuery()

                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [引出線_文字サイズ], [引出線_文字サイズ尺度], [引出線_文字オフセット];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [引出線_矢印種類], [引出線_矢印サイズ];", cn)
                cm.ExecuteNonQuery()

                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [面取り寸法_文字サイズ], [面取り寸法_文字オフセット];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [面取り寸法_矢印種類], [面取り寸法_矢印サイズ];", cn)
                cm.ExecuteNonQuery()

                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [仕上_文字サイズ], [仕上_文字オフセット], [仕上_記号サイズ];", cn)
                ' After this statement, every column copied above except 図形番号 is gone from TM_ロール.
                cm.ExecuteNonQuery()

            End If

            'ロールの穴テーブル番号フィールドの型をバイトに
            If フィールド存在確認("TM_ロール穴", "番号") = True Then
                ' This is the same in-place type change as for the other hole and number columns,
                ' done on every run while the column exists.
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール穴] ALTER COLUMN [番号] BYTE;", cn)
                cm.ExecuteNonQuery()
            End If

            'ロールのスナップテーブル構造変更
            If テーブル存在確認("TM_ロールスナップ") = False Then
                ' This is the same definition as TM_フランジスナップ, so roll and flange snap rows have
                ' the same shape.
                strSQL = "CREATE TABLE TM_ロールスナップ (" & _
                                       "[通し番号] LONG CONSTRAINT MyFieldConstraint PRIMARY KEY, " & _
                                       "[図形番号] LONG, " & _
                                       "[番号] BYTE, " & _
                                       "[基準位置] BYTE, " & _
                                       "[基準方向] BIT, " & _
                                       "[距離] SINGLE, " & _
                                       "[距離_公差] BYTE, " & _
                                       "[距離_上数値] SINGLE, " & _
                                       "[距離_下数値] SINGLE, " & _
                                       "[スナップリング使用] BIT, " & _
                                       "[ベアリング使用] BIT);"
                cm = New System.Data.OleDb.OleDbCommand(strSQL, cn)
                ' The roll snap table is created empty and is filled from the roll rows below.
                cm.ExecuteNonQuery()
            End If

            ' Only the left-side column is checked. The query below also reads the right-side
            ' columns, and the drops below remove both sides, so the two sides are expected to
            ' exist together.
            If フィールド存在確認("TM_ロール", "左開先スナップ使用") = True Then
                'ロールのスナップ関連データをスナップテーブルにコピー
                da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_ロール WHERE 左開先スナップ使用 = -1 OR 右開先スナップ使用 = -1;", cn)
                ' A roll with only one side marked gets only that side's row. If the dimension
                ' block above ran in this same call, ds already holds a TM_ロール table with every
                ' roll, and this Fill appends the marked rolls to it. dv2 then lists both sets.
                ' The per-figure filter below lets each roll receive rows only once, and a roll
                ' with both flags False adds nothing.
                da.Fill(ds, "TM_ロール")
                dv2.Table = ds.Tables("TM_ロール")
                da2 = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_ロールスナップ;", cn)
                da2.Fill(ds2, "TM_ロールスナップ")
                dv.Table = ds2.Tables("TM_ロールスナップ")
                If dv2.Count > 0 Then
                    For intRow = 0 To dv2.Count - 1
                        ' A roll that already has snap rows is skipped completely. This keeps a
                        ' rerun from adding a second copy.
                        dv.RowFilter = "図形番号 = " & dv2.Item(intRow).Item("図形番号")
                        If dv.Count = 0 Then
                            ' Numbering starts at 1 for each roll. Example: with both sides
                            ' marked, the left row gets 番号 1 and the right row gets 2. With only
                            ' the right side marked, the right row gets 1.
                            bytBangou = 1
                            ' The BIT column is read as a Boolean, which is why it can be compared
                            ' with True.
                            If dv2.Item(intRow).Item("左開先スナップ使用") = True Then
                                lngTooshi = 番号検索("TM_ロールスナップ", "通し番号")
                                dr = dv.AddNew
                                dr.Item("通し番号") = lngTooshi
                                dr.Item("図形番号") = dv2.Item(intRow).Item("図形番号")
                                dr.Item("番号") = bytBangou
                                ' The left-side row always stores 基準位置 = 1, and the right-side row
                                ' always stores 3.
                                dr.Item("基準位置") = gconスナップパイプ_左開先
                                ' The left-side values come from the 左開先 columns. 左開先スナップ溝基準方向 is
                                ' not among them and is dropped below without being copied.
                                dr.Item("基準方向") = dv2.Item(intRow).Item("左開先スナップ基準方向")
                                dr.Item("距離") = dv2.Item(intRow).Item("左開先スナップ距離")
                                dr.Item("距離_公差") = dv2.Item(intRow).Item("左開先スナップ距離_公差")
                                dr.Item("距離_上数値") = dv2.Item(intRow).Item("左開先スナップ距離_上数値")
                                dr.Item("距離_下数値") = dv2.Item(intRow).Item("左開先スナップ距離_下数値")
                                dr.Item("スナップリング使用") = dv2.Item(intRow).Item("左開先スナップリング使用")
                                dr.Item("ベアリング使用") = dv2.Item(intRow).Item("左開先ベアリング使用")
                                dr.EndEdit()
                                ' bytBangou goes from 1 to 2 here, so a right-side row written
                                ' next gets 番号 2.
                                bytBangou = bytBangou + 1
                                cb.DataAdapter = da2
                                da2.Update(ds2, "TM_ロールスナップ")
                            End If
                            If dv2.Item(intRow).Item("右開先スナップ使用") = True Then
                                ' 番号検索 is called again after the left row has been saved, so the
                                ' two rows of one roll each get their own 通し番号.
                                lngTooshi = 番号検索("TM_ロールスナップ", "通し番号")
                                dr = dv.AddNew
                                dr.Item("通し番号") = lngTooshi
                                dr.Item("図形番号") = dv2.Item(intRow).Item("図形番号")
                                dr.Item("番号") = bytBangou
                                dr.Item("基準位置") = gconスナップパイプ_右開先
                                ' The right-side values come from the matching 右開先 columns.
                                ' 右開先スナップ溝基準方向 is likewise not copied.
                                dr.Item("基準方向") = dv2.Item(intRow).Item("右開先スナップ基準方向")
                                dr.Item("距離") = dv2.Item(intRow).Item("右開先スナップ距離")
                                dr.Item("距離_公差") = dv2.Item(intRow).Item("右開先スナップ距離_公差")
                                dr.Item("距離_上数値") = dv2.Item(intRow).Item("右開先スナップ距離_上数値")
                                dr.Item("距離_下数値") = dv2.Item(intRow).Item("右開先スナップ距離_下数値")
                                dr.Item("スナップリング使用") = dv2.Item(intRow).Item("右開先スナップリング使用")
                                dr.Item("ベアリング使用") = dv2.Item(intRow).Item("右開先ベアリング使用")
                                dr.EndEdit()
                                ' After a right-side row, bytBangou is 2 or 3. It is set back to 1
                                ' when the next roll is handled.
                                bytBangou = bytBangou + 1
                                cb.DataAdapter = da2
                                da2.Update(ds2, "TM_ロールスナップ")
                            End If
                        End If
                    Next intRow
                End If
                'ロールのスナップ関連フィールドの削除
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [左開先スナップ使用];", cn)
                ' As in the flange block, the first drop removes the guard column 左開先スナップ使用. If a
                ' later drop fails, a rerun skips the rest of these drops.
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [左開先スナップ基準方向];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [左開先スナップ溝基準方向];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [左開先スナップ距離];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [左開先スナップ距離_公差];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [左開先スナップ距離_上数値];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [左開先スナップ距離_下数値];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [左開先スナップリング使用];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [左開先ベアリング使用];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [右開先スナップ使用];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [右開先スナップ基準方向];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [右開先スナップ溝基準方向];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [右開先スナップ距離];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [右開先スナップ距離_公差];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [右開先スナップ距離_上数値];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [右開先スナップ距離_下数値];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [右開先スナップリング使用];", cn)
                cm.ExecuteNonQuery()
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [右開先ベアリング使用];", cn)
                ' After this last drop, TM_ロール holds none of the eighteen snap columns, nine for
                ' each side.
                cm.ExecuteNonQuery()
            End If

            'ここでデータベースを閉じる
            cn.Close()

            'データベース最適化とバックアップ
            データベース最適化とBK()

            'ここでデータベースを開く
            cn.Open()

            'ロールの多段開先フィールド追加
            If フィールド存在確認("TM_ロール", "左二段目開先使用") = False Then
                ' The connection was closed just before the compact and backup call and reopened
                ' just above this line, so this connection does not hold the file open while that
                ' call runs. Any schema change added between the two connection lines has to open
                ' and close a connection of its own.
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ADD COLUMN [左二段目開先使用] BIT;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "左二段目開先径") = False Then
                ' Each second-step column is added only when it is missing. The UPDATE below then
                ' gives all of them their start values.
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ADD COLUMN [左二段目開先径] SINGLE;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "左二段目開先長さ") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ADD COLUMN [左二段目開先長さ] SINGLE;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "右二段目開先使用") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ADD COLUMN [右二段目開先使用] BIT;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "右二段目開先径") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ADD COLUMN [右二段目開先径] SINGLE;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "右二段目開先長さ") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ADD COLUMN [右二段目開先長さ] SINGLE;", cn)
                cm.ExecuteNonQuery()
            End If

            If フィールド存在確認("TM_ロール", "左二段目開先手前角処理") = False Then
                ' The corner settings come in pairs for the 手前 and 奥 corners of each side: a BYTE
                ' 処理 column and a SINGLE の大きさ column.
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ADD COLUMN [左二段目開先手前角処理] BYTE;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "左二段目開先手前角の大きさ") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ADD COLUMN [左二段目開先手前角の大きさ] SINGLE;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "左二段目開先奥角処理") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ADD COLUMN [左二段目開先奥角処理] BYTE;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "左二段目開先奥角の大きさ") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ADD COLUMN [左二段目開先奥角の大きさ] SINGLE;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "右二段目開先手前角処理") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ADD COLUMN [右二段目開先手前角処理] BYTE;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "右二段目開先手前角の大きさ") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ADD COLUMN [右二段目開先手前角の大きさ] SINGLE;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "右二段目開先奥角処理") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ADD COLUMN [右二段目開先奥角処理] BYTE;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "右二段目開先奥角の大きさ") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ADD COLUMN [右二段目開先奥角の大きさ] SINGLE;", cn)
                ' All fourteen second-step columns exist after this point. The UPDATE below names
                ' every one of them, so it fails if any is missing.
                cm.ExecuteNonQuery()
            End If
            '初期値設定
            strSQL = "UPDATE [TM_ロール] SET 左二段目開先使用 = 0, " & _
                                            "左二段目開先径 = 82, " & _
                                            "左二段目開先長さ = 30, " & _
                                            "右二段目開先使用 = 0, " & _
                                            "右二段目開先径 = 82, " & _
                                            "右二段目開先長さ = 30, " & _
                                            "左二段目開先手前角処理 = 0, " & _
                                            "左二段目開先手前角の大きさ = 0, " & _
                                            "左二段目開先奥角処理 = 0, " & _
                                            "左二段目開先奥角の大きさ = 0, " & _
                                            "右二段目開先手前角処理 = 0, " & _
                                            "右二段目開先手前角の大きさ = 0, " & _
                                            "右二段目開先奥角処理 = 0, " & _
                                            "右二段目開先奥角の大きさ = 0;"
            ' These start values are written to every roll row on every run. Settings entered for
            ' the second-step bevels after an earlier upgrade are overwritten with them.
            cm = New System.Data.OleDb.OleDbCommand(strSQL, cn)
            cm.ExecuteNonQuery()

            'ここでデータベースを閉じる
            cn.Close()

            'TM_キーの幅公差を初期値に(0)→(2)に変更
            da2 = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_キー WHERE 作図番号 = 0;", cn)
            ' cn is closed here. Fill opens a closed connection itself and closes it again when it
            ' finishes, and Update does the same, so this step runs without reopening cn.
            da2.Fill(ds2, "TM_キー")
            dv.Table = ds2.Tables("TM_キー")
            If dv.Count > 0 Then
                ' Only the first row with 作図番号 = 0 gets 幅公差 = 2. Any further rows with that value
                ' keep their old value. When there is no such row, nothing is written.
                dr = dv.Item(0)
                dr.Item("幅公差") = gconキー幅公差_新JIS
                dr.EndEdit()
                cb.DataAdapter = da2
                ' Only the one changed row is sent. The command builder builds its UPDATE from the
                ' SELECT on TM_キー.
                da2.Update(ds2, "TM_キー")
            End If

            'ここでデータベースを開く
            cn.Open()
            '図面枠の作成日付と更新日付の型を既存が文字だったため、整合性が取れないので
            'フィールド削除後に再作成
            If フィールド存在確認("TM_図面枠", "作成日付") = True Then
                ' The old date column is dropped together with its values. Nothing is converted or
                ' carried over.
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] DROP COLUMN [作成日付];", cn)
                cm.ExecuteNonQuery()
            End If
            ' This ADD runs every time, without an existence check. That is safe only because the
            ' lines above have just dropped any column with this name. Each run therefore leaves
            ' 作成日付 as an empty DATE column.
            cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] ADD COLUMN [作成日付] DATE;", cn)
            cm.ExecuteNonQuery()
            If フィールド存在確認("TM_図面枠", "更新日付") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] DROP COLUMN [更新日付];", cn)
                cm.ExecuteNonQuery()
            End If
            ' This follows the same pattern as 作成日付. Each run leaves 更新日付 as an empty DATE column.
            cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] ADD COLUMN [更新日付] DATE;", cn)
            cm.ExecuteNonQuery()

            '図面枠の相手先と自社名フィールドを追加
            If フィールド存在確認("TM_図面枠", "会社名1") = True Then
                ' The old company name columns are dropped and the new ones are added empty. No
                ' values are moved from 会社名1, 2 or 3 to 相手先 or 自社名.
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] DROP COLUMN [会社名1];", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図面枠", "相手先") = False Then
                ' Old columns are dropped only when present and new ones are added only when
                ' missing. Each of the pairs 会社名1/相手先, 会社名2/自社名1, 三段会社名使用/二段自社名使用 and 会社名3/自社名2
                ' can therefore be left half done and finished by a rerun.
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] ADD COLUMN [相手先] TEXT(50);", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図面枠", "会社名2") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] DROP COLUMN [会社名2];", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図面枠", "自社名1") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] ADD COLUMN [自社名1] TEXT(50);", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図面枠", "三段会社名使用") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] DROP COLUMN [三段会社名使用];", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図面枠", "二段自社名使用") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] ADD COLUMN [二段自社名使用] BIT;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図面枠", "会社名3") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] DROP COLUMN [会社名3];", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図面枠", "自社名2") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] ADD COLUMN [自社名2] TEXT(50);", cn)
                cm.ExecuteNonQuery()
            End If

            '空白とアリだったものを空白のみに変更、段が変わった場合に行数を移す機能が廃止
            If フィールド存在確認("TM_図面枠", "一段目左") = True Then
                ' These layout columns are removed without copying their values anywhere.
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] DROP COLUMN [一段目左];", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図面枠", "一段目中") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] DROP COLUMN [一段目中];", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図面枠", "一段目右") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] DROP COLUMN [一段目右];", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図面枠", "二段目左") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] DROP COLUMN [二段目左];", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図面枠", "二段目中") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] DROP COLUMN [二段目中];", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図面枠", "二段目右") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] DROP COLUMN [二段目右];", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図面枠", "三段目左") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] DROP COLUMN [三段目左];", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図面枠", "三段目中") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] DROP COLUMN [三段目中];", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図面枠", "三段目右") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] DROP COLUMN [三段目右];", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図面枠", "空白余分") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] DROP COLUMN [空白余分];", cn)
                ' 空白余分 is the last of the ten layout columns removed. After this block none of
                ' them is left in TM_図面枠.
                cm.ExecuteNonQuery()
            End If

            '図面枠テーブルの作図者と設計者の検図者をテキストに変更(6文字まで制限)
            If フィールド存在確認("TM_図面枠", "検図者") = False Then
                ' The text columns for names are created with a width of 6 characters.
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] ADD COLUMN [検図者] TEXT(6);", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図面枠", "二段検図者使用") = False Then
                ' For 検図者, both the name column and its second column are added. For 作図者 and 設計者,
                ' only the 二段 flag and the second TEXT(6) column are added here.
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] ADD COLUMN [二段検図者使用] BIT;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図面枠", "検図者2") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] ADD COLUMN [検図者2] TEXT(6);", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図面枠", "二段作図者使用") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] ADD COLUMN [二段作図者使用] BIT;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図面枠", "作図者2") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] ADD COLUMN [作図者2] TEXT(6);", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図面枠", "二段設計者使用") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] ADD COLUMN [二段設計者使用] BIT;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図面枠", "設計者2") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] ADD COLUMN [設計者2] TEXT(6);", cn)
                cm.ExecuteNonQuery()
            End If

            'フィールド追加
            If フィールド存在確認("TM_図面枠", "改段行数") = False Then
                ' 改段行数 is added as BYTE, so the value 5 set below, and any later value, has to
                ' stay between 0 and 255.
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図面枠] ADD COLUMN [改段行数] BYTE;", cn)
                cm.ExecuteNonQuery()
            End If
            ' 改段行数 is set to 5 on every row, on every run, including rows changed by the user
            ' after an earlier upgrade.
            strSQL = "UPDATE [TM_図面枠] SET 改段行数 = 5;"
            cm = New System.Data.OleDb.OleDbCommand(strSQL, cn)
            cm.ExecuteNonQuery()

            '図面枠氏名テーブルの作成
            If テーブル存在確認("TM_図面枠氏名") = False Then
                ' The name, customer and own-company tables are only created here. They start
                ' empty.
                strSQL = "CREATE TABLE TM_図面枠氏名 (" & _
                                       "[番号] INTEGER CONSTRAINT MyFieldConstraint PRIMARY KEY, " & _
                                       "[順番] INTEGER, " & _
                                       "[氏名1] TEXT(6), " & _
                                       "[二段氏名使用] BIT, " & _
                                       "[氏名2] TEXT(6));"
                cm = New System.Data.OleDb.OleDbCommand(strSQL, cn)
                ' Each name row holds up to two TEXT(6) parts, the same width as the name columns
                ' added to TM_図面枠 above.
                cm.ExecuteNonQuery()
            End If

            '図面枠相手先テーブルの作成
            If テーブル存在確認("TM_図面枠相手先") = False Then
                ' TM_図面枠相手先 and TM_図面枠自社 share one definition: a key, plus 社名 and 読み as text of up
                ' to 30 characters each.
                strSQL = "CREATE TABLE TM_図面枠相手先 (" & _
                                       "[番号] INTEGER CONSTRAINT MyFieldConstraint PRIMARY KEY, " & _
                                       "[社名] TEXT(30), " & _
                                       "[読み] TEXT(30));"
                cm = New System.Data.OleDb.OleDbCommand(strSQL, cn)
                cm.ExecuteNonQuery()
            End If

            '図面枠自社テーブルの作成
            If テーブル存在確認("TM_図面枠自社") = False Then
                strSQL = "CREATE TABLE TM_図面枠自社 (" & _
                                       "[番号] INTEGER CONSTRAINT MyFieldConstraint PRIMARY KEY, " & _
                                       "[社名] TEXT(30), " & _
                                       "[読み] TEXT(30));"
                cm = New System.Data.OleDb.OleDbCommand(strSQL, cn)
                cm.ExecuteNonQuery()
            End If

            '図形オプションに"図面枠日付区切り",図面枠日付桁数固定,"検図者使用",相手先敬称フィールドを追加
            If フィールド存在確認("TM_図形オプション", "図面枠日付区切り") = False Then
                ' Each of the four figure-option columns is added only when it is missing.
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図形オプション] ADD COLUMN [図面枠日付区切り] BYTE;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図形オプション", "図面枠日付桁数固定") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図形オプション] ADD COLUMN [図面枠日付桁数固定] BIT;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図形オプション", "検図者使用") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図形オプション] ADD COLUMN [検図者使用] BIT;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図形オプション", "相手先敬称") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_図形オプション] ADD COLUMN [相手先敬称] TEXT(5);", cn)
                ' 相手先敬称 is TEXT(5), and the one-character value set below fits within it.
                cm.ExecuteNonQuery()
            End If
            '初期値設定
            strSQL = "UPDATE [TM_図形オプション] SET 図面枠日付区切り = 0, " & _
                                                    "相手先敬称 = '殿';"
            ' This runs on every call, so a 相手先敬称 or 図面枠日付区切り changed by the user is reset to 殿
            ' and 0 each time.
            cm = New System.Data.OleDb.OleDbCommand(strSQL, cn)
            cm.ExecuteNonQuery()

            '寸法オプションの横幅フィールドを廃止、注記フィールドに関連項目追加
            If フィールド存在確認("TM_注記", "横幅自動計算") = True Then
                ' 横幅自動計算 and 横幅 are dropped without their values being moved anywhere.
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_注記] DROP COLUMN [横幅自動計算];", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_注記", "横幅") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_注記] DROP COLUMN [横幅];", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_注記", "精度表番号") = False Then
                ' Each of the three new note columns is added only when it is missing. The UPDATE
                ' below then gives every row the same values.
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_注記] ADD COLUMN [精度表番号] LONG;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_注記", "位置関係") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_注記] ADD COLUMN [位置関係] BYTE;", cn)
                cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_注記", "図間距離") = False Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_注記] ADD COLUMN [図間距離] SINGLE;", cn)
                cm.ExecuteNonQuery()
            End If
            '初期値設定
            strSQL = "UPDATE [TM_注記] SET 精度表番号 = 0, " & _
                                          "位置関係 = 0, " & _
                                          "図間距離 = 15;"
            ' The same applies here: 精度表番号, 位置関係 and 図間距離 go back to 0, 0 and 15 on every run.
            cm = New System.Data.OleDb.OleDbCommand(strSQL, cn)
            cm.ExecuteNonQuery()

            'ここでデータベースを閉じる
            cn.Close()

        Catch ex As Exception
            'エラー処理
            If Not cn Is Nothing Then
                ' The connection is closed before the message is shown. Steps already finished
                ' stay in the file, because the steps do not share a transaction.
                cn.Close()
            End If
            ' End stops the whole application right after the message. Code after End Try does not
            ' run on this path, and the function never returns to its caller.
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        'バージョンアップ成功
        バージョンアップ1_6_5 = True

    End Function

End Module

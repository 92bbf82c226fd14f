' Upgrades the schema and stored values of a data file reached through gstr接続文字列, in the steps
' named バージョンアップ1_5_0, 1_5_1, 1_5_2 and 1_5_5. Most steps follow one pattern: open an
' OleDbConnection, add each column with ALTER TABLE only when フィールド存在確認 reports it missing, close
' the connection, load the table into a DataSet through an OleDbDataAdapter, set values through a
' DataView, and write them back with Update using SQL that an OleDbCommandBuilder generates. Apart
' from gstr接続文字列, Result and フィールド存在確認, the functions share nothing; each one creates its own
' connection, DataSet, view and adapters. Any exception shows a critical message box and stops the
' whole program with End, so a call that returns always returns True. Option Strict Off lets the
' Object column values be compared with numbers and added to them through late binding.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Partial Module bas更新処理

#Region "バージョンアップ1_5_0"
	''' <summary>
	''' Adds the dimension and tolerance columns to TM_ボックス, then writes one fixed set of default
	''' values into every row of that table. Because the defaults are assigned without checking, a
	''' second run also overwrites any values that users changed in these columns.
	''' </summary>
	Private Function バージョンアップ1_5_0() As Boolean
        Dim adp作図_バージョンアップ As OleDbDataAdapter
        Dim OleDbCommand1 As OleDbCommandBuilder
		Dim cnt As OleDbCommand
		Dim cnn作図_バージョンアップ As New OleDbConnection
		Dim Ｉ As Integer
		Dim dst As New DataSet
		Dim dtv As New DataView
        ' Has no adapter yet. It is linked to an adapter just before Update, and that link is what
        ' supplies the UPDATE command the adapter needs.
        OleDbCommand1 = New OleDbCommandBuilder
        バージョンアップ1_5_0 = False
        ' The connection must be open before the ALTER TABLE commands can run. A connection
        ' failure is handled like a damaged file.
        Try
            With cnn作図_バージョンアップ
                .ConnectionString = gstr接続文字列
                Call .Open()
            End With
        Catch ex As Exception
            If Not cnn作図_バージョンアップ Is Nothing Then
                cnn作図_バージョンアップ.Close()
            End If
            ' End stops the application at once, so no later upgrade step runs on a file that
            ' failed here.
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        Try
            With cnn作図_バージョンアップ
                ' Each column is added only when フィールド存在確認 returns False for that table and
                ' column. This makes the ALTER block safe to repeat on a file that already has
                ' some or all of the columns.
                If フィールド存在確認("TM_ボックス", "基準線使用") = False Then
                    ' The Jet column types used below are BIT for flags, SINGLE for lengths and
                    ' sizes, BYTE for small codes and TEXT(100) for label strings. The table name
                    ' may be written with or without brackets, and both forms appear.
                    cnt = New OleDbCommand("ALTER TABLE [TM_ボックス] ADD COLUMN [基準線使用] BIT;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "余分長さ") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [余分長さ] SINGLE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "寸法使用") = False Then
                    cnt = New OleDbCommand("ALTER TABLE [TM_ボックス] ADD COLUMN [寸法使用] BIT;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "寸法縦余分") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [寸法縦余分] SINGLE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "寸法横余分") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [寸法横余分] SINGLE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "寸法方向") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [寸法方向] BYTE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "寸法_文字サイズ") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [寸法_文字サイズ] SINGLE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "寸法_文字サイズ尺度") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [寸法_文字サイズ尺度] SINGLE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "寸法_文字オフセット") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [寸法_文字オフセット] SINGLE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "寸法_矢印種類") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [寸法_矢印種類] BYTE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "寸法_矢印サイズ") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [寸法_矢印サイズ] SINGLE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "寸法_寸法線延長長さ") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [寸法_寸法線延長長さ] SINGLE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "寸法_起点オフセット") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [寸法_起点オフセット] SINGLE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "寸法_延長線長さ") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [寸法_延長線長さ] SINGLE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                ' The three TEXT(100) columns for the 径寸法 prefix, middle and suffix strings are
                ' added here but given no default in the loop below. Existing rows keep whatever
                ' value the new column starts with.
                If フィールド存在確認("TM_ボックス", "径寸法_前文字") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [径寸法_前文字] TEXT(100);", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "径寸法_中文字") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [径寸法_中文字] TEXT(100);", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "径寸法_後文字") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [径寸法_後文字] TEXT(100);", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "径寸法_公差入力") = False Then
                    cnt = New OleDbCommand("ALTER TABLE [TM_ボックス] ADD COLUMN [径寸法_公差入力] BIT;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "径寸法_規格_頭") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [径寸法_規格_頭] BYTE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "径寸法_規格_数値") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [径寸法_規格_数値] BYTE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "径寸法_公差") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [径寸法_公差] BYTE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "径寸法_上数値") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [径寸法_上数値] SINGLE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "径寸法_下数値") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [径寸法_下数値] SINGLE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "長さ寸法_前文字") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [長さ寸法_前文字] TEXT(100);", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "長さ寸法_中文字") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [長さ寸法_中文字] TEXT(100);", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "長さ寸法_後文字") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [長さ寸法_後文字] TEXT(100);", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "長さ寸法_公差") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [長さ寸法_公差] BYTE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "長さ寸法_上数値") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [長さ寸法_上数値] SINGLE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TM_ボックス", "長さ寸法_下数値") = False Then
                    cnt = New OleDbCommand("ALTER TABLE TM_ボックス ADD COLUMN [長さ寸法_下数値] SINGLE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If
            End With
            ' The connection is closed before Fill because the adapter opens a closed connection
            ' itself and closes it again after filling.
            cnn作図_バージョンアップ.Close()
            adp作図_バージョンアップ = New OleDbDataAdapter("SELECT * FROM TM_ボックス;", cnn作図_バージョンアップ)
            ' Fill runs after the ALTER block, so the loaded table already contains the new
            ' columns that the loop writes to.
            adp作図_バージョンアップ.Fill(dst, "TM_ボックス")
            dtv.Table = dst.Tables("TM_ボックス")
            ' With zero rows, both the loop and Update are skipped and nothing is written.
            If dtv.Count > 0 Then
                For Ｉ = 0 To dtv.Count - 1
                    ' The same literals go into every row. Integer literals such as 5 or 25 are
                    ' converted to the column's SINGLE or BYTE type on assignment, and 0.8 becomes
                    ' a SINGLE value.
                    dtv(Ｉ)("基準線使用") = True
                    dtv(Ｉ)("余分長さ") = 5
                    dtv(Ｉ)("寸法使用") = True
                    dtv(Ｉ)("寸法縦余分") = 25
                    dtv(Ｉ)("寸法横余分") = 20
                    dtv(Ｉ)("寸法方向") = 1
                    dtv(Ｉ)("寸法_文字サイズ") = 6
                    dtv(Ｉ)("寸法_文字オフセット") = 1
                    dtv(Ｉ)("寸法_矢印種類") = CByte(0)
                    dtv(Ｉ)("寸法_矢印サイズ") = 3
                    dtv(Ｉ)("寸法_文字サイズ尺度") = 0.8
                    dtv(Ｉ)("寸法_寸法線延長長さ") = 0
                    dtv(Ｉ)("寸法_起点オフセット") = 3
                    dtv(Ｉ)("寸法_延長線長さ") = 2
                    dtv(Ｉ)("径寸法_公差入力") = True
                    dtv(Ｉ)("径寸法_規格_頭") = 0
                    dtv(Ｉ)("径寸法_規格_数値") = 6
                    dtv(Ｉ)("径寸法_公差") = 0
                    dtv(Ｉ)("径寸法_上数値") = 0
                    dtv(Ｉ)("径寸法_下数値") = 0
                    dtv(Ｉ)("長さ寸法_公差") = 0
                    dtv(Ｉ)("長さ寸法_上数値") = 0
                    dtv(Ｉ)("長さ寸法_下数値") = 0

                Next Ｉ
                ' Linking the builder to the adapter lets the builder derive the UPDATE statement
                ' from the adapter's SELECT. Update then sends every row that was modified in the
                ' DataSet table.
                OleDbCommand1.DataAdapter = adp作図_バージョンアップ
                Call adp作図_バージョンアップ.Update(dst, "TM_ボックス")
            End If
        Catch ex As Exception
            If Not cnn作図_バージョンアップ Is Nothing Then
                cnn作図_バージョンアップ.Close()
            End If
            ' Failures during ALTER, Fill or Update all end here. The program stops, and the
            ' message is the same one shown for a connection failure.
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
            End
        End Try
        バージョンアップ1_5_0 = True
	End Function
#End Region
#Region "バージョンアップ1_5_1"
	''' <summary>
	''' Sets 径寸法_前文字 to "φ" on the TM_ボックス row whose 作図番号 is 0. No connection is opened explicitly,
	''' because Fill and Update open it and close it again themselves.
	''' </summary>
	Private Function バージョンアップ1_5_1() As Boolean
        Dim adp作図_バージョンアップ As OleDbDataAdapter
        Dim OleDbCommand1 As OleDbCommandBuilder
		Dim cnn作図_バージョンアップ As New OleDbConnection
		Dim rowボックス As DataRowView
		Dim dst As New DataSet
		Dim dtv As New DataView
        OleDbCommand1 = New OleDbCommandBuilder
        バージョンアップ1_5_1 = False
        Try
            cnn作図_バージョンアップ.ConnectionString = gstr接続文字列
            ' Only rows with 作図番号 = 0 are loaded, so the Update below can affect only those rows.
            adp作図_バージョンアップ = New OleDbDataAdapter("SELECT * FROM TM_ボックス WHERE 作図番号 = 0;", cnn作図_バージョンアップ)
            adp作図_バージョンアップ.Fill(dst, "TM_ボックス")
            dtv.Table = dst.Tables("TM_ボックス")
            ' Item(0) takes the first matching row. If no row has 作図番号 = 0, this call throws, and
            ' the catch block shows the message and ends the program.
            rowボックス = dtv.Item(0)
            With rowボックス
                .Item("径寸法_前文字") = "φ"
            End With
            ' The builder is attached only after the edit, but that is enough, because it only has
            ' to be in place before Update runs.
            OleDbCommand1.DataAdapter = adp作図_バージョンアップ
            Call adp作図_バージョンアップ.Update(dst, "TM_ボックス")
        Catch ex As Exception
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
            End
        End Try
        バージョンアップ1_5_1 = True
	End Function
#End Region
#Region "バージョンアップ1_5_2"
	''' <summary>
	''' Adds two relative-Y columns to TP_軸径 and TP_軸径右 and sets them to zero in TP_軸径. It raises
	''' each 表記 code of 2 or more by 2, capped at 24, in TM_軸, TM_軸径, TM_フランジ and TM_ロール, then adds
	''' 角処理縦線閾値 to TM_図形オプション with the value 3.
	''' </summary>
	Private Function バージョンアップ1_5_2() As Boolean
        Dim adp作図_バージョンアップ As OleDbDataAdapter
        Dim bytDDV As Byte
        Dim OleDbCommand1 As OleDbCommandBuilder
		Dim cnt As OleDbCommand
		Dim cnn作図_バージョンアップ As New OleDbConnection
		Dim Ｉ As Integer
		Dim dst As New DataSet
		Dim strSql As String
		Dim dtv As New DataView
        OleDbCommand1 = New OleDbCommandBuilder
        バージョンアップ1_5_2 = False
        With cnn作図_バージョンアップ
            Try
                .ConnectionString = gstr接続文字列
                ' Opened here for the first group of ALTER TABLE commands. Later in the step it is
                ' closed and reopened around other schema changes.
                Call .Open()

                ' The two columns are checked separately in each table, so a file that already has
                ' only one of them gets just the missing one.
                If フィールド存在確認("TP_軸径", "先端縦線相対Y") = False Then
                    cnt = New OleDbCommand("ALTER TABLE [TP_軸径] ADD COLUMN [先端縦線相対Y] SINGLE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TP_軸径", "根元縦線相対Y") = False Then
                    cnt = New OleDbCommand("ALTER TABLE [TP_軸径] ADD COLUMN [根元縦線相対Y] SINGLE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If


                If フィールド存在確認("TP_軸径右", "先端縦線相対Y") = False Then
                    cnt = New OleDbCommand("ALTER TABLE [TP_軸径右] ADD COLUMN [先端縦線相対Y] SINGLE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                If フィールド存在確認("TP_軸径右", "根元縦線相対Y") = False Then
                    cnt = New OleDbCommand("ALTER TABLE [TP_軸径右] ADD COLUMN [根元縦線相対Y] SINGLE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                'いったん閉じる
                Call .Close()

                ' The connection is closed at this point, and Fill opens and closes it as needed.
                ' Every table in this step is filled into the same DataSet under its own name, so
                ' each Update writes back only the table named in that call.
                adp作図_バージョンアップ = New OleDbDataAdapter("SELECT * FROM TP_軸径;", cnn作図_バージョンアップ)
                adp作図_バージョンアップ.Fill(dst, "TP_軸径")
                dtv.Table = dst.Tables("TP_軸径")
                If dtv.Count > 0 Then
                    For Ｉ = 0 To dtv.Count - 1
                        ' Sets both new TP_軸径 columns to 0 in every row.
                        dtv(Ｉ)("先端縦線相対Y") = 0
                        dtv(Ｉ)("根元縦線相対Y") = 0
                    Next Ｉ
                    OleDbCommand1.DataAdapter = adp作図_バージョンアップ
                    Call adp作図_バージョンアップ.Update(dst, "TP_軸径")
                End If

                '軸を検索する。
                adp作図_バージョンアップ = New OleDbDataAdapter("SELECT * FROM TM_軸 WHERE 先端穴径_表記 >= 2 or 中繰り径_表記 >= 2;", cnn作図_バージョンアップ)
                ' The WHERE clause returns rows where either column is 2 or more. Inside the loop,
                ' each column is therefore tested again before it is changed.
                adp作図_バージョンアップ.Fill(dst, "TM_軸")
                dtv.Table = dst.Tables("TM_軸")
                If dtv.Count > 0 Then
                    For Ｉ = 0 To dtv.Count - 1
                        '先端穴径_表記
                        If dtv(Ｉ)("先端穴径_表記") >= 2 Then
                            ' The code is raised by 2 and capped at 24. For example, 3 becomes 5,
                            ' 22 becomes 24, and 23 would be 25, so it is cut back to 24. A code
                            ' below 2 stays as it is.
                            bytDDV = dtv(Ｉ)("先端穴径_表記") + 2
                            If bytDDV > 24 Then
                                bytDDV = 24
                            End If
                            dtv(Ｉ)("先端穴径_表記") = bytDDV
                        End If
                        '中繰り径_表記
                        If dtv(Ｉ)("中繰り径_表記") >= 2 Then
                            bytDDV = dtv(Ｉ)("中繰り径_表記") + 2
                            If bytDDV > 24 Then
                                bytDDV = 24
                            End If
                            dtv(Ｉ)("中繰り径_表記") = bytDDV
                        End If

                    Next Ｉ
                    OleDbCommand1.DataAdapter = adp作図_バージョンアップ
                    Call adp作図_バージョンアップ.Update(dst, "TM_軸")
                End If

                '軸径を検索する。
                adp作図_バージョンアップ = New OleDbDataAdapter("SELECT * FROM TM_軸径 WHERE 径_表記 >= 2;", cnn作図_バージョンアップ)
                ' Only rows with 径_表記 >= 2 are loaded. For that reason the loop below adds 2
                ' without testing each row again.
                adp作図_バージョンアップ.Fill(dst, "TM_軸径")
                dtv.Table = dst.Tables("TM_軸径")
                If dtv.Count > 0 Then
                    For Ｉ = 0 To dtv.Count - 1
                        '径_表記
                        bytDDV = dtv(Ｉ)("径_表記") + 2
                        ' The same cap applies here: a stored 23 or 24 becomes 24.
                        If bytDDV > 24 Then
                            bytDDV = 24
                        End If
                        dtv(Ｉ)("径_表記") = bytDDV
                    Next Ｉ
                    OleDbCommand1.DataAdapter = adp作図_バージョンアップ
                    Call adp作図_バージョンアップ.Update(dst, "TM_軸径")
                End If

                'フランジを検索する。
                strSql = "SELECT 図形番号, 外径_表記, 内径_表記, 左側面_表記, 右側面_表記, 鍔径_表記, 二段目内径_表記, 中繰り径_表記 FROM TM_フランジ WHERE 外径_表記 >= 2 or 内径_表記 >= 2 or 左側面_表記 >= 2 or 右側面_表記 >= 2 or 鍔径_表記 >= 2 or 二段目内径_表記 >= 2 or 中繰り径_表記 >= 2;"
                ' The column list includes 図形番号 together with the seven 表記 columns. The command
                ' builder needs a key column among the selected columns to build the UPDATE for
                ' this partial SELECT.
                adp作図_バージョンアップ = New OleDbDataAdapter(strSql, cnn作図_バージョンアップ)
                adp作図_バージョンアップ.Fill(dst, "TM_フランジ")
                dtv.Table = dst.Tables("TM_フランジ")
                ' A row matches the WHERE clause when any one of its seven codes is 2 or more.
                ' Each code is then tested and capped on its own, so the codes that are below 2 in
                ' the same row stay unchanged.
                If dtv.Count > 0 Then
                    For Ｉ = 0 To dtv.Count - 1
                        '外径_表記
                        If dtv(Ｉ)("外径_表記") >= 2 Then
                            bytDDV = dtv(Ｉ)("外径_表記") + 2
                            If bytDDV > 24 Then
                                bytDDV = 24
                            End If
                            dtv(Ｉ)("外径_表記") = bytDDV
                        End If
                        '内径_表記
                        If dtv(Ｉ)("内径_表記") >= 2 Then
                            bytDDV = dtv(Ｉ)("内径_表記") + 2
                            If bytDDV > 24 Then
                                bytDDV = 24
                            End If
                            dtv(Ｉ)("内径_表記") = bytDDV
                        End If
                        '左側面_表記
                        If dtv(Ｉ)("左側面_表記") >= 2 Then
                            bytDDV = dtv(Ｉ)("左側面_表記") + 2
                            If bytDDV > 24 Then
                                bytDDV = 24
                            End If
                            dtv(Ｉ)("左側面_表記") = bytDDV
                        End If
                        '右側面_表記
                        If dtv(Ｉ)("右側面_表記") >= 2 Then
                            bytDDV = dtv(Ｉ)("右側面_表記") + 2
                            If bytDDV > 24 Then
                                bytDDV = 24
                            End If
                            dtv(Ｉ)("右側面_表記") = bytDDV
                        End If
                        '鍔径_表記
                        If dtv(Ｉ)("鍔径_表記") >= 2 Then
                            bytDDV = dtv(Ｉ)("鍔径_表記") + 2
                            If bytDDV > 24 Then
                                bytDDV = 24
                            End If
                            dtv(Ｉ)("鍔径_表記") = bytDDV
                        End If
                        '二段目内径_表記
                        If dtv(Ｉ)("二段目内径_表記") >= 2 Then
                            bytDDV = dtv(Ｉ)("二段目内径_表記") + 2
                            If bytDDV > 24 Then
                                bytDDV = 24
                            End If
                            dtv(Ｉ)("二段目内径_表記") = bytDDV
                        End If
                        '中繰り径_表記
                        If dtv(Ｉ)("中繰り径_表記") >= 2 Then
                            bytDDV = dtv(Ｉ)("中繰り径_表記") + 2
                            If bytDDV > 24 Then
                                bytDDV = 24
                            End If
                            dtv(Ｉ)("中繰り径_表記") = bytDDV
                        End If

                    Next Ｉ
                    OleDbCommand1.DataAdapter = adp作図_バージョンアップ
                    Call adp作図_バージョンアップ.Update(dst, "TM_フランジ")
                End If

                'ロールを検索する。
                strSql = "SELECT 図形番号, 外径_表記, ゴム巻径_表記, 内径_表記, 左開先径_表記, 右開先径_表記 FROM TM_ロール WHERE 外径_表記 >= 2 or ゴム巻径_表記 >= 2 or 内径_表記 >= 2 or 左開先径_表記 >= 2 or 右開先径_表記 >= 2;"
                ' TM_ロール follows the same pattern as the flange table, with five 表記 columns and
                ' 図形番号 in the SELECT so the generated UPDATE can find each row.
                adp作図_バージョンアップ = New OleDbDataAdapter(strSql, cnn作図_バージョンアップ)
                adp作図_バージョンアップ.Fill(dst, "TM_ロール")
                dtv.Table = dst.Tables("TM_ロール")
                If dtv.Count > 0 Then
                    For Ｉ = 0 To dtv.Count - 1
                        '外径_表記
                        If dtv(Ｉ)("外径_表記") >= 2 Then
                            bytDDV = dtv(Ｉ)("外径_表記") + 2
                            If bytDDV > 24 Then
                                bytDDV = 24
                            End If
                            dtv(Ｉ)("外径_表記") = bytDDV
                        End If
                        'ゴム巻径_表記
                        If dtv(Ｉ)("ゴム巻径_表記") >= 2 Then
                            bytDDV = dtv(Ｉ)("ゴム巻径_表記") + 2
                            If bytDDV > 24 Then
                                bytDDV = 24
                            End If
                            dtv(Ｉ)("ゴム巻径_表記") = bytDDV
                        End If
                        '内径_表記
                        If dtv(Ｉ)("内径_表記") >= 2 Then
                            bytDDV = dtv(Ｉ)("内径_表記") + 2
                            If bytDDV > 24 Then
                                bytDDV = 24
                            End If
                            dtv(Ｉ)("内径_表記") = bytDDV
                        End If
                        '左開先径_表記
                        If dtv(Ｉ)("左開先径_表記") >= 2 Then
                            bytDDV = dtv(Ｉ)("左開先径_表記") + 2
                            If bytDDV > 24 Then
                                bytDDV = 24
                            End If
                            dtv(Ｉ)("左開先径_表記") = bytDDV
                        End If
                        '右開先径_表記
                        If dtv(Ｉ)("右開先径_表記") >= 2 Then
                            bytDDV = dtv(Ｉ)("右開先径_表記") + 2
                            If bytDDV > 24 Then
                                bytDDV = 24
                            End If
                            dtv(Ｉ)("右開先径_表記") = bytDDV
                        End If

                    Next Ｉ
                    OleDbCommand1.DataAdapter = adp作図_バージョンアップ
                    Call adp作図_バージョンアップ.Update(dst, "TM_ロール")
                End If

                ' The connection is reopened only for this ALTER TABLE and closed right after it,
                ' so the following Fill and Update again manage the connection themselves.
                Call .Open()
                If フィールド存在確認("TM_図形オプション", "角処理縦線閾値") = False Then
                    cnt = New OleDbCommand("ALTER TABLE [TM_図形オプション] ADD COLUMN [角処理縦線閾値] SINGLE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If
                Call .Close()

                ' Every row of TM_図形オプション gets 角処理縦線閾値 = 3. This includes rows that already had a
                ' value from an earlier run.
                adp作図_バージョンアップ = New OleDbDataAdapter("SELECT * FROM TM_図形オプション;", cnn作図_バージョンアップ)
                adp作図_バージョンアップ.Fill(dst, "TM_図形オプション")
                dtv.Table = dst.Tables("TM_図形オプション")
                If dtv.Count > 0 Then
                    For Ｉ = 0 To dtv.Count - 1
                        dtv(Ｉ)("角処理縦線閾値") = 3
                    Next Ｉ
                    OleDbCommand1.DataAdapter = adp作図_バージョンアップ
                    Call adp作図_バージョンアップ.Update(dst, "TM_図形オプション")
                End If

            Catch ex As Exception
                ' Any failure in this step stops the program. Tables that were already updated
                ' stay changed, because each Update was written separately.
                Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
                End
            End Try
        End With
        バージョンアップ1_5_2 = True
	End Function
#End Region
#Region "バージョンアップ1_5_5"
	''' <summary>
	''' Sets 優先事項 to True on the TM_スパイラルフィン row whose 作図番号 is 0. It then adds 荷重幅指定 and 荷重幅 to
	''' TM_注記 and sets them to False and 1000 in every row. Unlike the other steps, this function
	''' never assigns False to its result.
	''' </summary>
	Private Function バージョンアップ1_5_5() As Boolean
        Dim adp作図_バージョンアップ As OleDbDataAdapter
        Dim OleDbCommand1 As OleDbCommandBuilder
        Dim cnt As OleDbCommand
		Dim cnn作図_バージョンアップ As New OleDbConnection
		Dim Ｉ As Integer
		Dim row As DataRowView
		Dim dst As New DataSet
		Dim dtv As New DataView
        OleDbCommand1 = New OleDbCommandBuilder
        ' The connection string is set before the Try block. Fill and Update in the spiral fin
        ' part can therefore open the connection themselves while it is still closed.
        cnn作図_バージョンアップ.ConnectionString = gstr接続文字列

        With cnn作図_バージョンアップ
            Try
                adp作図_バージョンアップ = New OleDbDataAdapter("SELECT * FROM TM_スパイラルフィン WHERE 作図番号 = 0;", cnn作図_バージョンアップ)
                adp作図_バージョンアップ.Fill(dst, "TM_スパイラルフィン")
                dtv.Table = dst.Tables("TM_スパイラルフィン")

                ' The update runs only when exactly one row has 作図番号 = 0. If there are no such
                ' rows, or more than one, this part is skipped without an error.
                If dtv.Count = 1 Then
                    row = dtv(0)
                    row.Item("優先事項") = True
                    ' EndEdit commits the proposed value to the underlying DataRow, so Update sees
                    ' the row as modified.
                    row.EndEdit()
                    OleDbCommand1.DataAdapter = adp作図_バージョンアップ
                    Call adp作図_バージョンアップ.Update(dst, "TM_スパイラルフィン")
                End If


                ' The connection is opened only around the two ALTER TABLE commands, and closed
                ' again before the adapter work.
                Call .Open()

                '荷重幅指定
                If フィールド存在確認("TM_注記", "荷重幅指定") = False Then
                    cnt = New OleDbCommand("ALTER TABLE [TM_注記] ADD COLUMN [荷重幅指定] BIT;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If
                '荷重幅
                If フィールド存在確認("TM_注記", "荷重幅") = False Then
                    cnt = New OleDbCommand("ALTER TABLE [TM_注記] ADD COLUMN [荷重幅] SINGLE;", cnn作図_バージョンアップ)
                    Call cnt.ExecuteNonQuery()
                End If

                ' It is closed before the Fill so that the adapter opens and closes the connection
                ' itself.
                Call .Close()

                adp作図_バージョンアップ = New OleDbDataAdapter("SELECT * FROM TM_注記;", cnn作図_バージョンアップ)
                adp作図_バージョンアップ.Fill(dst, "TM_注記")
                dtv.Table = dst.Tables("TM_注記")
                If dtv.Count > 0 Then
                    For Ｉ = 0 To dtv.Count - 1
                        ' Every TM_注記 row gets 荷重幅指定 = False and 荷重幅 = 1000, including rows left
                        ' over from an earlier run.
                        dtv(Ｉ)("荷重幅指定") = False
                        dtv(Ｉ)("荷重幅") = 1000
                        ' Update runs once for each row. Each call sends the rows changed since
                        ' the previous call, so after the last pass every edited row has been
                        ' written.
                        OleDbCommand1.DataAdapter = adp作図_バージョンアップ
                        Call adp作図_バージョンアップ.Update(dst, "TM_注記")
                    Next Ｉ
                End If

            Catch ex As Exception
                ' The connection is closed only if it is still open from the ALTER block. After
                ' that, the program ends like the other steps do.
                If Not cnn作図_バージョンアップ Is Nothing Then
                    Call cnn作図_バージョンアップ.Close()
                End If
                Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
                End
            End Try
        End With
        バージョンアップ1_5_5 = True
	End Function
#End Region
End Module

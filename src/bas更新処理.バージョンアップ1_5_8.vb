Option Strict Off
Option Explicit On
Partial Module bas更新処理

    'Ver1.5.8からVer1.6.0にする時の共通処理
    Private Function バージョンアップ1_5_8() As Boolean
        ' cn is opened and closed several times below. Each Open follows a Close, and データベース最適化とBK
        ' is only called at points where cn is closed.
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim cm As System.Data.OleDb.OleDbCommand
        ' A new da is built for each table that receives rows or edits. Its SELECT decides which
        ' columns cb can write back.
        Dim da As System.Data.OleDb.OleDbDataAdapter
        ' dc accumulates one DataTable per name filled: the lookup tables, TM_一括寸法, and then each
        ' table in the 一括寸法 loops. MyDat is repointed at the current table before rows are added
        ' or edited.
        Dim dc As System.Data.DataSet
        Dim i As Integer
        Dim strSQL As String
        Dim MyDat As System.Data.DataView
        Dim MyRecord As System.Data.DataRowView
        ' cb is created once and given each new adapter just before Update. That way the generated
        ' INSERT or UPDATE commands match that adapter's SELECT.
        Dim cb As System.Data.OleDb.OleDbCommandBuilder
        ' b is the table index in both 一括寸法 loops, and str holds the table name chosen for it.
        Dim b As Byte
        Dim str As String
        ' Check counts edits made since the last Update in the first 一括寸法 loop.
        Dim Check As Integer

        dc = New System.Data.DataSet
        MyDat = New System.Data.DataView

        cb = New System.Data.OleDb.OleDbCommandBuilder

        'データベースの最適化とＢＫ
        Call データベース最適化とBK()

        cn.ConnectionString = gstr接続文字列

        ' The entire upgrade runs inside one Try. Any exception closes cn, shows a message and
        ' ends the application with End. The function therefore returns True whenever it returns
        ' at all.
        Try
            '接続オープン
            cn.Open()

            '径寸法前文字管理マスター
            If テーブル存在確認("TM_径寸法前文字") = False Then
                ' Each lookup table is created only when テーブル存在確認 returns False. 番号 is a BYTE
                ' primary key, so at most 256 rows fit. 順番 is a BYTE, and 文字 holds up to 50
                ' characters.
                strSQL = "CREATE TABLE TM_径寸法前文字 ([番号] BYTE CONSTRAINT MyFieldConstraint PRIMARY KEY, [順番] BYTE, [文字] TEXT(50));"
                cm = New System.Data.OleDb.OleDbCommand(strSQL, cn)
                Call cm.ExecuteNonQuery()
            End If
            '径寸法後文字管理マスター
            If テーブル存在確認("TM_径寸法後文字") = False Then
                strSQL = "CREATE TABLE TM_径寸法後文字 ([番号] BYTE CONSTRAINT MyFieldConstraint PRIMARY KEY, [順番] BYTE, [文字] TEXT(50));"
                cm = New System.Data.OleDb.OleDbCommand(strSQL, cn)
                Call cm.ExecuteNonQuery()
            End If

            '長さ寸法前文字管理マスター
            If テーブル存在確認("TM_長さ寸法前文字") = False Then
                strSQL = "CREATE TABLE TM_長さ寸法前文字 ([番号] BYTE CONSTRAINT MyFieldConstraint PRIMARY KEY, [順番] BYTE, [文字] TEXT(50));"
                cm = New System.Data.OleDb.OleDbCommand(strSQL, cn)
                Call cm.ExecuteNonQuery()
            End If
            '長さ寸法後文字管理マスター
            If テーブル存在確認("TM_長さ寸法後文字") = False Then
                strSQL = "CREATE TABLE TM_長さ寸法後文字 ([番号] BYTE CONSTRAINT MyFieldConstraint PRIMARY KEY, [順番] BYTE, [文字] TEXT(50));"
                cm = New System.Data.OleDb.OleDbCommand(strSQL, cn)
                Call cm.ExecuteNonQuery()
            End If
            ' All four tables are emptied, whether they were just created or already existed. The
            ' rows inserted below therefore replace earlier contents, and a rerun gives the same
            ' rows with no primary-key clash on 番号.
            cm = New System.Data.OleDb.OleDbCommand("DELETE * FROM [TM_径寸法前文字];", cn) : cm.ExecuteNonQuery()
            cm = New System.Data.OleDb.OleDbCommand("DELETE * FROM [TM_径寸法後文字];", cn) : cm.ExecuteNonQuery()
            cm = New System.Data.OleDb.OleDbCommand("DELETE * FROM [TM_長さ寸法前文字];", cn) : cm.ExecuteNonQuery()
            cm = New System.Data.OleDb.OleDbCommand("DELETE * FROM [TM_長さ寸法後文字];", cn) : cm.ExecuteNonQuery()
            ' cn is closed before the adapters run. Fill and Update open a closed connection
            ' themselves and close it again afterwards.
            cn.Close()

            da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_径寸法前文字;", cn)
            ' After the DELETE this Fill loads an empty table, which supplies the column schema
            ' that AddNew needs.
            da.Fill(dc, "TM_径寸法前文字")
            MyDat.Table = dc.Tables("TM_径寸法前文字")
            ' AddNew returns a DataRowView for a pending row. EndEdit commits it to the DataTable,
            ' and only committed rows are sent as INSERTs when Update runs.
            MyRecord = MyDat.AddNew           '１行目
            MyRecord.Item("番号") = 1
            MyRecord.Item("順番") = 1
            MyRecord.Item("文字") = "φ"
            MyRecord.EndEdit()

            cb.DataAdapter = da
            ' The Update inserts the single row for TM_径寸法前文字.
            da.Update(dc, "TM_径寸法前文字")


            da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_径寸法後文字;", cn)
            da.Fill(dc, "TM_径寸法後文字")
            MyDat.Table = dc.Tables("TM_径寸法後文字")
            ' TM_径寸法後文字 gets four rows, with 番号 and 順番 both running 1 to 4.
            MyRecord = MyDat.AddNew           '１行目
            MyRecord.Item("番号") = 1
            MyRecord.Item("順番") = 1
            MyRecord.Item("文字") = "(外筒外径)"
            MyRecord.EndEdit()
            MyRecord = MyDat.AddNew           '２行目
            MyRecord.Item("番号") = 2
            MyRecord.Item("順番") = 2
            MyRecord.Item("文字") = "(外筒内径)"
            MyRecord.EndEdit()
            MyRecord = MyDat.AddNew           '３行目
            MyRecord.Item("番号") = 3
            MyRecord.Item("順番") = 3
            MyRecord.Item("文字") = "(内筒外径)"
            MyRecord.EndEdit()
            MyRecord = MyDat.AddNew           '４行目
            MyRecord.Item("番号") = 4
            MyRecord.Item("順番") = 4
            MyRecord.Item("文字") = "(内筒内径)"
            MyRecord.EndEdit()

            cb.DataAdapter = da
            da.Update(dc, "TM_径寸法後文字")

            ' TM_長さ寸法後文字 gets seven rows, with 番号 and 順番 running 1 to 7. TM_長さ寸法前文字 was emptied
            ' above but receives no rows, so it stays empty.
            da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_長さ寸法後文字;", cn)
            da.Fill(dc, "TM_長さ寸法後文字")
            MyDat.Table = dc.Tables("TM_長さ寸法後文字")
            MyRecord = MyDat.AddNew           '１行目
            MyRecord.Item("番号") = 1
            MyRecord.Item("順番") = 1
            MyRecord.Item("文字") = "(面長)"
            MyRecord.EndEdit()
            MyRecord = MyDat.AddNew           '２行目
            MyRecord.Item("番号") = 2
            MyRecord.Item("順番") = 2
            MyRecord.Item("文字") = "(ベアリング内々間)"
            MyRecord.EndEdit()
            MyRecord = MyDat.AddNew           '３行目
            MyRecord.Item("番号") = 3
            MyRecord.Item("順番") = 3
            MyRecord.Item("文字") = "(全長)"
            MyRecord.EndEdit()
            MyRecord = MyDat.AddNew           '４行目
            MyRecord.Item("番号") = 4
            MyRecord.Item("順番") = 4
            MyRecord.Item("文字") = "(サクション幅)"
            MyRecord.EndEdit()
            MyRecord = MyDat.AddNew           '５行目
            MyRecord.Item("番号") = 5
            MyRecord.Item("順番") = 5
            MyRecord.Item("文字") = "(インナーパイプ長)"
            MyRecord.EndEdit()
            MyRecord = MyDat.AddNew           '６行目
            MyRecord.Item("番号") = 6
            MyRecord.Item("順番") = 6
            MyRecord.Item("文字") = "(内筒面長)"
            MyRecord.EndEdit()
            MyRecord = MyDat.AddNew           '７行目
            MyRecord.Item("番号") = 7
            MyRecord.Item("順番") = 7
            MyRecord.Item("文字") = "(外筒面長)"
            MyRecord.EndEdit()

            cb.DataAdapter = da
            da.Update(dc, "TM_長さ寸法後文字")

            '接続オープン
            cn.Open()

            '一括寸法設定管理マスター
            If テーブル存在確認("TM_一括寸法") = False Then
                ' TM_一括寸法 uses a BYTE key 番号 and a 名称 of up to 10 characters. It has one column
                ' per default, named like the 寸法, 引出線, 面取り寸法, 仕上 and バルーン columns that
                ' バージョンアップ1_3_1 adds to the part tables.
                strSQL = "CREATE TABLE TM_一括寸法 ([番号] BYTE CONSTRAINT MyFieldConstraint PRIMARY KEY, [順番] BYTE, [名称] TEXT(10)"
                strSQL = strSQL & ", [寸法_文字サイズ] SINGLE, [寸法_文字サイズ尺度] SINGLE, [寸法_文字オフセット] SINGLE"
                strSQL = strSQL & ", [寸法_矢印種類] BYTE, [寸法_矢印サイズ] SINGLE, [寸法_寸法線延長長さ] SINGLE"
                strSQL = strSQL & ", [寸法_起点オフセット] SINGLE, [寸法_延長線長さ] SINGLE"
                strSQL = strSQL & ", [引出線_文字サイズ] SINGLE, [引出線_文字サイズ尺度] SINGLE, [引出線_文字オフセット] SINGLE"
                strSQL = strSQL & ", [引出線_矢印種類] BYTE, [引出線_矢印サイズ] SINGLE"
                strSQL = strSQL & ", [面取り寸法_文字サイズ] SINGLE, [面取り寸法_文字オフセット] SINGLE"
                strSQL = strSQL & ", [面取り寸法_矢印種類] BYTE, [面取り寸法_矢印サイズ] SINGLE"
                strSQL = strSQL & ", [仕上_文字サイズ] SINGLE, [仕上_文字オフセット] SINGLE, [仕上_記号サイズ] SINGLE"
                strSQL = strSQL & ", [バルーン_バルーン形状] BYTE, [バルーン_バルーン半径] SINGLE, [バルーン_文字サイズ] SINGLE"
                strSQL = strSQL & ", [バルーン_矢印種類] BYTE, [バルーン_矢印サイズ] SINGLE);"
                cm = New System.Data.OleDb.OleDbCommand(strSQL, cn)
                Call cm.ExecuteNonQuery()
            End If

            ' Cleared so that the four rows below, with 番号 0 to 3, are the only rows after every
            ' run.
            cm = New System.Data.OleDb.OleDbCommand("DELETE * FROM [TM_一括寸法];", cn) : cm.ExecuteNonQuery()

            ' Closed again so that the adapter below opens and closes the connection itself.
            cn.Close()

            da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_一括寸法;", cn)
            da.Fill(dc, "TM_一括寸法")
            MyDat.Table = dc.Tables("TM_一括寸法")
            ' Rows 0 and 1 are both named 通常 and hold identical values. Row 2, 大, uses larger
            ' sizes, for example 寸法_文字サイズ 7 against 6. Row 3, 小, uses smaller ones, for example 5.
            MyRecord = MyDat.AddNew           '１行目
            MyRecord.Item("番号") = 0
            MyRecord.Item("順番") = 0
            MyRecord.Item("名称") = "通常"
            MyRecord.Item("寸法_文字サイズ") = 6
            MyRecord.Item("寸法_文字サイズ尺度") = 0.8
            MyRecord.Item("寸法_文字オフセット") = 1
            MyRecord.Item("寸法_矢印種類") = CByte(0)
            MyRecord.Item("寸法_矢印サイズ") = 3
            MyRecord.Item("寸法_寸法線延長長さ") = 0
            MyRecord.Item("寸法_起点オフセット") = 3
            MyRecord.Item("寸法_延長線長さ") = 2
            MyRecord.Item("引出線_文字サイズ") = 6
            MyRecord.Item("引出線_文字サイズ尺度") = 1
            MyRecord.Item("引出線_文字オフセット") = 1
            MyRecord.Item("引出線_矢印種類") = CByte(0)
            MyRecord.Item("引出線_矢印サイズ") = 3
            MyRecord.Item("面取り寸法_文字サイズ") = 6
            MyRecord.Item("面取り寸法_文字オフセット") = 1
            MyRecord.Item("面取り寸法_矢印種類") = CByte(0)
            MyRecord.Item("面取り寸法_矢印サイズ") = 3
            MyRecord.Item("仕上_文字サイズ") = 4
            MyRecord.Item("仕上_文字オフセット") = 0.5
            MyRecord.Item("仕上_記号サイズ") = 5
            MyRecord.Item("バルーン_バルーン形状") = CByte(0)
            MyRecord.Item("バルーン_バルーン半径") = 8
            MyRecord.Item("バルーン_文字サイズ") = 9
            MyRecord.Item("バルーン_矢印種類") = CByte(0)
            MyRecord.Item("バルーン_矢印サイズ") = 3

            MyRecord.EndEdit()
            MyRecord = MyDat.AddNew           '２行目
            MyRecord.Item("番号") = 1
            MyRecord.Item("順番") = 1
            MyRecord.Item("名称") = "通常"
            MyRecord.Item("寸法_文字サイズ") = 6
            MyRecord.Item("寸法_文字サイズ尺度") = 0.8
            MyRecord.Item("寸法_文字オフセット") = 1
            MyRecord.Item("寸法_矢印種類") = CByte(0)
            MyRecord.Item("寸法_矢印サイズ") = 3
            MyRecord.Item("寸法_寸法線延長長さ") = 0
            MyRecord.Item("寸法_起点オフセット") = 3
            MyRecord.Item("寸法_延長線長さ") = 2
            MyRecord.Item("引出線_文字サイズ") = 6
            MyRecord.Item("引出線_文字サイズ尺度") = 1
            MyRecord.Item("引出線_文字オフセット") = 1
            MyRecord.Item("引出線_矢印種類") = CByte(0)
            MyRecord.Item("引出線_矢印サイズ") = 3
            MyRecord.Item("面取り寸法_文字サイズ") = 6
            MyRecord.Item("面取り寸法_文字オフセット") = 1
            MyRecord.Item("面取り寸法_矢印種類") = CByte(0)
            MyRecord.Item("面取り寸法_矢印サイズ") = 3
            MyRecord.Item("仕上_文字サイズ") = 4
            MyRecord.Item("仕上_文字オフセット") = 0.5
            MyRecord.Item("仕上_記号サイズ") = 5
            MyRecord.Item("バルーン_バルーン形状") = CByte(0)
            MyRecord.Item("バルーン_バルーン半径") = 8
            MyRecord.Item("バルーン_文字サイズ") = 9
            MyRecord.Item("バルーン_矢印種類") = CByte(0)
            MyRecord.Item("バルーン_矢印サイズ") = 3
            MyRecord.EndEdit()
            MyRecord = MyDat.AddNew           '３行目
            MyRecord.Item("番号") = 2
            MyRecord.Item("順番") = 2
            MyRecord.Item("名称") = "大"
            MyRecord.Item("寸法_文字サイズ") = 7
            MyRecord.Item("寸法_文字サイズ尺度") = 0.8
            MyRecord.Item("寸法_文字オフセット") = 1.5
            MyRecord.Item("寸法_矢印種類") = CByte(0)
            MyRecord.Item("寸法_矢印サイズ") = 4
            MyRecord.Item("寸法_寸法線延長長さ") = 0
            MyRecord.Item("寸法_起点オフセット") = 3.5
            MyRecord.Item("寸法_延長線長さ") = 2.5
            MyRecord.Item("引出線_文字サイズ") = 7
            MyRecord.Item("引出線_文字サイズ尺度") = 1
            MyRecord.Item("引出線_文字オフセット") = 1.5
            MyRecord.Item("引出線_矢印種類") = CByte(0)
            MyRecord.Item("引出線_矢印サイズ") = 4
            MyRecord.Item("面取り寸法_文字サイズ") = 7
            MyRecord.Item("面取り寸法_文字オフセット") = 1.5
            MyRecord.Item("面取り寸法_矢印種類") = CByte(0)
            MyRecord.Item("面取り寸法_矢印サイズ") = 4
            MyRecord.Item("仕上_文字サイズ") = 5
            MyRecord.Item("仕上_文字オフセット") = 1
            MyRecord.Item("仕上_記号サイズ") = 6
            MyRecord.Item("バルーン_バルーン形状") = CByte(0)
            MyRecord.Item("バルーン_バルーン半径") = 8.5
            MyRecord.Item("バルーン_文字サイズ") = 10
            MyRecord.Item("バルーン_矢印種類") = CByte(0)
            MyRecord.Item("バルーン_矢印サイズ") = 4
            MyRecord.EndEdit()
            MyRecord = MyDat.AddNew           '４行目
            MyRecord.Item("番号") = 3
            MyRecord.Item("順番") = 3
            MyRecord.Item("名称") = "小"
            MyRecord.Item("寸法_文字サイズ") = 5
            MyRecord.Item("寸法_文字サイズ尺度") = 0.8
            MyRecord.Item("寸法_文字オフセット") = 1
            MyRecord.Item("寸法_矢印種類") = CByte(0)
            MyRecord.Item("寸法_矢印サイズ") = 2.5
            MyRecord.Item("寸法_寸法線延長長さ") = 0
            MyRecord.Item("寸法_起点オフセット") = 2.5
            MyRecord.Item("寸法_延長線長さ") = 2
            MyRecord.Item("引出線_文字サイズ") = 5
            MyRecord.Item("引出線_文字サイズ尺度") = 1
            MyRecord.Item("引出線_文字オフセット") = 1
            MyRecord.Item("引出線_矢印種類") = CByte(0)
            MyRecord.Item("引出線_矢印サイズ") = 2.5
            MyRecord.Item("面取り寸法_文字サイズ") = 5
            MyRecord.Item("面取り寸法_文字オフセット") = 1
            MyRecord.Item("面取り寸法_矢印種類") = CByte(0)
            MyRecord.Item("面取り寸法_矢印サイズ") = 2.5
            MyRecord.Item("仕上_文字サイズ") = 3.5
            MyRecord.Item("仕上_文字オフセット") = 0.5
            MyRecord.Item("仕上_記号サイズ") = 4.5
            MyRecord.Item("バルーン_バルーン形状") = CByte(0)
            MyRecord.Item("バルーン_バルーン半径") = 7.5
            MyRecord.Item("バルーン_文字サイズ") = 8
            MyRecord.Item("バルーン_矢印種類") = CByte(0)
            MyRecord.Item("バルーン_矢印サイズ") = 2.5
            MyRecord.EndEdit()

            cb.DataAdapter = da
            ' Update inserts the four rows while cn is closed.
            da.Update(dc, "TM_一括寸法")


            'TM_軸径のフィールドサイズを広げる。
            cn.Open()
            ' From here each text column is set to TEXT(50), but only when it exists. The checks
            ' go table by table through TM_軸径, TM_フランジ, TM_ロール and TM_ボックス.
            If フィールド存在確認("TM_軸径", "径寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_軸径] ALTER COLUMN [径寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_軸径", "径寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_軸径] ALTER COLUMN [径寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_軸径", "径寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_軸径] ALTER COLUMN [径寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_軸径", "長さ寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_軸径] ALTER COLUMN [長さ寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_軸径", "長さ寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_軸径] ALTER COLUMN [長さ寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_軸径", "長さ寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_軸径] ALTER COLUMN [長さ寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "外径寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [外径寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "外径寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [外径寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "外径寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [外径寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "内径寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [内径寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "内径寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [内径寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "内径寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [内径寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "全長寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [全長寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "全長寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [全長寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "全長寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [全長寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "鍔径寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [鍔径寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "鍔径寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [鍔径寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "鍔径寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [鍔径寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If

            If フィールド存在確認("TM_フランジ", "鍔長さ寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [鍔長さ寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "鍔長さ寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [鍔長さ寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "鍔長さ寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [鍔長さ寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "ハメ込み長さ寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [ハメ込み長さ寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "ハメ込み長さ寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [ハメ込み長さ寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "ハメ込み長さ寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [ハメ込み長さ寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If

            ' cn is closed before データベース最適化とBK runs. The ALTER COLUMN work is split into batches
            ' with that call between them, and each batch reopens cn.
            cn.Close()

            'データベースの最適化とＢＫ
            Call データベース最適化とBK()

            cn.Open()
            ' The second batch finishes the TM_フランジ text columns and starts on TM_ロール.
            If フィールド存在確認("TM_フランジ", "二段目内径寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [二段目内径寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "二段目内径寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [二段目内径寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "二段目内径寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [二段目内径寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If

            If フィールド存在確認("TM_フランジ", "一段目長さ寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [一段目長さ寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "一段目長さ寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [一段目長さ寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "一段目長さ寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [一段目長さ寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "二段目長さ寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [二段目長さ寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "二段目長さ寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [二段目長さ寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "二段目長さ寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [二段目長さ寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If

            If フィールド存在確認("TM_フランジ", "中繰り径寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [中繰り径寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "中繰り径寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [中繰り径寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "中繰り径寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [中繰り径寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "中繰り長さ寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [中繰り長さ寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "中繰り長さ寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [中繰り長さ寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_フランジ", "中繰り長さ寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_フランジ] ALTER COLUMN [中繰り長さ寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "外径寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [外径寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "外径寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [外径寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "外径寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [外径寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "内径寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [内径寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "内径寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [内径寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "内径寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [内径寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If

            If フィールド存在確認("TM_ロール", "長さ寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [長さ寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "長さ寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [長さ寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "長さ寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [長さ寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If

            cn.Close()

            'データベースの最適化とＢＫ
            Call データベース最適化とBK()


            cn.Open()
            ' The third batch covers the ゴム巻 and 左開先径 columns of TM_ロール.
            If フィールド存在確認("TM_ロール", "ゴム巻径寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [ゴム巻径寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "ゴム巻径寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [ゴム巻径寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "ゴム巻径寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [ゴム巻径寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "ゴム巻長さ寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [ゴム巻長さ寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "ゴム巻長さ寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [ゴム巻長さ寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "ゴム巻長さ寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [ゴム巻長さ寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "左開先径寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [左開先径寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "左開先径寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [左開先径寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "左開先径寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [左開先径寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            cn.Close()

            'データベースの最適化とＢＫ
            Call データベース最適化とBK()

            cn.Open()
            ' This last batch opens cn and keeps it open through both 一括寸法 loops. Fill and Update
            ' use an open connection as they find it and leave it open, until the Close after the
            ' loops.
            If フィールド存在確認("TM_ロール", "左開先長さ寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [左開先長さ寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "左開先長さ寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [左開先長さ寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "左開先長さ寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [左開先長さ寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "右開先径寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [右開先径寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "右開先径寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [右開先径寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "右開先径寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [右開先径寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "右開先長さ寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [右開先長さ寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "右開先長さ寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [右開先長さ寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "右開先長さ寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ロール] ALTER COLUMN [右開先長さ寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            ' The TM_ボックス columns follow the same TEXT(50) pattern as the other tables.
            If フィールド存在確認("TM_ボックス", "径寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ボックス] ALTER COLUMN [径寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ボックス", "径寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ボックス] ALTER COLUMN [径寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ボックス", "径寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ボックス] ALTER COLUMN [径寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ボックス", "長さ寸法_前文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ボックス] ALTER COLUMN [長さ寸法_前文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ボックス", "長さ寸法_中文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ボックス] ALTER COLUMN [長さ寸法_中文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ボックス", "長さ寸法_後文字") = True Then
                cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_ボックス] ALTER COLUMN [長さ寸法_後文字] TEXT(50);", cn) : cm.ExecuteNonQuery()
            End If


            '一括寸法番号を設定（ゼロクリア）
            For b = 0 To 2
                ' The first loop covers TM_軸, TM_フランジ and TM_ロール. Case Else catches only b = 2.
                Select Case b
                    Case 0
                        str = "TM_軸"
                    Case 1
                        str = "TM_フランジ"
                    Case Else
                        str = "TM_ロール"
                End Select
                ' 一括寸法 is added as BYTE when absent, and is then set to 0 in every row of the
                ' table.
                If フィールド存在確認(str, "一括寸法") = False Then
                    cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE " & str & " ADD COLUMN [一括寸法] BYTE;", cn)
                    cm.ExecuteNonQuery()
                End If
                ' Only 図形番号 and 一括寸法 are read. The UPDATE that cb generates can only identify rows
                ' if the table's key column is among the selected ones.
                da = New System.Data.OleDb.OleDbDataAdapter("SELECT 図形番号, 一括寸法 FROM " & str & ";", cn)
                da.Fill(dc, str)
                MyDat.Table = dc.Tables(str)
                ' Check is reset for each table. Rows are written back every 10 edits: with 23
                ' rows, Update runs after rows 10 and 20, and the block below writes the last 3.
                Check = 0
                For i = 0 To MyDat.Count - 1
                    MyDat.Item(i).Item("一括寸法") = 0
                    Check = Check + 1
                    If Check >= 10 Then
                        cb.DataAdapter = da
                        da.Update(dc, str)
                        Check = 0
                    End If
                Next i
                ' Writes the rows edited since the last batch. It is skipped when the row count is
                ' an exact multiple of 10, including zero.
                If Check > 0 Then
                    cb.DataAdapter = da
                    da.Update(dc, str)
                End If
            Next b

            ' The second loop covers sixteen more tables, b = 0 to 15, with Case Else taking only
            ' b = 15. Here every column is selected, and each table is written back with a single
            ' Update.
            For b = 0 To 15
                Select Case b
                    Case 0
                        str = "TM_スナップリング"
                    Case 1
                        str = "TM_ナット下ネジ"
                    Case 2
                        str = "TM_キー"
                    Case 3
                        str = "TM_Dカット"
                    Case 4
                        str = "TM_寸法"
                    Case 5
                        str = "TM_面取り寸法"
                    Case 6
                        str = "TM_引出線"
                    Case 7
                        str = "TM_面指定矢印"
                    Case 8
                        str = "TM_バルーン"
                    Case 9
                        str = "TM_仕上記号JIS01"
                    Case 10
                        str = "TM_仕上記号JIS94"
                    Case 11
                        str = "TM_仕上記号JIS70"
                    Case 12
                        str = "TM_ボックス"
                    Case 13
                        str = "TM_流水路"
                    Case 14
                        str = "TM_ネジ穴"
                    Case Else
                        str = "TM_角処理"
                End Select
                If フィールド存在確認(str, "一括寸法") = False Then
                    cm = New System.Data.OleDb.OleDbCommand("ALTER TABLE " & str & " ADD COLUMN [一括寸法] BYTE;", cn)
                    cm.ExecuteNonQuery()
                End If
                ' Because this is SELECT *, the command builder has the full column list for each
                ' of these tables.
                da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM " & str & ";", cn)
                da.Fill(dc, str)
                MyDat.Table = dc.Tables(str)
                For i = 0 To MyDat.Count - 1
                    MyDat.Item(i).Item("一括寸法") = 0
                Next i
                cb.DataAdapter = da
                ' Update also runs for an empty table. It then finds no modified rows and sends
                ' nothing.
                da.Update(dc, str)
            Next b

            ' cn has stayed open since the last batch, so it is closed here after both loops
            ' finish.
            cn.Close()

        Catch ex As Exception

            'Close
            If cn IsNot Nothing Then cn.Close()

            '終了
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        'Ver1.5.8から1.6.0にグレードアップ
        バージョンアップ1_5_8 = True '終了
    End Function


End Module

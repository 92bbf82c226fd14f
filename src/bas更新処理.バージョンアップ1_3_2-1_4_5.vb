' Upgrades an OLE DB data file from one version to the next, with one private function for each
' version from 1.3.2 to 1.4.5. Each function builds its connection from gstr接続文字列 and guards its
' DDL with テーブル存在確認 or フィールド存在確認, so a table or column that is already in the expected state is
' skipped. Seed and flag data is loaded into a DataSet through an OleDbDataAdapter, edited through
' a DataView, and written back with commands generated by an OleDbCommandBuilder. On any exception
' the function closes the connection, shows a critical message whose button value goes into
' Result, and ends the application, so True is returned only after a full pass.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Partial Module bas更新処理

    ''' <summary>
    ''' Upgrades the file to 1.3.2. It creates the two frame-part tables if they are missing and
    ''' seeds them through 枠部品初期化. It then drops the listed TM_寸法 and TM_引出線 columns and retypes
    ''' TM_円弧溝.R to DOUBLE.
    ''' </summary>
    Private Function バージョンアップ1_3_2() As Boolean
        Dim con As New OleDbConnection
        Dim cmm As OleDbCommand

        con.ConnectionString = gstr接続文字列

        Try
            ' The connection is opened and closed inside this branch, so it is closed again before
            ' the next existence check.
            If テーブル存在確認("TM_枠部品") = False Then
                con.Open()
                ' 番号 is a BYTE key, so frame-part numbers are limited to the Jet byte range of
                ' 0–255.
                cmm = New OleDbCommand("CREATE TABLE TM_枠部品 " & _
                "([番号] BYTE CONSTRAINT MyFieldConstraint PRIMARY KEY, " & _
                "[順番] BYTE, " & _
                "[品名] TEXT(20));", con)
                cmm.ExecuteNonQuery()
                con.Close()

            End If

            If テーブル存在確認("TM_枠部品備考") = False Then
                ' Reassigning the connection string is allowed here only because the connection is
                ' closed at this point; setting it on an open connection throws.
                con.ConnectionString = gstr接続文字列
                con.Open()
                ' 枠部品番号 holds a TM_枠部品.番号 value, but no foreign key is declared, so nothing stops
                ' orphan remark rows.
                cmm = New OleDbCommand("CREATE TABLE TM_枠部品備考 " & _
                "([通し番号] INTEGER CONSTRAINT MyFieldConstraint PRIMARY KEY, " & _
                "[枠部品番号] BYTE, " & _
                "[順番] BYTE, " & _
                "[備考] TEXT(20));", con)
                cmm.ExecuteNonQuery()
                con.Close()

            End If
            枠部品初期化()

        Catch ex As Exception
            ' The connection is closed before End so the data file is released when the process
            ' stops; End also means the return assignment is never reached on failure.
            If Not (con Is Nothing) Then
                con.Close()
            End If

            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "異常終了")
            End

        End Try

        Try
            ' One open connection serves all of the guarded column changes below, and it is closed
            ' once at the end.
            con.Open()
            If フィールド存在確認("TM_寸法", "寸法接頭0省略") = True Then
                ' Each drop runs only when the column still exists, so running this step again on
                ' an upgraded file executes none of the drops.
                cmm = New OleDbCommand("ALTER TABLE [TM_寸法] DROP COLUMN [寸法接頭0省略];", con)
                cmm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_寸法", "寸法接尾0省略") = True Then
                cmm = New OleDbCommand("ALTER TABLE [TM_寸法] DROP COLUMN [寸法接尾0省略];", con)
                cmm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_寸法", "自動中文字入力") = True Then
                cmm = New OleDbCommand("ALTER TABLE [TM_寸法] DROP COLUMN [自動中文字入力];", con)
                cmm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_寸法", "寸法値向き") = True Then
                cmm = New OleDbCommand("ALTER TABLE [TM_寸法] DROP COLUMN [寸法値向き];", con)
                cmm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_寸法", "寸法値垂直位置") = True Then
                cmm = New OleDbCommand("ALTER TABLE [TM_寸法] DROP COLUMN [寸法値垂直位置];", con)
                cmm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_寸法", "寸法値水平位置") = True Then
                cmm = New OleDbCommand("ALTER TABLE [TM_寸法] DROP COLUMN [寸法値水平位置];", con)
                cmm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_寸法", "寸法線内側出力") = True Then
                cmm = New OleDbCommand("ALTER TABLE [TM_寸法] DROP COLUMN [寸法線内側出力];", con)
                cmm.ExecuteNonQuery()
            End If

            If フィールド存在確認("TM_引出線", "傾斜角度") = True Then
                cmm = New OleDbCommand("ALTER TABLE [TM_引出線] DROP COLUMN [傾斜角度];", con)
                cmm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_引出線", "文字間隔尺度") = True Then
                cmm = New OleDbCommand("ALTER TABLE [TM_引出線] DROP COLUMN [文字間隔尺度];", con)
                cmm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_引出線", "幅尺度") = True Then
                cmm = New OleDbCommand("ALTER TABLE [TM_引出線] DROP COLUMN [幅尺度];", con)
                cmm.ExecuteNonQuery()
            End If

            If フィールド存在確認("TM_円弧溝", "R") = True Then
                ' The guard checks only that R exists, not its type, so this ALTER runs on every
                ' pass, even when R is already DOUBLE.
                cmm = New OleDbCommand("ALTER TABLE [TM_円弧溝] ALTER COLUMN [R] DOUBLE;", con)
                cmm.ExecuteNonQuery()
            End If

            con.Close()

        Catch ex As Exception
            If Not (con Is Nothing) Then
                con.Close()
            End If

            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "異常終了")
            End

        End Try

        バージョンアップ1_3_2 = True

    End Function
    ''' <summary>
    ''' Upgrades the file to 1.3.3. It replaces the TS_材質 contents with 15 fixed materials numbered
    ''' 0–14, each with a specific gravity. It adds two BIT columns to TM_スパイラルフィン and sets both to
    ''' True on every row. It sets 図面内仕上記号 to 1 on the TM_図形オプション row whose 番号 is 0.
    ''' </summary>
    Private Function バージョンアップ1_3_3() As Boolean
        Dim con As New OleDbConnection
        Dim cmm As OleDbCommand
        Dim dtr As OleDbDataAdapter
        Dim cbl As New OleDbCommandBuilder
        Dim drv As DataRowView
        Dim ds As New DataSet
        Dim dv As New DataView
        Dim i As Integer

        Try
            con.ConnectionString = gstr接続文字列
            con.Open()
            ' Clearing the table first makes the reseed repeatable; without the delete, a second
            ' run would add another copy of all 15 rows.
            cmm = New OleDbCommand("DELETE * FROM [TS_材質];", con)
            cmm.ExecuteNonQuery()
            con.Close()

            ' The connection is closed here, so the adapter opens and closes it itself around Fill
            ' and Update.
            dtr = New OleDbDataAdapter("SELECT * FROM TS_材質;", con)
            dtr.Fill(ds, "TS_材質")
            dv.Table = ds.Tables("TS_材質")

            ' AddNew followed by EndEdit commits the row into the DataTable in the Added state, so
            ' Update turns it into an INSERT; for example, 鉄 becomes 材質番号 0 with 比重 7.85.
            drv = dv.AddNew
            drv("材質番号") = 0
            drv("材質名") = "鉄"
            drv("比重") = 7.85
            drv.EndEdit()


            drv = dv.AddNew
            drv("材質番号") = 1
            drv("材質名") = "アルミA2017･A7075"
            drv("比重") = 2.8
            drv.EndEdit()

            drv = dv.AddNew
            drv("材質番号") = 2
            drv("材質名") = "アルミA5052･A5056"
            drv("比重") = 2.71
            drv.EndEdit()

            drv = dv.AddNew
            drv("材質番号") = 3
            drv("材質名") = "ステンレスSUS304"
            drv("比重") = 7.93
            drv.EndEdit()

            drv = dv.AddNew
            drv("材質番号") = 4
            drv("材質名") = "ステンレスSUS316"
            drv("比重") = 7.98
            drv.EndEdit()

            drv = dv.AddNew
            drv("材質番号") = 5
            drv("材質名") = "C-FRP低級グレード"
            drv("比重") = 1.6
            drv.EndEdit()

            drv = dv.AddNew
            drv("材質番号") = 6
            drv("材質名") = "C-FRP高級グレード"
            drv("比重") = 1.65
            drv.EndEdit()

            drv = dv.AddNew
            drv("材質番号") = 7
            drv("材質名") = "ゴムNBR"
            drv("比重") = 1.1
            drv.EndEdit()

            drv = dv.AddNew
            drv("材質番号") = 8
            drv("材質名") = "ゴムシリコン･ウレタン"
            drv("比重") = 1.2
            drv.EndEdit()

            drv = dv.AddNew
            drv("材質番号") = 9
            drv("材質名") = "ゴムハイパロン"
            drv("比重") = 1.4
            drv.EndEdit()

            drv = dv.AddNew
            drv("材質番号") = 10
            drv("材質名") = "ゴムEPT"
            drv("比重") = 1.2
            drv.EndEdit()

            drv = dv.AddNew
            drv("材質番号") = 11
            drv("材質名") = "銅"
            drv("比重") = 8.93
            drv.EndEdit()

            drv = dv.AddNew
            drv("材質番号") = 12
            drv("材質名") = "ハードクロムメッキ"
            drv("比重") = 8.3
            drv.EndEdit()

            drv = dv.AddNew
            drv("材質番号") = 13
            drv("材質名") = "銅メッキ"
            drv("比重") = 8.9
            drv.EndEdit()

            drv = dv.AddNew
            drv("材質番号") = 14
            drv("材質名") = "砲金"
            drv("比重") = 8.5
            drv.EndEdit()

            ' The builder generates the adapter's INSERT, UPDATE and DELETE commands from its
            ' SELECT text, so it must be attached before Update runs.
            cbl.DataAdapter = dtr
            dtr.Update(ds, "TS_材質")

            con.Open()
            If フィールド存在確認("TM_スパイラルフィン", "左穴使用") = False Then
                cmm = New OleDbCommand("ALTER TABLE [TM_スパイラルフィン] ADD COLUMN [左穴使用] BIT;", con)
                cmm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_スパイラルフィン", "右穴使用") = False Then
                cmm = New OleDbCommand("ALTER TABLE [TM_スパイラルフィン] ADD COLUMN [右穴使用] BIT;", con)
                cmm.ExecuteNonQuery()
            End If

            con.Close()
            ' Filling the same DataSet adds a second table, and the view is then re-pointed to it;
            ' the TS_材質 table stays loaded but is not written again.
            dtr = New OleDbDataAdapter("SELECT * FROM TM_スパイラルフィン;", con)
            dtr.Fill(ds, "TM_スパイラルフィン")

            dv.Table = ds.Tables("TM_スパイラルフィン")

            ' Rows that existed before the columns were added would otherwise hold null in both
            ' flags; with no rows the Update is skipped.
            If dv.Count > 0 Then
                For i = 0 To dv.Count - 1
                    drv = dv.Item(i)
                    drv("左穴使用") = True
                    drv("右穴使用") = True

                Next
                cbl.DataAdapter = dtr
                ' Generated UPDATE commands locate rows by the table's primary key, so this write
                ' depends on that key being returned by the SELECT.
                dtr.Update(ds, "TM_スパイラルフィン")
            End If

            ' Only option row 0 is changed; if that row is absent, nothing is written.
            dtr = New OleDbDataAdapter("SELECT * FROM TM_図形オプション WHERE 番号 = 0;", con)
            dtr.Fill(ds, "TM_図形オプション")
            dv.Table = ds.Tables("TM_図形オプション")

            If dv.Count > 0 Then
                drv = dv.Item(0)
                drv("図面内仕上記号") = 1
                cbl.DataAdapter = dtr
                dtr.Update(ds, "TM_図形オプション")
            End If

        Catch ex As Exception
            If Not (con Is Nothing) Then
                con.Close()
            End If

            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "異常終了")
            End

        End Try

        バージョンアップ1_3_3 = True

    End Function

    ''' <summary>
    ''' Upgrades the file to 1.4.2. It creates TM_変換出力 keyed by 作図番号, widens TM_全体オプション.パス to
    ''' TEXT(255), and makes sure rows 0 and 1 exist with 記録形式 set to True.
    ''' </summary>
    Private Function バージョンアップ1_4_2() As Boolean
        Dim con As New OleDbConnection
        Dim cmm As OleDbCommand
        Dim dtr As OleDbDataAdapter
        Dim cbl As New OleDbCommandBuilder
        Dim drv As DataRowView
        Dim ds As New DataSet
        Dim dv As New DataView

        con.ConnectionString = gstr接続文字列

        Try
            con.Open()
            ' Unlike the 1.3.2 step, the existence checks run while this connection is already
            ' open.
            If テーブル存在確認("TM_変換出力") = False Then
                cmm = New OleDbCommand("CREATE TABLE TM_変換出力 " & _
                "([作図番号] LONG CONSTRAINT MyFieldConstraint PRIMARY KEY, " & _
                "[記録形式] BIT, " & _
                "[DXFバージョン] TEXT(10), " & _
                "[DWGバージョン] TEXT(10), " & _
                "[出力フォルダ] TEXT(255));", con)
                cmm.ExecuteNonQuery()

            End If
            If フィールド存在確認("TM_全体オプション", "パス") = True Then
                cmm = New OleDbCommand("ALTER TABLE [TM_全体オプション] ALTER COLUMN [パス] TEXT(255);", con)
                cmm.ExecuteNonQuery()

            End If
            con.Close()

            dtr = New OleDbDataAdapter("SELECT * FROM TM_変換出力 WHERE 作図番号 = 0;", con)
            dtr.Fill(ds, "TM_変換出力")
            dv.Table = ds.Tables("TM_変換出力")
            ' A row is inserted only when it is missing, so a rerun never adds a second row with
            ' the same key.
            If dv.Count = 0 Then
                drv = dv.AddNew
                drv("作図番号") = 0
                drv("記録形式") = True
                drv.EndEdit()
                cbl.DataAdapter = dtr
                dtr.Update(ds, "TM_変換出力")
            End If
            ' Clear removes the rows but keeps the table and its schema. Without it, row 0 would
            ' still be loaded when row 1 is checked, dv.Count would be 1, and row 1 would never be
            ' inserted.
            ds.Clear()

            ' On a fresh table the count is 0, so row 1 is added with 記録形式 True, and the DXF, DWG
            ' and folder fields are left null.
            dtr = New OleDbDataAdapter("SELECT * FROM TM_変換出力 WHERE 作図番号 = 1;", con)
            dtr.Fill(ds, "TM_変換出力")
            dv.Table = ds.Tables("TM_変換出力")
            If dv.Count = 0 Then
                drv = dv.AddNew
                drv("作図番号") = 1
                drv("記録形式") = True
                drv.EndEdit()
                cbl.DataAdapter = dtr
                dtr.Update(ds, "TM_変換出力")
            End If

        Catch ex As Exception
            If Not (con Is Nothing) Then
                con.Close()
            End If

            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "異常終了")
            End

        End Try

        バージョンアップ1_4_2 = True

    End Function

    ''' <summary>
    ''' Upgrades the file to 1.4.3. It creates TM_連続印刷 and makes sure rows 0 and 1 exist, with only
    ''' their key filled in.
    ''' </summary>
    Private Function バージョンアップ1_4_3() As Boolean
        Dim con As New OleDbConnection
        Dim cmm As OleDbCommand
        Dim dtr As OleDbDataAdapter
        Dim cbl As New OleDbCommandBuilder
        Dim drv As DataRowView
        Dim ds As New DataSet
        Dim dv As New DataView

        con.ConnectionString = gstr接続文字列

        Try
            con.Open()
            If テーブル存在確認("TM_連続印刷") = False Then
                cmm = New OleDbCommand("CREATE TABLE TM_連続印刷 " & _
                "([作図番号] LONG CONSTRAINT MyFieldConstraint PRIMARY KEY, " & _
                "[出力デバイス] TEXT(100), " & _
                "[用紙サイズ] TEXT(100));", con)
                cmm.ExecuteNonQuery()

            End If
            con.Close()

            dtr = New OleDbDataAdapter("SELECT * FROM TM_連続印刷 WHERE 作図番号 = 0;", con)
            dtr.Fill(ds, "TM_連続印刷")
            dv.Table = ds.Tables("TM_連続印刷")
            If dv.Count = 0 Then
                drv = dv.AddNew
                drv("作図番号") = 0
                drv.EndEdit()
                cbl.DataAdapter = dtr
                dtr.Update(ds, "TM_連続印刷")
            End If
            ' Emptying the loaded rows keeps row 0 from counting toward the check for 作図番号 1
            ' below.
            ds.Clear()

            dtr = New OleDbDataAdapter("SELECT * FROM TM_連続印刷 WHERE 作図番号 = 1;", con)
            dtr.Fill(ds, "TM_連続印刷")
            dv.Table = ds.Tables("TM_連続印刷")
            If dv.Count = 0 Then
                drv = dv.AddNew
                drv("作図番号") = 1
                drv.EndEdit()
                cbl.DataAdapter = dtr
                dtr.Update(ds, "TM_連続印刷")
            End If

        Catch ex As Exception
            If Not (con Is Nothing) Then
                con.Close()
            End If

            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "異常終了")
            End

        End Try

        バージョンアップ1_4_3 = True

    End Function

    ''' <summary>
    ''' Upgrades the file to 1.4.5. It adds the 仕上記号で出力 flag to TM_図形オプション and sets it to True on
    ''' every row, including rows that already had it.
    ''' </summary>
    Private Function バージョンアップ1_4_5() As Boolean
        Dim con As New OleDbConnection
        Dim cmm As OleDbCommand
        Dim dtr As OleDbDataAdapter
        Dim cbl As New OleDbCommandBuilder
        Dim drv As DataRowView
        Dim ds As New DataSet
        Dim dv As New DataView
        Dim i As Integer

        con.ConnectionString = gstr接続文字列

        Try
            con.Open()
            If フィールド存在確認("TM_図形オプション", "仕上記号で出力") = False Then
                cmm = New OleDbCommand("ALTER TABLE [TM_図形オプション] ADD COLUMN [仕上記号で出力] BIT;", con)
                cmm.ExecuteNonQuery()
            End If
            con.Close()

            dtr = New OleDbDataAdapter("SELECT * FROM TM_図形オプション;", con)
            dtr.Fill(ds, "TM_図形オプション")
            dv.Table = ds.Tables("TM_図形オプション")

            ' When the table is empty the loop runs from 0 to -1 and does nothing, and the Update
            ' below then has no changes to send.
            For i = 0 To dv.Count - 1
                drv = dv.Item(i)
                drv("仕上記号で出力") = True
            Next

            ' Update is called even when nothing was edited; the generated UPDATE commands need
            ' the table's primary key in the SELECT * result.
            cbl.DataAdapter = dtr
            dtr.Update(ds, "TM_図形オプション")


        Catch ex As Exception
            If Not (con Is Nothing) Then
                con.Close()
            End If

            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "異常終了")
            End

        End Try

        バージョンアップ1_4_5 = True

    End Function

End Module

Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module bas更新処理

    '********************************************************************************
    '関 数 名： バージョンアップ1_3_1
    '
    'ファイル名：bas更新処理.bas
    '
    '機能　　　： VBプログラムVer1.05をVer1.3.1にバージョンアップする
    '
    '引　数　　：
    '
    '戻り値　　： 実行成功：true
    '
    '機能説明　：
    '
    '備　考　　：
    '********************************************************************************
    Private Function バージョンアップ1_3_1() As Boolean

        ' Cn is one connection shared by all four Try blocks below. Each block opens it and must
        ' leave it closed, because OleDbConnection.Open throws if the connection is already open.
        ' The connection string comes from gstr接続文字列.
        Dim Cn As New OleDb.OleDbConnection
        ' A new OLDDA is built for each table whose rows are edited and written back. It serves
        ' TM_図形オプション first and TM_引出線 later.
        Dim OLDDA As OleDb.OleDbDataAdapter
        ' OldCb is attached to the current adapter just before each Update. It then generates the
        ' UPDATE statement that the adapter needs to write edited rows back.
        Dim OldCb As OleDb.OleDbCommandBuilder
        Dim Cm As OleDb.OleDbCommand
        Dim i As Integer
        Dim j As Integer
        Dim DV As System.Data.DataRowView
        ' DS is shared by the 図形オプション and 引出線 blocks. Each block fills its own named table into
        ' it, so TM_図形オプション is still held when TM_引出線 is added. DView is repointed at the table
        ' being edited.
        Dim DS As New DataSet
        Dim tmp_SQL As String
        Dim sz_Table As String
        Dim DView As New System.Data.DataView
        ' The eleven bln_ flags decide which column groups the current table receives. Each flag
        ' drives both an ALTER block and the matching part of the UPDATE below.
        Dim bln_寸法 As Boolean
        Dim bln_文字 As Boolean
        Dim bln_引出 As Boolean
        Dim bln_引寸 As Boolean
        Dim bln_面取 As Boolean
        Dim bln_仕上 As Boolean
        Dim bln_軸外径 As Boolean
        Dim bln_文斜め As Boolean
        Dim bln_断面曲 As Boolean
        Dim bln_短縮線 As Boolean
        Dim bln_流水路 As Boolean

        ' The builder is created with no adapter and is only given one just before each Update.
        OldCb = New OleDb.OleDbCommandBuilder
        '接続設定
        Cn.ConnectionString = gstr接続文字列

        ' Ten tables are handled by index j, from 0 to 9. For each, missing columns are added and
        ' then defaults are written. The first exception jumps to the Catch, which ends the
        ' program, so tables after the failing one are left untouched.
        Try
            '各テーブルのフィールド追加
            For j = 0 To 9 'テーブル数で設定
                ' The connection is opened at the top of each pass and closed at its end. That
                ' pairing is what lets Open succeed again on the next pass.
                Cn.Open()

                'フラグ初期化
                bln_寸法 = False
                bln_文字 = False
                bln_引出 = False
                bln_引寸 = False
                bln_面取 = False
                bln_仕上 = False
                bln_軸外径 = False
                bln_文斜め = False
                bln_断面曲 = False
                bln_短縮線 = False
                bln_流水路 = False

                'テーブル名定義
                Select Case j
                    ' Case Else catches only j = 9 because the loop bound is 9. To add a table,
                    ' raise the bound and insert a Case before Case Else. Each flag set in this
                    ' block belongs to exactly one table.
                    Case 0
                        sz_Table = "TM_軸"
                        bln_軸外径 = True
                    Case 1
                        sz_Table = "TM_フランジ"
                        bln_文斜め = True
                    Case 2
                        sz_Table = "TM_ロール"
                        bln_断面曲 = True
                    Case 3
                        sz_Table = "TM_スナップリング"
                    Case 4
                        sz_Table = "TM_ナット下ネジ"
                    Case 5
                        sz_Table = "TM_キー"
                    Case 6
                        sz_Table = "TM_Dカット"
                    Case 7
                        sz_Table = "TM_流水路"
                        bln_流水路 = True
                    Case 8
                        sz_Table = "TM_ネジ穴"
                    Case Else
                        sz_Table = "TM_角処理"
                End Select

                '追加するフィールドを設定
                Select Case j
                    ' The next Select blocks map j onto shared column groups. Worked example: for
                    ' j = 2 (TM_ロール) the flags end up as 断面曲, 仕上, 寸法, 文字, 短縮線, 引出, 引寸 and 面取. For
                    ' j = 9 (TM_角処理) only 面取 is set.
                    Case 0, 1, 2
                        bln_仕上 = True
                End Select
                Select Case j
                    Case 0 To 7
                        bln_寸法 = True
                End Select
                Select Case j
                    Case 0, 1, 2, 3
                        bln_文字 = True
                End Select
                Select Case j
                    Case 2, 7
                        bln_短縮線 = True
                End Select
                Select Case j
                    Case 0, 1, 2, 4, 5, 7, 8
                        bln_引出 = True
                End Select
                Select Case j
                    Case 0, 1, 2, 5, 8
                        bln_引寸 = True
                End Select
                Select Case j
                    Case 0, 1, 2, 9
                        bln_面取 = True
                End Select

                'フィールドの存在確認をしてからフィールドを追加
                If bln_寸法 = True Then
                    ' A column is added only when フィールド存在確認 returns False. A rerun on a partly
                    ' upgraded file therefore skips existing columns instead of issuing a
                    ' duplicate ADD COLUMN. Sizes and offsets are SINGLE, kind columns are BYTE
                    ' and switches are BIT.
                    If フィールド存在確認(sz_Table, "寸法_文字サイズ") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [寸法_文字サイズ] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "寸法_文字オフセット") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [寸法_文字オフセット] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "寸法_矢印種類") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [寸法_矢印種類] BYTE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "寸法_矢印サイズ") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [寸法_矢印サイズ] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "寸法_寸法線延長長さ") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [寸法_寸法線延長長さ] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "寸法_起点オフセット") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [寸法_起点オフセット] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "寸法_延長線長さ") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [寸法_延長線長さ] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                End If
                If bln_文字 = True Then
                    ' This column sits under its own flag: 文字 covers j = 0 to 3, while 寸法 covers j
                    ' = 0 to 7. For j = 4 to 7 the table gets the seven 寸法 columns but not
                    ' 寸法_文字サイズ尺度.
                    If フィールド存在確認(sz_Table, "寸法_文字サイズ尺度") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [寸法_文字サイズ尺度] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                End If
                If bln_引出 = True Then
                    If フィールド存在確認(sz_Table, "引出線_文字サイズ") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [引出線_文字サイズ] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "引出線_文字オフセット") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [引出線_文字オフセット] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "引出線_矢印種類") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [引出線_矢印種類] BYTE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "引出線_矢印サイズ") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [引出線_矢印サイズ] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                End If
                If bln_引寸 = True Then
                    ' 引寸 is set for j = 0, 1, 2, 5 and 8, which is a subset of the 引出 indices. So
                    ' 引出線_文字サイズ尺度 only goes to tables that also receive the four other 引出線
                    ' columns.
                    If フィールド存在確認(sz_Table, "引出線_文字サイズ尺度") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [引出線_文字サイズ尺度] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                End If
                If bln_面取 = True Then
                    If フィールド存在確認(sz_Table, "面取り寸法_文字サイズ") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [面取り寸法_文字サイズ] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "面取り寸法_文字オフセット") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [面取り寸法_文字オフセット] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "面取り寸法_矢印種類") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [面取り寸法_矢印種類] BYTE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "面取り寸法_矢印サイズ") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [面取り寸法_矢印サイズ] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                End If
                If bln_仕上 = True Then
                    If フィールド存在確認(sz_Table, "仕上_文字サイズ") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [仕上_文字サイズ] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "仕上_文字オフセット") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [仕上_文字オフセット] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "仕上_記号サイズ") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [仕上_記号サイズ] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                End If
                If bln_短縮線 = True Then
                    If フィールド存在確認(sz_Table, "短縮線_幅") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [短縮線_幅] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "短縮線_余分長さ") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [短縮線_余分長さ] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                End If
                If bln_軸外径 = True Then
                    ' The 軸外径 group applies to TM_軸 only and adds a BIT column and a SINGLE
                    ' column.
                    If フィールド存在確認(sz_Table, "ドリル先端") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [ドリル先端] BIT;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "ドリル深さ") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [ドリル深さ] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                End If
                If bln_文斜め = True Then
                    ' The 文斜め group applies to TM_フランジ only.
                    If フィールド存在確認(sz_Table, "前段から斜め") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [前段から斜め] BIT;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                End If
                If bln_断面曲 = True Then
                    ' The 断面曲 group applies to TM_ロール only. It adds ten columns: five バルーン, three
                    ' ハッチング and two 断面曲線. The UPDATE below sets all ten.
                    If フィールド存在確認(sz_Table, "バルーン_バルーン形状") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [バルーン_バルーン形状] BYTE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "バルーン_文字サイズ") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [バルーン_文字サイズ] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "バルーン_バルーン半径") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [バルーン_バルーン半径] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "バルーン_矢印種類") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [バルーン_矢印種類] BYTE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "バルーン_矢印サイズ") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [バルーン_矢印サイズ] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "ハッチング_パターン") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [ハッチング_パターン] BYTE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "ハッチング_角度") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [ハッチング_角度] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "ハッチング_尺度") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [ハッチング_尺度] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "断面曲線_幅") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [断面曲線_幅] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                    If フィールド存在確認(sz_Table, "断面曲線_余分長さ") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [断面曲線_余分長さ] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                End If
                If bln_流水路 = True Then
                    ' The 流水路 group gives TM_流水路 a plain 文字サイズ column, without the group prefix
                    ' the other tables use.
                    If フィールド存在確認(sz_Table, "文字サイズ") = False Then
                        Cm = New OleDb.OleDbCommand("ALTER TABLE " & sz_Table & " ADD COLUMN [文字サイズ] SINGLE;", Cn)
                        Cm.ExecuteNonQuery()
                    End If
                End If

                ' tmp_SQL collects ", column = value" pairs, with the same flags and column names
                ' as the ALTER blocks. Every column named here has therefore been added above if
                ' it was absent. Values enter the SQL text by string concatenation.
                tmp_SQL = ""
                If bln_寸法 = True Then
                    tmp_SQL = tmp_SQL & ", 寸法_文字サイズ = " & 6
                    tmp_SQL = tmp_SQL & ", 寸法_文字オフセット = " & 1
                    ' CByte(0) concatenates as the text 0, the same as an integer would.
                    tmp_SQL = tmp_SQL & ", 寸法_矢印種類 = " & CByte(0)
                    tmp_SQL = tmp_SQL & ", 寸法_矢印サイズ = " & 3
                    tmp_SQL = tmp_SQL & ", 寸法_寸法線延長長さ = " & 0
                    tmp_SQL = tmp_SQL & ", 寸法_起点オフセット = " & 3
                    tmp_SQL = tmp_SQL & ", 寸法_延長線長さ = " & 2
                End If
                If bln_文字 = True Then
                    tmp_SQL = tmp_SQL & ", 寸法_文字サイズ尺度 = " & 0.8
                End If
                If bln_引出 = True Then
                    tmp_SQL = tmp_SQL & ", 引出線_文字サイズ = " & 6
                    tmp_SQL = tmp_SQL & ", 引出線_文字オフセット = " & 1
                    tmp_SQL = tmp_SQL & ", 引出線_矢印種類 = " & CByte(0)
                    tmp_SQL = tmp_SQL & ", 引出線_矢印サイズ = " & 3
                End If
                If bln_引寸 = True Then
                    tmp_SQL = tmp_SQL & ", 引出線_文字サイズ尺度 = " & 0.8
                End If
                If bln_面取 = True Then
                    tmp_SQL = tmp_SQL & ", 面取り寸法_文字サイズ = " & 6
                    tmp_SQL = tmp_SQL & ", 面取り寸法_文字オフセット = " & 1
                    tmp_SQL = tmp_SQL & ", 面取り寸法_矢印種類 = " & CByte(0)
                    tmp_SQL = tmp_SQL & ", 面取り寸法_矢印サイズ = " & 3
                End If
                If bln_仕上 = True Then
                    tmp_SQL = tmp_SQL & ", 仕上_文字サイズ = " & 4
                    tmp_SQL = tmp_SQL & ", 仕上_文字オフセット = " & 0.5
                    tmp_SQL = tmp_SQL & ", 仕上_記号サイズ = " & 5
                End If
                If bln_軸外径 = True Then
                    ' A Boolean concatenates as the text False, which Access SQL reads as a
                    ' Boolean literal for the BIT column.
                    tmp_SQL = tmp_SQL & ", ドリル先端 = " & False
                    tmp_SQL = tmp_SQL & ", ドリル深さ = " & 10
                End If
                If bln_断面曲 = True Then
                    tmp_SQL = tmp_SQL & ", 断面曲線_幅 = " & 5
                    tmp_SQL = tmp_SQL & ", 断面曲線_余分長さ = " & 5
                    tmp_SQL = tmp_SQL & ", バルーン_バルーン形状 = " & CByte(0)
                    tmp_SQL = tmp_SQL & ", バルーン_文字サイズ = " & 9
                    tmp_SQL = tmp_SQL & ", バルーン_バルーン半径 = " & 8
                    tmp_SQL = tmp_SQL & ", バルーン_矢印種類 = " & CByte(0)
                    tmp_SQL = tmp_SQL & ", バルーン_矢印サイズ = " & 3
                    tmp_SQL = tmp_SQL & ", ハッチング_パターン = " & CByte(0)
                    tmp_SQL = tmp_SQL & ", ハッチング_角度 = " & 0
                    tmp_SQL = tmp_SQL & ", ハッチング_尺度 = " & 1
                End If
                If bln_文斜め = True Then
                    tmp_SQL = tmp_SQL & ", 前段から斜め = " & False
                End If
                If bln_短縮線 = True Then
                    tmp_SQL = tmp_SQL & ", 短縮線_幅 = " & 5
                    tmp_SQL = tmp_SQL & ", 短縮線_余分長さ = " & 5
                End If
                If bln_流水路 = True Then
                    tmp_SQL = tmp_SQL & ", 文字サイズ = " & 6
                End If

                ' Every j sets at least one flag, so tmp_SQL is never empty here. For example, j =
                ' 9 sets 面取 and j = 3 sets 寸法 and 文字. Remove(0, 2) strips the leading ", " of the
                ' first pair.
                tmp_SQL = tmp_SQL.Remove(0, 2)

                ' There is no WHERE clause, so the defaults are written into every existing row of
                ' the table. Example for j = 9: "UPDATE TM_角処理 SET 面取り寸法_文字サイズ = 6, 面取り寸法_文字オフセット
                ' = 1, 面取り寸法_矢印種類 = 0, 面取り寸法_矢印サイズ = 3;".
                tmp_SQL = "UPDATE " & sz_Table & " SET " & tmp_SQL & ";"

                Cm = New OleDb.OleDbCommand(tmp_SQL, Cn)
                Cm.ExecuteNonQuery()

                ' This Close must run before the next pass reaches Open at the top of the loop.
                Cn.Close()
            Next
        Catch ex As Exception
            ' Cn is created with New and never reassigned, so this test always passes. Closing an
            ' already closed OleDbConnection has no effect.
            If Cn IsNot Nothing Then
                Cn.Close()
            End If
            ' After the message, End terminates the application at once, so the function never
            ' returns False. Columns and values committed before the failure stay in the file.
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        '図形オプションのフィールド追加
        Try
            Cn.Open()

            ' The eight option columns are added with the same existence guard. The connection is
            ' then closed before the adapter work, because Fill and Update open and close a closed
            ' connection by themselves.
            If フィールド存在確認("TM_図形オプション", "寸法精度") = False Then
                Cm = New OleDb.OleDbCommand("ALTER TABLE [TM_図形オプション] ADD COLUMN [寸法精度] BYTE;", Cn)
                Cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図形オプション", "寸法接頭0省略") = False Then
                Cm = New OleDb.OleDbCommand("ALTER TABLE [TM_図形オプション] ADD COLUMN [寸法接頭0省略] BIT;", Cn)
                Cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図形オプション", "寸法接尾0省略") = False Then
                Cm = New OleDb.OleDbCommand("ALTER TABLE [TM_図形オプション] ADD COLUMN [寸法接尾0省略] BIT;", Cn)
                Cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図形オプション", "自動中文字入力") = False Then
                Cm = New OleDb.OleDbCommand("ALTER TABLE [TM_図形オプション] ADD COLUMN [自動中文字入力] BIT;", Cn)
                Cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図形オプション", "寸法値向き") = False Then
                Cm = New OleDb.OleDbCommand("ALTER TABLE [TM_図形オプション] ADD COLUMN [寸法値向き] BYTE;", Cn)
                Cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図形オプション", "寸法値垂直位置") = False Then
                Cm = New OleDb.OleDbCommand("ALTER TABLE [TM_図形オプション] ADD COLUMN [寸法値垂直位置] BYTE;", Cn)
                Cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図形オプション", "寸法値水平位置") = False Then
                Cm = New OleDb.OleDbCommand("ALTER TABLE [TM_図形オプション] ADD COLUMN [寸法値水平位置] BYTE;", Cn)
                Cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_図形オプション", "寸法線内側出力") = False Then
                Cm = New OleDb.OleDbCommand("ALTER TABLE [TM_図形オプション] ADD COLUMN [寸法線内側出力] BIT;", Cn)
                Cm.ExecuteNonQuery()
            End If

            Cn.Close()

            'デ〜タ〜アダプタ〜の作成
            OLDDA = New OleDb.OleDbDataAdapter("SELECT * FROM TM_図形オプション;", Cn)
            OLDDA.Fill(DS, "TM_図形オプション")
            DView.Table = DS.Tables("TM_図形オプション")
            '値をセット
            If DView.Count > 0 Then
                For i = 0 To DView.Count - 1
                    DV = DView.Item(i)
                    DV.Item("寸法精度") = 3
                    DV.Item("寸法接頭0省略") = False
                    DV.Item("寸法接尾0省略") = True
                    DV.Item("自動中文字入力") = True
                    DV.Item("寸法値向き") = 1
                    DV.Item("寸法値垂直位置") = 1
                    DV.Item("寸法値水平位置") = 0
                    DV.Item("寸法線内側出力") = True
                Next
                ' OldCb derives the UPDATE from the SELECT * query. This only works if the table
                ' exposes a primary key or unique column. Update then sends one statement per
                ' modified row.
                OldCb.DataAdapter = OLDDA
                OLDDA.Update(DS, "TM_図形オプション")
            End If
        Catch ex As Exception
            If Cn IsNot Nothing Then
                Cn.Close()
            End If
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        'フィールドのサイズ変更
        Try
            ' The third block changes the type of seven TM_注記 columns to DOUBLE, only for columns
            ' that exist. An absent column is skipped without error.
            Cn.Open()

            If フィールド存在確認("TM_注記", "芯金") = True Then
                Cm = New OleDb.OleDbCommand("ALTER TABLE [TM_注記] ALTER COLUMN [芯金] DOUBLE;", Cn)
                Cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_注記", "ゴム") = True Then
                Cm = New OleDb.OleDbCommand("ALTER TABLE [TM_注記] ALTER COLUMN [ゴム] DOUBLE;", Cn)
                Cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_注記", "総重量") = True Then
                Cm = New OleDb.OleDbCommand("ALTER TABLE [TM_注記] ALTER COLUMN [総重量] DOUBLE;", Cn)
                Cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_注記", "慣性モーメント") = True Then
                Cm = New OleDb.OleDbCommand("ALTER TABLE [TM_注記] ALTER COLUMN [慣性モーメント] DOUBLE;", Cn)
                Cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_注記", "パイプヤング率") = True Then
                Cm = New OleDb.OleDbCommand("ALTER TABLE [TM_注記] ALTER COLUMN [パイプヤング率] DOUBLE;", Cn)
                Cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_注記", "内筒ヤング率") = True Then
                Cm = New OleDb.OleDbCommand("ALTER TABLE [TM_注記] ALTER COLUMN [内筒ヤング率] DOUBLE;", Cn)
                Cm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_注記", "荷重") = True Then
                Cm = New OleDb.OleDbCommand("ALTER TABLE [TM_注記] ALTER COLUMN [荷重] DOUBLE;", Cn)
                Cm.ExecuteNonQuery()
            End If

            Cn.Close()

        Catch ex As Exception
            If Cn IsNot Nothing Then
                Cn.Close()
            End If
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        '引出線のフィールド追加
        Try
            Cn.Open()

            ' 使用点数 is added as BYTE when absent, and is then set to 0 in every TM_引出線 row by the
            ' adapter below.
            If フィールド存在確認("TM_引出線", "使用点数") = False Then
                Cm = New OleDb.OleDbCommand("ALTER TABLE [TM_引出線] ADD COLUMN [使用点数] BYTE;", Cn)
                Cm.ExecuteNonQuery()
            End If

            Cn.Close()

            'デ〜タ〜アダプタ〜の作成
            OLDDA = New OleDb.OleDbDataAdapter("SELECT * FROM TM_引出線;", Cn)
            ' DS still holds TM_図形オプション. This Fill adds TM_引出線 beside it under its own name, and
            ' DView is repointed at the new table before editing.
            OLDDA.Fill(DS, "TM_引出線")
            DView.Table = DS.Tables("TM_引出線")
            '値をセット
            If DView.Count > 0 Then
                For i = 0 To DView.Count - 1
                    DV = DView.Item(i)
                    DV.Item("使用点数") = 0
                Next
                OldCb.DataAdapter = OLDDA
                ' Only TM_引出線 is written back here, because the Update call names that table.
                OLDDA.Update(DS, "TM_引出線")
            End If

        Catch ex As Exception
            If Cn IsNot Nothing Then
                Cn.Close()
            End If
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        バージョンアップ1_3_1 = True
    End Function

End Module

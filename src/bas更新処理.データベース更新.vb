' Upgrades an Access data file in place so that its structure matches the running application's
' version. データベース更新 reads the stored major, minor and revision from row 番号 = 0 of TM_バージョン and
' compacts and backs up the file through データベース最適化とBK. It then runs, in ascending order, each
' バージョンアップ step whose threshold is above the stored version, and finally writes the application's
' own version back. Each step opens its own connection from gstr接続文字列 and adds a column only after
' フィールド存在確認 reports it absent. Each step fills defaults or copies values through a DataAdapter
' paired with a CommandBuilder, and any failure shows a message and ends the program instead of
' returning to the caller.
Option Strict Off
Option Explicit On
Partial Module bas更新処理

#Region "データベース最適化とBK"
    ''' <summary>
    ''' データベース最適化とBK
    ''' </summary>
    Public Sub データベース最適化とBK()
        ' Compacts the data file into a temporary file, copies the result back over the original,
        ' and keeps the compacted copy as kurarabk.mdb. Every path is under the startup folder, so
        ' the folder must be writable.
        Dim 最適化前DB As String
        Dim 最適化後DB As String
        Dim BKDB As String
        Dim jroEngine As JRO.JetEngine

        最適化前DB = Application.StartupPath & "\" & gcon元ファイル
        最適化後DB = Application.StartupPath & "\kuTMP.mdb"
        BKDB = Application.StartupPath & "\kurarabk.mdb"

        ' CompactDatabase creates its destination file, so a kuTMP.mdb left over from an earlier
        ' run is removed first.
        If My.Computer.FileSystem.FileExists(最適化後DB) Then
            My.Computer.FileSystem.DeleteFile(最適化後DB)
        End If

        jroEngine = New JRO.JetEngine()
        ' The same provider and password prefix goes on both the source and the destination
        ' strings, so the compacted copy opens with the same password as the original.
        Dim passwd = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password=<password>;"
        Try
            jroEngine.CompactDatabase(passwd & "Data Source=" & 最適化前DB, passwd & "Data Source=" & 最適化後DB)
            ' Overwrites the original with the compacted file, and kuTMP.mdb is kept so it can
            ' also become the backup below.
            System.IO.File.Copy(最適化後DB, 最適化前DB, True)
        Catch ex As Exception
            ' On failure the temporary file is discarded and the sub returns before touching
            ' kurarabk.mdb, so the previous backup survives; データベース更新 goes on with its upgrade
            ' steps either way.
            If System.IO.File.Exists(最適化後DB) Then
                System.IO.File.Delete(最適化後DB)
            End If
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        ' バックアップファイル
        If My.Computer.FileSystem.FileExists(BKDB) Then
            My.Computer.FileSystem.DeleteFile(BKDB)
        End If
        ' The backup is the compacted file taken before any upgrade step runs, because データベース更新
        ' calls this sub before its version checks.
        My.Computer.FileSystem.CopyFile(最適化後DB, BKDB, True)
        My.Computer.FileSystem.DeleteFile(最適化後DB)

    End Sub
#End Region

#Region "データベース更新"
    ''' <summary>
    ''' データベース再編
    ''' </summary>
    Public Sub データベース更新()
        ' Declared outside the Try so that the adapter that read the version row can also write it
        ' back at the end of the sub.
        Dim cadp As OleDb.OleDbDataAdapter = Nothing
        Dim db接続 As New OleDb.OleDbConnection

        'ﾃﾞｰﾀその他
        Dim 取得ｾｯﾄ As New DataSet 'データﾃﾞｰﾀ
        ' View over TM_バージョン whose row 0 is read at the start and edited at the end, so 取得ｾｯﾄ must
        ' stay filled across all the upgrade steps.
        Dim ｲﾝﾃﾞｸｽを作る As New DataView

        Dim cp As OleDb.OleDbCommandBuilder
        ' Gets its adapter only just before Update, where it generates the UPDATE command from the
        ' SELECT on TM_バージョン.
        cp = New OleDb.OleDbCommandBuilder

        Dim version_number As Long
        ' Each version part is a Byte; the packed value below widens them to Long before
        ' multiplying.
        Dim minor As Byte
        Dim major As Byte
        Dim revision As Byte

        Try
            db接続.ConnectionString = gstr接続文字列
            ' The connection is never opened here; Fill opens and closes it itself.
            cadp = New OleDb.OleDbDataAdapter("SELECT * FROM TM_バージョン WHERE 番号 = 0;", db接続)
            cadp.Fill(取得ｾｯﾄ, "TM_バージョン")
            ｲﾝﾃﾞｸｽを作る.Table = 取得ｾｯﾄ.Tables("TM_バージョン")
            Dim drv As DataRowView
            ' If no row with 番号 = 0 exists, indexing row 0 throws and the catch ends the program.
            drv = ｲﾝﾃﾞｸｽを作る(0)
            ' With Option Strict Off the column values are converted to Byte implicitly, so a null
            ' or an out-of-range value throws and lands in the catch.
            major = drv("メジャー")
            minor = drv("マイナー")
            revision = drv("リビジョン")
        Catch ex As Exception
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "異常終了")
            End
        End Try

        データベース最適化とBK()

        ' Packs the version as major*10000 + minor*100 + revision; for example, 1.2.9 gives 10000
        ' + 200 + 9 = 10209. The comparisons below keep their order only while minor and revision
        ' stay below 100.
        version_number = CLng(major) * 10000 + CLng(minor) * 100 + CLng(revision)

        ' Each block runs when the stored version is older than its threshold, and the blocks run
        ' in ascending order. A file at 1.2.9 (10209) skips the first two and starts at
        ' バージョンアップ1_3_0. A False result ends the program, but the three steps defined here either
        ' return True or end it themselves.
        If version_number < 10206 Then
            If Not バージョンアップ1_2_6() Then
                End
            End If
        End If

        ' A file already at 1.2.6 (10206) is still below this threshold, so only this step and the
        ' later ones run for it.
        If version_number < 10209 Then
            If Not バージョンアップ1_2_9() Then
                End
            End If
        End If

        If version_number < 10300 Then
            If Not バージョンアップ1_3_0() Then
                End
            End If
        End If

        If version_number < 10301 Then
            If Not バージョンアップ1_3_1() Then
                End
            End If
        End If

        If version_number < 10302 Then
            If Not バージョンアップ1_3_2() Then
                End
            End If
        End If

        If version_number < 10303 Then
            If Not バージョンアップ1_3_3() Then
                End
            End If
        End If

        If version_number < 10402 Then
            If Not バージョンアップ1_4_2() Then
                End
            End If
        End If

        If version_number < 10403 Then
            If Not バージョンアップ1_4_3() Then
                End
            End If
        End If

        If version_number < 10405 Then
            If Not バージョンアップ1_4_5() Then
                End
            End If
        End If

        If version_number < 10500 Then
            If Not バージョンアップ1_5_0() Then
                End
            End If
        End If

        If version_number < 10501 Then
            If Not バージョンアップ1_5_1() Then
                End
            End If
        End If

        If version_number < 10502 Then
            If Not バージョンアップ1_5_2() Then
                End
            End If
        End If

        If version_number < 10505 Then
            If Not バージョンアップ1_5_5() Then
                End
            End If
        End If

        If version_number < 10506 Then
            If Not バージョンアップ1_5_6() Then
                End
            End If
        End If

        If version_number < 10508 Then
            If Not バージョンアップ1_5_8() Then
                End
            End If
        End If

        If version_number < 10600 Then
            If Not バージョンアップ1_6_0() Then
                End
            End If
        End If

        If version_number < 10601 Then
            If Not バージョンアップ1_6_1() Then
                End
            End If
        End If

        If version_number < 10604 Then
            If Not バージョンアップ1_6_4() Then
                End
            End If
        End If

        If version_number < 10605 Then
            If Not バージョンアップ1_6_5() Then
                End
            End If
        End If


        ' The thresholds are not contiguous; for example, a file at 1.6.9 (10609) passes every
        ' block up to 10605 and resumes here.
        If version_number < 10700 Then
            If Not バージョンアップ1_7_0() Then
                End
            End If
        End If

        If version_number < 10701 Then
            If Not バージョンアップ1_7_1() Then
                End
            End If
        End If

        If version_number < 10702 Then
            If Not バージョンアップ1_7_2() Then
                End
            End If
        End If

        If version_number < 10703 Then
            If Not バージョンアップ1_7_3() Then
                End
            End If
        End If
        ' Reached only after every needed step has succeeded. A file whose upgrade ended midway
        ' keeps its old version and reruns the pending steps on the next start, and the フィールド存在確認
        ' guards keep the ALTER statements from failing on that rerun.
        Try
            Dim drv As DataRowView
            ' Reuses the row read at the start, whose original values still match the stored row,
            ' so the UPDATE that the CommandBuilder generates finds that row.
            drv = ｲﾝﾃﾞｸｽを作る(0)
            drv("メジャー") = My.Application.Info.Version.Major
            drv("マイナー") = My.Application.Info.Version.Minor
            drv("リビジョン") = My.Application.Info.Version.Revision
            drv.EndEdit()
            cp.DataAdapter = cadp
            cadp.Update(取得ｾｯﾄ, "TM_バージョン")
        Catch ex As Exception
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "異常終了")
            End
        End Try
    End Sub
#End Region

#Region "ver 1.2.6"
    ''' <summary>
    ''' Adds the 穴 columns to TM_スパイラルフィン and fills them on every row. It then sets 左フィン無し幅 and
    ''' 右フィン無し幅 to 40 on the 作図番号 = 0 row, adds 径 and 作図向き to TM_キー and fills defaults there. It
    ''' returns True or ends the program.
    ''' </summary>
    Private Function バージョンアップ1_2_6() As Boolean
        Dim cadp As OleDb.OleDbDataAdapter
        Dim cp As OleDb.OleDbCommandBuilder
        Dim oledbComm As OleDb.OleDbCommand
        Dim db接続 As New OleDb.OleDbConnection

        'ﾃﾞｰﾀその他
        Dim 行数 As Integer '行数をカウントする
        Dim 取得ｾｯﾄ As New DataSet 'データﾃﾞｰﾀ
        Dim ｲﾝﾃﾞｸｽを作る As New DataView

        ' Created without an adapter; each Update assigns cadp to it first, so it generates
        ' commands for whichever table was selected last.
        cp = New OleDb.OleDbCommandBuilder

        'データベースを開く
        Try
            db接続.ConnectionString = gstr接続文字列
            db接続.Open()

            ' スパイラルフィン左右右幅を設定したので、データベースの値をセットする必要が有る。
            If フィールド存在確認("TM_スパイラルフィン", "左穴位置幅") = False Then
                oledbComm = New OleDb.OleDbCommand("ALTER TABLE [TM_スパイラルフィン] ADD COLUMN [左穴位置幅] SINGLE;", db接続)
                oledbComm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_スパイラルフィン", "右穴位置幅") = False Then
                oledbComm = New OleDb.OleDbCommand("ALTER TABLE [TM_スパイラルフィン] ADD COLUMN [右穴位置幅] SINGLE;", db接続)
                oledbComm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_スパイラルフィン", "穴径") = False Then
                oledbComm = New OleDb.OleDbCommand("ALTER TABLE [TM_スパイラルフィン] ADD COLUMN [穴径] SINGLE;", db接続)
                oledbComm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_スパイラルフィン", "穴条数") = False Then
                oledbComm = New OleDb.OleDbCommand("ALTER TABLE [TM_スパイラルフィン] ADD COLUMN [穴条数] BYTE;", db接続)
                oledbComm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_スパイラルフィン", "穴開始角度") = False Then
                oledbComm = New OleDb.OleDbCommand("ALTER TABLE [TM_スパイラルフィン] ADD COLUMN [穴開始角度] SINGLE;", db接続)
                oledbComm.ExecuteNonQuery()
            End If
            cadp = New OleDb.OleDbDataAdapter("SELECT * FROM TM_スパイラルフィン;", db接続)
            cadp.Fill(取得ｾｯﾄ, "TM_スパイラルフィン")
            ｲﾝﾃﾞｸｽを作る.Table = 取得ｾｯﾄ.Tables("TM_スパイラルフィン")
            ' Every row, not only new ones, gets 25, 25, 10, 4 and 0, and any values already
            ' present are overwritten.
            If ｲﾝﾃﾞｸｽを作る.Count > 0 Then
                For 行数 = 0 To ｲﾝﾃﾞｸｽを作る.Count - 1
                    Dim drv As DataRowView
                    drv = ｲﾝﾃﾞｸｽを作る(行数)
                    drv("左穴位置幅") = 25
                    drv("右穴位置幅") = 25
                    drv("穴径") = 10
                    drv("穴条数") = 4
                    drv("穴開始角度") = 0
                    drv.EndEdit()
                    cp.DataAdapter = cadp
                    ' Update inside the loop writes the row edited in this pass; rows sent in
                    ' earlier passes have no pending changes and produce no statement.
                    cadp.Update(取得ｾｯﾄ, "TM_スパイラルフィン")
                Next
            End If

            ' スパイラルフィンの作図番号を0とした左フィン無し巾、右フィン無し幅を設定する。
            ' これは基本台形体を作った時に作り、コピー時にコピーされる。
            ' フィン無し長さは寸法線を作った時にセットされる。
            ' なので、作図番号が0以外なら、これは無視する事を始めに検討し、それからコーディング
            ' すれば１度だけだったコーディングが一発で行けるハズだったが。。
            ' 実際は半分はそうだったが半分が散らかしてしまった。
            ' ま～良いでしょう。
            ' 作図番号0でない場合は中央基準で図形が作成されるので、左右フィン無し幅は問題無いが
            ' 元々0となっていて、それは良いのだが、それを元にフィン無し側が起点となるが、
            ' その場合は仮起点等で対応する事にする。（現状でも対応している）
            ' したがって、作図番号0とした左フィン無し巾、右フィン無し幅を１つのデータとして作る必要がある。
            ' 作図番号0とした左フィン無し巾、右フィン無し幅とする
            ' 最初のレコードが作図番号が0なので、それを探して数値を入れれば良い。
            ' フィン無し寸法は 40 とし、巾寸法は 0 とする。
            ' 無しは0とすること。
            ' 数は4だが現在数の変更は出来ないので、0-361=360 としておく。
            ' これでとりあえず今後問題は出ない筈。
            ' 数の変更が出来る様になったら、0-数-1 = 360 なので調整する事。

            ' 作図番号0を見つけるために、フィルタをかける。
            ｲﾝﾃﾞｸｽを作る.RowFilter = "作図番号 = 0"
            Dim drv2 As DataRowView
            ' RowFilter narrows the view, so index 0 is the first row with 作図番号 = 0; if there is
            ' none, the index throws and the catch ends the program.
            drv2 = ｲﾝﾃﾞｸｽを作る(0)
            drv2("左フィン無し幅") = 40
            drv2("右フィン無し幅") = 40
            drv2.EndEdit()
            cp.DataAdapter = cadp
            cadp.Update(取得ｾｯﾄ, "TM_スパイラルフィン")
            取得ｾｯﾄ.Reset()

            If フィールド存在確認("TM_キー", "径") = False Then
                oledbComm = New OleDb.OleDbCommand("ALTER TABLE [TM_キー] ADD COLUMN [径] SINGLE;", db接続)
                oledbComm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_キー", "作図向き") = False Then
                oledbComm = New OleDb.OleDbCommand("ALTER TABLE [TM_キー] ADD COLUMN [作図向き] BIT;", db接続)
                oledbComm.ExecuteNonQuery()
            End If
            ' The Fill below still works after this Close, because Fill opens a closed connection
            ' and closes it again.
            db接続.Close()
            ' 取得ｾｯﾄ was reset just above, so TM_キー is filled into an empty DataSet.
            cadp = New OleDb.OleDbDataAdapter("SELECT * FROM TM_キー;", db接続)
            cadp.Fill(取得ｾｯﾄ, "TM_キー")
            ｲﾝﾃﾞｸｽを作る.Table = 取得ｾｯﾄ.Tables("TM_キー")
            If ｲﾝﾃﾞｸｽを作る.Count > 0 Then
                For 行数 = 0 To ｲﾝﾃﾞｸｽを作る.Count - 1
                    Dim drv As DataRowView
                    drv = ｲﾝﾃﾞｸｽを作る(行数)
                    drv("径") = 50
                    drv("作図向き") = True
                    drv("引出線縦余分") = 20
                    drv.EndEdit()
                    cp.DataAdapter = cadp
                    cadp.Update(取得ｾｯﾄ, "TM_キー")
                Next
            End If
        Catch ex As Exception
            ' After the message, End stops the whole program, so no later upgrade step and no
            ' version write-back run.
            If Not db接続 Is Nothing Then
                db接続.Close()
            End If
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "異常終了")
            End
        End Try

        バージョンアップ1_2_6 = True

    End Function
#End Region

#Region "ver 1.2.9"
    ''' <summary>
    ''' Adds a primary key to TM_図形 and moves 基準位置 into 軸径番号. It moves the three 基準径 values of
    ''' TM_スナップリング into 呼び columns, rebuilds 基準径_E from 基準径_E入力 and sets ネジ底径 to 1 in TM_ネジ穴.
    ''' </summary>
    Private Function バージョンアップ1_2_9() As Boolean
        Dim cadp As OleDb.OleDbDataAdapter
        Dim cp As OleDb.OleDbCommandBuilder
        Dim oledbComm As OleDb.OleDbCommand
        Dim db接続 As New OleDb.OleDbConnection

        'ﾃﾞｰﾀその他
        Dim 行数 As Integer '行数をカウントする
        Dim 取得ｾｯﾄ As New DataSet 'データﾃﾞｰﾀ
        Dim ｲﾝﾃﾞｸｽを作る As New DataView

        cp = New OleDb.OleDbCommandBuilder

        'データベースを開く
        Try
            db接続.ConnectionString = gstr接続文字列
            db接続.Open()
        Catch ex As Exception
            If Not db接続 Is Nothing Then
                db接続.Close()
            End If
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "異常終了")
            End
        End Try

        Try
            ' Any exception from adding the key is ignored, so the rest of the step runs whether
            ' or not the statement succeeded.
            oledbComm = New OleDb.OleDbCommand("ALTER TABLE TM_図形 ADD PRIMARY KEY (図形番号);", db接続)
            oledbComm.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try

            '-----------------------------------------------------------------------------------------
            ' 軸スナップの軸選択はｺﾝﾎﾞｸｽとしていた。（単なる変更のため割愛）
            ' TM_軸ｽﾅｯﾌﾟ　から TM_軸ｽﾅｯﾌﾟ_6角ON と TM_軸ｽﾅｯﾌﾟ_6角OFF の管理をする。　02/03/16
            ' TM_軸ｽﾅｯﾌﾟ_6角ON と TM_軸ｽﾅｯﾌﾟ_6角OFF の統合
            ' 軸径番号を拡張 BYTE から LONG へ　02/03/16

            If フィールド存在確認("TM_軸スナップ", "軸径番号") = False Then
                ' The Long column is added before the copy below, because 基準位置 values are moved
                ' into it and 基準位置 is then dropped.
                oledbComm = New OleDb.OleDbCommand("ALTER TABLE [TM_軸スナップ] ADD COLUMN [軸径番号] LONG;", db接続)
                oledbComm.ExecuteNonQuery()
            End If
            ' Keyed on 基準位置 still existing, so the copy and the drop happen once; on a rerun the
            ' column is gone and this block is skipped.
            If フィールド存在確認("TM_軸スナップ", "基準位置") = True Then
                cadp = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸スナップ;", db接続)
                cadp.Fill(取得ｾｯﾄ, "TM_軸スナップ")
                ｲﾝﾃﾞｸｽを作る.Table = 取得ｾｯﾄ.Tables("TM_軸スナップ")

                If ｲﾝﾃﾞｸｽを作る.Count > 0 Then
                    For 行数 = 0 To ｲﾝﾃﾞｸｽを作る.Count - 1
                        ｲﾝﾃﾞｸｽを作る(行数)("軸径番号") = ｲﾝﾃﾞｸｽを作る(行数)("基準位置")
                        cp.DataAdapter = cadp
                        cadp.Update(取得ｾｯﾄ, "TM_軸スナップ")
                    Next
                End If
                ' Dropped only after every row has been copied and written; dropping it first
                ' would lose the values.
                oledbComm = New OleDb.OleDbCommand("ALTER TABLE [TM_軸スナップ] DROP COLUMN [基準位置];", db接続)
                oledbComm.ExecuteNonQuery()
            End If
            取得ｾｯﾄ.Reset()

            '-----------------------------------------------------------------------------------------
            ' スナップリングの径を同時に作図向き\軸径としている為、基準径_穴Cと　基準径_軸Cは同じになり　それは基準径_Eと同じものとなる
            '　EコーナーがOFFの時は当然使われないが、単なる入力 > 選択とする　単なる変更のため割愛
            '　ただし数量重複については削除しなければならない　　２っ入っていた場所は削除
            '   スナップリングテーブルの単純化に関する件　単純2テーブル  02/03/16

            If フィールド存在確認("TM_スナップリング", "呼び_穴C") = False Then
                oledbComm = New OleDb.OleDbCommand("ALTER TABLE [TM_スナップリング] ADD COLUMN [呼び_穴C] BYTE;", db接続)
                oledbComm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_スナップリング", "呼び_軸C") = False Then
                oledbComm = New OleDb.OleDbCommand("ALTER TABLE [TM_スナップリング] ADD COLUMN [呼び_軸C] BYTE;", db接続)
                oledbComm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_スナップリング", "呼び_E") = False Then
                oledbComm = New OleDb.OleDbCommand("ALTER TABLE [TM_スナップリング] ADD COLUMN [呼び_E] BYTE;", db接続)
                oledbComm.ExecuteNonQuery()
            End If


            ' Copies only when all three old columns exist, giving each row 呼び_穴C, 呼び_軸C and 呼び_E
            ' from the matching 基準径 column, stored into the BYTE columns added above.
            If フィールド存在確認("TM_スナップリング", "基準径_穴C") = True And フィールド存在確認("TM_スナップリング", "基準径_軸C") = True And フィールド存在確認("TM_スナップリング", "基準径_E") = True Then
                cadp = New OleDb.OleDbDataAdapter("SELECT * FROM TM_スナップリング;", db接続)
                cadp.Fill(取得ｾｯﾄ, "TM_スナップリング")
                ｲﾝﾃﾞｸｽを作る.Table = 取得ｾｯﾄ.Tables("TM_スナップリング")

                If ｲﾝﾃﾞｸｽを作る.Count > 0 Then
                    For 行数 = 0 To ｲﾝﾃﾞｸｽを作る.Count - 1
                        ｲﾝﾃﾞｸｽを作る(行数)("呼び_穴C") = ｲﾝﾃﾞｸｽを作る(行数)("基準径_穴C")
                        ｲﾝﾃﾞｸｽを作る(行数)("呼び_軸C") = ｲﾝﾃﾞｸｽを作る(行数)("基準径_軸C")
                        ｲﾝﾃﾞｸｽを作る(行数)("呼び_E") = ｲﾝﾃﾞｸｽを作る(行数)("基準径_E")
                        cp.DataAdapter = cadp
                        cadp.Update(取得ｾｯﾄ, "TM_スナップリング")
                    Next
                End If
            End If

            ' The old columns are dropped after the copy, each one only if it is still present, so
            ' a partly finished earlier run does not make these statements fail.
            If フィールド存在確認("TM_スナップリング", "基準径_穴C") = True Then
                oledbComm = New OleDb.OleDbCommand("ALTER TABLE [TM_スナップリング] DROP COLUMN [基準径_穴C];", db接続)
                oledbComm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_スナップリング", "基準径_軸C") = True Then
                oledbComm = New OleDb.OleDbCommand("ALTER TABLE [TM_スナップリング] DROP COLUMN [基準径_軸C];", db接続)
                oledbComm.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_スナップリング", "基準径_E") = True Then
                oledbComm = New OleDb.OleDbCommand("ALTER TABLE [TM_スナップリング] DROP COLUMN [基準径_E];", db接続)
                oledbComm.ExecuteNonQuery()
            End If
            取得ｾｯﾄ.Reset()

            ' 基準径_E was just dropped, so it comes back as a SINGLE column and is refilled from
            ' 基準径_E入力; a row with 基準径_E入力 = 12.5 ends with 基準径_E = 12.5, while 呼び_E keeps the
            ' value copied earlier.
            If フィールド存在確認("TM_スナップリング", "基準径_E") = False Then
                oledbComm = New OleDb.OleDbCommand("ALTER TABLE [TM_スナップリング] ADD COLUMN [基準径_E] SINGLE;", db接続)
                oledbComm.ExecuteNonQuery()
            End If

            ' Keyed on 基準径_E入力 existing, so this copy runs once and the column is dropped right
            ' after it.
            If フィールド存在確認("TM_スナップリング", "基準径_E入力") = True Then
                cadp = New OleDb.OleDbDataAdapter("SELECT * FROM TM_スナップリング;", db接続)
                cadp.Fill(取得ｾｯﾄ, "TM_スナップリング")
                ｲﾝﾃﾞｸｽを作る.Table = 取得ｾｯﾄ.Tables("TM_スナップリング")
                If ｲﾝﾃﾞｸｽを作る.Count > 0 Then
                    For 行数 = 0 To ｲﾝﾃﾞｸｽを作る.Count - 1
                        ｲﾝﾃﾞｸｽを作る(行数)("基準径_E") = ｲﾝﾃﾞｸｽを作る(行数)("基準径_E入力")
                        cp.DataAdapter = cadp
                        cadp.Update(取得ｾｯﾄ, "TM_スナップリング")
                    Next
                End If
            End If

            If フィールド存在確認("TM_スナップリング", "基準径_E入力") = True Then
                oledbComm = New OleDb.OleDbCommand("ALTER TABLE [TM_スナップリング] DROP COLUMN [基準径_E入力];", db接続)
                oledbComm.ExecuteNonQuery()
            End If
            '-----------------------------------------------------------------------------------------

            If フィールド存在確認("TM_ネジ穴", "ネジ底径") = False Then
                oledbComm = New OleDb.OleDbCommand("ALTER TABLE [TM_ネジ穴] ADD COLUMN [ネジ底径] SINGLE;", db接続)
                oledbComm.ExecuteNonQuery()
            End If
            ' Every row of TM_ネジ穴 gets ネジ底径 = 1; バージョンアップ1_3_0 then sets the same column to 0, so
            ' a file that passes through both steps ends at 0.
            cadp = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ネジ穴;", db接続)
            cadp.Fill(取得ｾｯﾄ, "TM_ネジ穴")
            ｲﾝﾃﾞｸｽを作る.Table = 取得ｾｯﾄ.Tables("TM_ネジ穴")
            If ｲﾝﾃﾞｸｽを作る.Count > 0 Then
                For 行数 = 0 To ｲﾝﾃﾞｸｽを作る.Count - 1
                    ｲﾝﾃﾞｸｽを作る(行数)("ネジ底径") = 1
                    cp.DataAdapter = cadp
                    cadp.Update(取得ｾｯﾄ, "TM_ネジ穴")
                Next
            End If



            ' The connection opened at the start stays open through the Fills above, because Fill
            ' leaves an already open connection open; it is closed here once all changes are sent.
            db接続.Close()
            '-----------------------------------------------------------------------------------------

        Catch ex As Exception
            If Not db接続 Is Nothing Then
                db接続.Close()
            End If
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "異常終了")
            End
        End Try


        バージョンアップ1_2_9 = True

    End Function
#End Region

#Region "ver 1.3.0"
    ''' <summary>
    ''' Makes sure TM_ネジ穴 has ネジ底径 and sets it to 0 on every row, returning True or ending the
    ''' program.
    ''' </summary>
    Private Function バージョンアップ1_3_0() As Boolean
        Dim cadp As OleDb.OleDbDataAdapter
        Dim cp As OleDb.OleDbCommandBuilder
        Dim oledbComm As OleDb.OleDbCommand
        Dim db接続 As New OleDb.OleDbConnection

        'ﾃﾞｰﾀその他
        Dim 行数 As Integer '行数をカウントする
        Dim 取得ｾｯﾄ As New DataSet 'データﾃﾞｰﾀ
        Dim ｲﾝﾃﾞｸｽを作る As New DataView

        cp = New OleDb.OleDbCommandBuilder

        'データベースを開く
        Try
            db接続.ConnectionString = gstr接続文字列
            db接続.Open()
        Catch ex As Exception
            If Not db接続 Is Nothing Then
                db接続.Close()
            End If
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "異常終了")
            End
        End Try

        Try
            ' The column is normally already present after バージョンアップ1_2_9, so the check adds it
            ' only for files that lack it.
            If フィールド存在確認("TM_ネジ穴", "ネジ底径") = False Then
                oledbComm = New OleDb.OleDbCommand("ALTER TABLE [TM_ネジ穴] ADD COLUMN [ネジ底径] SINGLE;", db接続)
                oledbComm.ExecuteNonQuery()
            End If
            ' Closed before the Fill, which reopens the connection itself and closes it again when
            ' done.
            db接続.Close()
            cadp = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ネジ穴;", db接続)
            cadp.Fill(取得ｾｯﾄ, "TM_ネジ穴")
            ｲﾝﾃﾞｸｽを作る.Table = 取得ｾｯﾄ.Tables("TM_ネジ穴")
            If ｲﾝﾃﾞｸｽを作る.Count > 0 Then
                ' Unlike the earlier steps, this loop only edits rows in memory, and a single
                ' Update after it sends every change together.
                For 行数 = 0 To ｲﾝﾃﾞｸｽを作る.Count - 1
                    ｲﾝﾃﾞｸｽを作る(行数)("ネジ底径") = 0
                Next
                cp.DataAdapter = cadp
                ' Runs only when the table has rows, so an empty TM_ネジ穴 causes no write.
                cadp.Update(取得ｾｯﾄ, "TM_ネジ穴")
            End If
        Catch ex As Exception
            If Not db接続 Is Nothing Then
                db接続.Close()
            End If
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "異常終了")
            End
        End Try

        バージョンアップ1_3_0 = True

    End Function

#End Region

End Module

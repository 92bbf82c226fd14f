' Applies four schema and data upgrade steps to the OleDb database named by gstr接続文字列, one private
' function per step. Each function builds its own connection from that string. Most columns are
' added only when フィールド存在確認 reports them missing for the given table. Default values are then
' written with UPDATE statements built as SQL text. Every step shares the same failure path: any
' exception shows a critical message box, stores its return in Result and ends the whole
' application with End. Because of this, none of the functions ever returns False.
Imports System.Data.OleDb
Imports System.Math
Partial Module bas更新処理

    ''' <summary>
    ''' Sets the フォント文字幅計測 flag to True on the option row whose 番号 is 0. It uses a DataSet round
    ''' trip (Fill, edit, Update) instead of a direct UPDATE statement.
    ''' </summary>
    Private Function バージョンアップ1_7_0() As Boolean
        Dim Connection As New OleDbConnection()
        Dim DataSet As New DataSet()
        Dim DataView As New DataView
        Dim DataRowView As DataRowView
        Dim DataAdapter As OleDbDataAdapter
        Dim CommandBuilder As New OleDbCommandBuilder

        ' The connection is never opened here because Fill and Update open a closed connection
        ' themselves and close it again afterwards.
        Connection.ConnectionString = gstr接続文字列

        ' ＴＭ全体オプション内容を読み込み
        Try
            ' OleDbCommandBuilder derives its UPDATE command from this SELECT. The table's primary
            ' key must therefore be among the selected columns, or Update throws and the catch
            ' block ends the program.
            DataAdapter = New OleDbDataAdapter("SELECT * FROM TM_全体オプション " _
                                           & "WHERE 番号 = 0;", Connection)
            DataAdapter.Fill(DataSet, "TM_全体オプション")
            DataView.Table = DataSet.Tables("TM_全体オプション")

            ' If no row has 番号 = 0, nothing is written and the step still reports True.
            If DataView.Count > 0 Then
                DataRowView = DataView.Item(0)
                DataRowView.Item("フォント文字幅計測") = True
                ' EndEdit commits the edit into the DataRow so the row is marked Modified. Only
                ' rows in that state are sent by Update.
                DataRowView.EndEdit()

                ' Attaching the builder is what supplies the generated UPDATE command. Without it,
                ' Update has no command for the modified row and fails.
                CommandBuilder.DataAdapter = DataAdapter
                DataAdapter.Update(DataSet, "TM_全体オプション")
            End If

        Catch ex As Exception
            ' End terminates the application immediately, so the caller never sees a failed step.
            ' Result only receives the button pressed in the message box.
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        バージョンアップ1_7_0 = True

    End Function

    ''' <summary>
    ''' Adds the BYTE column 基準サイズ_ロールピン to TM_ネジ and fills it with 0, on an explicitly opened
    ''' connection.
    ''' </summary>
    Private Function バージョンアップ1_7_1() As Boolean
        'TM_ネジにフィールド追加
        Dim Connection As New OleDbConnection()
        Dim Command As OleDbCommand
        Dim strSQL As String

        Try
            Connection.ConnectionString = gstr接続文字列
            Connection.Open()

            ' The existence check makes the step repeatable. On a database that already has the
            ' column, both the ALTER and the UPDATE are skipped.
            If フィールド存在確認("TM_ネジ", "基準サイズ_ロールピン") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ネジ] ADD COLUMN [基準サイズ_ロールピン] BYTE;", Connection)
                Command.ExecuteNonQuery()

                ' This runs only right after the column is created. Existing rows get 0 instead of
                ' an empty value, and a later rerun does not reset values the user has changed.
                strSQL = "UPDATE [TM_ネジ] SET 基準サイズ_ロールピン = 0;"
                Command = New OleDbCommand(strSQL, Connection)
                Command.ExecuteNonQuery()
            End If

            Connection.Close()

        Catch ex As Exception
            If Connection Is Nothing = False Then
                Connection.Close()
            End If
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        バージョンアップ1_7_1 = True

    End Function

    ''' <summary>
    ''' Adds the rubber-winding columns to TM_ロール and TM_ロール寸法 and writes their defaults. If the
    ''' legacy column ゴム巻使用 is still present, its values are converted into the new ゴム巻 column and
    ''' the legacy column is then dropped.
    ''' </summary>
    Private Function バージョンアップ1_7_2() As Boolean
        Dim Connection As New OleDbConnection()
        Dim Command As OleDbCommand
        Dim i As Integer
        Dim DataSet As New DataSet()
        Dim strSQL As String
        Dim DataView As New DataView
        Dim DataAdapter As OleDbDataAdapter
        Dim CommandBuilder As New OleDbCommandBuilder

        Try
            Connection.ConnectionString = gstr接続文字列
            Connection.Open()

            'ゴム巻項目の追加　TM_ロール
            ' ロールに、ゴム巻項目を追加（する場合は初期設定必要）
            ' ロールにゴム下巻径項目を追加
            ' ロールにゴム下巻材質番号項目を追加（する場合は初期設定必要）
            ' ロールにゴム下巻比重項目を追加
            ' ロールに下巻ハッチング_パターン項目を追加（する場合は初期設定必要）
            ' ロールに下巻ハッチング_角度項目を追加
            ' ロールに下巻ハッチング_尺度項目を追加
            If フィールド存在確認("TM_ロール", "ゴム巻") = False Then
                ' Each column has its own check, so a table that already has some of these columns
                ' gets only the missing ones.
                Command = New OleDbCommand("ALTER TABLE [TM_ロール] ADD COLUMN [ゴム巻] BYTE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "ゴム下巻径") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール] ADD COLUMN [ゴム下巻径] SINGLE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "ゴム下巻材質番号") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール] ADD COLUMN [ゴム下巻材質番号] BYTE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "ゴム下巻比重") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール] ADD COLUMN [ゴム下巻比重] SINGLE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "下巻ハッチング_パターン") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール] ADD COLUMN [下巻ハッチング_パターン] BYTE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "下巻ハッチング_角度") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール] ADD COLUMN [下巻ハッチング_角度] SINGLE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール", "下巻ハッチング_尺度") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール] ADD COLUMN [下巻ハッチング_尺度] SINGLE;", Connection)
                Command.ExecuteNonQuery()
            End If

            ' This UPDATE has no WHERE clause and sits outside the checks. Every run therefore
            ' overwrites all rows with these defaults, including rows that already had the
            ' columns. CByte(0) concatenates as the text 0, giving "UPDATE [TM_ロール] SET ゴム巻 = 0,
            ' ゴム下巻径 = 105, ...".
            strSQL = "UPDATE [TM_ロール] SET ゴム巻 = " & CByte(0) _
                & ", ゴム下巻径 = 105" _
                & ", ゴム下巻材質番号 = 8" _
                & ", ゴム下巻比重 = 1.2" _
                & ", 下巻ハッチング_パターン = " & CByte(1) & _
                ", 下巻ハッチング_角度 = 90" & _
                ", 下巻ハッチング_尺度 = 1.5;"
            Command = New OleDbCommand(strSQL, Connection)
            Command.ExecuteNonQuery()

            ' ロールのデータ更新（とりあえず初期設定を必ず実施）
            ' 但し初期設定の内容も整合しないと駄目！！
            strSQL = "UPDATE [TM_ロール] SET ゴム材質番号 = 7" _
                & ", ゴム比重 = 1.1" _
                & " WHERE 図形番号 = 0;"
            ' Only rows whose 図形番号 is 0 get ゴム材質番号 7 and ゴム比重 1.1. Other rows keep their existing
            ' values for these two columns.
            Command = New OleDbCommand(strSQL, Connection)
            Command.ExecuteNonQuery()


            ' The conversion runs only while the legacy column still exists. The SELECT, the loop
            ' and the UPDATE below all read ゴム巻使用, so they must come before the DROP.
            If フィールド存在確認("TM_ロール", "ゴム巻使用") = True Then
                DataAdapter = New OleDbDataAdapter("SELECT * FROM TM_ロール " _
                                            & "WHERE ゴム巻使用 = 0;", Connection)
                DataAdapter.Fill(DataSet, "TM_ロール")
                DataView.Table = DataSet.Tables("TM_ロール")
                If DataView.Count > 0 Then
                    ' One UPDATE is issued per selected row, keyed by that row's 図形番号. If two
                    ' selected rows share a 図形番号, the same rows are simply updated twice. The
                    ' visible effect beyond the earlier blanket UPDATE is setting ゴム比重 to 1.1.
                    For i = 0 To DataView.Count - 1
                        strSQL = "UPDATE [TM_ロール] SET ゴム巻 = " & CByte(0) & _
                        ", ゴム比重 = 1.1" & _
                        " WHERE 図形番号 = ?;"
                        Command = New OleDbCommand(strSQL, Connection)
                        ' OleDb binds parameters by position to the ? placeholder, so the name
                        ' given here is not matched against the SQL.
                        Command.Parameters.AddWithValue("@図形番号", DataView.Item(i).Item("図形番号"))
                        Command.ExecuteNonQuery()
                    Next
                End If

                ' Every row with a nonzero ゴム巻使用 gets ゴム巻 = 1. For example, a row stored with
                ' ゴム巻使用 = -1 (a Yes/No True) becomes ゴム巻 1. A row with 0 keeps the 0 written
                ' above.
                Command = New OleDbCommand("UPDATE [TM_ロール] SET ゴム巻 = ? WHERE ゴム巻使用 <> 0;", Connection)
                Command.Parameters.AddWithValue("@ゴム巻", CByte(1))
                Command.ExecuteNonQuery()

                ' The drop must come after the SELECT, the loop and the UPDATE, which all read ゴム巻使用.
                Command = New OleDbCommand("ALTER TABLE [TM_ロール] DROP COLUMN [ゴム巻使用];", Connection)
                ' Once the column is dropped, the existence check fails on later runs. The whole
                ' conversion block is then skipped, so ゴム巻 values are not recomputed.
                Command.ExecuteNonQuery()

            End If


            'ゴム巻項目の追加　TM_ロール寸法
            ' フィールドに値が入っていないと、LOADENTITYで寸法が生成されない為
            ' 項目の初期設定必要
            ' ※　表記と粗さの初期値変更の為、初期設定を全体的に実施する必要がある！！
            ' 元々の初期値（表示０・粗さは無しを採用している）のデータだと、初期設定で
            ' データは生成されない。　もしくは生成されても更新の度に初期値が上書きされてしまう為
            ' !!!!上書きが正解かも！！

            If フィールド存在確認("TM_ロール寸法", "ゴム下巻径寸法_前文字") = False Then
                ' Same add-if-missing pattern for the dimension table: text columns for prefix,
                ' middle and suffix strings, BIT flags, BYTE codes and SINGLE values.
                Command = New OleDbCommand("ALTER TABLE [TM_ロール寸法] " _
                & "ADD COLUMN [ゴム下巻径寸法_前文字] TEXT(50);", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール寸法", "ゴム下巻径寸法_中文字") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール寸法] " _
                & "ADD COLUMN [ゴム下巻径寸法_中文字] TEXT(50);", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール寸法", "ゴム下巻径寸法_後文字") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール寸法] " _
                & "ADD COLUMN [ゴム下巻径寸法_後文字] TEXT(50);", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール寸法", "ゴム下巻径寸法_公差入力") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール寸法] " _
                & "ADD COLUMN [ゴム下巻径寸法_公差入力] BIT;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール寸法", "ゴム下巻径寸法_規格_頭") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール寸法] " _
                & "ADD COLUMN [ゴム下巻径寸法_規格_頭] BYTE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール寸法", "ゴム下巻径寸法_規格_数値") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール寸法] " _
                & "ADD COLUMN [ゴム下巻径寸法_規格_数値] BYTE;", Connection)
                Command.ExecuteNonQuery()
            End If


            If フィールド存在確認("TM_ロール寸法", "ゴム下巻径寸法_公差") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール寸法] " _
                & "ADD COLUMN [ゴム下巻径寸法_公差] BYTE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール寸法", "ゴム下巻径寸法_上数値") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール寸法] " _
                & "ADD COLUMN [ゴム下巻径寸法_上数値] SINGLE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール寸法", "ゴム下巻径寸法_下数値") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール寸法] " _
                & "ADD COLUMN [ゴム下巻径寸法_下数値] SINGLE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール寸法", "ゴム下巻径_仕上げ使用") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール寸法] " _
                & "ADD COLUMN [ゴム下巻径_仕上げ使用] BIT;", Connection)
                Command.ExecuteNonQuery()
            End If

            If フィールド存在確認("TM_ロール寸法", "ゴム下巻径_記号数") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール寸法] " _
                & "ADD COLUMN [ゴム下巻径_記号数] BYTE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール寸法", "ゴム下巻径_表記") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール寸法] " _
                & "ADD COLUMN [ゴム下巻径_表記] BYTE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール寸法", "ゴム下巻径_粗さ") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール寸法] " _
                & "ADD COLUMN [ゴム下巻径_粗さ] BYTE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール寸法", "ゴム下巻径_筋目方向") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール寸法] " _
                & "ADD COLUMN [ゴム下巻径_筋目方向] BYTE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール寸法", "ゴム下巻径_削り代出力") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール寸法] " _
                & "ADD COLUMN [ゴム下巻径_削り代出力] BIT;", Connection)
                Command.ExecuteNonQuery()
            End If


            If フィールド存在確認("TM_ロール寸法", "ゴム下巻径_上パラメータ") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール寸法] " _
                & "ADD COLUMN [ゴム下巻径_上パラメータ] BYTE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール寸法", "ゴム下巻径_下パラメータ") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール寸法] " _
                & "ADD COLUMN [ゴム下巻径_下パラメータ] BYTE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール寸法", "ゴム下巻径_上数値") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール寸法] " _
                & "ADD COLUMN [ゴム下巻径_上数値] SINGLE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール寸法", "ゴム下巻径_下数値") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール寸法] " _
                & "ADD COLUMN [ゴム下巻径_下数値] SINGLE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール寸法", "ゴム下巻径_上記述") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール寸法] " _
                & "ADD COLUMN [ゴム下巻径_上記述] TEXT(30);", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_ロール寸法", "ゴム下巻径_下記述") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_ロール寸法] " _
                & "ADD COLUMN [ゴム下巻径_下記述] TEXT(30);", Connection)
                Command.ExecuteNonQuery()
            End If

            ' ゴム巻使用の初期値設定は任意にすると必要な設定項目はその時点でロールは追加する必要があるので、
            ' ロード時に　ゴム巻が使用の場合で、項目のデータがない場合に各ロール寸法編集で初期設定を行う？
            ' 但し、この設定は２面で必要だが、どちらだけにすればよいか、最初分かりにくいから全面両面にする？
            ' とりあえずはロードエンティティー処理で強制的に設定を行ってしまおう！！
            strSQL = "UPDATE [TM_ロール寸法] SET" _
                        & " ゴム下巻径寸法_前文字 = " & "'" & "φ" & "'" & _
                        ", ゴム下巻径寸法_公差入力 = -1" & _
                ", ゴム下巻径寸法_規格_頭 = 0" & _
                ", ゴム下巻径寸法_規格_数値 = 6" & _
                ", ゴム下巻径寸法_公差 = 0" & _
                ", ゴム下巻径寸法_上数値 = 0" & _
                ", ゴム下巻径寸法_下数値 = 0" & _
                ", ゴム下巻径_仕上げ使用 = 0" & _
                ", ゴム下巻径_記号数 = 0" & _
                ", ゴム下巻径_表記 = 0" & _
                ", ゴム下巻径_粗さ = 0.1" & _
                ", ゴム下巻径_筋目方向 = 0" & _
                ", ゴム下巻径_削り代出力 = 0" & _
                ", ゴム下巻径_上パラメータ = 1" & _
                ", ゴム下巻径_下パラメータ = 0" & _
                ", ゴム下巻径_上数値 = 1.6" & _
                ", ゴム下巻径_下数値 = 0.2;"
            ' The preceding UPDATE also has no WHERE clause. Every TM_ロール寸法 row is overwritten on
            ' each run, even rows whose columns already existed. -1 stores True in the Yes/No
            ' column ゴム下巻径寸法_公差入力. The φ prefix is wrapped in single quotes as a text literal.
            ' Columns such as ゴム下巻径寸法_中文字 are not listed, so they keep whatever the new column
            ' holds.
            Command = New OleDbCommand(strSQL, Connection)
            Command.ExecuteNonQuery()

            ' The connection is closed only on success. The catch block closes it on the failure
            ' path before End.
            Connection.Close()

        Catch ex As Exception
            If Connection Is Nothing = False Then
                Connection.Close()
            End If
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        バージョンアップ1_7_2 = True

    End Function
    ''' <summary>
    ''' Adds seven accuracy-guarantee columns to TM_精度表 (one BIT, three SINGLE values and three BYTE
    ''' unit codes), then writes defaults to every row.
    ''' </summary>
    Private Function バージョンアップ1_7_3() As Boolean
        Dim Connection As New OleDbConnection()
        Dim Command As OleDbCommand
        Dim strSQL As String

        Try
            ' 精度表
            ' TM_精度表の項目追加
            ' フィールドに目標値と保証値を追加
            ' フィールドに保証真円度を追加
            ' フィールドに保証真円度単位を追加
            ' フィールドに保証円筒度を追加
            ' フィールドに保証円筒度単位を追加
            ' フィールドに保証静止時を追加
            ' フィールドに保証静止時単位を追加
            Connection.ConnectionString = gstr接続文字列
            Connection.Open()

            ' Same per-column check as the other steps, so a partially upgraded TM_精度表 is
            ' completed without errors for duplicate columns.
            If フィールド存在確認("TM_精度表", "目標値と保証値") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_精度表] " _
                    & "ADD COLUMN [目標値と保証値] BIT;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_精度表", "保証真円度") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_精度表] " _
                    & "ADD COLUMN [保証真円度] SINGLE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_精度表", "保証真円度単位") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_精度表] " _
                    & "ADD COLUMN [保証真円度単位] BYTE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_精度表", "保証円筒度") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_精度表] " _
                    & "ADD COLUMN [保証円筒度] SINGLE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_精度表", "保証円筒度単位") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_精度表] " _
                    & "ADD COLUMN [保証円筒度単位] BYTE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_精度表", "保証静止時") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_精度表] " _
                    & "ADD COLUMN [保証静止時] SINGLE;", Connection)
                Command.ExecuteNonQuery()
            End If
            If フィールド存在確認("TM_精度表", "保証静止時単位") = False Then
                Command = New OleDbCommand("ALTER TABLE [TM_精度表] " _
                    & "ADD COLUMN [保証静止時単位] BYTE;", Connection)
                Command.ExecuteNonQuery()
            End If

            ' データの初期設定は任意

            strSQL = "UPDATE [TM_精度表] SET 保証真円度 = 0.05" & _
                ", 保証真円度単位 = 1" & _
                ", 保証円筒度 = 0.05" & _
                ", 保証円筒度単位 = 1" & _
                ", 保証静止時 = 0.05" & _
                ", 保証静止時単位 = 1"
            ' The UPDATE has no WHERE clause, so every row is overwritten on each run. 目標値と保証値 is
            ' not part of it and keeps the value the new column received when it was added.
            Command = New OleDbCommand(strSQL, Connection)
            Command.ExecuteNonQuery()

            Connection.Close()

        Catch ex As Exception
            If Connection Is Nothing = False Then
                Connection.Close()
            End If
            ' As in the other steps, End ends the application after the message, so the function
            ' returns True only when every statement succeeded.
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        バージョンアップ1_7_3 = True

    End Function

End Module

' Adds a single-precision 処理待ち時間 column to TM_全体オプション when missing, then sets it to 20 in every
' row.
Option Strict Off
Option Explicit On
Partial Module bas更新処理
    Private Function バージョンアップ1_5_6() As Boolean
        Dim con As New System.Data.OleDb.OleDbConnection
        Dim daM As System.Data.OleDb.OleDbDataAdapter
        Dim cbM As New System.Data.OleDb.OleDbCommandBuilder
        Dim wkDs As New DataSet
        Dim wkDv As New DataView
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim i As Integer

        con.ConnectionString = gstr接続文字列

        Try
            con.Open()
            ' Skipping ALTER TABLE when the column exists lets the upgrade rerun and only reset
            ' values.
            If bas共通処理.フィールド存在確認("TM_全体オプション", "処理待ち時間") = False Then
                cmd = New System.Data.OleDb.OleDbCommand("ALTER TABLE [TM_全体オプション] ADD COLUMN [処理待ち時間] SINGLE;", con)
                cmd.ExecuteNonQuery()

            End If
            con.Close()

            ' Fill opens and closes the closed connection itself.
            daM = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_全体オプション;", con)
            daM.Fill(wkDs, "TM_全体オプション")
            wkDv.Table = wkDs.Tables("TM_全体オプション")
            If wkDv.Count > 0 Then
                For i = 0 To wkDv.Count - 1
                    wkDv(i)("処理待ち時間") = 20
                    ' The command builder derives the UPDATE from the SELECT so Update can save
                    ' the edits.
                    cbM.DataAdapter = daM
                    daM.Update(wkDs, "TM_全体オプション")
                Next
            End If

        Catch ex As Exception
            If con IsNot Nothing Then
                con.Close()
            End If
            ' After the message, End terminates the application, so this function never returns
            ' False.
            bas共通変数.Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "異常終了")
            End
        End Try
        Return True
    End Function

End Module

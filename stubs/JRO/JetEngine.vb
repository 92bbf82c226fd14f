' Stand-in for the COM class JRO.JetEngine (Microsoft Jet and Replication Objects), written for this
' build: CompactDatabase writes a compacted copy of the SQLite data file named by the source
' connection string ("Data Source=") to the file the destination connection string names.
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.JRO

    Public Class JetEngine

        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
            Dim 元 As String = Global.System.Data.OleDb.JetSql.データソース(SourceConnection)
            Dim 先 As String = Global.System.Data.OleDb.JetSql.データソース(Destconnection)
            If File.Exists(先) Then
                Throw New IOException("Database already exists.")
            End If
            Using con As SqliteConnection = Global.System.Data.OleDb.JetSql.接続(元)
                Using cmd As SqliteCommand = con.CreateCommand()
                    cmd.CommandText = "VACUUM INTO @先"
                    cmd.Parameters.Add(New SqliteParameter("@先", 先))
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub

    End Class

End Namespace

' Stand-in for System.Data.OleDb.OleDbConnection and OleDbSchemaGuid (Jet 4.0 provider), written
' for this build: the connection opens the SQLite file that "Data Source=" of the Jet connection
' string names, through Mono.Data.Sqlite. The provider and password parts are accepted and ignored.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As Guid = New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public Class OleDbConnection
        Implements IDisposable

        Private mstr接続文字列 As String = ""
        Private mcon As SqliteConnection

        Public Sub New()
        End Sub

        Public Property ConnectionString() As String
            Get
                Return mstr接続文字列
            End Get
            Set(ByVal value As String)
                If mcon IsNot Nothing Then
                    Throw New InvalidOperationException("Not allowed to change the 'ConnectionString' property. The connection's current state is open.")
                End If
                mstr接続文字列 = If(value, "")
            End Set
        End Property

        Public Sub Open()
            If mcon IsNot Nothing Then
                Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            End If
            mcon = JetSql.接続(JetSql.データソース(mstr接続文字列))
        End Sub

        Public Sub Close()
            If mcon IsNot Nothing Then
                mcon.Dispose()
                mcon = Nothing
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ''' <summary>The open SQLite connection (commands need the connection open).</summary>
        Friend Function 開いた接続(ByVal 操作 As String) As SqliteConnection
            If mcon Is Nothing Then
                Throw New InvalidOperationException(操作 & " requires an open and available Connection. The connection's current state is closed.")
            End If
            Return mcon
        End Function

        ''' <summary>Opens a closed connection for Fill/Update; True when it was opened here.</summary>
        Friend Function 必要なら開く() As Boolean
            If mcon IsNot Nothing Then Return False
            Open()
            Return True
        End Function

        ''' <summary>
        ''' Only OleDbSchemaGuid.Tables: one row per table (TABLE_NAME in column 2, TABLE_TYPE
        ''' "TABLE", "VIEW" or "SYSTEM TABLE"), filtered by restrictions 2 (name) and 3 (type).
        ''' </summary>
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            Dim con As SqliteConnection = 開いた接続("GetOleDbSchemaTable")
            If schema <> OleDbSchemaGuid.Tables Then
                Throw New ArgumentException("The schema is not supported: " & schema.ToString())
            End If
            Dim 表名条件 As Object = Nothing
            Dim 種類条件 As Object = Nothing
            If restrictions IsNot Nothing Then
                If restrictions.Length > 2 Then 表名条件 = restrictions(2)
                If restrictions.Length > 3 Then 種類条件 = restrictions(3)
            End If

            ' Only TABLE_NAME and TABLE_TYPE are ever filled here; the catalog, schema, GUID,
            ' description, property id and both dates stay DBNull, whereas Jet reports each
            ' table's creation and modification dates.
            Dim 表 As New DataTable("Tables")
            表.Columns.Add("TABLE_CATALOG", GetType(String))
            表.Columns.Add("TABLE_SCHEMA", GetType(String))
            表.Columns.Add("TABLE_NAME", GetType(String))
            表.Columns.Add("TABLE_TYPE", GetType(String))
            表.Columns.Add("TABLE_GUID", GetType(Guid))
            表.Columns.Add("DESCRIPTION", GetType(String))
            表.Columns.Add("TABLE_PROPID", GetType(Long))
            表.Columns.Add("DATE_CREATED", GetType(DateTime))
            表.Columns.Add("DATE_MODIFIED", GetType(DateTime))

            Using cmd As SqliteCommand = con.CreateCommand()
                cmd.CommandText = "SELECT name, type FROM sqlite_master WHERE type IN ('table', 'view') ORDER BY name"
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    While r.Read()
                        Dim 名 As String = r.GetString(0)
                        Dim 種類 As String
                        If r.GetString(1) = "view" Then
                            種類 = "VIEW"
                        ElseIf 名.StartsWith("sqlite_", StringComparison.OrdinalIgnoreCase) Then
                            種類 = "SYSTEM TABLE"
                        Else
                            種類 = "TABLE"
                        End If
                        If 表名条件 IsNot Nothing AndAlso Not TypeOf 表名条件 Is DBNull AndAlso CStr(表名条件) <> 名 Then Continue While
                        If 種類条件 IsNot Nothing AndAlso Not TypeOf 種類条件 Is DBNull AndAlso CStr(種類条件) <> 種類 Then Continue While
                        表.Rows.Add(DBNull.Value, DBNull.Value, 名, 種類)
                    End While
                End Using
            End Using
            表.AcceptChanges()
            Return 表
        End Function

    End Class

End Namespace

' Stand-in for System.Data.OleDb.OleDbDataAdapter and OleDbCommandBuilder (Jet 4.0 provider),
' written for this build. Fill loads the SELECT's rows into a DataSet table in the .NET types of
' the declared column types; Update writes the added, changed and deleted rows with the INSERT,
' UPDATE and DELETE the command builder makes from the SELECT's single table, finding rows by the
' table's primary key. Both open and close a closed connection themselves.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbDataAdapter
        Implements IDisposable

        Friend m作成器 As OleDbCommandBuilder

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Property SelectCommand() As OleDbCommand

        Private Function 接続(ByVal 操作 As String) As OleDbConnection
            If SelectCommand Is Nothing Then
                Throw New InvalidOperationException("The SelectCommand property has not been initialized before calling '" & 操作 & "'.")
            End If
            If SelectCommand.Connection Is Nothing Then
                Throw New InvalidOperationException(操作 & ": SelectCommand.Connection property has not been initialized.")
            End If
            Return SelectCommand.Connection
        End Function

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Dim con As OleDbConnection = 接続("Fill")
            Dim 開いた As Boolean = con.必要なら開く()
            Try
                Dim 表 As DataTable = dataSet.Tables(srcTable)
                If 表 Is Nothing Then 表 = dataSet.Tables.Add(srcTable)
                Return JetSql.読込(con.開いた接続("Fill"), SelectCommand.CommandText, SelectCommand.Parameters, 表)
            Finally
                If 開いた Then con.Close()
            End Try
        End Function

        Public Function Update(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Dim 表 As DataTable = dataSet.Tables(srcTable)
            If 表 Is Nothing Then
                Throw New InvalidOperationException("Update unable to find TableMapping['" & srcTable & "'] or DataTable '" & srcTable & "'.")
            End If
            Dim 対象 As New List(Of DataRow)
            For Each 行 As DataRow In 表.Rows
                If 行.RowState = DataRowState.Added OrElse 行.RowState = DataRowState.Modified OrElse 行.RowState = DataRowState.Deleted Then
                    対象.Add(行)
                End If
            Next
            If 対象.Count = 0 Then Return 0

            Dim con As OleDbConnection = 接続("Update")
            If m作成器 Is Nothing Then
                Throw New InvalidOperationException("Update requires a valid " & 命令名(対象(0).RowState) & " when passed DataRow collection with " & 状態名(対象(0).RowState) & " rows.")
            End If
            Dim 開いた As Boolean = con.必要なら開く()
            Try
                Dim 件数 As Integer = 0
                Dim 作成 As New OleDbCommandBuilder.行書込(con.開いた接続("Update"), SelectCommand.CommandText)
                For Each 行 As DataRow In 対象
                    件数 += 作成.書込(行)
                    行.AcceptChanges()
                Next
                Return 件数
            Finally
                If 開いた Then con.Close()
            End Try
        End Function

        Private Shared Function 命令名(ByVal 状態 As DataRowState) As String
            Select Case 状態
                Case DataRowState.Added : Return "InsertCommand"
                Case DataRowState.Deleted : Return "DeleteCommand"
                Case Else : Return "UpdateCommand"
            End Select
        End Function

        Private Shared Function 状態名(ByVal 状態 As DataRowState) As String
            Select Case 状態
                Case DataRowState.Added : Return "new"
                Case DataRowState.Deleted : Return "deleted"
                Case Else : Return "modified"
            End Select
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbCommandBuilder
        Implements IDisposable

        Private m相手 As OleDbDataAdapter

        Public Sub New()
        End Sub

        ''' <summary>Setting the adapter lets its Update write rows with commands made from its SELECT.</summary>
        Public Property DataAdapter() As OleDbDataAdapter
            Get
                Return m相手
            End Get
            Set(ByVal value As OleDbDataAdapter)
                If m相手 IsNot Nothing AndAlso m相手.m作成器 Is Me Then m相手.m作成器 = Nothing
                m相手 = value
                If m相手 IsNot Nothing Then m相手.m作成器 = Me
            End Set
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            DataAdapter = Nothing
        End Sub

        ''' <summary>The INSERT, UPDATE and DELETE for the single table of one SELECT.</summary>
        Friend Class 行書込
            Private Shared ReadOnly 表指定 As New Regex("\bFROM\s+(\[[^\]]+\]|""[^""]+""|[^\s\[\]"",;()]+)(\s*,|.*\bJOIN\b)?", RegexOptions.IgnoreCase Or RegexOptions.Singleline)

            Private ReadOnly mcon As SqliteConnection
            Private ReadOnly m表名 As String
            Private ReadOnly m複数 As Boolean
            Private m列 As HashSet(Of String)
            Private mキー As List(Of String)

            Friend Sub New(ByVal con As SqliteConnection, ByVal selectText As String)
                mcon = con
                Dim m As Match = 表指定.Match(If(selectText, ""))
                If m.Success Then
                    m表名 = JetSql.名前外し(m.Groups(1).Value)
                    m複数 = m.Groups(2).Success
                End If
            End Sub

            Private Sub 表確認()
                If m表名 Is Nothing OrElse m複数 Then
                    Throw New InvalidOperationException("Dynamic SQL generation is not supported against multiple base tables.")
                End If
                If m列 IsNot Nothing Then Return
                Dim 一覧 As List(Of JetSql.列情報) = JetSql.列一覧(mcon, m表名)
                If 一覧.Count = 0 Then
                    Throw New InvalidOperationException("The Microsoft Jet database engine cannot find the input table or query '" & m表名 & "'.")
                End If
                m列 = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                For Each c As JetSql.列情報 In 一覧
                    m列.Add(c.名前)
                Next
                Dim キー As List(Of JetSql.列情報) = 一覧.FindAll(Function(x) x.キー > 0)
                キー.Sort(Function(a, b) a.キー.CompareTo(b.キー))
                mキー = キー.ConvertAll(Function(x) x.名前)
            End Sub

            Friend Function 書込(ByVal 行 As DataRow) As Integer
                表確認()
                Dim 表 As DataTable = 行.Table
                Dim 列 As New List(Of DataColumn)
                For Each c As DataColumn In 表.Columns
                    If m列.Contains(c.ColumnName) Then 列.Add(c)
                Next
                Dim 値 As New List(Of Object)
                Dim sql As New StringBuilder

                If 行.RowState = DataRowState.Added Then
                    sql.Append("INSERT INTO ").Append(JetSql.引用(m表名)).Append(" (")
                    sql.Append(String.Join(", ", 列.ConvertAll(Function(c) JetSql.引用(c.ColumnName)))).Append(") VALUES (")
                    ' Every column the table and the DataTable share is inserted, whereas the real
                    ' command builder leaves auto-increment columns out of its INSERT.
                    For k As Integer = 0 To 列.Count - 1
                        If k > 0 Then sql.Append(", ")
                        sql.Append("?")
                        値.Add(行(列(k), DataRowVersion.Current))
                    Next
                    sql.Append(")")
                    Return 実行(sql.ToString(), 値, "InsertCommand")
                End If

                Dim 命令 As String = If(行.RowState = DataRowState.Deleted, "DeleteCommand", "UpdateCommand")
                If mキー.Count = 0 OrElse Not mキー.TrueForAll(Function(k) 表.Columns.Contains(k)) Then
                    Throw New InvalidOperationException("Dynamic SQL generation for the " & 命令 & " is not supported against a SelectCommand that does not return any key column information.")
                End If
                If 行.RowState = DataRowState.Deleted Then
                    sql.Append("DELETE FROM ").Append(JetSql.引用(m表名))
                Else
                    sql.Append("UPDATE ").Append(JetSql.引用(m表名)).Append(" SET ")
                    ' Every shared column is SET, changed or not, whereas the real command builder
                    ' by default (SetAllValues False) sets only the changed columns.
                    For k As Integer = 0 To 列.Count - 1
                        If k > 0 Then sql.Append(", ")
                        sql.Append(JetSql.引用(列(k).ColumnName)).Append(" = ?")
                        値.Add(行(列(k), DataRowVersion.Current))
                    Next
                End If
                ' Rows are found by the primary key's original values alone. The real builder's
                ' default conflict option compares the original value of every searchable column,
                ' so here a row changed by another writer is overwritten instead of raising
                ' DBConcurrencyException.
                sql.Append(" WHERE ")
                For k As Integer = 0 To mキー.Count - 1
                    If k > 0 Then sql.Append(" AND ")
                    sql.Append(JetSql.引用(表.Columns(mキー(k)).ColumnName)).Append(" = ?")
                    値.Add(行(mキー(k), DataRowVersion.Original))
                Next
                Return 実行(sql.ToString(), 値, 命令)
            End Function

            Private Function 実行(ByVal sql As String, ByVal 値 As List(Of Object), ByVal 命令 As String) As Integer
                Dim 引数 As New OleDbParameterCollection
                For Each v As Object In 値
                    引数.AddWithValue("?", v)
                Next
                Dim 件数 As Integer
                Using cmd As SqliteCommand = JetSql.命令(mcon, sql, 引数)
                    件数 = cmd.ExecuteNonQuery()
                End Using
                If 件数 = 0 Then
                    Throw New DBConcurrencyException("Concurrency violation: the " & 命令 & " affected 0 of the expected 1 records.")
                End If
                Return 件数
            End Function
        End Class

    End Class

End Namespace

' Stand-in for System.Data.OleDb.OleDbCommand, OleDbParameter(Collection), OleDbType and
' OleDbDataReader (Jet 4.0 provider), written for this build: the command runs its Jet SQL on the
' SQLite file of its connection (see JetSql); parameters are positional (?), their names ignored.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Integer] = 3
    End Enum

    Public Class OleDbParameter
        Public Property ParameterName() As String
        Public Property OleDbType() As OleDbType
        Public Property Value() As Object
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly m一覧 As New List(Of OleDbParameter)

        Public Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = parameterName, .OleDbType = oleDbType}
            m一覧.Add(p)
            Return p
        End Function

        ''' <summary>
        ''' AddWithValue leaves OleDbType at 0, which this stub's enum does not define, whereas the
        ''' real collection infers the parameter's type from the value it is given.
        ''' </summary>
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
            m一覧.Add(p)
            Return p
        End Function

        Public ReadOnly Property Count() As Integer
            Get
                Return m一覧.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As OleDbParameter
            Get
                Return m一覧(index)
            End Get
        End Property
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Private ReadOnly m引数 As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Property CommandText() As String = ""

        Public Property Connection() As OleDbConnection

        Public ReadOnly Property Parameters() As OleDbParameterCollection
            Get
                Return m引数
            End Get
        End Property

        Private Function 開いた接続(ByVal 操作 As String) As SqliteConnection
            If Connection Is Nothing Then
                Throw New InvalidOperationException(操作 & ": Connection property has not been initialized.")
            End If
            Return Connection.開いた接続(操作)
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return JetSql.実行(開いた接続("ExecuteNonQuery"), CommandText, m引数)
        End Function

        ''' <summary>The rows are read at once, so other commands may change the table while the reader is open.</summary>
        Public Function ExecuteReader() As OleDbDataReader
            Dim 表 As New DataTable
            JetSql.読込(開いた接続("ExecuteReader"), CommandText, m引数, 表)
            Return New OleDbDataReader(表)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Implements IDisposable

        Private m表 As DataTable
        Private m位置 As Integer = -1

        Friend Sub New(ByVal 表 As DataTable)
            m表 = 表
        End Sub

        Public Function Read() As Boolean
            If m表 Is Nothing Then Throw New InvalidOperationException("Invalid attempt to call Read when reader is closed.")
            m位置 += 1
            Return m位置 < m表.Rows.Count
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Dim 列 As DataColumn = If(m表 Is Nothing, Nothing, m表.Columns(name))
                If 列 Is Nothing Then Throw New IndexOutOfRangeException(name)
                Return 現在行()(列.Ordinal)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return 現在行()(ordinal)
            End Get
        End Property

        Private Function 現在行() As DataRow
            If m表 Is Nothing OrElse m位置 < 0 OrElse m位置 >= m表.Rows.Count Then
                Throw New InvalidOperationException("No data exists for the row/column.")
            End If
            Return m表.Rows(m位置)
        End Function

        Public Sub Close()
            m表 = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

End Namespace

' Stand-in for the Jet 4.0 OLE DB provider behind System.Data.OleDb, written for this build.
' The shared work of the OleDb stand-in classes: it finds the file a Jet connection string names,
' turns the Jet SQL the program sends into SQLite's, binds the positional ? parameters, reads rows
' back in the .NET types Jet gives (by the declared column type) and carries out the Jet DDL that
' SQLite lacks (ALTER COLUMN, DROP COLUMN a, b, ADD PRIMARY KEY) by rebuilding the table.
' Jet keeps True as -1: Boolean values and the TRUE/FALSE literals are written as -1 and 0.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend NotInheritable Class JetSql

        Private Const 名前 As String = "(\[[^\]]+\]|""[^""]+""|[^\s\[\]"",;()]+)"

        Private Shared ReadOnly 列型変更 As New Regex("^\s*ALTER\s+TABLE\s+" & 名前 & "\s+ALTER\s+COLUMN\s+" & 名前 & "\s+(.+?)\s*;?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Private Shared ReadOnly 列削除 As New Regex("^\s*ALTER\s+TABLE\s+" & 名前 & "\s+DROP\s+(?:COLUMN\s+)?(.+?)\s*;?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Private Shared ReadOnly 主キー追加 As New Regex("^\s*ALTER\s+TABLE\s+" & 名前 & "\s+ADD\s+(?:CONSTRAINT\s+" & 名前 & "\s+)?PRIMARY\s+KEY\s*\((.+)\)\s*;?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Private Shared ReadOnly 全削除 As New Regex("^\s*DELETE\s+\*\s+FROM\b", RegexOptions.IgnoreCase)

        ''' <summary>The file named by "Data Source=" in a Jet connection string, with \ turned into /.</summary>
        Friend Shared Function データソース(ByVal 接続文字列 As String) As String
            If String.IsNullOrEmpty(接続文字列) Then
                Throw New InvalidOperationException("The ConnectionString property has not been initialized.")
            End If
            For Each 項目 As String In 接続文字列.Split(";"c)
                Dim i As Integer = 項目.IndexOf("="c)
                If i > 0 AndAlso String.Equals(項目.Substring(0, i).Trim(), "Data Source", StringComparison.OrdinalIgnoreCase) Then
                    ' Unlike the Jet provider, which takes the Windows path as written, each
                    ' backslash in the path here becomes a slash.
                    Return 項目.Substring(i + 1).Trim().Trim(""""c, "'"c).Replace("\"c, "/"c)
                End If
            Next
            Throw New ArgumentException("The connection string names no Data Source.")
        End Function

        ''' <summary>Opens the SQLite file; a missing file is an error, as with Jet.</summary>
        Friend Shared Function 接続(ByVal パス As String) As SqliteConnection
            If Not File.Exists(パス) Then
                Throw New FileNotFoundException("Could not find file '" & パス & "'.", パス)
            End If
            Dim 文字列 As New SqliteConnectionStringBuilder()
            文字列.DataSource = パス
            文字列.FailIfMissing = True
            Dim con As New SqliteConnection(文字列.ToString())
            con.Open()
            Return con
        End Function

        ''' <summary>The .NET type Jet gives a column of this declared type (Nothing when there is none).</summary>
        Friend Shared Function 型(ByVal 宣言 As String) As Type
            Dim s As String = If(宣言, "").ToUpperInvariant()
            Dim p As Integer = s.IndexOf("("c)
            If p >= 0 Then s = s.Substring(0, p)
            Select Case s.Trim()
                Case "BIT", "YESNO", "LOGICAL", "BOOLEAN", "BOOL"
                    Return GetType(Boolean)
                Case "BYTE", "TINYINT", "INTEGER1"
                    Return GetType(Byte)
                Case "SHORT", "SMALLINT", "INTEGER2"
                    Return GetType(Short)
                Case "LONG", "INTEGER", "INT", "INTEGER4", "COUNTER", "AUTOINCREMENT"
                    Return GetType(Integer)
                Case "SINGLE", "REAL", "FLOAT4", "IEEESINGLE"
                    Return GetType(Single)
                Case "DOUBLE", "FLOAT", "FLOAT8", "IEEEDOUBLE", "NUMBER"
                    Return GetType(Double)
                Case "CURRENCY", "MONEY", "DECIMAL", "NUMERIC"
                    Return GetType(Decimal)
                Case "DATETIME", "DATE", "TIME", "TIMESTAMP"
                    Return GetType(DateTime)
                Case "TEXT", "CHAR", "VARCHAR", "NVARCHAR", "STRING", "MEMO", "LONGTEXT", "NOTE", "ALPHANUMERIC"
                    Return GetType(String)
                Case ""
                    Return Nothing
            End Select
            Return Nothing
        End Function

        ''' <summary>A value read from SQLite, in the column's .NET type.</summary>
        Friend Shared Function 読込値(ByVal 値 As Object, ByVal 列型 As Type) As Object
            ' Jet keeps no Null in a Yes/No field: a row inserted without it holds No.
            If (値 Is Nothing OrElse TypeOf 値 Is DBNull) AndAlso 列型 Is GetType(Boolean) Then Return False
            If 値 Is Nothing OrElse TypeOf 値 Is DBNull Then Return DBNull.Value
            If 列型 Is Nothing OrElse 列型 Is GetType(Object) OrElse 値.GetType() Is 列型 Then Return 値
            Dim 文化 As CultureInfo = CultureInfo.InvariantCulture
            If 列型 Is GetType(Boolean) Then
                If TypeOf 値 Is String Then
                    Dim b As Boolean
                    If Boolean.TryParse(CStr(値), b) Then Return b
                    Return Convert.ToDouble(値, 文化) <> 0
                End If
                Return Convert.ToDouble(値, 文化) <> 0
            End If
            If 列型 Is GetType(DateTime) Then
                If TypeOf 値 Is String Then Return DateTime.Parse(CStr(値), 文化)
                Return DateTime.FromOADate(Convert.ToDouble(値, 文化))
            End If
            If 列型 Is GetType(String) Then
                If TypeOf 値 Is DateTime Then Return CDate(値).ToString("yyyy-MM-dd HH:mm:ss", 文化)
                Return Convert.ToString(値, 文化)
            End If
            If TypeOf 値 Is Boolean Then 値 = If(CBool(値), -1, 0)
            Return Convert.ChangeType(値, 列型, 文化)
        End Function

        ''' <summary>A .NET value in the form it is kept in the SQLite file.</summary>
        Friend Shared Function 書込値(ByVal 値 As Object) As Object
            If 値 Is Nothing OrElse TypeOf 値 Is DBNull Then Return DBNull.Value
            If TypeOf 値 Is Boolean Then Return If(CBool(値), -1, 0)
            ' Jet keeps a Single in four bytes, but SQLite's REAL is eight bytes. Passing the
            ' value through its shortest round-trip text stores 0.1F as 0.1, not the
            ' 0.100000001490116 that a direct widening to Double would give.
            If TypeOf 値 Is Single Then Return Double.Parse(CSng(値).ToString("R", CultureInfo.InvariantCulture), CultureInfo.InvariantCulture)
            ' A Decimal is stored here as a Double, whereas Jet keeps Currency as an exact scaled
            ' integer with four decimal places, so digits beyond a Double's precision are not
            ' kept.
            If TypeOf 値 Is Decimal Then Return CDbl(値)
            ' Dates are stored as text to the whole second, whereas Jet stores a date as a Double
            ' count of days, so any fraction of a second is dropped here.
            If TypeOf 値 Is DateTime Then Return CDate(値).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            If TypeOf 値 Is Byte OrElse TypeOf 値 Is Short OrElse TypeOf 値 Is Integer OrElse TypeOf 値 Is UShort OrElse TypeOf 値 Is UInteger OrElse TypeOf 値 Is SByte Then Return Convert.ToInt64(値)
            Return 値
        End Function

        ''' <summary>
        ''' Jet SQL to SQLite SQL: "DELETE * FROM" loses the *, the TRUE/FALSE literals become -1/0
        ''' and each ? marker becomes @p0, @p1 … ; text in '…', "…" and […] is left as it is.
        ''' </summary>
        Friend Shared Function 変換(ByVal sql As String, ByRef 引数数 As Integer) As String
            Dim s As String = 全削除.Replace(sql, "DELETE FROM", 1)
            Dim sb As New StringBuilder(s.Length + 16)
            Dim i As Integer = 0
            引数数 = 0
            While i < s.Length
                Dim c As Char = s(i)
                If c = "'"c OrElse c = """"c OrElse c = "["c Then
                    Dim 閉じ As Char = If(c = "["c, "]"c, c)
                    Dim j As Integer = s.IndexOf(閉じ, i + 1)
                    If j < 0 Then j = s.Length - 1
                    sb.Append(s, i, j - i + 1)
                    i = j + 1
                ElseIf c = "?"c Then
                    sb.Append("@p").Append(引数数)
                    引数数 += 1
                    i += 1
                ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                    Dim j As Integer = i
                    While j < s.Length AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "_"c)
                        j += 1
                    End While
                    Dim 語 As String = s.Substring(i, j - i)
                    Dim 修飾 As Boolean = i > 0 AndAlso s(i - 1) = "."c
                    If Not 修飾 AndAlso 語.Equals("TRUE", StringComparison.OrdinalIgnoreCase) Then
                        sb.Append("-1")
                    ElseIf Not 修飾 AndAlso 語.Equals("FALSE", StringComparison.OrdinalIgnoreCase) Then
                        sb.Append("0")
                    Else
                        sb.Append(語)
                    End If
                    i = j
                Else
                    sb.Append(c)
                    i += 1
                End If
            End While
            Return sb.ToString()
        End Function

        ''' <summary>An SQLite command for the Jet SQL, with the ? parameters bound in order.</summary>
        Friend Shared Function 命令(ByVal con As SqliteConnection, ByVal sql As String, ByVal 引数 As OleDbParameterCollection) As SqliteCommand
            Dim 数 As Integer
            Dim cmd As SqliteCommand = con.CreateCommand()
            cmd.CommandText = 変換(sql, 数)
            If 数 > 0 AndAlso (引数 Is Nothing OrElse 引数.Count < 数) Then
                cmd.Dispose()
                Throw New InvalidOperationException("No value given for one or more required parameters.")
            End If
            For k As Integer = 0 To 数 - 1
                Dim 値 As Object = 引数(k).Value
                If 引数(k).OleDbType = OleDbType.Integer AndAlso 値 IsNot Nothing AndAlso Not TypeOf 値 Is DBNull Then
                    値 = Convert.ToInt32(値, CultureInfo.InvariantCulture)
                End If
                cmd.Parameters.Add(New SqliteParameter("@p" & k, 書込値(値)))
            Next
            Return cmd
        End Function

        ''' <summary>Runs one statement; the Jet DDL SQLite has not is carried out here.</summary>
        Friend Shared Function 実行(ByVal con As SqliteConnection, ByVal sql As String, ByVal 引数 As OleDbParameterCollection) As Integer
            Dim m As Match = 列型変更.Match(sql)
            If m.Success Then
                Dim 列名 As String = 名前外し(m.Groups(2).Value)
                Dim 新型 As String = m.Groups(3).Value.Trim()
                表再作成(con, 名前外し(m.Groups(1).Value),
                         Sub(列 As List(Of 列情報))
                             Dim 対象 As 列情報 = 列.Find(Function(x) String.Equals(x.名前, 列名, StringComparison.OrdinalIgnoreCase))
                             If 対象 Is Nothing Then Throw New InvalidOperationException("Field '" & 列名 & "' not found.")
                             対象.型 = 新型
                         End Sub)
                Return 0
            End If
            m = 主キー追加.Match(sql)
            If m.Success Then
                Dim 表名 As String = 名前外し(m.Groups(1).Value)
                Dim キー As New List(Of String)
                For Each 項目 As String In m.Groups(3).Value.Split(","c)
                    キー.Add(名前外し(項目.Trim()))
                Next
                表再作成(con, 表名,
                         Sub(列 As List(Of 列情報))
                             If 列.Exists(Function(x) x.キー > 0) Then Throw New InvalidOperationException("Table '" & 表名 & "' already has a primary key.")
                             For k As Integer = 0 To キー.Count - 1
                                 Dim 名 As String = キー(k)
                                 Dim 対象 As 列情報 = 列.Find(Function(x) String.Equals(x.名前, 名, StringComparison.OrdinalIgnoreCase))
                                 If 対象 Is Nothing Then Throw New InvalidOperationException("Field '" & 名 & "' not found.")
                                 対象.キー = k + 1
                             Next
                         End Sub)
                Return 0
            End If
            m = 列削除.Match(sql)
            If m.Success AndAlso m.Groups(2).Value.Contains(",") Then
                Dim 表名 As String = 名前外し(m.Groups(1).Value)
                For Each 項目 As String In m.Groups(2).Value.Split(","c)
                    Using cmd As SqliteCommand = con.CreateCommand()
                        cmd.CommandText = "ALTER TABLE " & 引用(表名) & " DROP COLUMN " & 引用(名前外し(項目.Trim()))
                        cmd.ExecuteNonQuery()
                    End Using
                Next
                Return 0
            End If
            Using cmd As SqliteCommand = 命令(con, sql, 引数)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' Runs the SELECT and loads its rows into the table, adding the columns it lacks in the
        ''' .NET type of each column's declared type. Returns the number of rows loaded.
        ''' </summary>
        Friend Shared Function 読込(ByVal con As SqliteConnection, ByVal sql As String, ByVal 引数 As OleDbParameterCollection, ByVal 表 As DataTable) As Integer
            Dim 行一覧 As New List(Of Object())
            Dim 列名() As String
            Dim 列型() As Type
            Using cmd As SqliteCommand = 命令(con, sql, 引数)
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    Dim n As Integer = r.FieldCount
                    ReDim 列名(n - 1)
                    ReDim 列型(n - 1)
                    For i As Integer = 0 To n - 1
                        列名(i) = r.GetName(i)
                        列型(i) = 型(r.GetDataTypeName(i))
                    Next
                    While r.Read()
                        Dim 値(n - 1) As Object
                        For i As Integer = 0 To n - 1
                            値(i) = r.GetValue(i)
                        Next
                        行一覧.Add(値)
                    End While
                End Using
            End Using

            ' 結果の列 → 表の列（同じ名前が二度出れば 名前1, 名前2 … とする）
            Dim 位置(列名.Length - 1) As Integer
            Dim 使用済 As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For i As Integer = 0 To 列名.Length - 1
                Dim 名 As String = 列名(i)
                Dim k As Integer = 1
                While 使用済.Contains(名)
                    名 = 列名(i) & k
                    k += 1
                End While
                使用済.Add(名)
                Dim 列 As DataColumn = 表.Columns(名)
                If 列 Is Nothing Then
                    Dim t As Type = 列型(i)
                    ' Unlike Jet, where every column has a type, a result column whose declared
                    ' type 型 does not map takes the .NET type of its first non-null value. When
                    ' every value is null it takes Object.
                    If t Is Nothing Then
                        t = GetType(Object)
                        For Each 値 As Object() In 行一覧
                            If Not TypeOf 値(i) Is DBNull AndAlso 値(i) IsNot Nothing Then
                                t = 値(i).GetType()
                                Exit For
                            End If
                        Next
                    End If
                    列 = 表.Columns.Add(名, t)
                End If
                位置(i) = 列.Ordinal
            Next

            表.BeginLoadData()
            Try
                For Each 値 As Object() In 行一覧
                    Dim 行値(表.Columns.Count - 1) As Object
                    For i As Integer = 0 To 値.Length - 1
                        行値(位置(i)) = 読込値(値(i), 表.Columns(位置(i)).DataType)
                    Next
                    表.LoadDataRow(行値, True)
                Next
            Finally
                表.EndLoadData()
            End Try
            Return 行一覧.Count
        End Function

        ''' <summary>One column of a table, as PRAGMA table_info gives it.</summary>
        Friend Class 列情報
            Friend 名前 As String
            Friend 型 As String
            Friend 非NULL As Boolean
            Friend 既定値 As Object
            Friend キー As Integer
        End Class

        Friend Shared Function 列一覧(ByVal con As SqliteConnection, ByVal 表名 As String) As List(Of 列情報)
            Dim 一覧 As New List(Of 列情報)
            Using cmd As SqliteCommand = con.CreateCommand()
                cmd.CommandText = "SELECT name, type, ""notnull"", dflt_value, pk FROM pragma_table_info(@表) ORDER BY cid"
                cmd.Parameters.Add(New SqliteParameter("@表", 表名))
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    While r.Read()
                        Dim 列 As New 列情報
                        列.名前 = r.GetString(0)
                        列.型 = If(r.IsDBNull(1), "", r.GetString(1))
                        列.非NULL = Convert.ToInt64(r.GetValue(2)) <> 0
                        列.既定値 = r.GetValue(3)
                        列.キー = CInt(Convert.ToInt64(r.GetValue(4)))
                        一覧.Add(列)
                    End While
                End Using
            End Using
            Return 一覧
        End Function

        ''' <summary>
        ''' Makes the table again with the column list changed by 変更 (type or key), copies the rows
        ''' over and puts the new table in the old one's place, in one transaction.
        ''' </summary>
        Private Shared Sub 表再作成(ByVal con As SqliteConnection, ByVal 表名 As String, ByVal 変更 As Action(Of List(Of 列情報)))
            Dim 列 As List(Of 列情報) = 列一覧(con, 表名)
            If 列.Count = 0 Then Throw New InvalidOperationException("The Microsoft Jet database engine cannot find the input table or query '" & 表名 & "'.")
            変更(列)
            Dim 仮名 As String = 表名 & "__jet"
            Dim 定義 As New StringBuilder
            Dim 列名 As New StringBuilder
            For Each c As 列情報 In 列
                If 定義.Length > 0 Then 定義.Append(", ") : 列名.Append(", ")
                定義.Append(引用(c.名前)).Append(" ").Append(c.型)
                If c.非NULL Then 定義.Append(" NOT NULL")
                If Not TypeOf c.既定値 Is DBNull AndAlso c.既定値 IsNot Nothing Then 定義.Append(" DEFAULT ").Append(CStr(c.既定値))
                列名.Append(引用(c.名前))
            Next
            Dim キー列 As List(Of 列情報) = 列.FindAll(Function(x) x.キー > 0)
            If キー列.Count > 0 Then
                キー列.Sort(Function(a, b) a.キー.CompareTo(b.キー))
                定義.Append(", PRIMARY KEY (").Append(String.Join(", ", キー列.ConvertAll(Function(x) 引用(x.名前)))).Append(")")
            End If
            Using 処理 As SqliteTransaction = con.BeginTransaction()
                For Each 文 As String In New String() {
                        "CREATE TABLE " & 引用(仮名) & " (" & 定義.ToString() & ")",
                        "INSERT INTO " & 引用(仮名) & " (" & 列名.ToString() & ") SELECT " & 列名.ToString() & " FROM " & 引用(表名),
                        "DROP TABLE " & 引用(表名),
                        "ALTER TABLE " & 引用(仮名) & " RENAME TO " & 引用(表名)}
                    Using cmd As SqliteCommand = con.CreateCommand()
                        cmd.Transaction = 処理
                        cmd.CommandText = 文
                        cmd.ExecuteNonQuery()
                    End Using
                Next
                処理.Commit()
            End Using
        End Sub

        Friend Shared Function 名前外し(ByVal 名 As String) As String
            Dim s As String = 名.Trim()
            If s.Length >= 2 AndAlso ((s(0) = "["c AndAlso s(s.Length - 1) = "]"c) OrElse (s(0) = """"c AndAlso s(s.Length - 1) = """"c)) Then
                Return s.Substring(1, s.Length - 2)
            End If
            Return s
        End Function

        Friend Shared Function 引用(ByVal 名 As String) As String
            Return """" & 名.Replace("""", """""") & """"
        End Function

    End Class

End Namespace

' Counts the rows of the named table that match a figure number and orientation, optionally
' keeping only rows whose PCD exceeds a lower bound, by filling a DataSet from the shared
' connection string and returning the row count as a Byte.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Data.OleDb
Imports JRO
Imports C1.Win.C1TrueDBGrid
Partial Module bas出力
    '機能：指定図形番号の指定向きのデータより穴PCD数を返す
    '返値：穴PCD数
    '引数：strデータテーブル名 - 使用データセット
    '      lng図形番号 - 使用図形番号
    '      bln向き - 使用向き
    '      bln下限径制限 - 使用下限径制限有無
    '      sng下限径 - 使用下限径
    '備考：
    '履歴：05/12/01
    Private Function 穴PCD数(ByVal strテーブル名 As String, _
                       ByVal lng図形番号 As Long, _
                       ByVal bln向き As Boolean, _
                       ByVal bln下限径制限 As Boolean, _
                       ByVal sng下限径 As Single) As Byte


        Dim da As OleDbDataAdapter
        Dim cnn As New OleDbConnection
        Dim ds As New DataSet
        Dim strSQL As String
        Dim dv As New DataView

        '初期設定
        strSQL = "SELECT * FROM " & strテーブル名 & " WHERE 図形番号 = " & lng図形番号 & _
                    " AND 向き = " & bln向き

        '下限径制限が指定のとき
        If bln下限径制限 = True Then
            ' Strict greater-than, so with a bound of 10 a PCD of 10.5 counts but exactly 10 does
            ' not.
            strSQL = strSQL & " AND PCD > " & sng下限径
        End If
        strSQL = strSQL & ";"

        'セットするデータを取得
        cnn.ConnectionString = bas共通変数.gstr接続文字列
        da = New OleDbDataAdapter(strSQL, cnn)
        da.Fill(ds, strテーブル名)
        ' The view has no filter, so its Count equals the filled row count; CByte raises an
        ' overflow above 255.
        dv.Table = ds.Tables(strテーブル名)

        穴PCD数 = CByte(dv.Count)
    End Function

End Module

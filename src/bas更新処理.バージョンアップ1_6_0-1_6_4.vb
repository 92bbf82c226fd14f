' Brings an existing database up to the 1.6.0, 1.6.1 and 1.6.4 schema and data through OleDb, with
' one private step function per version that all share the connection string gstr接続文字列. Each step
' opens its connection only around DDL commands and lets the data adapters open and close it for
' Fill and Update. Rows are changed in DataSet tables through DataViews, and an
' OleDbCommandBuilder bound to the current adapter generates the INSERT or UPDATE statements. Any
' exception closes the connection, shows an error message and ends the application with End, so a
' step that returns always returns True.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb

Partial Module bas更新処理

    ''' <summary>
    ''' Creates TM_バランスウェイト when it is reported absent, then makes sure default rows exist for 作図番号
    ''' 0 and 1 with identical settings. Running it again adds nothing.
    ''' </summary>
    Private Function バージョンアップ1_6_0() As Boolean

        ' TM_バランスウェイト を作成 (1.6.0)

        Dim cn As New OleDbConnection
        Dim da As OleDbDataAdapter
        Dim cb As New OleDbCommandBuilder
        Dim ds As New DataSet
        Dim dv As New DataView
        Dim dr As DataRowView
        Dim Sql As String, アクセス As OleDbCommand

        cn.ConnectionString = gstr接続文字列

        Try
            '接続
            cn.Open()

            ' 作図番号 is the primary key, which is why each default row is inserted only after a
            ' SELECT shows that its key is missing.
            If テーブル存在確認("TM_バランスウェイト") = False Then
                Sql = "CREATE TABLE TM_バランスウェイト ([作図番号] LONG CONSTRAINT MyFieldConstraint PRIMARY KEY, [形状] BIT, [溶接方向] BIT, [ビス止め方向] BIT"
                Sql = Sql & ", [上下基準位置] BYTE, [左右基準位置] BYTE, [基準線使用] BIT, [余分長さ] SINGLE, [文字サイズ] SINGLE, [溶接サイズ] SINGLE"
                Sql = Sql & ", [縦幅] SINGLE, [横幅] SINGLE, [パイプ厚さ] SINGLE, [ビス止め数] BYTE, [皿ビス呼び] BYTE, [皿ビス長さ] SINGLE);"
                アクセス = New OleDbCommand(Sql, cn)
                アクセス.ExecuteNonQuery()
            End If

            ' The DDL needs the open connection, but the adapters below open and close the
            ' connection themselves, so it is closed here.
            cn.Close()

            da = New OleDbDataAdapter("SELECT * FROM TM_バランスウェイト WHERE 作図番号 = 0;", cn)
            da.Fill(ds, "TM_バランスウェイト")
            dv.Table = ds.Tables("TM_バランスウェイト")
            ' An empty view means no row with this key exists, so the defaults are added. An
            ' existing row is left as it is.
            If dv.Count = 0 Then

                dr = dv.AddNew
                dr("作図番号") = 0
                dr("形状") = True
                dr("溶接方向") = True
                dr("ビス止め方向") = False
                dr("上下基準位置") = 0
                dr("左右基準位置") = 0
                dr("基準線使用") = True
                dr("余分長さ") = 5
                dr("文字サイズ") = 6
                dr("溶接サイズ") = 5
                dr("縦幅") = 8
                dr("横幅") = 100
                dr("パイプ厚さ") = 10
                dr("ビス止め数") = 0
                dr("皿ビス呼び") = 5
                dr("皿ビス長さ") = 20
                ' EndEdit commits the new DataRowView into the table, so Update sees it as an
                ' Added row and issues an INSERT.
                dr.EndEdit()

                ' The builder generates the INSERT from this adapter's SELECT, so it must be bound
                ' again each time the adapter is replaced.
                cb.DataAdapter = da
                da.Update(ds, "TM_バランスウェイト")

            End If

            ' The table is cleared so the count below reflects only the 作図番号 = 1 query and not the
            ' row just saved for key 0.
            ds.Clear()
            da = New OleDbDataAdapter("SELECT * FROM TM_バランスウェイト WHERE 作図番号 = 1;", cn)
            da.Fill(ds, "TM_バランスウェイト")
            dv.Table = ds.Tables("TM_バランスウェイト")
            If dv.Count = 0 Then

                dr = dv.AddNew
                dr("作図番号") = 1
                dr("形状") = True
                dr("溶接方向") = True
                dr("ビス止め方向") = False
                dr("上下基準位置") = 0
                dr("左右基準位置") = 0
                dr("基準線使用") = True
                dr("余分長さ") = 5
                dr("文字サイズ") = 6
                dr("溶接サイズ") = 5
                dr("縦幅") = 8
                dr("横幅") = 100
                dr("パイプ厚さ") = 10
                dr("ビス止め数") = 0
                dr("皿ビス呼び") = 5
                dr("皿ビス長さ") = 20
                dr.EndEdit()

                cb.DataAdapter = da
                da.Update(ds, "TM_バランスウェイト")

            End If

        Catch ex As Exception
            ' End stops the whole application after the message, so no caller sees a False result
            ' from these steps.
            If cn IsNot Nothing Then cn.Close()
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Renumbers 枠部品 data. When a part has 番号 0, every part 番号 and every remark's 枠部品番号 are raised
    ''' by one, for example 0,1,2 becomes 1,2,3. Then 順番 is packed to 1..n, first across parts and
    ''' then separately within each part's remarks.
    ''' </summary>
    Private Function バージョンアップ1_6_1() As Boolean

        ' 枠部品.番号 を頭の方へ順に移動する処理 (1.6.1)

        Dim cn As New OleDbConnection
        Dim da As OleDbDataAdapter
        Dim cb As New OleDbCommandBuilder
        Dim ds As New DataSet
        Dim dv As New DataView

        Dim ds2 As New DataSet
        Dim dv2 As New DataView

        Dim i As Integer, j As Integer, k As Integer, c As Integer

        cn.ConnectionString = gstr接続文字列

        Try

            da = New OleDbDataAdapter("SELECT * FROM TM_枠部品 WHERE 番号 = 0;", cn)
            da.Fill(ds, "TM_枠部品")
            dv.Table = ds.Tables("TM_枠部品")

            If dv.Count > 0 Then

                ds.Clear()

                ' Descending order means the highest number is raised first. With 1,0 the 1
                ' becomes 2 before the 0 becomes 1, so no saved value collides with one not yet
                ' moved.
                da = New OleDbDataAdapter("SELECT * FROM TM_枠部品 ORDER BY 番号 DESC;", cn)
                da.Fill(ds, "TM_枠部品")
                dv.Table = ds.Tables("TM_枠部品")

                If dv.Count > 0 Then

                    c = 0

                    For i = 0 To dv.Count - 1

                        dv(i)("番号") += 1

                        c += 1
                        ' Changes are saved every 10 rows. Update accepts the rows it saves, so
                        ' each later call writes only the rows edited after it.
                        If c >= 10 Then
                            cb.DataAdapter = da
                            da.Update(ds, "TM_枠部品")
                            c = 0
                        End If

                    Next i

                    ' The final Update saves the rows left over after the last full batch of 10.
                    ' If none remain, it has nothing to write.
                    If c >= 0 Then
                        cb.DataAdapter = da
                        da.Update(ds, "TM_枠部品")
                    End If

                End If

                ' Every remark's 枠部品番号 gets the same +1 as the parts, so each remark still points
                ' to its renumbered part. The filled rows go into a second table in the same
                ' DataSet.
                da = New OleDbDataAdapter("SELECT * FROM TM_枠部品備考;", cn)
                da.Fill(ds, "TM_枠部品備考")
                dv.Table = ds.Tables("TM_枠部品備考")

                If dv.Count > 0 Then

                    c = 0

                    For i = 0 To dv.Count - 1

                        dv(i)("枠部品番号") += 1

                        c += 1
                        If c >= 10 Then
                            cb.DataAdapter = da
                            da.Update(ds, "TM_枠部品備考")
                            c = 0
                        End If

                    Next i

                    If c >= 0 Then
                        cb.DataAdapter = da
                        da.Update(ds, "TM_枠部品備考")
                    End If

                End If

            End If

            ' Clear empties both tables loaded above before 順番 is reloaded.
            ds.Clear()
            da = New OleDbDataAdapter("SELECT * FROM TM_枠部品 ORDER BY 順番;", cn)
            da.Fill(ds, "TM_枠部品")
            dv.Table = ds.Tables("TM_枠部品")

            If dv.Count > 0 Then

                j = 1

                c = 0

                For i = 0 To dv.Count - 1

                    ' Rows arrive ordered by 順番, so the relative order is kept while gaps are
                    ' closed. For example, 3,7,12 becomes 1,2,3.
                    dv(i)("順番") = j
                    j += 1

                    c += 1
                    If c >= 10 Then
                        cb.DataAdapter = da
                        da.Update(ds, "TM_枠部品")
                        c = 0
                    End If

                Next i

                If c >= 0 Then
                    cb.DataAdapter = da
                    da.Update(ds, "TM_枠部品")
                End If

                ds.Clear()
                da = New OleDbDataAdapter("SELECT 番号 FROM TM_枠部品 ORDER BY 番号;", cn)
                da.Fill(ds, "TM_枠部品")
                dv.Table = ds.Tables("TM_枠部品")

                For i = 0 To dv.Count - 1

                    ds2.Clear()

                    ' OleDb binds ? placeholders by position, so the parameter name added below
                    ' does not affect binding.
                    da = New OleDbDataAdapter("SELECT * FROM TM_枠部品備考 WHERE 枠部品番号 = ? ORDER BY 順番;", cn)
                    da.SelectCommand.Parameters.AddWithValue("@枠部品番号", dv(i)("番号"))
                    da.Fill(ds2, "TM_枠部品備考")
                    dv2.Table = ds2.Tables("TM_枠部品備考")

                    ' Numbering restarts at 1 for each part, so remark 順番 is unique only within
                    ' one 枠部品番号.
                    If dv2.Count > 0 Then

                        j = 1

                        c = 0

                        For k = 0 To dv2.Count - 1

                            dv2(k)("順番") = j
                            j += 1

                            c += 1
                            If c >= 10 Then
                                cb.DataAdapter = da
                                da.Update(ds2, "TM_枠部品備考")
                                c = 0
                            End If

                        Next k

                        If c >= 0 Then
                            cb.DataAdapter = da
                            da.Update(ds2, "TM_枠部品備考")
                        End If

                    End If

                Next i

            End If

        Catch ex As Exception
            If cn IsNot Nothing Then cn.Close()
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Adds the BIT column フォント文字幅計測 to TM_全体オプション when it is reported absent. Then it fills empty
    ''' font names with a default font and sets the new column on every row.
    ''' </summary>
    Private Function バージョンアップ1_6_4() As Boolean

        ' TM_全体オプション.フォント文字幅計測 を追加 (1.6.4)

        Dim cn As New OleDbConnection
        Dim da As OleDbDataAdapter
        Dim cb As New OleDbCommandBuilder
        Dim ds As New DataSet
        Dim dv As New DataView
        Dim i As Integer
        Dim Flag As Boolean
        Dim アクセス As OleDbCommand

        cn.ConnectionString = gstr接続文字列

        Try
            '接続
            cn.Open()

            If フィールド存在確認("TM_全体オプション", "フォント文字幅計測") = False Then
                アクセス = New OleDbCommand("ALTER TABLE [TM_全体オプション] ADD COLUMN [フォント文字幅計測] BIT;", cn)
                アクセス.ExecuteNonQuery()
            End If

            cn.Close()

            da = New OleDbDataAdapter("SELECT * FROM TM_全体オプション;", cn)
            da.Fill(ds, "TM_全体オプション")
            dv.Table = ds.Tables("TM_全体オプション")
            For i = 0 To dv.Count - 1

                Flag = False
                ' When 既存文字スタイル使用 is True, the eight per-element font names are checked. Otherwise
                ' only the single フォント column is checked.
                If dv(i)("既存文字スタイル使用") = True Then
                    If IsDBNull(dv(i)("フォント名_バルーン")) Then dv(i)("フォント名_バルーン") = "ＭＳ Ｐ明朝" : Flag = True
                    If IsDBNull(dv(i)("フォント名_文字")) Then dv(i)("フォント名_文字") = "ＭＳ Ｐ明朝" : Flag = True
                    If IsDBNull(dv(i)("フォント名_引出線")) Then dv(i)("フォント名_引出線") = "ＭＳ Ｐ明朝" : Flag = True
                    If IsDBNull(dv(i)("フォント名_面取り寸法")) Then dv(i)("フォント名_面取り寸法") = "ＭＳ Ｐ明朝" : Flag = True
                    If IsDBNull(dv(i)("フォント名_寸法")) Then dv(i)("フォント名_寸法") = "ＭＳ Ｐ明朝" : Flag = True
                    If IsDBNull(dv(i)("フォント名_仕上記号")) Then dv(i)("フォント名_仕上記号") = "ＭＳ Ｐ明朝" : Flag = True
                    If IsDBNull(dv(i)("フォント名_注記")) Then dv(i)("フォント名_注記") = "ＭＳ Ｐ明朝" : Flag = True
                    If IsDBNull(dv(i)("フォント名_図面枠")) Then dv(i)("フォント名_図面枠") = "ＭＳ Ｐ明朝" : Flag = True
                Else
                    If IsDBNull(dv(i)("フォント")) Then dv(i)("フォント") = "ＭＳ Ｐ明朝" : Flag = True
                End If
                ' The new column becomes True only for rows where at least one empty font name was
                ' filled in here. Every other row gets False.
                dv(i)("フォント文字幅計測") = Flag

            Next i

            ' All rows are saved in a single Update, unlike the batched saves in the 1.6.1 step.
            cb.DataAdapter = da

            da.Update(ds, "TM_全体オプション")

        Catch ex As Exception
            If cn IsNot Nothing Then cn.Close()
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        Return True

    End Function

End Module

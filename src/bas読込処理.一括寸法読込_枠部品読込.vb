' Loads drawing annotation settings from an OLE DB database into module-level global arrays:
' dimension style records, prefix and suffix texts for diameter and length dimensions, and frame
' parts with their remarks. Each routine sets a connection from gstr接続文字列, has a data adapter fill
' a DataSet table, and wraps that table in a DataView. It then copies the rows, in view order,
' into arrays that are ReDim'd to the row count. The adapter's Fill opens and closes the
' connection itself, so no routine opens it explicitly.
Option Strict Off
Option Explicit On

Partial Module bas読込処理

    '一括寸法の読込
    Public Sub 一括寸法読込()

        Dim objDA As System.Data.OleDb.OleDbDataAdapter
        Dim objDR As System.Data.DataRowView

        Dim byt As Byte

        Dim conDB As New System.Data.OleDb.OleDbConnection
        Dim DS As New System.Data.DataSet
        Dim DV As New System.Data.DataView

        conDB.ConnectionString = gstr接続文字列

        ' Only rows with 番号 > 0 are loaded, and they come in 順番 order, so array index i is the
        ' i-th row by 順番, not by 番号.
        objDA = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_一括寸法 " & _
                                                        "WHERE 番号 > 0 " & _
                                                        "ORDER BY 順番;", conDB)
        objDA.Fill(DS, "TM_一括寸法")

        DV.Table = DS.Tables("TM_一括寸法")

        gbyt一括寸法数 = DV.Count
        ' ReDim uses the count as the upper bound, so the array holds count+1 elements and the
        ' last one keeps default values. With zero rows there is still one empty element.
        ReDim gstu一括寸法(gbyt一括寸法数)

        If gbyt一括寸法数 > 0 Then

            ' With zero rows the If skips the loop entirely, so the upper bound of count-1 is
            ' never evaluated as -1.
            For byt = 0 To gbyt一括寸法数 - 1

                ' The view has no filter or sort, so it keeps the query's 順番 order.
                objDR = DV(byt)

                With gstu一括寸法(byt)
                    ' Option Strict Off converts each field implicitly, so a DBNull field raises
                    ' InvalidCastException and stops the load; an empty name is stored as DBNull.
                    .str名称 = IIf(IsDBNull(objDR("名称")), "", objDR("名称"))

                    .sng寸法_文字サイズ = objDR("寸法_文字サイズ")
                    .sng寸法_文字サイズ尺度 = objDR("寸法_文字サイズ尺度")
                    .sng寸法_文字オフセット = objDR("寸法_文字オフセット")
                    ' Byte fields are narrowed implicitly, so a stored value above 255 raises an
                    ' OverflowException.
                    .byt寸法_矢印種類 = objDR("寸法_矢印種類")
                    .sng寸法_矢印サイズ = objDR("寸法_矢印サイズ")
                    .sng寸法_寸法線延長長さ = objDR("寸法_寸法線延長長さ")
                    .sng寸法_起点オフセット = objDR("寸法_起点オフセット")
                    .sng寸法_延長線長さ = objDR("寸法_延長線長さ")

                    .sng引出線_文字サイズ = objDR("引出線_文字サイズ")
                    .sng引出線_文字サイズ尺度 = objDR("引出線_文字サイズ尺度")
                    .sng引出線_文字オフセット = objDR("引出線_文字オフセット")
                    .byt引出線_矢印種類 = objDR("引出線_矢印種類")
                    .sng引出線_矢印サイズ = objDR("引出線_矢印サイズ")

                    .sng面取り寸法_文字サイズ = objDR("面取り寸法_文字サイズ")
                    .sng面取り寸法_文字オフセット = objDR("面取り寸法_文字オフセット")
                    .byt面取り寸法_矢印種類 = objDR("面取り寸法_矢印種類")
                    .sng面取り寸法_矢印サイズ = objDR("面取り寸法_矢印サイズ")

                    .sng仕上_文字サイズ = objDR("仕上_文字サイズ")
                    .sng仕上_文字オフセット = objDR("仕上_文字オフセット")
                    .sng仕上_記号サイズ = objDR("仕上_記号サイズ")

                    .bytバルーン_バルーン形状 = objDR("バルーン_バルーン形状")
                    .sngバルーン_バルーン半径 = objDR("バルーン_バルーン半径")
                    .sngバルーン_文字サイズ = objDR("バルーン_文字サイズ")
                    .bytバルーン_矢印種類 = objDR("バルーン_矢印種類")
                    .sngバルーン_矢印サイズ = objDR("バルーン_矢印サイズ")
                End With
            Next byt
        End If

    End Sub

    '寸法前後文字の読込
    Public Sub 寸法前後文字読込()

        Dim objDA As System.Data.OleDb.OleDbDataAdapter
        Dim byt As Byte

        Dim conDB As New System.Data.OleDb.OleDbConnection
        Dim DS As New System.Data.DataSet
        Dim DV As New System.Data.DataView

        conDB.ConnectionString = gstr接続文字列

        '径寸法前文字
        objDA = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_径寸法前文字 " & _
                                                        "ORDER BY 順番;", conDB)
        ' All four tables go into the same DataSet under distinct names, and the one DataView is
        ' re-pointed at each table in turn.
        objDA.Fill(DS, "TM_径寸法前文字")

        DV.Table = DS.Tables("TM_径寸法前文字")

        gbyt径寸法前文字数 = DV.Count
        ReDim gstr径寸法前文字(gbyt径寸法前文字数)

        If gbyt径寸法前文字数 > 0 Then

            For byt = 0 To gbyt径寸法前文字数 - 1

                ' Concatenating with "" turns a DBNull 文字 into an empty string, so null texts load
                ' without error, unlike the fields in 一括寸法読込.
                gstr径寸法前文字(byt) = DV(byt)("文字") & ""

            Next byt
        End If

        '径寸法後文字
        objDA = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_径寸法後文字 " & _
                                                        "ORDER BY 順番;", conDB)
        objDA.Fill(DS, "TM_径寸法後文字")

        DV.Table = DS.Tables("TM_径寸法後文字")

        gbyt径寸法後文字数 = DV.Count
        ReDim gstr径寸法後文字(gbyt径寸法後文字数)

        If gbyt径寸法後文字数 > 0 Then

            For byt = 0 To gbyt径寸法後文字数 - 1

                gstr径寸法後文字(byt) = DV(byt)("文字") & ""

            Next byt
        End If
        '長さ寸法前文字
        objDA = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_長さ寸法前文字 " & _
                                                        "ORDER BY 順番;", conDB)
        objDA.Fill(DS, "TM_長さ寸法前文字")

        DV.Table = DS.Tables("TM_長さ寸法前文字")

        gbyt長さ寸法前文字数 = DV.Count
        ReDim gstr長さ寸法前文字(gbyt長さ寸法前文字数)

        If gbyt長さ寸法前文字数 > 0 Then

            For byt = 0 To gbyt長さ寸法前文字数 - 1

                gstr長さ寸法前文字(byt) = DV(byt)("文字") & ""

            Next byt
        End If

        '長さ寸法後文字
        objDA = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_長さ寸法後文字 " & _
                                                        "ORDER BY 順番;", conDB)
        objDA.Fill(DS, "TM_長さ寸法後文字")

        DV.Table = DS.Tables("TM_長さ寸法後文字")

        gbyt長さ寸法後文字数 = DV.Count
        ReDim gstr長さ寸法後文字(gbyt長さ寸法後文字数)

        If gbyt長さ寸法後文字数 > 0 Then

            For byt = 0 To gbyt長さ寸法後文字数 - 1

                gstr長さ寸法後文字(byt) = DV(byt)("文字") & ""

            Next byt
        End If

    End Sub

    '枠部品の読込
    Public Sub 枠部品読込()

        Dim objDA1 As System.Data.OleDb.OleDbDataAdapter
        Dim objDA2 As System.Data.OleDb.OleDbDataAdapter
        Dim byt1 As Byte
        Dim byt2 As Byte
        Dim byt拡張領域 As Byte

        Dim conDB As New System.Data.OleDb.OleDbConnection
        Dim DS As New System.Data.DataSet
        Dim DV備考 As System.Data.DataView
        Dim DV As New System.Data.DataView
        DV備考 = New System.Data.DataView

        conDB.ConnectionString = gstr接続文字列

        '枠部品
        objDA1 = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_枠部品 " & _
                                                        "ORDER BY 順番;", conDB)
        ' Part index byt1 follows 順番 order, and gbyt枠部品番号 maps each index back to its 番号.
        objDA1.Fill(DS, "TM_枠部品")

        DV.Table = DS.Tables("TM_枠部品")

        gbyt枠部品数 = DV.Count
        ReDim gstr枠部品名(gbyt枠部品数)
        ReDim gbyt枠部品番号(gbyt枠部品数)
        ReDim gbyt枠部品備考数(gbyt枠部品数)

        '備考
        objDA2 = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_枠部品備考;", conDB)
        objDA2.Fill(DS, "TM_枠部品備考")

        DV備考.Table = DS.Tables("TM_枠部品備考")

        ' Tracks the largest number of remarks on any single part; this sets the second dimension
        ' of gstr枠部品備考.
        byt拡張領域 = 0

        If gbyt枠部品数 > 0 Then

            For byt1 = 0 To gbyt枠部品数 - 1

                ' A DBNull 品名 here, or a DBNull 備考 at the later assignment, raises an
                ' InvalidCastException.
                gstr枠部品名(byt1) = DV(byt1)("品名")
                gbyt枠部品番号(byt1) = DV(byt1)("番号")
                ' The filter text is built from the numeric 番号, for example "枠部品番号 = 5", so only
                ' that part's remarks remain in the view.
                DV備考.RowFilter = "枠部品番号 = " & DV(byt1)("番号")
                gbyt枠部品備考数(byt1) = DV備考.Count

                If byt拡張領域 < DV備考.Count Then
                    byt拡張領域 = DV備考.Count
                End If

            Next byt1
        End If

        ' For example, if part 0 has 2 remarks and part 1 has 3, the bound is 3. Part 1's remarks
        ' then go to (1,0) through (1,2). If no part has any remarks, the bound is 0.
        ReDim gstr枠部品備考(gbyt枠部品数, byt拡張領域)

        If gbyt枠部品数 > 0 Then

            For byt1 = 0 To gbyt枠部品数 - 1

                DV備考.RowFilter = "枠部品番号 = " & DV(byt1)("番号")
                ' Sorting is applied only in this second pass, because the first pass just counts
                ' rows and order does not matter there.
                DV備考.Sort = "順番"

                If DV備考.Count > 0 Then

                    For byt2 = 0 To DV備考.Count - 1

                        gstr枠部品備考(byt1, byt2) = DV備考(byt2)("備考")

                    Next byt2
                End If
            Next byt1
        End If

    End Sub

End Module

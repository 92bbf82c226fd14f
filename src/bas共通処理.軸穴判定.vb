' Checks whether a ring of holes on a pitch circle collides with a stepped shaft's segment
' diameters, corner treatments, 先端穴 and 中繰り. It also copies four reference points between globals
' and the TM_基準点 table in both directions, and loads the installed font names into global arrays.
' 軸穴判定 reads one TM_軸 row for the figure, then walks the rows of TP_軸径 or TP_軸径右 in 番号 order from
' one end of the shaft toward the other. 基準点書込 and 基準点読込 share the same single-row query, and both
' end the process when any error occurs.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module bas共通処理

    ''' <summary>
    ''' Returns True only when every check passes. On a geometry conflict it returns False and puts
    ''' a message fragment in strエラー. On a table problem it shows a message box instead and leaves
    ''' strエラー unchanged. bln向き chooses which end of the shaft the walk starts from.
    ''' </summary>
    Public Function 軸穴判定(ByVal lng図形番号 As Long, ByVal stu軸チェック用 As bas共通変数.軸チェック用, _
                    ByVal lng軸径番号 As Long, ByVal sngPCD As Single, ByVal bln向き As Boolean, _
                    ByVal sng穴径 As Single, ByVal bln貫通 As Boolean, ByVal sng穴長さ As Single, ByVal str穴名 As String, _
                    ByRef strエラー As String) As Boolean

        Dim cn As New OleDb.OleDbConnection
        Dim adp As OleDb.OleDbDataAdapter
        Dim adp_bar As OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim rec_bar As DataRowView
        Dim lng行 As Long
        Dim bln軸の向き As Boolean
        Dim bln先端穴使用 As Boolean
        Dim sng先端穴半径 As Single
        Dim sng先端穴長さ As Single
        Dim byt先端穴先角処理 As Byte
        Dim sng先端穴先角の大きさ As Single
        Dim byt先端穴奥角処理 As Byte
        Dim sng先端穴奥角の大きさ As Single
        Dim bln中繰り使用 As Boolean
        Dim sng中繰り半径 As Single
        Dim sng中繰り長さ As Single
        Dim byt中繰り先角処理 As Byte
        Dim sng中繰り先角の大きさ As Single
        Dim byt中繰り奥角処理 As Byte
        Dim sng中繰り奥角の大きさ As Single
        Dim stu軸データ前 As bas出力.軸データ
        Dim stu軸データ後 As bas出力.軸データ
        Dim sng軸の長さ As Single
        Dim dbl前中心点からの傾き As Double
        Dim sng前軸相対Y As Single
        Dim sng後軸相対Y As Single
        Dim tblName As String
        Dim sng穴半径 As Single
        Dim sng穴半径外 As Single
        Dim sng穴半径内 As Single
        Dim sng先端穴外半径外 As Single
        Dim sng残り長さ As Single
        Dim sng指定長さ As Single
        Dim sng中繰り全長判定穴長さ As Single
        Dim dv_bar As New DataView
        Dim dv軸径 As New DataView

        ' Despite its name, sng穴半径 is the pitch circle radius and not the hole's own radius: a PCD
        ' of 100 gives 50.
        sng穴半径 = sngPCD * 0.5

        'ボードの軸テーブルから必要レコードを抜き出す。
        cn.ConnectionString = 作図ツール.bas共通変数.gstr接続文字列

        ' Only the first matching row is used. Fill opens and closes the connection itself.
        adp_bar = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸 WHERE 図形番号 = " & lng図形番号 & ";", cn)
        adp_bar.Fill(ds, "TM_軸")
        dv_bar.Table = ds.Tables("TM_軸")

        ' No row for this figure number means nothing can be checked, so the function gives up
        ' with False.
        If dv_bar.Count = 0 Then
            Result = MsgBox("軸テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            軸穴判定 = False
            Exit Function
        Else
            rec_bar = dv_bar.Item(0)
        End If

        bln軸の向き = rec_bar.Item("軸の向き")

        bln先端穴使用 = rec_bar.Item("先端穴使用")
        ' The diameters are halved to radii here so they can be compared directly with the pitch
        ' radius values below.
        sng先端穴半径 = rec_bar.Item("先端穴径") * 0.5
        sng先端穴長さ = rec_bar.Item("先端穴長さ")
        byt先端穴先角処理 = rec_bar.Item("先端穴先角処理")
        sng先端穴先角の大きさ = rec_bar.Item("先端穴先角の大きさ")
        byt先端穴奥角処理 = rec_bar.Item("先端穴奥角処理")
        sng先端穴奥角の大きさ = rec_bar.Item("先端穴奥角の大きさ")

        bln中繰り使用 = rec_bar.Item("中繰り使用")
        sng中繰り半径 = rec_bar.Item("中繰り径") * 0.5
        sng中繰り長さ = rec_bar.Item("中繰り長さ")
        byt中繰り先角処理 = rec_bar.Item("中繰り先角処理")
        sng中繰り先角の大きさ = rec_bar.Item("中繰り先角の大きさ")
        byt中繰り奥角処理 = rec_bar.Item("中繰り奥角処理")
        sng中繰り奥角の大きさ = rec_bar.Item("中繰り奥角の大きさ")

        ' A size of zero forces the corner treatment to none, whatever kind is stored, so later
        ' corner checks skip it.
        If sng先端穴先角の大きさ = 0 Then byt先端穴先角処理 = gcon角処理_無し
        If sng先端穴奥角の大きさ = 0 Then byt先端穴奥角処理 = gcon角処理_無し
        If sng中繰り先角の大きさ = 0 Then byt中繰り先角処理 = gcon角処理_無し
        If sng中繰り奥角の大きさ = 0 Then byt中繰り奥角処理 = gcon角処理_無し

        '軸全長との干渉チェック
        If bln中繰り使用 Then
            If sng中繰り長さ > stu軸チェック用.sng全長 Then sng中繰り長さ = stu軸チェック用.sng全長
            If bln先端穴使用 Then
                ' 中繰り takes priority over 先端穴. It is clamped to the full length first, and 先端穴
                ' gets only what remains. With 全長 100, 中繰り 70 and 先端穴 40, 先端穴 becomes 30.
                If sng先端穴長さ + sng中繰り長さ > stu軸チェック用.sng全長 Then sng先端穴長さ = stu軸チェック用.sng全長 - sng中繰り長さ
            End If
        ElseIf bln先端穴使用 Then
            If sng先端穴長さ > stu軸チェック用.sng全長 Then sng先端穴長さ = stu軸チェック用.sng全長
        End If


        '穴・軸干渉テスト用軸データセット
        '前
        軸穴判定 = False
        ' sng軸の長さ accumulates segment lengths from the starting end. sng中繰り全長判定穴長さ accumulates
        ' only the segments the hole has entered, and it is compared with the hole depth.
        sng軸の長さ = 0
        sng中繰り全長判定穴長さ = 0
        ' sng穴半径外 is the farthest a hole reaches from the axis and sng穴半径内 the
        ' nearest. With PCD 100 and hole 10 they are 55 and 45, around a pitch radius of 50.
        sng穴半径外 = sng穴半径 + (sng穴径 * 0.5)
        sng穴半径内 = sng穴半径 - (sng穴径 * 0.5)
        ' Left and right shafts keep their segment tables separately, and both have the same
        ' columns.
        If stu軸チェック用.bln左軸 Then
            tblName = "TP_軸径"
        Else
            tblName = "TP_軸径右"
        End If
        'ボードの軸テーブルから必要レコードを抜き出す。
        adp = New OleDb.OleDbDataAdapter("SELECT * FROM " & tblName, cn)
        adp.Fill(ds, tblName)
        dv軸径.Table = ds.Tables(tblName)
        ' Sorting by 番号 makes the row index follow the segment order, and both walks below depend
        ' on this.
        dv軸径.Sort = "番号"
        If dv軸径.Count = 0 Then
            Result = MsgBox("軸テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            軸穴判定 = False
            Exit Function
        End If
        If bln向き = False Then
            lng行 = 0
            ' Segment 1 has no segment before it. The only test is whether the band from 穴半径内 to
            ' 穴半径外 straddles the 先端穴 radius: a band of 45 to 55 fails against 50 and passes
            ' against 40.
            If lng軸径番号 = 1 Then
                If bln先端穴使用 Then
                    If sng穴半径外 >= sng先端穴半径 And sng穴半径内 <= sng先端穴半径 Then
                        strエラー = "の" & str穴名 & "が先端穴にかかっています"
                        Exit Function
                    End If
                End If
            Else
                ' Sums the lengths of the rows ahead of the one numbered lng軸径番号 - 1, and stops
                ' with lng行 on that row.
                For lng行 = 0 To dv軸径.Count - 1
                    If dv軸径.Item(lng行).Item("番号") = lng軸径番号 - 1 Then Exit For
                    sng軸の長さ = sng軸の長さ + dv軸径.Item(lng行).Item("長さ")
                Next
                ' If no row matched, the loop leaves lng行 equal to Count.
                If lng行 > dv軸径.Count - 1 Then
                    Result = MsgBox("軸テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
                    軸穴判定 = False
                    Exit Function
                End If
                ' The row found is the 前 segment just ahead of the hole's segment. Adding its
                ' length makes sng軸の長さ reach the start of the hole's segment.
                rec_bar = dv軸径.Item(lng行)
                stu軸データ前.lng番号 = rec_bar.Item("番号")
                stu軸データ前.sng先端側径 = rec_bar.Item("先端側径")
                stu軸データ前.sng根元側径 = rec_bar.Item("根元側径")
                stu軸データ前.byt先端角処理 = rec_bar.Item("先端角処理")
                stu軸データ前.byt根元角処理 = rec_bar.Item("根元角処理")
                stu軸データ前.sng先端角の大きさ = rec_bar.Item("先端角の大きさ")
                stu軸データ前.sng根元角の大きさ = rec_bar.Item("根元角の大きさ")
                stu軸データ前.sng長さ = rec_bar.Item("長さ")
                sng軸の長さ = sng軸の長さ + stu軸データ前.sng長さ
                sng前軸相対Y = dv軸径.Item(lng行).Item("根元外相対Y")
                ' Moves to the hole's own segment, whose 先端側径 the step check below reads.
                lng行 = lng行 + 1
                ' The hole needs a step up: the 前 root must be smaller than the next tip. After
                ' that come the checks on pitch radius, inner edge and, when a root corner
                ' treatment exists, inner edge widened by 根元外相対Y.
                If stu軸データ前.sng根元側径 >= dv軸径.Item(lng行).Item("先端側径") Then
                    strエラー = "を配置する場所がありません"
                    Exit Function
                ElseIf sng穴半径 <= stu軸データ前.sng根元側径 Then
                    strエラー = "のPCDを前軸の根元側径より大きくして下さい"
                    Exit Function
                ElseIf sng穴半径内 <= stu軸データ前.sng根元側径 Then
                    strエラー = "の" & str穴名 & "が前軸の根元側径にかかっています"
                    Exit Function
                ElseIf stu軸データ前.byt根元角処理 > 0 AndAlso sng穴半径内 <= stu軸データ前.sng根元側径 + sng前軸相対Y Then
                    strエラー = "の" & str穴名 & "が前軸の根元側角処理にかかっています"
                    Exit Function
                End If
            End If
            ' Visits the hole's segment and those beyond it until the hole's depth is used up or
            ' the table ends.
            Do Until lng行 > dv軸径.Count - 1
                rec_bar = dv軸径.Item(lng行)
                stu軸データ後.lng番号 = rec_bar.Item("番号")
                stu軸データ後.sng先端側径 = rec_bar.Item("先端側径")
                stu軸データ後.sng根元側径 = rec_bar.Item("根元側径")
                stu軸データ後.byt先端角処理 = rec_bar.Item("先端角処理")
                stu軸データ後.byt根元角処理 = rec_bar.Item("根元角処理")
                stu軸データ後.sng先端角の大きさ = rec_bar.Item("先端角の大きさ")
                stu軸データ後.sng根元角の大きさ = rec_bar.Item("根元角の大きさ")
                stu軸データ後.sng長さ = rec_bar.Item("長さ")
                sng後軸相対Y = rec_bar.Item("先端外相対Y")
                sng前軸相対Y = rec_bar.Item("根元外相対Y")
                ' Computed before this segment's length is added, so it holds the depth still left
                ' on entering the segment. A depth of 25 after walking 10 gives 15.
                sng指定長さ = sng穴長さ - sng中繰り全長判定穴長さ
                sng軸の長さ = sng軸の長さ + stu軸データ後.sng長さ
                sng中繰り全長判定穴長さ = sng中繰り全長判定穴長さ + stu軸データ後.sng長さ
                lng行 = lng行 + 1
                ' The tip side is checked in order: first the pitch radius, then the outer edge,
                ' then the outer edge against the tip corner offset.
                If sng穴半径 >= stu軸データ後.sng先端側径 Then
                    strエラー = "のPCDを" & stu軸データ後.lng番号 & "番軸の先端側径より小さくして下さい"
                    Exit Function
                ElseIf sng穴半径外 >= stu軸データ後.sng先端側径 Then
                    strエラー = "の" & str穴名 & "が" & stu軸データ後.lng番号 & "番軸の先端側径にかかっています"
                    Exit Function
                ElseIf stu軸データ後.byt先端角処理 > 0 AndAlso sng穴半径外 >= stu軸データ後.sng先端側径 + sng後軸相対Y Then
                    strエラー = "の" & str穴名 & "が" & stu軸データ後.lng番号 & "番軸の先端側の角処理にかかっています"
                    Exit Function
                ElseIf bln中繰り使用 AndAlso sng穴半径内 <= sng中繰り半径 Then
                    If stu軸チェック用.sng全長 - sng中繰り長さ < sng軸の長さ Then
                        sng残り長さ = sng軸の長さ - (stu軸チェック用.sng全長 - sng中繰り長さ)
                        ' A through hole fails on any radial overlap. A blind hole fails if 中繰り
                        ' began before this segment, or if the remaining depth reaches it. With a
                        ' segment length of 20, 残り 10 and 指定 12, 12 exceeds 10 and the check
                        ' fails.
                        If bln貫通 Then
                            If sng穴半径外 >= sng中繰り半径 Then
                                strエラー = "の" & str穴名 & "が中繰り径にかかっています"
                                Exit Function
                            End If
                        ElseIf sng残り長さ > stu軸データ後.sng長さ Or sng指定長さ > stu軸データ後.sng長さ - sng残り長さ Then
                            'エラーメッセージ出して中止
                            If sng穴半径 <= sng中繰り半径 Then
                                strエラー = "のPCDを中繰りより大きくして下さい"
                                Exit Function
                            Else
                                strエラー = "の" & str穴名 & "が中繰りにかかっています"
                                Exit Function
                            End If
                        End If
                    End If
                End If
                ' The hole runs through this whole segment (it is a through hole, or its depth is
                ' at least the length walked), so the root side must clear too.
                If bln貫通 Or sng穴長さ >= sng中繰り全長判定穴長さ Then
                    If sng穴半径 >= stu軸データ後.sng根元側径 Then
                        strエラー = "のPCDを" & stu軸データ後.lng番号 & "番軸の根元側径より小さくして下さい"
                        Exit Function
                    ElseIf sng穴半径外 >= stu軸データ後.sng根元側径 Then
                        strエラー = "の" & str穴名 & "が" & stu軸データ後.lng番号 & "番軸の根元側径にかかっています"
                        Exit Function
                    ElseIf lng行 > dv軸径.Count - 1 Then
                        If (Not bln貫通) And sng穴長さ > sng中繰り全長判定穴長さ Then
                            strエラー = "の" & str穴名 & "の深さを" & sng中繰り全長判定穴長さ & "より小さくして下さい"
                            Exit Function
                        End If
                    ElseIf bln貫通 Then
                        ' A through hole stops once its inner edge clears the next segment's tip.
                        ' Otherwise it continues into that segment.
                        If sng穴半径内 >= dv軸径.Item(lng行).Item("先端側径") Then Exit Do
                    ElseIf sng穴長さ = sng中繰り全長判定穴長さ Then
                        Exit Do
                    End If
                Else
                    ' The hole ends inside this segment, and only a narrowing segment can catch
                    ' it. The diameter at depth 指定長さ is interpolated linearly: tip 60, root 40,
                    ' length 20 gives a slope of -1, so depth 5 gives 55, and an outer edge of 55
                    ' fails.
                    If stu軸データ後.sng先端側径 > stu軸データ後.sng根元側径 Then
                        dbl前中心点からの傾き = (stu軸データ後.sng根元側径 - stu軸データ後.sng先端側径) / stu軸データ後.sng長さ
                        sng先端穴外半径外 = sng指定長さ * dbl前中心点からの傾き + stu軸データ後.sng先端側径
                        If sng穴半径外 >= sng先端穴外半径外 Then
                            'エラーメッセージ出して中止
                            strエラー = "の" & str穴名 & "が" & stu軸データ後.lng番号 & "番軸の外径にかかっています"
                            Exit Function
                        End If
                    End If
                    ' Leaves after the segment where the hole ends.
                    Exit Do
                End If
            Loop
        Else


            '前後入れ替え
            lng行 = dv軸径.Count - 1
            ' The reverse walk starts at the last row. If the hole sits on that row, the only test
            ' is whether the band straddles the 中繰り radius.
            If lng軸径番号 = dv軸径.Item(lng行).Item("番号") Then
                If bln中繰り使用 Then
                    If sng穴半径外 >= sng中繰り半径 And sng穴半径内 <= sng中繰り半径 Then
                        strエラー = "の" & str穴名 & "が中繰りにかかっています"
                        Exit Function
                    End If
                End If
            Else
                ' Walks backward, summing lengths from this end until the row numbered lng軸径番号 +
                ' 1, so sng軸の長さ is measured from the opposite end.
                For lng行 = dv軸径.Count - 1 To 0 Step -1
                    If dv軸径.Item(lng行).Item("番号") = lng軸径番号 + 1 Then Exit For
                    sng軸の長さ = sng軸の長さ + dv軸径.Item(lng行).Item("長さ")
                Next
                ' If no row matched, the loop leaves lng行 at -1.
                If lng行 < 0 Then
                    Result = MsgBox("軸テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
                    軸穴判定 = False
                    Exit Function
                End If
                rec_bar = dv軸径.Item(lng行)
                stu軸データ前.lng番号 = rec_bar.Item("番号")
                stu軸データ前.sng先端側径 = rec_bar.Item("先端側径")
                stu軸データ前.sng根元側径 = rec_bar.Item("根元側径")
                stu軸データ前.byt先端角処理 = rec_bar.Item("先端角処理")
                stu軸データ前.byt根元角処理 = rec_bar.Item("根元角処理")
                stu軸データ前.sng先端角の大きさ = rec_bar.Item("先端角の大きさ")
                stu軸データ前.sng根元角の大きさ = rec_bar.Item("根元角の大きさ")
                stu軸データ前.sng長さ = rec_bar.Item("長さ")
                sng軸の長さ = sng軸の長さ + stu軸データ前.sng長さ
                ' Here the 前 segment is the higher-numbered neighbour, and its tip side faces the
                ' hole's segment. For that reason the tip values and 先端外相対Y are used.
                sng前軸相対Y = rec_bar.Item("先端外相対Y")
                lng行 = lng行 - 1
                ' The mirrored step test needs the next row's root to be larger than the 前 tip.
                If stu軸データ前.sng先端側径 >= dv軸径.Item(lng行).Item("根元側径") Then
                    strエラー = "を配置する場所がありません"
                    Exit Function
                ElseIf sng穴半径 <= stu軸データ前.sng先端側径 Then
                    strエラー = "のPCDを前軸の先端側径より大きくして下さい"
                    Exit Function
                ElseIf sng穴半径内 <= stu軸データ前.sng先端側径 Then
                    strエラー = "の" & str穴名 & "が前軸の先端側径にかかっています"
                    Exit Function
                ElseIf stu軸データ前.byt先端角処理 > 0 AndAlso sng穴半径内 <= stu軸データ前.sng先端側径 + sng前軸相対Y Then
                    strエラー = "の" & str穴名 & "が前軸の先端側角処理にかかっています"
                    Exit Function
                End If
            End If
            ' Mirrors the forward loop. The root side is checked first, 先端穴 replaces 中繰り, and the
            ' tip side is checked when the hole passes through.
            Do Until lng行 < 0
                rec_bar = dv軸径.Item(lng行)
                stu軸データ後.lng番号 = rec_bar.Item("番号")
                stu軸データ後.sng先端側径 = rec_bar.Item("先端側径")
                stu軸データ後.sng根元側径 = rec_bar.Item("根元側径")
                stu軸データ後.byt先端角処理 = rec_bar.Item("先端角処理")
                stu軸データ後.byt根元角処理 = rec_bar.Item("根元角処理")
                stu軸データ後.sng先端角の大きさ = rec_bar.Item("先端角の大きさ")
                stu軸データ後.sng根元角の大きさ = rec_bar.Item("根元角の大きさ")
                stu軸データ後.sng長さ = rec_bar.Item("長さ")
                sng後軸相対Y = rec_bar.Item("先端外相対Y")
                sng前軸相対Y = rec_bar.Item("根元外相対Y")
                sng指定長さ = sng穴長さ - sng中繰り全長判定穴長さ
                sng軸の長さ = sng軸の長さ + stu軸データ後.sng長さ
                sng中繰り全長判定穴長さ = sng中繰り全長判定穴長さ + stu軸データ後.sng長さ
                lng行 = lng行 - 1
                If sng穴半径 >= stu軸データ後.sng根元側径 Then
                    strエラー = "のPCDを" & stu軸データ後.lng番号 & "番軸の根元側径より小さくして下さい"
                    Exit Function
                ElseIf sng穴半径外 >= stu軸データ後.sng根元側径 Then
                    strエラー = "の" & str穴名 & "が" & stu軸データ後.lng番号 & "番軸の根元側径にかかっています"
                    Exit Function
                ElseIf stu軸データ後.byt根元角処理 > 0 AndAlso sng穴半径外 >= stu軸データ後.sng根元側径 + sng前軸相対Y Then
                    strエラー = "の" & str穴名 & "が" & stu軸データ後.lng番号 & "番軸の根元側の角処理にかかっています"
                    Exit Function
                ElseIf bln先端穴使用 AndAlso sng穴半径内 <= sng先端穴半径 Then
                    ' 先端穴 starts at 全長 - 先端穴長さ as measured from this end. 残り長さ follows the same
                    ' arithmetic as the forward case.
                    If stu軸チェック用.sng全長 - sng先端穴長さ < sng軸の長さ Then
                        sng残り長さ = sng軸の長さ - (stu軸チェック用.sng全長 - sng先端穴長さ)
                        If bln貫通 Then
                            If sng穴半径外 >= sng先端穴半径 Then
                                strエラー = "の" & str穴名 & "が先端穴径にかかっています"
                                Exit Function
                            End If
                        ElseIf sng残り長さ > stu軸データ後.sng長さ Or sng指定長さ > stu軸データ後.sng長さ - sng残り長さ Then
                            'エラーメッセージ出して中止
                            If sng穴半径 <= sng先端穴半径 Then
                                strエラー = "のPCDを先端穴径より大きくして下さい"
                                Exit Function
                            Else
                                strエラー = "の" & str穴名 & "が先端穴径にかかっています"
                                Exit Function
                            End If
                        End If
                    End If
                End If
                If bln貫通 Or sng穴長さ >= sng中繰り全長判定穴長さ Then
                    If sng穴半径 >= stu軸データ後.sng先端側径 Then
                        strエラー = "のPCDを" & stu軸データ後.lng番号 & "番軸の先端側径より小さくして下さい"
                        Exit Function
                    ElseIf sng穴半径外 >= stu軸データ後.sng先端側径 Then
                        strエラー = "の" & str穴名 & "が" & stu軸データ後.lng番号 & "番軸の先端側径にかかっています"
                        Exit Function
                    ElseIf lng行 < 0 Then
                        If (Not bln貫通) And sng穴長さ > sng中繰り全長判定穴長さ Then
                            strエラー = "の" & str穴名 & "の深さを" & sng中繰り全長判定穴長さ & "より小さくして下さい"
                            Exit Function
                        End If
                    ElseIf bln貫通 Then
                        ' A through hole stops once its inner edge clears the next row's root.
                        If sng穴半径内 >= dv軸径.Item(lng行).Item("根元側径") Then Exit Do
                    ElseIf sng穴長さ = sng中繰り全長判定穴長さ Then
                        Exit Do
                    End If
                Else
                    ' In this direction a segment narrows when its root is wider than its tip, so
                    ' the interpolation starts from the root.
                    If stu軸データ後.sng先端側径 < stu軸データ後.sng根元側径 Then
                        dbl前中心点からの傾き = (stu軸データ後.sng先端側径 - stu軸データ後.sng根元側径) / stu軸データ後.sng長さ
                        sng先端穴外半径外 = sng指定長さ * dbl前中心点からの傾き + stu軸データ後.sng根元側径
                        If sng穴半径外 >= sng先端穴外半径外 Then
                            'エラーメッセージ出して中止
                            strエラー = "の" & str穴名 & "が" & stu軸データ後.lng番号 & "番軸の外径にかかっています"
                            Exit Function
                        End If
                    End If
                    Exit Do
                End If
            Loop
        End If

        軸穴判定 = True


    End Function

    ''' <summary>
    ''' Loads the row with 番号 1, overwrites its eight coordinate columns from the globals, and
    ''' writes the row back.
    ''' </summary>
    Public Sub 基準点書込()

        Dim cn As New OleDb.OleDbConnection
        Dim da As OleDb.OleDbDataAdapter
        Dim rec_bar As DataRowView
        Dim ds As New DataSet
        Dim dv_bar As New DataView
        Dim cb As New OleDb.OleDbCommandBuilder


        Try

            cn.ConnectionString = 作図ツール.bas共通変数.gstr接続文字列

            da = New OleDb.OleDbDataAdapter("SELECT * FROM TM_基準点 WHERE 番号 = 1;", cn)
            da.Fill(ds, "TM_基準点")

            dv_bar.Table = ds.Tables("TM_基準点")
            ' Item(0) throws if the row is missing, and the Catch below handles it.
            rec_bar = dv_bar.Item(0)
            rec_bar.Item("基準点1X") = 作図ツール.bas共通変数.gsng基準点1X
            rec_bar.Item("基準点1Y") = 作図ツール.bas共通変数.gsng基準点1Y
            rec_bar.Item("基準点2X") = 作図ツール.bas共通変数.gsng基準点2X
            rec_bar.Item("基準点2Y") = 作図ツール.bas共通変数.gsng基準点2Y
            rec_bar.Item("基準点3X") = 作図ツール.bas共通変数.gsng基準点3X
            rec_bar.Item("基準点3Y") = 作図ツール.bas共通変数.gsng基準点3Y
            rec_bar.Item("基準点4X") = 作図ツール.bas共通変数.gsng基準点4X
            rec_bar.Item("基準点4Y") = 作図ツール.bas共通変数.gsng基準点4Y
            ' EndEdit commits the pending edits so that Update sees the row as modified.
            rec_bar.EndEdit()

            ' The command builder derives the UPDATE from the SELECT, which needs a primary key or
            ' unique column in TM_基準点.
            cb.DataAdapter = da
            da.Update(ds, "TM_基準点")

        Catch myError As Exception
            ' End stops the whole application right after the message.
            Result = MsgBox(myError.Message, MsgBoxStyle.Critical, "異常終了")
            End

        End Try

    End Sub

    ''' <summary>
    ''' Does the reverse of 基準点書込: it copies the same eight columns of row 1 into the globals.
    ''' </summary>
    Public Sub 基準点読込()

        Dim cn As New OleDb.OleDbConnection
        Dim da As OleDb.OleDbDataAdapter
        Dim rec_bar As DataRowView
        Dim ds As New DataSet
        Dim dv_bar As New DataView


        Try

            cn.ConnectionString = 作図ツール.bas共通変数.gstr接続文字列

            da = New OleDb.OleDbDataAdapter("SELECT * FROM TM_基準点 WHERE 番号 = 1;", cn)
            da.Fill(ds, "TM_基準点")

            dv_bar.Table = ds.Tables("TM_基準点")
            ' With Option Strict Off, each column value is converted implicitly. A DBNull or a
            ' missing row throws and ends in the Catch.
            rec_bar = dv_bar.Item(0)
            作図ツール.bas共通変数.gsng基準点1X = rec_bar.Item("基準点1X")
            作図ツール.bas共通変数.gsng基準点1Y = rec_bar.Item("基準点1Y")
            作図ツール.bas共通変数.gsng基準点2X = rec_bar.Item("基準点2X")
            作図ツール.bas共通変数.gsng基準点2Y = rec_bar.Item("基準点2Y")
            作図ツール.bas共通変数.gsng基準点3X = rec_bar.Item("基準点3X")
            作図ツール.bas共通変数.gsng基準点3Y = rec_bar.Item("基準点3Y")
            作図ツール.bas共通変数.gsng基準点4X = rec_bar.Item("基準点4X")
            作図ツール.bas共通変数.gsng基準点4Y = rec_bar.Item("基準点4Y")

        Catch myError As Exception
            Result = MsgBox(myError.Message, MsgBoxStyle.Critical, "異常終了")
            End

        End Try

    End Sub



    ''' <summary>
    ''' Makes two passes over the same font family array: the first counts the families with a
    ''' Regular style, and the second stores their names.
    ''' </summary>
    Public Sub フォント取得()

        Dim ifc As New System.Drawing.Text.InstalledFontCollection
        Dim ifcArray() As FontFamily
        Dim ff As FontFamily
        Dim lngフォント数 As Long

        ifcArray = ifc.Families
        lngフォント数 = 0
        For Each ff In ifcArray
            If ff.IsStyleAvailable(FontStyle.Regular) Then lngフォント数 = lngフォント数 + 1
        Next
        gintフォント数 = lngフォント数
        ' ReDim takes an upper bound, so the array has count + 1 slots and the last stays Nothing.
        ReDim gstrフォント名(gintフォント数)
        lngフォント数 = 0
        ' The filter matches the first pass, so indices 0 to count - 1 are filled in collection
        ' order.
        For Each ff In ifcArray
            If ff.IsStyleAvailable(FontStyle.Regular) Then
                gstrフォント名(lngフォント数) = ff.Name
                lngフォント数 = lngフォント数 + 1
            End If
        Next

    End Sub


End Module

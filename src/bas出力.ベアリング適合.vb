' Checks whether a chosen bearing fits a flange bore or a shaft step, and whether a shaft's
' shortening line falls cleanly inside one shaft step. Each function builds an OleDb adapter from
' gstr接続文字列, fills a local DataSet with the rows for the figure number, and compares diameters to
' find the seat the bearing rests on. The bearing width is then checked against that seat's
' length, or against its snap ring groove. Results come back through ByRef outputs: contact flag,
' limit position, fixed-position flag and play distance. A failed check shows a message box and
' returns False.
Option Strict Off
Option Explicit On
Partial Module bas出力
#Region "ベアリングフランジ適合"
    '---------------------------------------------------------------------------------------
    ' プロシージャ : ベアリングフランジ適合
    ' 作成日時     : 9/16/2008 - 6:47 PM
    ' 機能         : ベアリング選定対象のフランジに適合するか判定する。
    ' 返り値       : 真の場合、適合している、偽の場合適合していない。
    '---------------------------------------------------------------------------------------
    '
    Public Function ベアリングフランジ適合(ByVal lng図形番号 As Long, ByVal stuフランジチェック As 作図ツール.bas共通変数.フランジチェック用, ByVal sngベアリング外径 As Single, ByVal sngベアリング幅 As Single, ByRef bln当たり有り As Boolean, ByRef sng限度位置 As Single, ByRef bln位置固定 As Boolean, ByRef sng遊び距離 As Single, ByVal strエラーMSG As String) As Boolean
        Dim cmdデータアダプタ As OleDb.OleDbDataAdapter
        Dim cnn As New OleDb.OleDbConnection
        Dim cmb As New OleDb.OleDbCommandBuilder
        Dim ds As New DataSet
        Dim dvデータ As New DataView
        Dim drw As DataRowView
        Dim sng外径 As Single
        Dim sng内径 As Single
        Dim sng全長 As Single
        Dim bln鍔 As Boolean
        Dim sng鍔径 As Single
        Dim sng鍔長さ As Single
        Dim bln二段内径 As Boolean
        Dim sng二段目内径 As Single
        Dim sng一段目長さ As Single
        Dim bln中繰り As Boolean
        Dim sng中繰り径 As Single
        Dim sng中繰り長さ As Single
        Dim stuスナップ As 作図ツール.bas共通変数.スナップ渡し
        Dim sngスナップ段幅 As Single
        Dim sng基準値 As Single
        Dim sngスナップ深さ As Single
        Dim sngスナップ内径 As Single
        Dim sngスナップ外径 As Single
        Dim sngスナップ厚さ As Single
        Dim sng番号上端 As Single
        Dim sng番号上段 As Single
        Dim sng番号下段 As Single
        Dim sng番号下端 As Single

        ' The adapter is given a closed connection, so Fill opens it and closes it again itself;
        ' nothing here opens or disposes the connection.
        cnn.ConnectionString = gstr接続文字列
        'フランジテーブルからデータを取得
        cmdデータアダプタ = New OleDb.OleDbDataAdapter("SELECT * FROM TM_フランジ WHERE 図形番号 = " & lng図形番号 & ";", cnn)
        cmdデータアダプタ.Fill(ds, "TM_フランジ")
        dvデータ.Table = ds.Tables("TM_フランジ")
        ' With no flange row for this figure number, the function returns before any ByRef output
        ' is written, so the caller keeps whatever values it passed in.
        If dvデータ.Count = 0 Then
            Result = MsgBox("フランジテーブルに異常があります", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "異常終了")
            Return False
        End If
        'フランジ形状データ取得
        drw = dvデータ.Item(0)
        sng外径 = drw.Item("外径")
        sng内径 = drw.Item("内径")
        sng全長 = drw.Item("全長")
        bln鍔 = drw.Item("鍔使用")
        sng鍔径 = drw.Item("鍔径")
        sng鍔長さ = drw.Item("鍔長さ")
        bln二段内径 = drw.Item("二段内径使用")
        sng二段目内径 = drw.Item("二段目内径")
        sng一段目長さ = drw.Item("一段目長さ")
        bln中繰り = drw.Item("中繰り使用")
        sng中繰り径 = drw.Item("中繰り径")
        sng中繰り長さ = drw.Item("中繰り長さ")
        stuスナップ.byt基準位置 = drw.Item("スナップ基準位置")
        stuスナップ.sng距離 = drw.Item("スナップ距離")
        ' The snap reference position picks the reference diameter given to the hole snap lookup.
        ' 0 pairs the bevel width with the first inner diameter, 1 pairs the width to the
        ' counterbore with the second inner diameter, and any other value pairs the full length
        ' with the counterbore diameter.
        Select Case stuスナップ.byt基準位置
            Case 0  '開先
                sngスナップ段幅 = stuフランジチェック.sng開先幅
                sng基準値 = sng内径
            Case 1  '中繰り（2段目内径）
                sngスナップ段幅 = stuフランジチェック.sng中繰りまでの幅
                sng基準値 = sng二段目内径
            Case Else   '全長
                sngスナップ段幅 = sng全長
                sng基準値 = sng中繰り径
        End Select
        ' Of the values named in this call, only sngスナップ深さ is read later in this function.
        bas共通処理.穴用スナップ検索(sng基準値, sngスナップ内径, sngスナップ外径, sngスナップ厚さ, sng番号上端, sng番号上段, sng番号下段, sng番号下端, sngスナップ深さ)
        ' These flags are cleared here, but sng限度位置 and sng遊び距離 are written only on the branch
        ' that is taken, so an error return can leave them partly set.
        bln当たり有り = False
        bln位置固定 = False
        ' The seat is chosen by exact Single equality with the bearing outer diameter, tried in
        ' order: first bore, then second bore, then counterbore. The first match wins. For
        ' example, with an inner diameter of 52 and a bearing outer diameter of 52, the first
        ' branch is taken even if the second bore is also 52.
        If sng内径 = sngベアリング外径 Then '最初の段が外輪当り
            sng限度位置 = stuフランジチェック.sng開先幅
            ' Contact is flagged when the next step inward is smaller than the seat bore. The
            ' second bore is checked in preference to the counterbore.
            If bln二段内径 Then '2段目がある時ここに来る
                If sng二段目内径 < sng内径 Then
                    bln当たり有り = True
                End If
            ElseIf bln中繰り Then
                If sng中繰り径 < sng内径 Then
                    bln当たり有り = True
                End If
            End If
            ' When the snap groove is referenced to this same step, the usable width is groove
            ' distance minus groove depth. For example, distance 20 and depth 1.5 give 18.5. A
            ' width of 18.5 fixes the position with play 0, a width of 17 leaves play 1.5, and a
            ' width of 19 is rejected.
            If stuスナップ.byt基準位置 = 0 Then
                If sngベアリング幅 > stuスナップ.sng距離 - sngスナップ深さ Then
                    '通し長さエラー
                    Result = MsgBox(strエラーMSG & "フランジのスナップリング溝のベアリング幅を超えています", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "ロール")
                    Return False
                ElseIf sngベアリング幅 = stuスナップ.sng距離 - sngスナップ深さ Then
                    bln位置固定 = True
                End If
                sng遊び距離 = stuスナップ.sng距離 - sngスナップ深さ - sngベアリング幅
            Else
                ' Without a groove on this step, the bevel width is the whole usable length.
                If sngベアリング幅 > stuフランジチェック.sng開先幅 Then
                    '通し長さエラー
                    Result = MsgBox(strエラーMSG & "フランジの開先幅を超えています", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "ロール")
                    Return False
                End If
                sng遊び距離 = stuフランジチェック.sng開先幅 - sngベアリング幅
            End If
        ElseIf bln二段内径 And sng二段目内径 = sngベアリング外径 Then  '2段目がある時は　型5を除く
            sng限度位置 = stuフランジチェック.sng中繰りまでの幅
            If bln中繰り Then
                If sng中繰り径 < sng二段目内径 Then
                    bln当たり有り = True
                End If
            End If
            ' The groove rule applies only when the snap reference position is 1, the second-bore
            ' step.
            If stuスナップ.byt基準位置 = 1 Then
                If sngベアリング幅 > stuスナップ.sng距離 - sngスナップ深さ Then
                    '通し長さエラー
                    Result = MsgBox(strエラーMSG & "フランジのスナップリング溝のベアリング幅を超えています", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "ロール")
                    Return False
                ElseIf sngベアリング幅 = stuスナップ.sng距離 - sngスナップ深さ Then
                    bln位置固定 = True
                End If
                sng遊び距離 = stuスナップ.sng距離 - sngスナップ深さ - sngベアリング幅
            Else
                ' The second bore's usable length is the width to the counterbore minus the first
                ' step length. For example, 40 − 15 = 25 allows a bearing up to 25 wide, leaving
                ' play 25 minus its width.
                If sngベアリング幅 > stuフランジチェック.sng中繰りまでの幅 - sng一段目長さ Then
                    '通し長さエラー
                    Result = MsgBox(strエラーMSG & "フランジの２段目内径幅を超えています", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "ロール")
                    Return False
                End If
                sng遊び距離 = stuフランジチェック.sng中繰りまでの幅 - sng一段目長さ - sngベアリング幅
            End If
        ElseIf bln中繰り And sng中繰り径 = sngベアリング外径 Then  '中繰りがある時ここに来る
            ' The counterbore seat reaches to the flange's full length, so that length becomes the
            ' limit position.
            sng限度位置 = sng全長
            ' The groove rule here uses position 2, whereas the Select Case above treats every
            ' value other than 0 and 1 as the full-length case.
            If stuスナップ.byt基準位置 = 2 Then
                If sngベアリング幅 > stuスナップ.sng距離 - sngスナップ深さ Then
                    '通し長さエラー
                    Result = MsgBox(strエラーMSG & "フランジのスナップリング溝のベアリング幅を超えています", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "ロール")
                    Return False
                ElseIf sngベアリング幅 = stuスナップ.sng距離 - sngスナップ深さ Then
                    bln位置固定 = True
                End If
                sng遊び距離 = stuスナップ.sng距離 - sngスナップ深さ - sngベアリング幅
            Else
                If sngベアリング幅 > sng中繰り長さ Then
                    '通し長さエラー
                    Result = MsgBox(strエラーMSG & "フランジの中繰り長さを超えています", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "ロール")
                    Return False
                End If
                sng遊び距離 = sng中繰り長さ - sngベアリング幅
            End If
        Else
            Result = MsgBox(strエラーMSG & "フランジに適合しません", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "ロール")
            Return False
        End If
        Return True
    End Function
#End Region

#Region "ベアリングシャフト適合"
    '---------------------------------------------------------------------------------------
    ' プロシージャ : ベアリングシャフト適合
    ' 作成日時     : 9/16/2008 - 6:46 PM
    ' 機能         : ベアリング選定対象のシャフトに適合するか判定する。
    ' 返り値       : 真の場合、適合している、偽の場合適合していない。
    '---------------------------------------------------------------------------------------
    '
    Public Function ベアリングシャフト適合(ByVal lng図形番号 As Long, ByVal bln対象方向 As Boolean, ByVal sngベアリング内径 As Single, ByVal sngベアリング幅 As Single, ByRef bln当たり有り As Boolean, ByRef sng限度位置 As Single, ByRef bln位置固定 As Boolean, ByRef sng遊び距離 As Single, ByVal strエラーMSG As String) As Boolean
        Dim cmdデータアダプタ As OleDb.OleDbDataAdapter
        Dim cnn As New OleDb.OleDbConnection
        Dim cmb As New OleDb.OleDbCommandBuilder
        Dim ds As New DataSet
        Dim dvデータ As New DataView
        Dim i As Long
        Dim cmdデータアダプタ0 As OleDb.OleDbDataAdapter
        Dim dvスナップ As New DataView
        Dim stuAddAxis As 作図ツール.bas出力.軸データ
        Dim bln穴対象 As Boolean
        Dim stuスナップ As 作図ツール.bas共通変数.スナップ渡し
        Dim sng全長 As Single
        Dim sngスナップ深さ As Single
        Dim sngスナップ内径 As Single
        Dim sngスナップ外径 As Single
        Dim sngスナップ厚さ As Single
        Dim sng番号上端 As Single
        Dim sng番号上段 As Single
        Dim sng番号下段 As Single
        Dim sng番号下端 As Single

        cnn.ConnectionString = gstr接続文字列

        'テーブルからデータを取得
        cmdデータアダプタ = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸径 WHERE 図形番号 = " & lng図形番号 & ";", cnn)
        cmdデータアダプタ.Fill(ds, "TM_軸径")
        dvデータ.Table = ds.Tables("TM_軸径")
        ' The sort decides which end the step walk starts from: ascending 番号 when bln対象方向 is True,
        ' descending otherwise.
        If bln対象方向 Then   '片持ち右軸 '右軸考慮
            dvデータ.Sort = "番号"
        Else
            dvデータ.Sort = "番号 DESC"
        End If
        sng全長 = 0
        bln当たり有り = False
        ' Every step walked before the seat must be no larger than the bearing bore. The walk
        ' stops at the first straight step whose diameter equals the bore, and sng全長 holds the
        ' summed lengths of the steps before it.
        For i = 0 To dvデータ.Count - 1
            stuAddAxis.lng番号 = dvデータ(i).Item("番号")
            stuAddAxis.sng先端側径 = dvデータ(i).Item("先端側径")
            stuAddAxis.sng根元側径 = dvデータ(i).Item("根元側径")
            stuAddAxis.sng長さ = dvデータ(i).Item("長さ")

            ' A single step larger than the bore on either end rejects the whole shaft, even if a
            ' matching seat lies further along.
            If stuAddAxis.sng先端側径 > sngベアリング内径 Or _
                stuAddAxis.sng根元側径 > sngベアリング内径 Then  'シャフトに適合しない
                Result = MsgBox(strエラーMSG & "シャフトに適合しません", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "ロール")
                Return False
            End If
            If stuAddAxis.sng先端側径 = stuAddAxis.sng根元側径 And _
               stuAddAxis.sng先端側径 = sngベアリング内径 Then '同径
                ' The loop variable is advanced to look at the following step. When the seat is
                ' the last step, the loop exits with no contact flagged.
                i = i + 1
                If i > dvデータ.Count - 1 Then Exit For
                ' VB's And binds tighter than Or, so this reads (ascending And next step's 先端側径
                ' above this 根元側径) Or (descending And next step's 根元側径 above this 先端側径). Either
                ' one sets the contact flag.
                If bln対象方向 And dvデータ(i).Item("先端側径") > stuAddAxis.sng根元側径 _
                    Or Not bln対象方向 And dvデータ(i).Item("根元側径") > stuAddAxis.sng先端側径 Then
                    bln当たり有り = True
                End If
                Exit For
            End If
            ' Only steps before the seat are added, because the seat case always leaves the loop
            ' first.
            sng全長 = sng全長 + stuAddAxis.sng長さ
        Next
        '軸スナップからデータを取得
        bln穴対象 = False
        cmdデータアダプタ0 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸スナップ WHERE 図形番号 = " & lng図形番号 & " ORDER BY 番号;", cnn)
        cmdデータアダプタ0.Fill(ds, "TM_軸スナップ")
        dvスナップ.Table = ds.Tables("TM_軸スナップ")
        If dvスナップ.Count > 0 Then
            For i = 0 To dvスナップ.Count - 1
                stuスナップ.byt基準位置 = dvスナップ(i).Item("基準位置")
                stuスナップ.sng距離 = dvスナップ(i).Item("距離")
                If stuスナップ.byt基準位置 = stuAddAxis.lng番号 Then
                    '軸スナップ検索（スナップ提示に使用。実位置は上書き、実行）
                    bas共通処理.軸用スナップ検索(stuAddAxis.sng先端側径, sngスナップ外径, sngスナップ内径, sngスナップ厚さ, sng番号上端, sng番号上段, sng番号下段, sng番号下端, sngスナップ深さ)
                    bln穴対象 = True
                    Exit For
                End If
            Next
        End If
        ' The limit position is the far end of the seat. For example, earlier steps of 30 and 25
        ' with a seat of 40 give 55 + 40 = 95.
        sng限度位置 = sng全長 + stuAddAxis.sng長さ
        bln位置固定 = False
        ' This is the same width rule as the flange groove: the groove distance minus its depth
        ' must be at least the bearing width, and exact equality fixes the position.
        If bln穴対象 Then
            If sngベアリング幅 > stuスナップ.sng距離 - sngスナップ深さ Then
                '通し長さエラー
                Result = MsgBox(strエラーMSG & "シャフトのスナップリング溝のベアリング幅を超えています", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "ロール")
                Return False
            ElseIf sngベアリング幅 = stuスナップ.sng距離 - sngスナップ深さ Then
                bln位置固定 = True
            End If
            sng遊び距離 = stuスナップ.sng距離 - sngスナップ深さ - sngベアリング幅
        Else
            ' Without a matching groove, the seat step's own length bounds the bearing width.
            If sngベアリング幅 > stuAddAxis.sng長さ Then
                '通し長さエラー
                Result = MsgBox(strエラーMSG & "シャフトの軸幅を超えています", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "ロール")
                Return False
            End If
            sng遊び距離 = stuAddAxis.sng長さ - sngベアリング幅
        End If
        Return True
    End Function
#End Region

#Region "シャフト短縮チェック"
    ''' <summary>
    ''' Reports False when the shortening line would cut across a step boundary or a step's corner
    ''' treatment, or when the user cancels the walk.
    ''' </summary>
    Public Function シャフト短縮チェック(ByVal lng図形番号 As Long, ByVal stu軸チェック As 作図ツール.bas共通変数.軸チェック用) As Boolean
        Dim cmdデータアダプタ As OleDb.OleDbDataAdapter
        Dim cnn As New OleDb.OleDbConnection
        Dim cmb As New OleDb.OleDbCommandBuilder
        Dim ds As New DataSet
        Dim dvデータ As New DataView
        Dim i As Long
        Dim cmdデータアダプタ0 As OleDb.OleDbDataAdapter
        Dim dvデータ0 As New DataView
        Dim stuAddAxis As 作図ツール.bas出力.追加軸データ
        Dim drw As DataRowView
        Dim bln先端穴使用 As Boolean
        Dim sng先端穴径 As Single
        Dim sng先端穴長さ As Single
        Dim byt先端穴先角処理 As Byte
        Dim sng先端穴先角の大きさ As Single
        Dim byt先端穴奥角処理 As Byte
        Dim sng先端穴奥角処理 As Single
        Dim bln中繰り使用 As Boolean
        Dim sng中繰り径 As Single
        Dim sng中繰り長さ As Single
        Dim byt中繰り先角処理 As Byte
        Dim sng中繰り先角の大きさ As Single
        Dim byt中繰り奥角処理 As Byte
        Dim sng中繰り奥角処理 As Single
        Dim sng全長 As Single

        cnn.ConnectionString = gstr接続文字列
        cmdデータアダプタ = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸 WHERE 図形番号 = " & lng図形番号 & ";", cnn)
        cmdデータアダプタ.Fill(ds, "TM_軸")
        dvデータ.Table = ds.Tables("TM_軸")
        ' A missing shaft row is reported as a critical error rather than a fit failure.
        If dvデータ.Count = 0 Then
            Result = MsgBox("軸テーブルに異常があります", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "異常終了")
            Return False
        Else
            drw = dvデータ.Item(0)
            bln先端穴使用 = drw.Item("先端穴使用")
            sng先端穴径 = drw.Item("先端穴径")
            sng先端穴長さ = drw.Item("先端穴長さ")
            byt先端穴先角処理 = drw.Item("先端穴先角処理")
            sng先端穴先角の大きさ = drw.Item("先端穴先角の大きさ")
            byt先端穴奥角処理 = drw.Item("先端穴奥角処理")
            sng先端穴奥角処理 = drw.Item("先端穴奥角の大きさ")
            bln中繰り使用 = drw.Item("中繰り使用")
            sng中繰り径 = drw.Item("中繰り径")
            sng中繰り長さ = drw.Item("中繰り長さ")
            byt中繰り先角処理 = drw.Item("中繰り先角処理")
            sng中繰り先角の大きさ = drw.Item("中繰り先角の大きさ")
            byt中繰り奥角処理 = drw.Item("中繰り奥角処理")
            sng中繰り奥角処理 = drw.Item("中繰り奥角の大きさ")
            ' The hole lengths are clamped to the overall length, counterbore first, with the tip
            ' hole getting what remains. For example, overall 100, counterbore 70 and tip hole 40
            ' clamp the hole to 30.
            If bln中繰り使用 = True Then
                If sng中繰り長さ > stu軸チェック.sng全長 Then
                    sng中繰り長さ = stu軸チェック.sng全長
                End If
                If bln先端穴使用 = True Then
                    If sng先端穴長さ + sng中繰り長さ > stu軸チェック.sng全長 Then
                        sng先端穴長さ = stu軸チェック.sng全長 - sng中繰り長さ
                    End If
                End If
            Else
                If bln先端穴使用 = True Then
                    If sng先端穴長さ > stu軸チェック.sng全長 Then
                        sng先端穴長さ = stu軸チェック.sng全長
                    End If
                End If
            End If
            '異常設定値補正
            If sng先端穴先角の大きさ = 0 Then byt先端穴先角処理 = 0
            If sng先端穴奥角処理 = 0 Then byt先端穴奥角処理 = 0
            If sng中繰り先角の大きさ = 0 Then byt中繰り先角処理 = 0
            If sng中繰り奥角処理 = 0 Then byt中繰り奥角処理 = 0
        End If
        ' Every TP_軸径 row is read, with no figure-number filter, in 番号 order.
        cmdデータアダプタ0 = New OleDb.OleDbDataAdapter("SELECT * FROM TP_軸径 ORDER BY 番号;", cnn)
        cmdデータアダプタ0.Fill(ds, "TP_軸径")
        dvデータ0.Table = ds.Tables("TP_軸径")
        sng全長 = 0
        For i = 0 To dvデータ0.Count - 1
            drw = dvデータ0.Item(i)
            stuAddAxis.lng番号 = drw.Item("番号")
            stuAddAxis.sng先端側径 = drw.Item("先端側径")
            stuAddAxis.sng根元側径 = drw.Item("根元側径")
            stuAddAxis.sng長さ = drw.Item("長さ")
            stuAddAxis.byt先端角処理 = drw.Item("先端角処理")
            stuAddAxis.sng先端角の大きさ = drw.Item("先端角の大きさ")
            stuAddAxis.byt根元角処理 = drw.Item("根元角処理")
            stuAddAxis.sng根元角の大きさ = drw.Item("根元角の大きさ")
            stuAddAxis.byt先端円弧向き = drw.Item("先端円弧向き")
            stuAddAxis.sng先端外相対X = drw.Item("先端外相対X")
            stuAddAxis.sng先端外相対Y = drw.Item("先端外相対Y")
            stuAddAxis.sng先端内相対X = drw.Item("先端内相対X")
            stuAddAxis.sng先端内相対Y = drw.Item("先端内相対Y")
            stuAddAxis.sng先端中心相対X = drw.Item("先端中心相対X")
            stuAddAxis.sng先端中心相対Y = drw.Item("先端中心相対Y")
            stuAddAxis.bln先端侵食 = drw.Item("先端侵食")
            stuAddAxis.byt根元円弧向き = drw.Item("根元円弧向き")
            stuAddAxis.sng根元外相対X = drw.Item("根元外相対X")
            stuAddAxis.sng根元外相対Y = drw.Item("根元外相対Y")
            stuAddAxis.sng根元内相対X = drw.Item("根元内相対X")
            stuAddAxis.sng根元内相対Y = drw.Item("根元内相対Y")
            stuAddAxis.sng根元中心相対X = drw.Item("根元中心相対X")
            stuAddAxis.sng根元中心相対Y = drw.Item("根元中心相対Y")
            stuAddAxis.bln根元侵食 = drw.Item("根元侵食")
            ' Step lengths are added while the step still ends before the shortening start. The
            ' step that reaches the start stops the loop, leaving sng全長 at that step's start
            ' position. For example, with steps 50, 30, 40 and a start of 70, the walk stops on
            ' step 2, which begins at 50.
            If sng全長 + stuAddAxis.sng長さ < stu軸チェック.sng短縮表示開始 Then
                sng全長 = sng全長 + stuAddAxis.sng長さ
            Else
                Exit For
            End If
            ' The UI is yielded to between rows, and pending input is pumped only when
            ' GetInputState reports some. When the global cancel flag is set, False is returned
            ' without a message.
            SleepWait(0)
            If GetInputState() <> 0 Then
                Application.DoEvents()
            End If
            If gblnキャンセル Then
                Return False
            End If
        Next
        ' The end is tested first, then the tip corner, then the root corner. For example, a step
        ' starting at 50 with length 30 and an end of 85 fails the first test because 80 < 85.
        ' With an end of 75, a start of 70, a tip inner X of 5 and a root inner X of −3, the
        ' checks give 55 > 70 false and 77 < 75 false, so the function returns True.
        If sng全長 + stuAddAxis.sng長さ < stu軸チェック.sng短縮表示終了 Then
            Result = MsgBox("短縮線がシャフトの" & stuAddAxis.lng番号 & "番軸と" & stuAddAxis.lng番号 + 1 & "番軸の間にかかっています", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, stu軸チェック.strエラー場所)
            Return False
        ElseIf sng全長 + stuAddAxis.sng先端内相対X > stu軸チェック.sng短縮表示開始 Then
            Result = MsgBox("短縮線がシャフトの" & stuAddAxis.lng番号 & "番軸の先端側角処理にかかっています", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, stu軸チェック.strエラー場所)
            Return False
        ElseIf sng全長 + stuAddAxis.sng長さ + stuAddAxis.sng根元内相対X < stu軸チェック.sng短縮表示終了 Then
            Result = MsgBox("短縮線がシャフトの" & stuAddAxis.lng番号 & "番軸の根元側角処理にかかっています", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, stu軸チェック.strエラー場所)
            Return False
        End If
        Return True
    End Function
#End Region

End Module

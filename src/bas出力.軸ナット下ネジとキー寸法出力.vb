' Reads the shaft segments of one figure number, then its nut threads, keyways and D-cuts, and
' sends drafting command strings (_DIMLINEAR, _LEADER, -MTEXT) to the window LthWnd through MSG送信.
' For each feature row it sums segment lengths in 番号 order to find where the feature's segment
' starts along the axis. It takes dimension heights from that segment's diameter and its
' neighbours' diameters, then draws a linear dimension and a leader callout. Text style and
' dimension settings are sent again before each dimension and each leader. The function returns
' False at the first settings call that fails, otherwise True.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic

Partial Module bas出力
    '機能      :軸ナット下ネジとキー寸法出力
    '返り値    :True-成功,False-失敗
    '履歴      :01/10/22  作成
    '          :01/11/28  キー溝関数の空白文字挿入アルゴリズム改訂
    '          :02/01/04  Ｄカットの出力を追加
    '          :02/01/10  寸法開始縦余分・幅による基準高さ変化を追加
    Private Function 軸ナット下ネジとキー寸法出力(ByVal LthWnd As Long, ByVal lng図形番号 As Long, ByVal stu寸法 As 寸法, ByVal stu引出線 As 寸法, ByVal bln軸の向き As Boolean, ByVal sng基準X As Single, ByVal sng基準Y As Single, ByVal bln寸法径方向 As Boolean, ByVal sng寸法位置Y As Single, ByVal sng寸法開始縦余分 As Single, ByVal sng寸法開始横余分 As Single) As Boolean
        ' The connection is never opened here; OleDbDataAdapter.Fill opens a closed connection for
        ' the call and closes it again afterwards.
        Dim cnDB As New OleDbConnection
        Dim da As OleDbDataAdapter, daAs As OleDbDataAdapter
        Dim i As Integer, j As Integer, idx As Integer
        Dim lngDimUpDwn As Integer, dimUpDwn As Integer
        Dim bln描画 As Boolean
        Dim rw As DataRowView
        ' One DataSet holds all four tables, each under its own table name, so earlier fills stay
        ' available.
        Dim ds As New DataSet
        Dim sng深さ As Single, sng基準高さ As Single, sng幅 As Single, sng寸法線高さ As Single, sng引出線高さ As Single
        Dim sng全体長さ As Single, sng寸法線長さ As Single, sng引出線長さ As Single, sng中心高 As Single
        Dim sng差 As Single, sng厚さ As Single, sngピッチ As Single, sng高さ As Single, sng半径 As Single
        Dim sng寸法文字幅 As Single, sng名称文字幅 As Single, sng空白幅 As Single, sng終点高さ As Single
        Dim sngキー深さ As Single, sng手前高さ As Single, sng引出線終点 As Single, sng位置 As Single, sng始点高さ As Single
        Dim strコマンド As String, str位置 As String, str文字 As String, str文字列 As String, str寸法文字 As String, str仮 As String
        Dim dtv1 As DataView, dtv2 As DataView

        ' dtv1 stays on TM_軸径 for the whole function, while dtv2 is pointed at each feature table
        ' in turn.
        dtv1 = New DataView
        dtv2 = New DataView

        ' Sends "<>" to DIMPOST so the dimension text is the measured value alone, with no prefix
        ' or suffix left over from earlier output.
        strコマンド = "_DIMPOST" & vbCr & "<>" & vbCr
        Call MSG送信(LthWnd, strコマンド)

        'マイナス指示の時は全てのX寸法（主に方向を表す）にマイナスをかける
        If bln軸の向き = True Then
            ' lngDimUpDwn is the sign of every axial offset, so a reversed shaft accumulates
            ' segment lengths toward negative X.
            lngDimUpDwn = -1
        Else
            lngDimUpDwn = 1
        End If
        If bln寸法径方向 = True Then
            ' idx is the sign of every radial offset from sng基準Y: +1 puts dimension points above
            ' the centre line and -1 puts them below.
            idx = 1
        Else
            idx = -1
        End If

        'データベースに接続
        cnDB.ConnectionString = gstr接続文字列
        ' Segments are read in 番号 order so that running sums of 長さ give each segment's start
        ' position.
        daAs = New OleDbDataAdapter("SELECT * FROM TM_軸径 WHERE 図形番号 = " & lng図形番号 & " ORDER BY 番号;", cnDB)
        daAs.Fill(ds, "TM_軸径")
        dtv1.Table = ds.Tables("TM_軸径")

        '▼ナット下ネジ
        da = New OleDbDataAdapter("SELECT * FROM TM_軸ナット下ネジ WHERE 図形番号 = " & lng図形番号 & " ORDER BY 番号;", cnDB)
        da.Fill(ds, "TM_軸ナット下ネジ")
        dtv2.Table = ds.Tables("TM_軸ナット下ネジ")

        For i = 0 To dtv2.Count - 1
            rw = dtv2(i)
            ' Linear dimensions use text style 4 with the stu寸法 settings, and leaders below switch
            ' to style 2 with stu引出線.
            bln描画 = 文字スタイル設定(LthWnd, 4)
            If bln描画 = False Then
                Return False
            End If
            '設定
            bln描画 = 設定出力_寸法(LthWnd, stu寸法, 0)
            If bln描画 = False Then
                Return False
            End If

            ' Example: with lengths 30, 20, 40 and a thread on the third segment, the loop stops
            ' at j = 2 with sng中心高 = sng基準X + 50 (or - 50 on a reversed shaft).
            sng中心高 = sng基準X
            For j = 0 To dtv1.Count - 1
                If dtv1(j).Item("番号") = rw.Item("軸径番号") Then Exit For
                sng中心高 = sng中心高 + (lngDimUpDwn * dtv1(j).Item("長さ"))
            Next

            '軸径行より，長さ，各高価を計算する
            Dim rw1 As DataRowView = dtv1(j)
            ' The dimension starts at the segment's radius, and the branch below may raise it to a
            ' wider neighbouring shoulder so the extension line begins on the outer edge.
            sng半径 = rw1.Item("先端側径") * 0.5
            sng寸法線高さ = sng半径

            ' When 基準方向 is True the measurement runs from the segment's start and is compared with
            ' the previous segment's root side. Otherwise the start moves to the segment's far
            ' end, the direction flips, and the next segment's tip side is compared.
            If rw.Item("基準方向") = True Then
                'Y座標を+として計算

                dimUpDwn = lngDimUpDwn
                '先端側径ン中心
                If j > 0 Then
                    'ひとつ前の軸の根元側径と比べて広い方を採用する
                    If sng寸法線高さ < dtv1(j - 1).Item("根元側径") * 0.5 Then
                        sng寸法線高さ = dtv1(j - 1).Item("根元側径") * 0.5
                    End If
                End If
            Else
                'Y座標を‐として計算

                dimUpDwn = lngDimUpDwn * -1

                '先端側径ン中心
                sng中心高 = sng中心高 + (lngDimUpDwn * rw1.Item("長さ"))

                If j < dtv1.Count - 1 Then
                    If sng寸法線高さ < dtv1(j + 1).Item("先端側径") * 0.5 Then
                        sng寸法線高さ = dtv1(j + 1).Item("先端側径") * 0.5
                    End If
                End If
            End If

            'ナット下ネジ長さ（数値トレラント除く⇒きざみ未改良）
            Select Case rw1.Item("先端側径")
                Case 10 To 20
                    sng差 = 0.5
                Case 25 To 50
                    sng差 = 0.8
                Case 55 To 150
                    sng差 = 1
                Case Else
                    sng差 = 1.5
            End Select
            '寸法線高さ
            sng高さ = (rw1.Item("先端側径") * 0.5) - sng差

            'L座標
            sng深さ = sng中心高 + dimUpDwn * rw.Item("ネジ長さ")

            '基準高さ
            sng基準高さ = sng基準Y + idx * sng寸法線高さ
            ' The dimension runs from the shoulder height at the segment start to the reduced
            ' thread height at the thread's end, both measured from sng基準Y in the idx direction.
            sng終点高さ = sng基準Y + idx * sng高さ

            ' Points are written with at most four decimals; "H" makes the dimension horizontal,
            ' and the last point places its line at height sng寸法位置Y.
            strコマンド = "_DIMLINEAR" & vbCr & sng中心高.ToString("0.####") & "," & sng基準高さ.ToString("0.####") & vbCr & sng深さ.ToString("0.####") & "," & sng終点高さ.ToString("0.####") & vbCr & "H" & vbCr & sng深さ.ToString("0.####") & "," & sng寸法位置Y.ToString("0.####") & vbCr
            Call MSG送信(LthWnd, strコマンド)

            'ネジ用指示線出力
            '文字スタイル設定
            bln描画 = 文字スタイル設定(LthWnd, 2)
            If bln描画 = False Then
                Return False
            End If
            '設定
            bln描画 = 設定出力_寸法(LthWnd, stu引出線, 1)
            If bln描画 = False Then
                Return False
            End If

            'コマンド発行
            sng引出線長さ = sng中心高 + dimUpDwn * (rw.Item("ネジ長さ") * 0.5)
            ' The leader sits at the midpoint of the thread length and leans outward by half the
            ' horizontal margin in the thread's direction.
            sng引出線終点 = sng引出線長さ + dimUpDwn * (sng寸法開始横余分 * 0.5)
            ' The leader ends one vertical margin beyond the segment surface, and its arrow point
            ' (sng基準高さ below) sits on the radius.
            sng引出線高さ = sng基準Y + idx * (sng半径 + sng寸法開始縦余分)

            sngピッチ = rw.Item("ピッチ")

            sng基準高さ = sng基準Y + idx * sng半径

            ' The empty Enter after the two points ends point entry, and the next message supplies
            ' the annotation text.
            strコマンド = "_LEADER" & vbCr & sng引出線長さ.ToString("0.####") & "," & sng基準高さ.ToString("0.####") & vbCr & sng引出線終点.ToString("0.####") & "," & sng引出線高さ.ToString("0.####") & vbCr & vbCr
            Call MSG送信(LthWnd, strコマンド)

            sng幅 = rw1.Item("先端側径")
            ' Example: 先端側径 20 and ピッチ 1.5 give "M20×P1.5", and the two Enters finish the
            ' annotation.
            strコマンド = "M" & sng幅.ToString("0.####") & "×P" & sngピッチ.ToString("0.####") & vbCr & vbCr
            Call MSG送信(LthWnd, strコマンド)

            'キー出力があったらば
            If rw.Item("ワッシャ下キー使用") = True Then

                ' The key callout goes to the opposite side of the centre line (minus idx), and
                ' its arrow point is half the key width from the axis.
                sng厚さ = rw.Item("キー幅") * 0.5
                sng引出線高さ = sng基準Y - idx * (sng半径 + sng寸法開始縦余分)
                Dim frmD As frmダミー
                frmD = New frmダミー
                frmD.Show()

                ' 文字幅計算 is called while a frmダミー instance is shown, and the form is closed once
                ' measuring ends.
                sng寸法文字幅 = 文字幅計算(2, stu寸法.sng文字サイズ, CStr(rw.Item("キー幅")) & "×" & CStr(rw.Item("キー深さ")))
                sng名称文字幅 = 文字幅計算(2, stu寸法.sng文字サイズ, "菊座溝")
                str文字 = ""

                ' When the name "菊座溝" is wider than the "幅×深さ" text, spaces are added until the
                ' padded width reaches it. Each pass measures as many underscores as there are
                ' spaces. The loop runs at least once, so str文字 is never empty at the Substring.
                If sng名称文字幅 > sng寸法文字幅 Then
                    sng空白幅 = 0
                    Do Until sng寸法文字幅 + sng空白幅 >= sng名称文字幅
                        str仮 = str文字 & "_"
                        str文字 = str文字 + " "
                        sng空白幅 = 文字幅計算(2, stu寸法.sng文字サイズ, str仮)
                    Loop
                    ' The last space is replaced by "\~", an MTEXT non-breaking space, so the
                    ' padding keeps its width at the end of the text.
                    str文字 = str文字.Substring(0, str文字.Length - 1) & "\~"
                End If

                frmD.Close()

                sng基準高さ = sng基準Y - idx * sng厚さ
                strコマンド = "_LEADER" & vbCr & sng引出線長さ.ToString("0.####") & "," & sng基準高さ.ToString("0.####") & vbCr & sng引出線終点.ToString("0.####") & "," & sng引出線高さ.ToString("0.####") & vbCr & vbCr
                Call MSG送信(LthWnd, strコマンド)
                sng幅 = rw.Item("キー幅")
                sngキー深さ = rw.Item("キー深さ")
                ' The key text goes on the leader so that it lines up with the name placed
                ' underneath by the -MTEXT below.
                strコマンド = sng幅.ToString("0.####") & "×" & sngキー深さ.ToString("0.####") & str文字 & vbCr & vbCr
                Call MSG送信(LthWnd, strコマンド)

                ' The name goes one text offset below the leader end and one offset further out
                ' along the axis. TL justification makes it extend in the positive direction and
                ' TR in the negative direction.
                sng引出線高さ = sng引出線高さ - stu寸法.sng文字オフセット
                If dimUpDwn = 1 Then
                    str位置 = "TL"
                    sng引出線終点 = sng引出線終点 + stu寸法.sng文字オフセット
                Else
                    str位置 = "TR"
                    sng引出線終点 = sng引出線終点 - stu寸法.sng文字オフセット
                End If
                ' The same point is given as the insertion point and, after J and H, as the
                ' opposite corner, followed by the text and two Enters to finish it.
                strコマンド = "-MTEXT" & vbCr & sng引出線終点.ToString("0.####") & "," & sng引出線高さ.ToString("0.####") & vbCr & "J" & vbCr & str位置 & vbCr & "H" & vbCr & stu寸法.sng文字サイズ.ToString("0.####") & vbCr & sng引出線終点.ToString("0.####") & "," & sng引出線高さ.ToString("0.####") & vbCr & "菊座溝" & vbCr & vbCr
                Call MSG送信(LthWnd, strコマンド)
            End If
        Next

        ' The keyway pass reuses dtv2 and repeats the same segment lookup and shoulder-height
        ' logic as the thread pass.
        da = New OleDbDataAdapter("SELECT * FROM TM_軸キー WHERE 図形番号 = " & lng図形番号 & " ORDER BY 番号;", cnDB)
        da.Fill(ds, "TM_軸キー")
        dtv2.Table = ds.Tables("TM_軸キー")
        '▼キー
        For i = 0 To dtv2.Count - 1
            rw = dtv2(i)
            bln描画 = 文字スタイル設定(LthWnd, 4)
            If bln描画 = False Then
                Return False
            End If
            '設定
            bln描画 = 設定出力_寸法(LthWnd, stu寸法, 0)
            If bln描画 = False Then
                Return False
            End If

            sng中心高 = sng基準X
            For j = 0 To dtv1.Count - 1
                If dtv1(j).Item("番号") = rw.Item("軸径番号") Then Exit For
                sng中心高 = sng中心高 + (lngDimUpDwn * dtv1(j).Item("長さ"))
            Next

            '軸径行より，長さ，各高価を計算する
            sng半径 = dtv1(j).Item("先端側径") * 0.5
            sng寸法線高さ = sng半径

            If rw.Item("基準方向") = True Then
                'Y座標を+として計算

                dimUpDwn = lngDimUpDwn
                '先端側径ン中心
                If j > 0 Then
                    'ひとつ前の軸の根元側径と比べて広い方を採用する
                    If sng寸法線高さ < dtv1(j - 1).Item("根元側径") * 0.5 Then
                        sng寸法線高さ = dtv1(j - 1).Item("根元側径") * 0.5
                    End If
                End If
            Else
                'Y座標を‐として計算

                dimUpDwn = lngDimUpDwn * -1

                '先端側径ン中心
                sng中心高 = sng中心高 + (lngDimUpDwn * dtv1(j).Item("長さ"))

                If j < dtv1.Count - 1 Then
                    If sng寸法線高さ < dtv1(j + 1).Item("先端側径") * 0.5 Then
                        sng寸法線高さ = dtv1(j + 1).Item("先端側径") * 0.5
                    End If
                End If
            End If

            ' The keyway leader, like the washer key, points at half the keyway width on the side
            ' opposite the dimensions.
            sng厚さ = rw.Item("幅") * 0.5
            sng全体長さ = sng中心高
            ' With 基準側円弧 True, the keyway starts 距離 from the segment start; otherwise it starts
            ' right at the segment start.
            If rw.Item("基準側円弧") = True Then
                sng全体長さ = sng全体長さ + (dimUpDwn * rw.Item("距離"))
            End If
            sng寸法線長さ = sng全体長さ + dimUpDwn * rw.Item("長さ")

            ' The leader is placed at the keyway's midpoint, as the thread leader is.
            sng引出線長さ = sng全体長さ + dimUpDwn * (rw.Item("長さ") * 0.5)
            sng引出線終点 = sng引出線長さ + dimUpDwn * (sng寸法開始横余分 * 0.5)
            sng引出線高さ = sng基準Y - idx * (sng半径 + sng寸法開始縦余分)

            Dim sng縮尺率寸法文字 As Single
            ' This reciprocal undoes the reduced \H height after the stacked tolerance text; e.g.
            ' a scale of 0.5 gives 2.
            sng縮尺率寸法文字 = 1 / stu寸法.sng文字サイズ尺度

            '寸法用指示線出力
            sng始点高さ = sng基準Y + idx * sng寸法線高さ
            ' A 手前高さ of 0 ends the dimension's second extension line on the centre line unless the
            ' keyway ends exactly on a segment boundary.
            sng手前高さ = 0

            sng位置 = sng中心高

            '手前の幅指示の有無を調べる
            If rw.Item("基準方向") = True Then
                ' The walk goes through segment boundaries from the keyway's segment outward. On
                ' an exact match with the keyway end, the far line gets the larger of the two
                ' diameters meeting there, halved. The walk stops once a boundary passes the end.
                ' The comparison is exact Single equality.
                For j = j To dtv1.Count - 1
                    sng位置 = sng位置 + (dimUpDwn * dtv1(j).Item("長さ"))
                    If sng位置 = sng寸法線長さ Then
                        sng手前高さ = dtv1(j).Item("根元側径") * 0.5
                        If j >= dtv1.Count - 1 Then Exit For
                        j = j + 1
                        If sng手前高さ < dtv1(j).Item("先端側径") * 0.5 Then
                            sng手前高さ = dtv1(j).Item("先端側径") * 0.5
                        End If
                        Exit For
                    ElseIf (dimUpDwn = 1 And sng位置 > sng寸法線長さ) Or (dimUpDwn = -1 And sng位置 < sng寸法線長さ) Then
                        Exit For
                    End If
                Next
            Else
                ' In the reverse case sng中心高 is already the segment's far end, so the first step
                ' moves back to its start, and the walk then checks segments with lower indices.
                For j = j To 0 Step -1
                    sng位置 = sng位置 + (dimUpDwn * dtv1(j).Item("長さ"))
                    If sng位置 = sng寸法線長さ Then
                        sng手前高さ = dtv1(j).Item("先端側径") * 0.5
                        If j <= 0 Then Exit For
                        j = j - 1
                        If sng手前高さ < dtv1(j).Item("根元側径") * 0.5 Then
                            sng手前高さ = dtv1(j).Item("根元側径") * 0.5
                        End If
                        Exit For
                    ElseIf (dimUpDwn = 1 And sng位置 > sng寸法線長さ) Or (dimUpDwn = -1 And sng位置 < sng寸法線長さ) Then
                        Exit For
                    End If
                Next
            End If

            ' A keyway set back from the segment start gets an extra dimension for that distance,
            ' and the length dimension then starts on the centre line (sng始点高さ = sng基準Y).
            If rw.Item("基準側円弧") = True And rw.Item("距離") > 0 Then
                sng基準高さ = sng基準Y + idx * sng寸法線高さ
                strコマンド = "_DIMLINEAR" & vbCr & sng中心高.ToString("0.####") & "," & sng基準高さ.ToString("0.####") & vbCr & sng全体長さ.ToString("0.####") & "," & sng基準Y.ToString("0.####") & vbCr & "H" & vbCr & sng全体長さ.ToString("0.####") & "," & sng寸法位置Y.ToString("0.####") & vbCr
                Call MSG送信(LthWnd, strコマンド)
                sng始点高さ = sng基準Y
            End If

            '基準高さ
            sng終点高さ = sng基準Y + idx * sng手前高さ
            ' This is the keyway length dimension, from the keyway start to its end, at the
            ' shoulder height found above.
            strコマンド = "_DIMLINEAR" & vbCr & sng全体長さ.ToString("0.####") & "," & sng始点高さ.ToString("0.####") & vbCr & sng寸法線長さ.ToString("0.####") & "," & sng終点高さ.ToString("0.####") & vbCr & "H" & vbCr & sng寸法線長さ.ToString("0.####") & "," & sng寸法位置Y.ToString("0.####") & vbCr
            Call MSG送信(LthWnd, strコマンド)

            bln描画 = 文字スタイル設定(LthWnd, 2)
            If bln描画 = False Then
                Return False
            End If
            '設定
            bln描画 = 設定出力_寸法(LthWnd, stu引出線, 1)
            If bln描画 = False Then
                Return False
            End If

            'コマンド発行
            '標準長さ計算
            Dim frm1 As frmダミー
            frm1 = New frmダミー
            frm1.Show()
            ' The estimated text width adds the width value, a scaled "N9" for tolerance codes 2
            ' and 3 (also used for H8), "×深さ", and " SH用" or "+0.2".
            sng寸法文字幅 = 文字幅計算(2, stu寸法.sng文字サイズ, CStr(rw.Item("幅")))
            Select Case rw.Item("幅公差")
                Case 2, 3
                    sng寸法文字幅 = sng寸法文字幅 + 文字幅計算(2, stu寸法.sng文字サイズ * stu寸法.sng文字サイズ尺度, "N9")
            End Select
            sng寸法文字幅 = sng寸法文字幅 + 文字幅計算(2, stu寸法.sng文字サイズ, "×" & CStr(rw.Item("深さ")))
            Select Case rw.Item("幅公差")
                Case 1
                    sng寸法文字幅 = sng寸法文字幅 + 文字幅計算(2, stu寸法.sng文字サイズ, " SH用")
                Case 2, 3
                    sng寸法文字幅 = sng寸法文字幅 + 文字幅計算(2, stu寸法.sng文字サイズ, "+0.2")
            End Select

            Select Case rw.Item("幅公差")
                Case 0, 1
                    str文字 = "エンドミル溝"
                Case Else
                    str文字 = "キー溝"
            End Select
            sng名称文字幅 = 文字幅計算(2, stu寸法.sng文字サイズ, str文字)

            str寸法文字 = CStr(rw.Item("幅"))
            ' Example: 幅 8, code 2, scale 0.5, 深さ 4 gives "8\H0.5x;\SN9^;\H2x;×4\H0.5x;\S+0.2^
            ' 0;\H2x;". Here \S…^; stacks the tolerance and \H changes the relative height.
            If rw.Item("幅公差") = 2 Or rw.Item("幅公差") = 3 Then
                '^で無理やり上式を連結させる
                str寸法文字 = str寸法文字 & "\H" & stu寸法.sng文字サイズ尺度 & "x;\S"
                If rw.Item("幅公差") = 2 Then
                    str寸法文字 = str寸法文字 & "N9"
                Else
                    str寸法文字 = str寸法文字 & "H8"
                End If
                str寸法文字 = str寸法文字 & "^;\H" & sng縮尺率寸法文字 & "x;"
            End If
            str寸法文字 = str寸法文字 & "×" & rw.Item("深さ")
            Select Case (rw.Item("幅公差"))
                Case 1
                    str寸法文字 = str寸法文字 & " SH用"

                Case 2, 3
                    str寸法文字 = str寸法文字 & "\H" & stu寸法.sng文字サイズ尺度 & "x;\S+0.2^ 0;\H" & sng縮尺率寸法文字 & "x;"
            End Select
            Select Case (rw.Item("幅公差"))
                Case 0, 1
                    str文字列 = "エンドミル溝"
                Case Else
                    str文字列 = "キー溝"
            End Select

            str文字 = ""
            sng空白幅 = 0
            ' When the name is wider, the dimension text is padded. When the dimension text is
            ' wider, the name is padded. That second loop tests before adding a space, so str文字
            ' can stay empty, which the <> "" checks handle.
            If sng名称文字幅 > sng寸法文字幅 Then
                Do Until sng寸法文字幅 + sng空白幅 >= sng名称文字幅
                    str仮 = str文字 & "_"
                    str文字 = str文字 + " "
                    sng空白幅 = 文字幅計算(2, stu寸法.sng文字サイズ, str仮)
                Loop
                If str文字 <> "" Then
                    str寸法文字 = str寸法文字 & str文字.Substring(0, str文字.Length - 1) & "\~"
                End If
            Else
                If sng寸法文字幅 > sng名称文字幅 Then
                    Do
                        sng空白幅 = 文字幅計算(2, stu寸法.sng文字サイズ, str文字 & "_")
                        If sng名称文字幅 + sng空白幅 >= sng寸法文字幅 Then Exit Do
                        str文字 = str文字 & " "
                    Loop
                    If str文字 <> "" Then
                        str文字列 = str文字列 & str文字.Substring(0, str文字.Length - 1) & "\~"
                    End If
                End If
            End If

            frm1.Close()
            ' The keyway leader carries the dimension text, and the -MTEXT below places the name
            ' beneath its end, as for the washer key.
            sng基準高さ = sng基準Y - idx * sng厚さ
            strコマンド = "_LEADER" & vbCr & sng引出線長さ.ToString("0.####") & "," & sng基準高さ.ToString("0.####") & vbCr & sng引出線終点.ToString("0.####") & "," & sng引出線高さ.ToString("0.####") & vbCr & vbCr
            Call MSG送信(LthWnd, strコマンド)
            strコマンド = str寸法文字 & vbCr & vbCr
            Call MSG送信(LthWnd, strコマンド)
            sng引出線高さ = sng引出線高さ - stu寸法.sng文字オフセット
            If dimUpDwn = 1 Then
                str位置 = "TL"
                sng引出線終点 = sng引出線終点 + stu寸法.sng文字オフセット
            Else
                str位置 = "TR"
                sng引出線終点 = sng引出線終点 - stu寸法.sng文字オフセット
            End If
            ' "\A0;" is the MTEXT code for bottom alignment, placed in front of the name.
            strコマンド = "-MTEXT" & vbCr & sng引出線終点.ToString("0.####") & "," & sng引出線高さ.ToString("0.####") & vbCr & "J" & vbCr & str位置 & vbCr & "H" & vbCr & stu寸法.sng文字サイズ.ToString("0.####") & vbCr & sng引出線終点.ToString("0.####") & "," & sng引出線高さ.ToString("0.####") & vbCr & "\A0;" & str文字列 & vbCr & vbCr
            Call MSG送信(LthWnd, strコマンド)
        Next

        ' D-cut rows also match their segment by 軸径番号, but they are drawn only when they are
        ' shorter than that segment.
        da = New OleDbDataAdapter("SELECT * FROM TM_軸Dカット WHERE 図形番号 = " & lng図形番号 & " ORDER BY 番号;", cnDB)
        da.Fill(ds, "TM_軸Dカット")
        dtv2.Table = ds.Tables("TM_軸Dカット")
        '▼Dカット
        For i = 0 To dtv2.Count - 1
            rw = dtv2(i)
            bln描画 = 文字スタイル設定(LthWnd, 4)
            If bln描画 = False Then
                Return False
            End If
            '設定
            bln描画 = 設定出力_寸法(LthWnd, stu寸法, 0)
            If bln描画 = False Then
                Return False
            End If

            sng中心高 = sng基準X
            For j = 0 To dtv1.Count - 1
                If dtv1(j).Item("番号") = rw.Item("軸径番号") Then Exit For
                sng中心高 = sng中心高 + (lngDimUpDwn * dtv1(j).Item("長さ"))
            Next

            '軸径行より，長さ，各高価を計算する
            If rw.Item("長さ") < dtv1(j).Item("長さ") Then
                sng半径 = dtv1(j).Item("先端側径") * 0.5
                sng寸法線高さ = sng半径

                If rw.Item("基準方向") = True Then
                    'Y座標を+として計算

                    dimUpDwn = lngDimUpDwn
                    '先端側径ン中心
                    If j > 0 Then
                        'ひとつ前の軸の根元側径と比べて広い方を採用する
                        If sng寸法線高さ < dtv1(j - 1).Item("根元側径") * 0.5 Then
                            sng寸法線高さ = dtv1(j - 1).Item("根元側径") * 0.5
                        End If
                    End If
                Else
                    'Y座標を‐として計算

                    dimUpDwn = lngDimUpDwn * -1

                    '先端側径ン中心
                    sng中心高 = sng中心高 + (lngDimUpDwn * dtv1(j).Item("長さ"))

                    If j < dtv1.Count - 1 Then
                        If sng寸法線高さ < dtv1(j + 1).Item("先端側径") * 0.5 Then
                            sng寸法線高さ = dtv1(j + 1).Item("先端側径") * 0.5
                        End If
                    End If
                End If

                '基準高さ
                If rw.Item("片側のみ") = True Then
                    ' The flat's height is the half-chord sqrt(r² - d²), with d = 底幅 - r for a
                    ' one-sided cut or 底幅/2 otherwise; e.g. r = 10 with 底幅 12 on both sides gives
                    ' sqrt(100 - 36) = 8.
                    sng高さ = (dtv1(j).Item("先端側径") * 0.5) ^ 2 - (rw.Item("底幅") - dtv1(j).Item("先端側径") * 0.5) ^ 2
                Else
                    sng高さ = (dtv1(j).Item("先端側径") * 0.5) ^ 2 - (rw.Item("底幅") * 0.5) ^ 2
                End If
                ' Abs keeps Sqrt off negative input, and the result is rounded to three decimals.
                sng高さ = System.Math.Round(System.Math.Sqrt(System.Math.Abs(sng高さ)) * 1000) * 0.001
                sng深さ = sng中心高 + dimUpDwn * rw.Item("長さ")
                sng基準高さ = sng基準Y + idx * sng寸法線高さ
                sng終点高さ = sng基準Y + idx * sng高さ

                ' The dimension runs from the shoulder height at the segment start to the flat's
                ' height at the end of the D-cut.
                strコマンド = "_DIMLINEAR" & vbCr & sng中心高.ToString("0.####") & "," & sng基準高さ.ToString("0.####") & vbCr & sng深さ.ToString("0.####") & "," & sng終点高さ.ToString("0.####") & vbCr & "H" & vbCr & sng深さ.ToString("0.####") & "," & sng寸法位置Y.ToString("0.####") & vbCr
                Call MSG送信(LthWnd, strコマンド)
            End If
        Next
        軸ナット下ネジとキー寸法出力 = True
    End Function

End Module

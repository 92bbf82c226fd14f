' Measures the note block for one figure so it can be placed before drawing. It reads that
' figure's settings row and any extra rows, counts the lines to output, and measures the text of
' each line to find the widest one. From these it works out the block's width and height. When an
' accuracy table is attached, it calls 精度表チェック for that table's size and works out offsets that
' place both blocks together by 位置関係 and 基準点. All results go back through the ByRef structure; on
' failure nothing is written to it.
Option Strict Off
Option Explicit On
Partial Module bas出力

    ''' <summary>
    ''' Returns True only after every output field of stu注記チェック用 is set. It returns False with the
    ''' structure unchanged when the settings row is missing, when no line is enabled, on cancel, or
    ''' when the attached table check fails. Only strエラー場所 is read from the structure on input.
    ''' </summary>
    Public Function 注記チェック(ByVal lng図形番号 As Long, _
                                  ByRef stu注記チェック用 As 注記チェック用) As Boolean
        'Ver 1.2.0 新規作成
        Dim i As Integer

        Dim cnAdoDb As New OleDb.OleDbConnection
        Dim adpアダプタ As OleDb.OleDbDataAdapter
        Dim adpその他アダプタ As OleDb.OleDbDataAdapter
        Dim frm作業用 As frmダミー
        Dim dtsAdoDb As New DataSet
        Dim drvAdoDb As DataRowView
        Dim lng精度表番号 As Long
        Dim blnその他使用 As Boolean
        Dim blnWベンド使用 As Boolean
        Dim blnたわみ量使用 As Boolean
        Dim blnゴム使用 As Boolean
        Dim blnパイプヤング率 As Boolean
        Dim bln内筒ヤング率 As Boolean
        Dim bln重量 As Boolean
        Dim bln左右対称使用 As Boolean
        Dim bln各角部使用 As Boolean
        Dim bln各隅部使用 As Boolean
        Dim bln芯金使用 As Boolean
        Dim bln慣性モーメント As Boolean
        Dim bln荷重幅指定 As Boolean
        Dim bytたわみ量単位 As Byte
        Dim bytゴム単位 As Byte
        Dim bytパイプヤング率単位 As Byte
        Dim byt位置関係 As Byte
        Dim byt内筒ヤング率単位 As Byte
        Dim bytそのほか As Byte
        Dim byt基準点 As Byte
        Dim byt慣性モーメント単位 As Byte
        Dim byt総重量単位 As Byte
        Dim byt芯金単位 As Byte
        Dim byt荷重単位 As Byte
        Dim sng文字サイズ As Single
        Dim sng文字オフセット As Single
        Dim sng縮尺 As Single
        Dim sng角部 As Single
        Dim sng隅部 As Single
        Dim sng芯金 As Single
        Dim sngゴム As Single
        Dim sng重量 As Single
        Dim sng慣性モーメント As Single
        Dim sngパイプヤング率 As Single
        Dim sng内筒ヤング率 As Single
        Dim sng荷重 As Single
        Dim sng荷重幅 As Single
        Dim sngたわみ量 As Single
        Dim sng中央部たわみ量 As Single
        Dim sng図間距離 As Single
        Dim sngタイトル幅 As Single
        Dim sng行数幅 As Single
        Dim sng点幅 As Single
        Dim sng項目最大幅 As Single
        Dim sng値最大幅 As Single
        Dim sng作業幅A As Single
        Dim sng作業幅B As Single
        Dim sng文字幅 As Single
        Dim sng中項目幅 As Single
        Dim sngたわみ中項目幅A As Single
        Dim sngたわみ中項目幅B As Single
        Dim sng計算横幅 As Single
        Dim sng計算縦幅 As Single
        Dim sng付属補正X As Single
        Dim sng付属補正Y As Single
        Dim sng精度表座標X As Single
        Dim sng精度表座標Y As Single
        Dim sng注記中央幅 As Single
        Dim sng付属精度表幅 As Single
        Dim sng付属幅 As Single
        Dim sng付属高さ As Single
        Dim str単位 As String
        Dim strWork As String
        Dim dtvAdoDb As New DataView
        Dim dtvそのほか As New DataView

100:
        cnAdoDb.ConnectionString = gstr接続文字列
        '注記台帳データ読込み
        adpアダプタ = New OleDb.OleDbDataAdapter("SELECT * FROM TM_注記 WHERE 図形番号 = " & _
                                                  lng図形番号 & ";", cnAdoDb)
        ' Fill opens the closed connection itself and closes it again afterwards, so no explicit
        ' Open or Close is needed here or at the second Fill.
        adpアダプタ.Fill(dtsAdoDb, "TM_注記")
        dtvAdoDb.Table = dtsAdoDb.Tables("TM_注記")
        ' Only the first matching row is used. With no row the caller gets False after a critical
        ' message box.
        If dtvAdoDb.Count = 0 Then
            Result = MsgBox("注記テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            Return False
        End If

200:
        'テーブルデータ取得
        drvAdoDb = dtvAdoDb.Item(0)
        ' Option Strict Off lets each Object convert implicitly. Every column read here must
        ' therefore be non-null, because converting DBNull to Byte, Single or Boolean throws.
        byt基準点 = drvAdoDb.Item("基準点1")
        sng文字サイズ = drvAdoDb.Item("文字サイズ")
        sng文字オフセット = drvAdoDb.Item("文字オフセット")
        sng縮尺 = drvAdoDb.Item("縮尺")
        bln左右対称使用 = drvAdoDb.Item("左右対称使用")
        bln各角部使用 = drvAdoDb.Item("各角部使用")
        sng角部 = drvAdoDb.Item("角部")
        bln各隅部使用 = drvAdoDb.Item("各隅部使用")
        sng隅部 = drvAdoDb.Item("隅部")
        blnその他使用 = drvAdoDb.Item("その他使用")
        bln芯金使用 = drvAdoDb.Item("芯金使用")
        sng芯金 = drvAdoDb.Item("芯金")
        byt芯金単位 = drvAdoDb.Item("芯金単位")
        blnゴム使用 = drvAdoDb.Item("ゴム使用")
        sngゴム = drvAdoDb.Item("ゴム")
        bytゴム単位 = drvAdoDb.Item("ゴム単位")
        bln重量 = drvAdoDb.Item("総重量使用")
        sng重量 = drvAdoDb.Item("総重量")
        byt総重量単位 = drvAdoDb.Item("総重量単位")
        bln慣性モーメント = drvAdoDb.Item("慣性モーメント使用")
        sng慣性モーメント = drvAdoDb.Item("慣性モーメント")
        byt慣性モーメント単位 = drvAdoDb.Item("慣性モーメント単位")
        blnパイプヤング率 = drvAdoDb.Item("パイプヤング率使用")
        sngパイプヤング率 = drvAdoDb.Item("パイプヤング率")
        bytパイプヤング率単位 = drvAdoDb.Item("パイプヤング率単位")
        bln内筒ヤング率 = drvAdoDb.Item("内筒ヤング率使用")
        sng内筒ヤング率 = drvAdoDb.Item("内筒ヤング率")
        byt内筒ヤング率単位 = drvAdoDb.Item("内筒ヤング率単位")
        blnたわみ量使用 = drvAdoDb.Item("たわみ量使用")
        sng荷重 = drvAdoDb.Item("荷重")
        byt荷重単位 = drvAdoDb.Item("荷重単位")
        bln荷重幅指定 = drvAdoDb.Item("荷重幅指定")
        sng荷重幅 = drvAdoDb.Item("荷重幅")
        blnWベンド使用 = drvAdoDb.Item("Wベンド使用")
        sngたわみ量 = drvAdoDb.Item("たわみ量")
        bytたわみ量単位 = drvAdoDb.Item("たわみ量単位")
        sng中央部たわみ量 = drvAdoDb.Item("中央部たわみ量")
        lng精度表番号 = drvAdoDb.Item("精度表番号")
        byt位置関係 = drvAdoDb.Item("位置関係")
        sng図間距離 = drvAdoDb.Item("図間距離")

210:
        '「他」があれば読込み
        bytそのほか = 0
        ' bytそのほか counts body lines, one per enabled item. For example, 左右対称, 芯金 and たわみ with Wベンド
        ' give 1 + 1 + 1 + 2 = 5, and the extra table adds one line per row.
        If bln左右対称使用 Then bytそのほか = bytそのほか + 1
        If bln各角部使用 Then bytそのほか = bytそのほか + 1
        If bln各隅部使用 Then bytそのほか = bytそのほか + 1
        If blnその他使用 Then
            'その他注記台帳データ読込み
            adpその他アダプタ = New OleDb.OleDbDataAdapter("SELECT * FROM TM_注記その他 WHERE 図形番号 = " & _
                                                            lng図形番号 & ";", cnAdoDb)
            adpその他アダプタ.Fill(dtsAdoDb, "TM_注記その他")
            dtvそのほか.Table = dtsAdoDb.Tables("TM_注記その他")
            ' Sorting by 番号 fixes the row order used when widths are measured below.
            dtvそのほか.Sort = "番号"
            bytそのほか = bytそのほか + dtvそのほか.Count
            ' Clearing the flag when the table has no rows makes the width loop at 600 skip it.
            If dtvそのほか.Count = 0 Then blnその他使用 = False

        End If
        If bln芯金使用 Then bytそのほか = bytそのほか + 1
        If blnゴム使用 Then bytそのほか = bytそのほか + 1
        If bln重量 Then bytそのほか = bytそのほか + 1
        If bln慣性モーメント Then bytそのほか = bytそのほか + 1
        If blnパイプヤング率 Then
            bytそのほか = bytそのほか + 1
            If bln内筒ヤング率 Then bytそのほか = bytそのほか + 1
        End If
        If blnたわみ量使用 Then
            bytそのほか = bytそのほか + 1
            If blnWベンド使用 Then bytそのほか = bytそのほか + 2
        End If

300:
        'そのほかの行数が０の場合、エラー

        If bytそのほか = 0 Then
            ' The caller's strエラー場所 serves as the message box title, so the caller must set it
            ' before calling.
            Result = MsgBox("出力項目がありません", MsgBoxStyle.Information, stu注記チェック用.strエラー場所)
            Return False

        End If

400:
        Dim brtn精度表チェック As Boolean
        Call SleepWait(0)
        ' GetInputState is nonzero when mouse or keyboard input is pending. DoEvents then lets
        ' that input run, so a cancel that sets gblnキャンセル is seen on the next line.
        If GetInputState() <> 0 Then
            Application.DoEvents()
        End If
        If gblnキャンセル Then Return False

510:
        ' The form stays open for every 文字幅計算 call up to the Close at 446. Width calls added after
        ' that point would run without it.
        frm作業用 = New frmダミー
        frm作業用.Show()

        ' Title, two-digit line number and the 、 mark are measured once. The number and mark
        ' prefix every line, so they are added to the width at 448.
        sngタイトル幅 = 文字幅計算(6, sng文字サイズ, "注記")
        sng行数幅 = 文字幅計算(6, sng文字サイズ, "99")
        sng点幅 = 文字幅計算(6, sng文字サイズ, "、")

        sng項目最大幅 = 0
        sng値最大幅 = 0
        sng作業幅A = 0
        sng作業幅B = 0
        sngたわみ中項目幅A = 0
        sngたわみ中項目幅B = 0
        '「芯金」「ゴム」の計算
        If bln芯金使用 Or blnゴム使用 Or _
            (blnパイプヤング率 And bln内筒ヤング率) Then
            If bln芯金使用 Then
                'タイトル計算
                sng項目最大幅 = 文字幅計算(6, sng文字サイズ, "　芯金")
                Select Case byt芯金単位
                    Case 0
                        strWork = "gf"
                    Case 1
                        strWork = "kgf"
                    Case Else
                        strWork = "tf"
                End Select
                ' Values in this group use default Single-to-string conversion, unlike the
                ' "0.####" format used for standalone lines.
                strWork = sng芯金 & strWork
                sng値最大幅 = 文字幅計算(6, sng文字サイズ, strWork)

            End If
            If blnゴム使用 Then
                'タイトル計算
                sng作業幅A = 文字幅計算(6, sng文字サイズ, "　ゴム")
                If sng項目最大幅 < sng作業幅A Then sng項目最大幅 = sng作業幅A
                Select Case bytゴム単位
                    Case 0
                        strWork = "gf"
                    Case 1
                        strWork = "kgf"
                    Case Else
                        strWork = "tf"
                End Select
                strWork = sngゴム & strWork
                sng作業幅B = 文字幅計算(6, sng文字サイズ, strWork)

                If sng値最大幅 < sng作業幅B Then sng値最大幅 = sng作業幅B

            End If
            ' Without 芯金 or ゴム, 総重量 is measured instead as its own line at 610.
            If bln重量 And (bln芯金使用 Or blnゴム使用) Then
                'タイトル計算
                sng作業幅A = 文字幅計算(6, sng文字サイズ, "　総重量")
                If sng項目最大幅 < sng作業幅A Then sng項目最大幅 = sng作業幅A
                Select Case byt総重量単位
                    Case 0
                        strWork = "gf"
                    Case 1
                        strWork = "kgf"
                    Case Else
                        strWork = "tf"
                End Select
                strWork = sng重量 & strWork
                sng作業幅B = 文字幅計算(6, sng文字サイズ, strWork)

                If sng値最大幅 < sng作業幅B Then sng値最大幅 = sng作業幅B

            End If

            If blnパイプヤング率 And bln内筒ヤング率 Then
                'タイトル計算
                sng作業幅A = 文字幅計算(6, sng文字サイズ, "　外筒")
                If sng項目最大幅 < sng作業幅A Then sng項目最大幅 = sng作業幅A
                Select Case bytパイプヤング率単位
                    Case 0
                        strWork = "kgf/mm2"
                    Case 1
                        strWork = "tf/mm2"
                    Case Else
                        strWork = "GPa"
                End Select
                sng作業幅B = 文字幅計算(6, sng文字サイズ, sngパイプヤング率 & strWork)
                If sng値最大幅 < sng作業幅B Then sng値最大幅 = sng作業幅B
                Select Case byt内筒ヤング率単位
                    Case 0
                        strWork = "kgf/mm2"
                    Case 1
                        strWork = "tf/mm2"
                    Case Else
                        strWork = "GPa"
                End Select
                sng作業幅B = 文字幅計算(6, sng文字サイズ, sng内筒ヤング率 & strWork)
                If sng値最大幅 < sng作業幅B Then sng値最大幅 = sng作業幅B

            End If
            sng中項目幅 = sng項目最大幅 + sng値最大幅
            sng作業幅A = sng項目最大幅
            sng作業幅B = sng値最大幅
            '芯金・ゴム・自重量単位幅決定
            sng項目最大幅 = 0
            If bln芯金使用 Or blnゴム使用 Then
                sng文字幅 = 文字幅計算(6, sng文字サイズ, "　重量")
                ' A whole group line is heading + label column + value column. For example,
                ' heading 20, labels 15 and values 30 give 65. The larger of the 重量 and パイプヤング率
                ' headings wins.
                sng項目最大幅 = sng文字幅 + sng作業幅A + sng作業幅B
            End If
            If blnパイプヤング率 And bln内筒ヤング率 Then
                sng文字幅 = 文字幅計算(6, sng文字サイズ, "　パイプヤング率")
                sng文字幅 += sng作業幅A + sng作業幅B
                If sng項目最大幅 < sng文字幅 Then sng項目最大幅 = sng文字幅
            End If

        End If

        '中項目に合わせた幅を計算
        '左右対称
        If bln左右対称使用 Then
            sng文字幅 = 文字幅計算(6, sng文字サイズ, "本図は左右対称である")

            If sng項目最大幅 < sng文字幅 Then sng項目最大幅 = sng文字幅
        End If

        '角部
        If bln各角部使用 Then
            ' "0.####" keeps up to four decimals and drops trailing zeros, so 1.5 gives "C1.5" and
            ' 2 gives "C2".
            sng文字幅 = 文字幅計算(6, sng文字サイズ, "指示なき各角部　C" & sng角部.ToString("0.####"))

            If sng項目最大幅 < sng文字幅 Then sng項目最大幅 = sng文字幅
        End If
        '隅部
        If bln各隅部使用 Then
            sng文字幅 = 文字幅計算(6, sng文字サイズ, "指示なき各隅部　R" & sng隅部.ToString("0.####"))

            If sng項目最大幅 < sng文字幅 Then sng項目最大幅 = sng文字幅

        End If

600:
        'その他最大幅
        If blnその他使用 Then
            For i = 0 To dtvそのほか.Count - 1
                strWork = ""
                ' Left and right texts are joined with a full-width space. A null side is left
                ' out, but the joining space is still added when only the right text exists.
                If Not IsDBNull(dtvそのほか.Item(i).Item("左寄せ")) Then _
                    strWork = dtvそのほか.Item(i).Item("左寄せ")
                If Not IsDBNull(dtvそのほか.Item(i).Item("右寄せ")) Then _
                    strWork = strWork & ("　" & dtvそのほか.Item(i).Item("右寄せ"))
                ' A trailing half-width or full-width space is swapped for an underscore of the
                ' same width class, so the measured string ends in a visible glyph.
                If strWork.EndsWith(" ") Then
                    strWork = strWork.Substring(0, strWork.Length - 1) & "_"
                ElseIf strWork.EndsWith("　") Then
                    strWork = strWork.Substring(0, strWork.Length - 1) & "＿"
                End If
                sng文字幅 = 文字幅計算(6, sng文字サイズ, strWork)

                If sng項目最大幅 < sng文字幅 Then sng項目最大幅 = sng文字幅
            Next
        End If

610:
        '自重量
        If bln重量 And bln芯金使用 = False And blnゴム使用 = False Then

            Select Case byt総重量単位
                Case 0
                    strWork = "gf"
                Case 1
                    strWork = "kgf"
                Case Else
                    strWork = "tf"
            End Select
            strWork = "重量　" & sng重量.ToString("0.####") & strWork
            sng文字幅 = 文字幅計算(6, sng文字サイズ, strWork)

            If sng項目最大幅 < sng文字幅 Then sng項目最大幅 = sng文字幅

        End If

        '慣性モーメント
        If bln慣性モーメント Then

            Select Case byt慣性モーメント単位
                Case 0
                    strWork = "kgf･cm2(GD2)"
                Case 1
                    strWork = "kgf･m2(GD2)"
                Case 2
                    strWork = "kg･cm2(J)"
                Case Else
                    strWork = "kg･m2(J)"
            End Select
            strWork = "慣性モーメント　" & sng慣性モーメント.ToString("0.####") & strWork
            sng文字幅 = 文字幅計算(6, sng文字サイズ, strWork)

            If sng項目最大幅 < sng文字幅 Then sng項目最大幅 = sng文字幅

        End If

        'パイプヤング率
        If blnパイプヤング率 And bln内筒ヤング率 = False Then

            Select Case bytパイプヤング率単位
                Case 0
                    strWork = "kgf/mm2"
                Case 1
                    strWork = "tf/mm2"
                Case Else
                    strWork = "GPa"
            End Select
            strWork = "パイプヤング率　" & sngパイプヤング率.ToString("0.####") & strWork
            sng文字幅 = 文字幅計算(6, sng文字サイズ, strWork)

            If sng項目最大幅 < sng文字幅 Then sng項目最大幅 = sng文字幅

        End If

        'たわみ
        If blnたわみ量使用 Then
            Select Case bytたわみ量単位
                Case 0
                    str単位 = "μm"
                Case Else
                    str単位 = "mm"
            End Select
            If blnWベンド使用 Then
                '中央部を計算
                sng作業幅A = 文字幅計算(6, sng文字サイズ, "　中央部")
                sng文字幅 = 文字幅計算(6, sng文字サイズ, sngたわみ量.ToString("0.####") & str単位)
                sng作業幅B = 文字幅計算(6, sng文字サイズ, sng中央部たわみ量.ToString("0.####") & str単位)

                If sng文字幅 < sng作業幅B Then sng文字幅 = sng作業幅B
                sng作業幅B = 文字幅計算(6, sng文字サイズ, Math.Abs(sngたわみ量 - sng中央部たわみ量).ToString("0.####") & str単位)

                If sng文字幅 < sng作業幅B Then sng文字幅 = sng作業幅B
                sng文字幅 += sng作業幅A

                ' sngたわみ中項目幅B is the value column alone, used at 538.
                sngたわみ中項目幅B = sng文字幅

            Else
                sng文字幅 = 文字幅計算(6, sng文字サイズ, sngたわみ量.ToString("0.####") & str単位)

            End If
            '　　荷重単位
            Select Case byt荷重単位
                Case 0
                    str単位 = "kgf"
                Case 1
                    str単位 = "tf"
            End Select
            strWork = sng荷重 & str単位 & "/"
            ' When 荷重幅指定 is on, the text shows 面長 and 荷重幅 is ignored. Otherwise 荷重幅 is written
            ' with an L suffix.
            If bln荷重幅指定 Then
                strWork = strWork & "面長　　等分布荷重"
            Else
                strWork = strWork & sng荷重幅.ToString("0.####") & "L　　等分布荷重"
            End If
            sng作業幅A = 文字幅計算(6, sng文字サイズ, strWork)
            sngたわみ中項目幅A = sng作業幅A + sng文字幅
            sng文字幅 += sng作業幅A
            strWork = "　たわみ量"
            sng作業幅A = 文字幅計算(6, sng文字サイズ, strWork)
            sng文字幅 += sng作業幅A
            If sng項目最大幅 < sng文字幅 Then sng項目最大幅 = sng文字幅
        End If

        frm作業用.Close()

        ' For example, with 5 body lines, 文字サイズ 3.5 and 縮尺 1, the height is (5 + 1) × 3.5 = 21;
        ' the extra one is the title row.
        sng計算横幅 = sng行数幅 + sng点幅 + sng項目最大幅
        sng計算縦幅 = (bytそのほか + 1) * (sng文字サイズ * sng縮尺)

        '位置調整
        '付属補正座標(sng付属補正X, sng付属補正Y)計算
        sng付属補正X = 0
        sng付属補正Y = 0

        sng精度表座標X = 0
        sng精度表座標Y = 0
900:
        ' Only a positive 精度表番号 attaches a table. The cancel flag is reset first so a stale value
        ' cannot end the check early.
        If lng精度表番号 > 0 Then
            Dim stu精度表チェック用 As 精度表チェック用
            gblnキャンセル = False
            stu精度表チェック用.strエラー場所 = "精度表"
            stu精度表チェック用.bln付属出力 = True
            ' The table is measured with this note's text size, offset and scale so both blocks
            ' share one style.
            stu精度表チェック用.sng付属文字サイズ = sng文字サイズ
            stu精度表チェック用.sng付属文字オフセット = sng文字オフセット
            stu精度表チェック用.sng付属縮尺 = sng縮尺

            brtn精度表チェック = 精度表チェック(lng精度表番号, stu精度表チェック用)

            If brtn精度表チェック = False Or gblnキャンセル = True Then Return False

            ' Each value is the x distance from a block's left edge to its title centre. Their
            ' difference lines up the two titles when the blocks are stacked (位置関係 1 or 3).
            sng注記中央幅 = sng行数幅 + sng点幅 + sngタイトル幅 * 0.5
            sng付属精度表幅 = stu精度表チェック用.sng行数幅 + stu精度表チェック用.sng点幅 + stu精度表チェック用.sngタイトル幅 * 0.5
            ' 位置関係 0 or 2 puts the blocks side by side: widths add with the gap and height is the
            ' taller one. Other values stack them: width is the wider one and heights add with the
            ' gap.
            If byt位置関係 = 0 Or byt位置関係 = 2 Then
                sng付属幅 = sng計算横幅 + sng図間距離 + stu精度表チェック用.sng計算横幅
                sng付属高さ = IIf(sng計算縦幅 > stu精度表チェック用.sng計算縦幅, sng計算縦幅, stu精度表チェック用.sng計算縦幅)
            Else
                sng付属幅 = IIf(sng計算横幅 > stu精度表チェック用.sng計算横幅, sng計算横幅, stu精度表チェック用.sng計算横幅)
                sng付属高さ = sng計算縦幅 + sng図間距離 + stu精度表チェック用.sng計算縦幅

            End If

            ' 位置関係 2 shifts the note past the table and the gap. 位置関係 3 shifts it in Y by the
            ' table height and gap; 0 needs no shift.
            Select Case byt位置関係
                Case 1, 3
                    sng付属補正X = sng付属精度表幅 - sng注記中央幅

                Case 2
                    sng付属補正X = stu精度表チェック用.sng計算横幅 + sng図間距離
            End Select
            If byt位置関係 = 3 Then sng付属補正Y = -stu精度表チェック用.sng計算縦幅 - sng図間距離

            ' 基準点 0–8 form a 3×3 grid. Column (n mod 3) subtracts 0, half or all of the combined
            ' width, and row (n \ 3) adds 0, half or all of the height. For example, 4 with width
            ' 100 and height 40 gives X −50, Y +20. Any other value leaves the offsets unchanged.
            Select Case byt基準点
                Case 0
                Case 1
                    sng付属補正X = sng付属補正X - sng付属幅 * 0.5
                Case 2
                    sng付属補正X = sng付属補正X - sng付属幅
                Case 3
                    sng付属補正Y = sng付属補正Y + sng付属高さ * 0.5
                Case 4
                    sng付属補正X = sng付属補正X - sng付属幅 * 0.5
                    sng付属補正Y = sng付属補正Y + sng付属高さ * 0.5
                Case 5
                    sng付属補正X = sng付属補正X - sng付属幅
                    sng付属補正Y = sng付属補正Y + sng付属高さ * 0.5
                Case 6
                    sng付属補正Y = sng付属補正Y + sng付属高さ
                Case 7
                    sng付属補正X = sng付属補正X - sng付属幅 * 0.5
                    sng付属補正Y = sng付属補正Y + sng付属高さ
                Case 8
                    sng付属補正X = sng付属補正X - sng付属幅
                    sng付属補正Y = sng付属補正Y + sng付属高さ
            End Select

            ' The table origin relative to the note origin. For 0 and 2 it sits after or before
            ' the note with the gap. For 1 and 3 the title centres align in X, with Y offset by
            ' the note height or the table height plus the gap.
            Select Case byt位置関係
                Case 0
                    sng精度表座標X = sng計算横幅 + sng図間距離
                Case 1
                    sng精度表座標X = sng注記中央幅 - sng付属精度表幅
                    sng精度表座標Y = -sng計算縦幅 - sng図間距離
                Case 2
                    sng精度表座標X = -sng図間距離 - stu精度表チェック用.sng計算横幅
                Case 3
                    sng精度表座標X = sng注記中央幅 - sng付属精度表幅
                    sng精度表座標Y = sng図間距離 + stu精度表チェック用.sng計算縦幅
            End Select

        End If

        stu注記チェック用.sng計算横幅 = sng計算横幅
        stu注記チェック用.sng計算縦幅 = sng計算縦幅
        stu注記チェック用.sngタイトル幅 = sngタイトル幅
        stu注記チェック用.sng行数幅 = sng行数幅
        stu注記チェック用.sng点幅 = sng点幅
        ' Distance from line start to the group columns: widest line minus group width. With no
        ' group block, sng中項目幅 is still 0, so this equals the widest line.
        stu注記チェック用.sng中項目までの幅 = sng項目最大幅 - sng中項目幅
        ' Same idea for the deflection line, once for the load-plus-value part and once for the
        ' value column alone. Both stay equal to the widest line when たわみ is off.
        stu注記チェック用.sngたわみ中項目までの幅1 = sng項目最大幅 - sngたわみ中項目幅A
        stu注記チェック用.sngたわみ中項目までの幅2 = sng項目最大幅 - sngたわみ中項目幅B
        stu注記チェック用.sng付属補正X = sng付属補正X
        stu注記チェック用.sng付属補正Y = sng付属補正Y

        ' Both table coordinates stay 0 when no table is attached.
        stu注記チェック用.sng精度表X = sng精度表座標X
        stu注記チェック用.sng精度表Y = sng精度表座標Y

        Return True
    End Function
End Module

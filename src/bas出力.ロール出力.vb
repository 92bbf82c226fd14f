' Reads one roll record from TM_ロール by figure number, using the connection string gstr接続文字列, and
' uses it in two independent ways. ロール出力 turns the record's 作図種類 code into front, side and back
' flags and calls the per-view output routines in that fixed order, checking the global gblnキャンセル
' flag between calls. ロール穴判定 checks a hole circle (PCD, hole diameter, depth) against the roll's
' outer and inner diameters, the shaft fit diameters, the bevel diameters and the usable length.
' It returns False with a message fragment in strエラー when any check fails. Both functions show a
' MsgBox into the shared Result variable and return False when no record matches.
Option Strict Off
Option Explicit On

Imports JRO


Partial Module bas出力

    ''' <summary>
    ''' Returns False when the record is missing or the user cancels, and True otherwise. Each view
    ''' routine's result is written back into its flag, but that result does not change the value
    ''' this function returns.
    ''' </summary>
    Public Function ロール出力(ByVal LthWnd As Long, ByVal sng基準X As Single, ByVal sng基準Y As Single, ByVal lng図形番号 As Long, ByVal stuロールチェック As ロールチェック用) As Boolean

        Dim da_Roll As System.Data.OleDb.OleDbDataAdapter
        Dim adoCon As New System.Data.OleDb.OleDbConnection
        Dim cmdCmdBldr As New System.Data.OleDb.OleDbCommandBuilder
        Dim rsRoll As New DataSet
        Dim dv_Roll As New DataView
        Dim dr_Roll As DataRowView
        Dim bln正面出力 As Boolean

        Dim bln半割 As Boolean
        Dim bln側面出力 As Boolean
        Dim bln裏面出力 As Boolean
        Dim bln装飾面出力 As Boolean
        Dim bln左半分側面 As Boolean
        Dim bln左端面 As Boolean
        Dim bln右端面 As Boolean
        Dim bln左溝 As Boolean
        Dim bln中央溝 As Boolean
        Dim bln右溝 As Boolean
        Dim bln左テーパ As Boolean
        Dim bln中央左テーパ As Boolean
        Dim bln右テーパ As Boolean
        Dim bln中央右テーパ As Boolean

        Dim int作図種類 As Byte
        Dim bln左半分出力 As Boolean

        With adoCon
            .ConnectionString = gstr接続文字列
        End With

        'ロールテーブルのとり込み
        da_Roll = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_ロール WHERE 図形番号 = " & lng図形番号 & ";", adoCon)
        ' The adapter is given a closed connection, so Fill opens it for the query and closes it
        ' again; nothing here opens or disposes adoCon.
        da_Roll.Fill(rsRoll, "TM_ロール")
        dv_Roll.Table = rsRoll.Tables("TM_ロール")
        ' Only an empty result is treated as an error; if several rows share the figure number,
        ' only the first row (dv_Roll(0)) is used.
        If dv_Roll.Count = 0 Then
            Result = MsgBox("ロールテーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            ロール出力 = False
            Exit Function
        End If
        dr_Roll = dv_Roll(0)

        ' Option Strict Off lets the database value convert to Byte implicitly; a null field would
        ' fail at this assignment.
        int作図種類 = dr_Roll.Item("作図種類")
        bln左半分出力 = dr_Roll.Item("左半分出力")

        '正面・側面・裏面・装飾面の出力指示の信号
        Select Case int作図種類
            '正面
            Case gcon作図種類_正面図, gcon作図種類_正面図と側面図, gcon作図種類_正面図と裏面図, gcon作図種類_全図
                ' A combined code (for example front and side, or 全図) switches on several views,
                ' so the three Select blocks each test the same code independently.
                bln正面出力 = True
            Case Else
                bln正面出力 = False
        End Select

        '側面左・側面右
        Select Case int作図種類
            Case gcon作図種類_側面図, gcon作図種類_正面図と側面図, gcon作図種類_側面図と裏面図, gcon作図種類_全図
                bln側面出力 = True
            Case Else
                bln側面出力 = False
        End Select
        Select Case int作図種類
            '裏面
            Case gcon作図種類_裏面図, gcon作図種類_側面図と裏面図, gcon作図種類_正面図と裏面図, gcon作図種類_全図
                bln裏面出力 = True
            Case gcon作図種類_正面図と側面図 '正面・裏面のみの形状には現在存在しない
                bln裏面出力 = False
            Case Else
                bln裏面出力 = False
        End Select
        ' Left-half output suppresses the back view even when the drawing kind asks for it, for
        ' example 全図 with 左半分出力 set gives front and side only.
        If bln左半分出力 = True Then bln裏面出力 = False

        '正面出力
        If bln正面出力 = True Then
            bln正面出力 = ロール出力_正面(LthWnd, sng基準X, sng基準Y, lng図形番号, stuロールチェック)
        End If
        ' Pumps pending window messages only when input is waiting, so a cancel click can set
        ' gblnキャンセル before the next view starts; no check follows the back view because it is the
        ' last step.
        If GetInputState() <> 0 Then System.Windows.Forms.Application.DoEvents()
        If gblnキャンセル = True Then
            ロール出力 = False
            Exit Function
        End If
        '側面出力
        If bln側面出力 = True Then
            bln側面出力 = ロール出力_側面(LthWnd, sng基準X, sng基準Y, lng図形番号, stuロールチェック)
        End If
        If GetInputState() <> 0 Then System.Windows.Forms.Application.DoEvents()
        If gblnキャンセル = True Then
            ロール出力 = False
            Exit Function
        End If
        '裏面出力
        If bln裏面出力 = True Then
            bln裏面出力 = ロール出力_裏面(LthWnd, sng基準X, sng基準Y, lng図形番号, stuロールチェック)
        End If
        ロール出力 = True
    End Function

    ''' <summary>
    ''' bln向き selects which end the hole enters from: False checks the left shaft or bevel first,
    ''' True checks the right. The opposite end is checked only when bln貫通 is set. strエラー is left
    ''' untouched on success, and every message starts with の.
    ''' </summary>
    Public Function ロール穴判定(ByVal lng図形番号 As Long, _
                                ByVal sng左ハメ径 As Single, _
                                ByVal sng右ハメ径 As Single, _
                                ByVal sngPCD As Single, ByVal bln向き As Boolean, ByVal sng穴径 As Single, ByVal bln貫通 As Boolean, ByVal sng穴長さ As Single, ByVal str穴名 As String, ByRef strエラー As String) As Boolean

        Dim da_Roll As System.Data.OleDb.OleDbDataAdapter
        Dim adoCon As New System.Data.OleDb.OleDbConnection
        Dim rsRoll As New DataSet
        Dim dv_Roll As New DataView
        Dim dr_Roll As DataRowView

        Dim lng左軸番号 As Long
        Dim lng右軸番号 As Long
        Dim bln左半分出力 As Boolean
        Dim bln左端面 As Boolean
        Dim byt左内角処理 As Byte
        Dim byt左外角処理 As Byte
        Dim byt中央左角テーパ処理 As Byte
        Dim bln左段 As Boolean
        Dim bln右段 As Boolean
        Dim bln中央左段 As Boolean
        Dim bln中央右段 As Boolean
        Dim bln右端面 As Boolean
        Dim byt右内角処理 As Byte
        Dim byt右外角処理 As Byte
        Dim byt中央右角テーパ処理 As Byte
        Dim bln左アール左段 As Boolean
        Dim bln右アール左段 As Boolean
        Dim bln左アール右段 As Boolean
        Dim bln右アール右段 As Boolean
        Dim bln左軸 As Boolean
        Dim bln右軸 As Boolean
        Dim bln本体内部 As Boolean

        Dim sng左軸外径 As Single
        Dim sng右軸外径 As Single
        Dim sng左角の大きさ As Single
        Dim sng右角の大きさ As Single
        Dim sng中央左角の大きさ As Single
        Dim sng中央右角の大きさ As Single
        Dim sng左内角の大きさ As Single
        Dim sng右内角の大きさ As Single
        Dim sng左外角の大きさ As Single
        Dim sng右外角の大きさ As Single
        Dim sng内径 As Single
        Dim sng外径 As Single
        Dim sng長さ As Single
        Dim sng短縮長さ As Single
        Dim bln短縮表示 As Boolean
        Dim bln左開先 As Boolean
        Dim bln右開先 As Boolean
        Dim sng左開先径 As Single
        Dim sng右開先径 As Single
        Dim sng左開先長さ As Single
        Dim sng右開先長さ As Single
        Dim byt左開先角処理 As Byte
        Dim sng左開先角の大きさ As Single
        Dim byt右開先角処理 As Byte
        Dim sng右開先角の大きさ As Single

        Dim bln貫通判定 As Boolean

        Dim sngZ1 As Single
        Dim sngZ2 As Single

        Dim sng長さX As Single

        adoCon.ConnectionString = gstr接続文字列
        da_Roll = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_ロール WHERE 図形番号 = " & lng図形番号 & ";", adoCon)
        da_Roll.Fill(rsRoll, "TM_ロール")
        dv_Roll.Table = rsRoll.Tables("TM_ロール")
        If dv_Roll.Count = 0 Then
            Result = MsgBox("ロールテーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            ロール穴判定 = False
            Exit Function
        End If
        dr_Roll = dv_Roll(0)

        bln左半分出力 = dr_Roll.Item("左半分出力")
        bln本体内部 = dr_Roll.Item("本体内部")
        sng外径 = dr_Roll.Item("外径")
        sng内径 = dr_Roll.Item("内径")
        sng長さ = dr_Roll.Item("長さ")
        bln短縮表示 = dr_Roll.Item("短縮表示")
        sng短縮長さ = dr_Roll.Item("短縮長さ")

        bln左開先 = dr_Roll.Item("左開先使用")
        sng左開先径 = dr_Roll.Item("左開先径")
        sng左開先長さ = dr_Roll.Item("左開先長さ")
        byt左開先角処理 = dr_Roll.Item("左開先奥角処理")
        sng左開先角の大きさ = dr_Roll.Item("左開先奥角の大きさ")
        byt中央左角テーパ処理 = dr_Roll.Item("中央左角処理")
        sng中央左角の大きさ = dr_Roll.Item("中央左角の大きさ")

        bln右開先 = dr_Roll.Item("右開先使用")
        sng右開先径 = dr_Roll.Item("右開先径")
        sng右開先長さ = dr_Roll.Item("右開先長さ")
        byt右開先角処理 = dr_Roll.Item("右開先奥角処理")
        sng右開先角の大きさ = dr_Roll.Item("右開先奥角の大きさ")
        byt中央右角テーパ処理 = dr_Roll.Item("中央右角処理")
        sng中央右角の大きさ = dr_Roll.Item("中央右角の大きさ")

        byt左外角処理 = dr_Roll.Item("左外角処理")
        sng左外角の大きさ = dr_Roll.Item("左外角の大きさ")
        byt左内角処理 = dr_Roll.Item("左内角処理")
        sng左内角の大きさ = dr_Roll.Item("左内角の大きさ")
        byt右外角処理 = dr_Roll.Item("右外角処理")
        sng右外角の大きさ = dr_Roll.Item("右外角の大きさ")
        byt右内角処理 = dr_Roll.Item("右内角処理")
        sng右内角の大きさ = dr_Roll.Item("右内角の大きさ")
        lng左軸番号 = dr_Roll.Item("左軸番号")
        lng右軸番号 = dr_Roll.Item("右軸番号")

        ' A zero size turns its corner treatment off, so later logic never sees a treatment with
        ' no size.
        If sng左開先角の大きさ = 0! Then byt左開先角処理 = gcon角処理_無し
        If sng中央左角の大きさ = 0! Then byt中央左角テーパ処理 = 0
        If sng右開先角の大きさ = 0! Then byt右開先角処理 = gcon角処理_無し
        If sng中央右角の大きさ = 0! Then byt中央右角テーパ処理 = 0
        If sng左外角の大きさ = 0! Then byt左外角処理 = gcon角処理_無し
        If sng左内角の大きさ = 0! Then byt左内角処理 = gcon角処理_無し
        If sng右外角の大きさ = 0! Then byt右外角処理 = gcon角処理_無し
        If sng右内角の大きさ = 0! Then byt右内角処理 = gcon角処理_無し

        ' In left-half output the right bevel, the right corners and the right shaft (番号 0) are
        ' treated as absent.
        If bln左半分出力 = True Then
            bln右開先 = False
            byt右開先角処理 = gcon角処理_無し
            byt中央右角テーパ処理 = 0
            byt右外角処理 = gcon角処理_無し
            byt右内角処理 = gcon角処理_無し
            lng右軸番号 = 0
        End If

        ' A roll with no internal body is treated as solid: inner diameter 0 and every bevel and
        ' inner corner off. The checks below then go to the shaft branch.
        If bln本体内部 = False Then
            sng内径 = 0!
            bln左開先 = False
            bln右開先 = False
            byt左開先角処理 = gcon角処理_無し
            byt中央左角テーパ処理 = 0
            byt右開先角処理 = gcon角処理_無し
            byt中央右角テーパ処理 = 0
            byt左内角処理 = gcon角処理_無し
            byt右内角処理 = gcon角処理_無し
        End If

        ロール穴判定 = False

        ' Z1 and Z2 are the outer and inner diameters swept by the holes: PCD 100 with hole 10
        ' gives 110 and 90. With outer diameter 108, Z1 = 110 ≥ 108 reports that the hole reaches
        ' the outer diameter.
        sngZ1 = sngPCD + sng穴径
        sngZ2 = sngPCD - sng穴径

        ' These first two failures need no Exit Function, because the Else branch holding every
        ' other check and the success assignment is skipped.
        If sngPCD >= sng外径 Then
            strエラー = "のPCDを外径より小さく下さい"
        ElseIf sngZ1 >= sng外径 Then
            strエラー = "の" & str穴名 & "が外径にかかっています"
        Else
            If bln本体内部 = True Then
                ' Mirrors the outer check from inside: PCD 100, hole 10, inner 92 gives Z2 = 90 ≤
                ' 92, so the hole reaches the bore.
                If sngPCD <= sng内径 Then
                    strエラー = "のPCDを内径より大きくして下さい"
                    Exit Function
                ElseIf sngZ2 <= sng内径 Then
                    strエラー = "の" & str穴名 & "が内径にかかっています"
                    Exit Function
                End If
            End If

            bln貫通判定 = False

            If bln本体内部 = False Then
                If bln向き = False Then
                    ' A shaft number above 0 means a shaft is fitted; its fit diameter comes from
                    ' the caller, not from the record.
                    If lng左軸番号 > 0 Then
                        If sngPCD <= sng左ハメ径 Then
                            strエラー = "のPCDを左軸の最根元径より大きくして下さい"
                            Exit Function
                        ElseIf sngZ2 <= sng左ハメ径 Then
                            strエラー = "の" & str穴名 & "が左軸の最根元径にかかっています"
                            Exit Function
                        End If
                    End If
                    If bln貫通 = True And lng右軸番号 > 0 Then
                        If sngPCD <= sng右ハメ径 Then
                            strエラー = "のPCDを右軸の最根元径より大きくして下さい"
                            Exit Function
                        ElseIf sngZ2 <= sng右ハメ径 Then
                            strエラー = "の" & str穴名 & "が右軸の最根元径にかかっています"
                            Exit Function
                        End If
                    End If
                Else
                    If lng右軸番号 > 0 Then
                        If sngPCD <= sng右ハメ径 Then
                            strエラー = "のPCDを右軸の最根元径より大きくして下さい"
                            Exit Function
                        ElseIf sngZ2 <= sng右ハメ径 Then
                            strエラー = "の" & str穴名 & "が右軸の最根元径にかかっています"
                            Exit Function
                        End If
                    End If
                    If bln貫通 = True And lng左軸番号 > 0 Then
                        If sngPCD <= sng左ハメ径 Then
                            strエラー = "のPCDを左軸の最根元径より大きくして下さい"
                            Exit Function
                        ElseIf sngZ2 <= sng左ハメ径 Then
                            strエラー = "の" & str穴名 & "が左軸の最根元径にかかっています"
                            Exit Function
                        End If
                    End If
                End If
            Else
                If bln向き = False Then
                    If bln左開先 = True Then
                        ' An exact match gets its own message. After that, a bevel diameter lying
                        ' between Z2 and Z1 means the hole straddles the bevel step: PCD 100, hole
                        ' 10, bevel 95 gives 90 ≤ 95 ≤ 110.
                        If sngPCD = sng左開先径 Then
                            strエラー = "のPCDが左開先径と同じになっています"
                            Exit Function
                        ElseIf sngZ2 <= sng左開先径 And sngZ1 >= sng左開先径 Then
                            strエラー = "の" & str穴名 & "が左開先径にかかっています"
                            Exit Function
                        End If
                    End If
                    If bln貫通 = True And bln右開先 = True Then
                        If sngPCD = sng右開先径 Then
                            strエラー = "のPCDが右開先径と同じになっています"
                            Exit Function
                        ElseIf sngZ2 <= sng右開先径 And sngZ1 >= sng右開先径 Then
                            strエラー = "の" & str穴名 & "が右開先径にかかっています"
                            Exit Function
                        End If
                    End If
                Else
                    If bln右開先 = True Then
                        If sngPCD = sng右開先径 Then
                            strエラー = "のPCDが右開先径と同じになっています"
                            Exit Function
                        ElseIf sngZ2 <= sng右開先径 And sngZ1 >= sng右開先径 Then
                            strエラー = "の" & str穴名 & "が右開先径にかかっています"
                            Exit Function
                        End If
                    End If
                    If bln貫通 = True And bln左開先 = True Then
                        If sngPCD = sng左開先径 Then
                            strエラー = "のPCDが左開先径と同じになっています"
                            Exit Function
                        ElseIf sngZ2 <= sng左開先径 And sngZ1 >= sng左開先径 Then
                            strエラー = "の" & str穴名 & "が左開先径にかかっています"
                            Exit Function
                        End If
                    End If
                End If
            End If

            ' The usable depth starts at the full length. Each bevel whose diameter exceeds the
            ' PCD has its length removed, since the hole circle lies inside that recess: length
            ' 200 with a 30-long left bevel gives 170.
            sng長さX = sng長さ
            If bln本体内部 = True Then
                If bln左開先 = True Then
                    If sngPCD < sng左開先径 Then
                        sng長さX = sng長さX - sng左開先長さ
                    End If
                End If
                If bln右開先 = True Then
                    If sngPCD < sng右開先径 Then
                        sng長さX = sng長さX - sng右開先長さ
                    End If
                End If
            End If

            ' Only blind holes are limited. The depth must be strictly less than the usable
            ' length, so 170 against 170 fails, and the message embeds that length.
            If bln貫通 = False Then
                If sng穴長さ >= sng長さX Then
                    strエラー = "の" & str穴名 & "の深さを" & sng長さX & "より小さくして下さい"
                    Exit Function
                End If
            End If

            ロール穴判定 = True
        End If

    End Function


End Module

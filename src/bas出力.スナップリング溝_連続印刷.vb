' Sends drawing and plotting commands to a running CAD program as text strings through MSG送信, one
' command per call, with the window handle narrowed by CInt. 内径スナップリング溝出力 builds _LINE commands
' that outline an inner-diameter groove, an optional snap ring and an optional bearing, mirrored
' above and below a centre line at sng基準Y. 連続印刷 opens one drawing, waits for CAD to accept
' commands, runs a command-line -PLOT, saves to CADTMP.DWG in the start-up folder and closes the
' drawing. Across a series of calls, its ByRef flags carry the FILEDIA, ISAVEBAK and PROXYNOTICE
' values recorded on the first call to the last call, where they are restored.
Option Strict Off
Option Explicit On
Partial Module bas出力

    ''' <summary>
    ''' Draws every feature as a separate two-point _LINE, each placed at base Y plus or minus a
    ''' radius, so the upper and lower halves always mirror each other. X positions come from the
    ''' caller unchanged: sng溝基準X and sng溝反対X bound the groove, sngスナップX is the far edge of the snap
    ''' ring and bearing, and sng基準X is the near edge of the bearing.
    ''' </summary>
    Public Sub 内径スナップリング溝出力(ByVal LthWnd As Long, ByVal sng基準X As Single, ByVal sng基準Y As Single, ByVal sng溝基準X As Single, ByVal sng溝反対X As Single, ByVal sngスナップX As Single, ByVal sng内径 As Single, ByVal sng溝底径 As Single, ByVal sngスナップリング径 As Single, ByVal sngベアリング径 As Single, ByVal bln組込み出力 As Boolean, ByVal blnスナップリング使用 As Boolean, ByVal blnベアリング使用 As Boolean)

        Dim strDraw As String
        Dim s As String
        Dim sng内径の半径 As Single
        Dim sng溝位置 As Single
        Dim sng溝底径の半径 As Single
        Dim sngスナップリング溝の半径 As Single
        Dim sngベアリング径の半径 As Single

        ' Diameters are halved once here, and every Y below is sng基準Y ± one of these radii. For
        ' example, sng基準Y = 100, sng内径 = 40 and sng溝底径 = 44 give radii 20 and 22, so the groove
        ' lines sit at Y 122/120 above and 78/80 below.
        sng内径の半径 = sng内径 * 0.5
        sng溝底径の半径 = sng溝底径 * 0.5
        sngスナップリング溝の半径 = sngスナップリング径 * 0.5
        sngベアリング径の半径 = (sngベアリング径 * 0.5)

        ' Every command built below is s, then two points separated by vbCr, then two more vbCr.
        ' The first ends the second point, and the empty one ends the LINE command after a single
        ' segment, so each MSG送信 call leaves CAD back at the command prompt.
        s = "_LINE" & vbCr

        ' With bln組込み出力 True, both groove walls are drawn only between the groove bottom radius
        ' and the inner radius. Otherwise the groove base wall runs across the whole groove-bottom
        ' span.
        If bln組込み出力 Then

            '溝を書く
            '上面に溝を書く
            strDraw = s & sng溝基準X.ToString("0.####") & "," & (sng基準Y + sng溝底径の半径).ToString("0.####") & vbCr & sng溝基準X.ToString("0.####") & "," & (sng基準Y + sng内径の半径).ToString("0.####") & vbCr & vbCr
            ' With the example numbers and sng溝基準X = 10, this sends "_LINE", "10,122", "10,120"
            ' and an empty line. The "0.####" format keeps up to four decimals and drops trailing
            ' zeros, so 10 prints as "10" and 10.25 as "10.25".
            MSG送信(CInt(LthWnd), strDraw)
            '下面に溝を書く
            strDraw = s & sng溝基準X.ToString("0.####") & "," & (sng基準Y - sng溝底径の半径).ToString("0.####") & vbCr & sng溝基準X.ToString("0.####") & "," & (sng基準Y - sng内径の半径).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)


            '溝反対を書く
            '上面に溝反対を書く
            strDraw = s & sng溝反対X.ToString("0.####") & "," & (sng基準Y + sng溝底径の半径).ToString("0.####") & vbCr & sng溝反対X.ToString("0.####") & "," & (sng基準Y + sng内径の半径).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)
            '下面に溝反対を書く
            strDraw = s & sng溝反対X.ToString("0.####") & "," & (sng基準Y - sng溝底径の半径).ToString("0.####") & vbCr & sng溝反対X.ToString("0.####") & "," & (sng基準Y - sng内径の半径).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)
        Else

            '溝を書く
            '上面溝
            strDraw = s & sng溝基準X.ToString("0.####") & "," & (sng基準Y + sng溝底径の半径).ToString("0.####") & vbCr & sng溝基準X.ToString("0.####") & "," & (sng基準Y - sng溝底径の半径).ToString("0.####") & vbCr & vbCr
            ' This single vertical crosses the centre line, from +bottom radius to −bottom radius,
            ' instead of the two short walls used in the built-in case.
            MSG送信(CInt(LthWnd), strDraw)
            '下面を書く
            If blnベアリング使用 = True Then
                sng溝位置 = sngベアリング径の半径
            Else
                sng溝位置 = sng溝底径の半径
            End If
            strDraw = s & sng溝反対X.ToString("0.####") & "," & (sng基準Y + sng溝位置).ToString("0.####") & vbCr & sng溝反対X.ToString("0.####") & "," & (sng基準Y - sng溝位置).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)
        End If

        '上面底辺
        strDraw = s & sng溝基準X.ToString("0.####") & "," & (sng基準Y + sng溝底径の半径).ToString("0.####") & vbCr & sng溝反対X.ToString("0.####") & "," & (sng基準Y + sng溝底径の半径).ToString("0.####") & vbCr & vbCr
        ' Both branches end here: the groove bottoms are horizontal lines at ± the groove bottom
        ' radius, from sng溝基準X to sng溝反対X.
        MSG送信(CInt(LthWnd), strDraw)
        '下面を底辺を書く
        strDraw = s & sng溝基準X.ToString("0.####") & "," & (sng基準Y - sng溝底径の半径).ToString("0.####") & vbCr & sng溝反対X.ToString("0.####") & "," & (sng基準Y - sng溝底径の半径).ToString("0.####") & vbCr & vbCr
        MSG送信(CInt(LthWnd), strDraw)

        ' The snap ring is a closed rectangle on each side. Its verticals at sng溝基準X and sngスナップX
        ' run from the groove bottom radius to the snap ring radius, and its horizontals join them
        ' at both radii. The edge at the groove bottom radius repeats part of the groove bottom
        ' line already drawn.
        If blnスナップリング使用 = True Then

            'スナップリング溝を書く
            '上面スナップリング溝を書く
            strDraw = s & sng溝基準X.ToString("0.####") & "," & (sng基準Y + sng溝底径の半径).ToString("0.####") & vbCr & sng溝基準X.ToString("0.####") & "," & (sng基準Y + sngスナップリング溝の半径).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)

            '下面スナップリング溝を書く
            strDraw = s & sng溝基準X.ToString("0.####") & "," & (sng基準Y - sng溝底径の半径).ToString("0.####") & vbCr & sng溝基準X.ToString("0.####") & "," & (sng基準Y - sngスナップリング溝の半径).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)

            'スナップリングスナップXを書く
            '上面スナップリングスナップXを書く
            strDraw = s & sngスナップX.ToString("0.####") & "," & (sng基準Y + sng溝底径の半径).ToString("0.####") & vbCr & sngスナップX.ToString("0.####") & "," & (sng基準Y + sngスナップリング溝の半径).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)

            '下面スナップリングスナップXを書く
            strDraw = s & sngスナップX.ToString("0.####") & "," & (sng基準Y - sng溝底径の半径).ToString("0.####") & vbCr & sngスナップX.ToString("0.####") & "," & (sng基準Y - sngスナップリング溝の半径).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)

            'スナップ溝基準Xを書く
            '上面スナップ溝基準Xを書く
            strDraw = s & sng溝基準X.ToString("0.####") & "," & (sng基準Y + sng溝底径の半径).ToString("0.####") & vbCr & sngスナップX.ToString("0.####") & "," & (sng基準Y + sng溝底径の半径).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)

            '下面スナップ溝基準Xを書く
            strDraw = s & sng溝基準X.ToString("0.####") & "," & (sng基準Y - sng溝底径の半径).ToString("0.####") & vbCr & sngスナップX.ToString("0.####") & "," & (sng基準Y - sng溝底径の半径).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)

            '上面底辺
            strDraw = s & sng溝基準X.ToString("0.####") & "," & (sng基準Y + sngスナップリング溝の半径).ToString("0.####") & vbCr & sngスナップX.ToString("0.####") & "," & (sng基準Y + sngスナップリング溝の半径).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)

            '下面底辺
            strDraw = s & sng溝基準X.ToString("0.####") & "," & (sng基準Y - sngスナップリング溝の半径).ToString("0.####") & vbCr & sngスナップX.ToString("0.####") & "," & (sng基準Y - sngスナップリング溝の半径).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)

        End If

        ' The bearing is a rectangle on each side, between sng基準X and sngスナップX and from the inner
        ' radius to the bearing radius. Both diagonals are added later, so each side shows a
        ' crossed box.
        If blnベアリング使用 Then
            'スナップベアリングを書く
            '上面スナップベアリングを書く
            strDraw = s & sng基準X.ToString("0.####") & "," & (sng基準Y + sng内径の半径).ToString("0.####") & vbCr & sng基準X.ToString("0.####") & "," & (sng基準Y + sngベアリング径の半径).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)

            '下面スナップベアリングを書く
            strDraw = s & sng基準X.ToString("0.####") & "," & (sng基準Y - sng内径の半径).ToString("0.####") & vbCr & sng基準X.ToString("0.####") & "," & (sng基準Y - sngベアリング径の半径).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)

            'ベアリングスナップXを書く
            '上面ベアリングスナップXを書く
            strDraw = s & sngスナップX.ToString("0.####") & "," & (sng基準Y + sng内径の半径).ToString("0.####") & vbCr & sngスナップX.ToString("0.####") & "," & (sng基準Y + sngベアリング径の半径).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)

            '下面ベアリングスナップXを書く
            strDraw = s & sngスナップX.ToString("0.####") & "," & (sng基準Y - sng内径の半径).ToString("0.####") & vbCr & sngスナップX.ToString("0.####") & "," & (sng基準Y - sngベアリング径の半径).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)

            'ベアリング基準Xを書く
            '上面ベアリング基準Xを書く
            strDraw = s & sng基準X.ToString("0.####") & "," & (sng基準Y + sng内径の半径).ToString("0.####") & vbCr & sngスナップX.ToString("0.####") & "," & (sng基準Y + sng内径の半径).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)

            '下面スナップベアリング基準Xを書く
            strDraw = s & sng基準X.ToString("0.####") & "," & (sng基準Y - sng内径の半径).ToString("0.####") & vbCr & sngスナップX.ToString("0.####") & "," & (sng基準Y - sng内径の半径).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)

            '上面底辺
            strDraw = s & sng基準X.ToString("0.####") & "," & (sng基準Y + sngベアリング径の半径).ToString("0.####") & vbCr & sngスナップX.ToString("0.####") & "," & (sng基準Y + sngベアリング径の半径).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)

            '下面底辺
            strDraw = s & sng基準X.ToString("0.####") & "," & (sng基準Y - sngベアリング径の半径).ToString("0.####") & vbCr & sngスナップX.ToString("0.####") & "," & (sng基準Y - sngベアリング径の半径).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)

            '上面対角線を書く
            strDraw = s & sng基準X.ToString("0.####") & "," & (sng基準Y + sng内径の半径).ToString("0.####") & vbCr & sngスナップX.ToString("0.####") & "," & (sng基準Y + sngベアリング径の半径).ToString("0.####") & vbCr & vbCr
            ' The diagonal joins the inner-radius corner at sng基準X to the bearing-radius corner at
            ' sngスナップX. The reverse diagonal below swaps the two radii.
            MSG送信(CInt(LthWnd), strDraw)

            '下面対角線を書く
            strDraw = s & sng基準X.ToString("0.####") & "," & (sng基準Y - sng内径の半径).ToString("0.####") & vbCr & sngスナップX.ToString("0.####") & "," & (sng基準Y - sngベアリング径の半径).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)

            '上面逆対角線を書く
            strDraw = s & sng基準X.ToString("0.####") & "," & (sng基準Y + sngベアリング径の半径).ToString("0.####") & vbCr & sngスナップX.ToString("0.####") & "," & (sng基準Y + sng内径の半径).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)

            '下面逆対角線を書く
            strDraw = s & sng基準X.ToString("0.####") & "," & (sng基準Y - sngベアリング径の半径).ToString("0.####") & vbCr & sngスナップX.ToString("0.####") & "," & (sng基準Y - sng内径の半径).ToString("0.####") & vbCr & vbCr
            MSG送信(CInt(LthWnd), strDraw)

            ' Only in the non-built-in case, and only when a bearing is drawn, the wall at sng溝反対X
            ' also gets the segments from groove bottom to inner radius. sng溝底径 * 0.5 equals
            ' sng溝底径の半径.
            If Not bln組込み出力 Then
                strDraw = s & sng溝反対X.ToString("0.####") & "," & (sng基準Y + sng溝底径 * 0.5).ToString("0.####") & vbCr & sng溝反対X.ToString("0.####") & "," & (sng基準Y + sng内径の半径).ToString("0.####") & vbCr & vbCr
                MSG送信(CInt(LthWnd), strDraw)

                strDraw = s & sng溝反対X.ToString("0.####") & "," & (sng基準Y - sng溝底径 * 0.5).ToString("0.####") & vbCr & sng溝反対X.ToString("0.####") & "," & (sng基準Y - sng内径の半径).ToString("0.####") & vbCr & vbCr
                MSG送信(CInt(LthWnd), strDraw)
            End If

        End If

    End Sub


    ''' <summary>
    ''' Returns True only after the full command sequence has been sent. Every early exit leaves the
    ''' default False, usually after a message box. bln初回 decides whether the three system variables
    ''' are recorded and set to 0, and bln最終回 decides whether they are set back to 1. The caller
    ''' must pass the same three flag variables on every call of a series so the last call sees what
    ''' the first call stored.
    ''' </summary>
    Public Function 連続印刷(ByVal strパス As String, ByVal str出力デバイス As String, ByVal str用紙サイズ As String, ByVal bln初回 As Boolean, ByVal bln最終回 As Boolean, ByRef blnFILEDIA As Boolean, ByRef blnISAVEBAK As Boolean, ByRef blnPROXYNOTICE As Boolean) As Boolean

        Dim bln待機 As Boolean
        Dim bytコード As Byte
        Dim lngコマンド受付 As Long
        Dim strコマンド As String
        Dim str変数値 As String
        Dim bln時間切れ As Boolean
        Dim strディレクトリ As String
        Dim blnオートキャド存在 As Boolean


        ' An empty path stops here, before any process is started.
        If strパス = "" Then
            連続印刷 = False
            Result = MsgBox("ファイルを選択して下さい", MsgBoxStyle.Information, "連続印刷")
            Exit Function
        End If

        If System.IO.File.Exists(strパス) = False Then
            連続印刷 = False
            Result = MsgBox(strパス & "が見つかりません", MsgBoxStyle.Information, "連続印刷")
            Exit Function
        End If

        str変数値 = ""

        'キャドを起動する
        strディレクトリ = System.Windows.Forms.Application.StartupPath & "\CADTMP.DWG"
        ' Whether CADTMP.DWG already exists is decided now, before CAD starts. That answer later
        ' determines whether the overwrite prompt of SAVEAS gets a "Y".
        blnオートキャド存在 = System.IO.File.Exists(strディレクトリ)
        ' The file is opened through its associated program. Using only disposes the returned
        ' Process object, which may be Nothing, and leaves the started program running.
        Using prc As System.Diagnostics.Process = System.Diagnostics.Process.Start(strパス)
        End Using
        ' If 起動待ち fails, the function returns False without showing a message of its own.
        bln待機 = 起動待ち(strパス)
        If bln待機 = False Then
            Exit Function
        End If

        strコマンド = ""
        ' At every wait, a True bln時間切れ asks the user to bring CAD to the command prompt;
        ' otherwise it asks the user to start AutoCAD or AutoCAD LT.
        bln待機 = 指定待ち(gcon指定待ち_処理待ちコマンド, strコマンド, bln時間切れ)

        If bln待機 = False Then
            If bln時間切れ = True Then
                bytコード = CByte(MsgBox("CAD をコマンド受付状態にして下さい", MsgBoxStyle.Information, "DXF変換"))
            Else
                bytコード = CByte(MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "DXF変換"))
            End If
            Exit Function
        End If

        ' After CAD reports readiness, the function pauses for the configured sng処理待ち時間 and lets
        ' pending window messages run before 命令準備 is asked for a handle.
        SleepWait(gstuオプション.sng処理待ち時間)


        System.Windows.Forms.Application.DoEvents()


        lngコマンド受付 = 命令準備()

        ' Under Option Strict Off, a zero handle counts as False. In that case no command is sent,
        ' and the function returns False without a message.
        If lngコマンド受付 Then


            ' Only the first call of a series switches FILEDIA, ISAVEBAK and PROXYNOTICE to 0 and
            ' records their values into the ByRef flags. Each setting is followed by a wait and a
            ' 変数取得 read, and any failure ends the function.
            If bln初回 = True Then

                strコマンド = "_FILEDIA" & vbCr & "0" & vbCr
                MSG送信(CInt(lngコマンド受付), strコマンド)

                bln待機 = 指定待ち(gcon指定待ち_処理待ちコマンド, strコマンド, bln時間切れ)

                If bln待機 = False Then
                    If bln時間切れ = True Then
                        bytコード = CByte(MsgBox("FILEDIAの設定が完了出来ません", MsgBoxStyle.Information, "DXF変換"))
                        Exit Function
                    Else
                        bytコード = CByte(MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "DXF変換"))
                        Exit Function
                    End If
                End If

                bln待機 = 変数取得(strコマンド, str変数値)

                If bln待機 = False Then
                    bytコード = CByte(MsgBox("変数を取得できません", MsgBoxStyle.Information, "DXF変換"))
                    Exit Function
                End If
                ' Only the exact string "1" sets a flag to True. Any other text, including an
                ' empty string, records False, and that variable is then not set back to 1 on the
                ' last call.
                If str変数値 = "1" Then
                    blnFILEDIA = True
                Else
                    blnFILEDIA = False
                End If


                strコマンド = "_ISAVEBAK" & vbCr & "0" & vbCr
                MSG送信(CInt(lngコマンド受付), strコマンド)

                bln待機 = 指定待ち(gcon指定待ち_処理待ちコマンド, strコマンド, bln時間切れ)
                If bln待機 = False Then
                    If bln時間切れ = True Then
                        bytコード = CByte(MsgBox("ISAVEBAKの設定が完了出来ません", MsgBoxStyle.Information, "連続印刷"))
                        Exit Function
                    Else
                        bytコード = CByte(MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "連続印刷"))
                        Exit Function
                    End If
                End If
                bln待機 = 変数取得(strコマンド, str変数値)

                If bln待機 = False Then
                    bytコード = CByte(MsgBox("変数を取得できません", MsgBoxStyle.Information, "連続印刷"))
                    Exit Function
                End If
                If str変数値 = "1" Then
                    blnISAVEBAK = True
                Else
                    blnISAVEBAK = False
                End If

                strコマンド = "_PROXYNOTICE" & vbCr & "0" & vbCr
                MSG送信(CInt(lngコマンド受付), strコマンド)

                bln待機 = 指定待ち(gcon指定待ち_処理待ちコマンド, strコマンド, bln時間切れ)
                If bln待機 = False Then
                    If bln時間切れ = True Then
                        bytコード = CByte(MsgBox("PROXYNOTICEの設定が完了出来ません", MsgBoxStyle.Information, "連続印刷"))
                        Exit Function
                    Else
                        bytコード = CByte(MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "連続印刷"))
                        Exit Function
                    End If
                End If
                bln待機 = 変数取得(strコマンド, str変数値)

                If bln待機 = False Then
                    bytコード = CByte(MsgBox("変数を取得できません", MsgBoxStyle.Information, "連続印刷"))
                    Exit Function
                End If
                If str変数値 = "1" Then
                    blnPROXYNOTICE = True
                Else
                    blnPROXYNOTICE = False
                End If


            End If

            ' -PLOT is the command-line form of plotting. The "Y" asks for the detailed
            ' configuration, so the device and paper size can be answered by name below.
            strコマンド = "-PLOT" & vbCr & "Y" & vbCr
            MSG送信(CInt(lngコマンド受付), strコマンド)

            ' This sends a lone vbCr, which accepts the default for the prompt that follows the
            ' detailed-configuration answer.
            strコマンド = "" & vbCr & ""
            MSG送信(CInt(lngコマンド受付), strコマンド)

            ' After the device name is sent, the function waits for the device confirmation state.
            ' A timeout is reported as a device that cannot be used.
            strコマンド = str出力デバイス & vbCr
            MSG送信(CInt(lngコマンド受付), strコマンド)

            bln待機 = 指定待ち(gcon指定待ち_確認_出力デバイス, strコマンド, bln時間切れ)

            If bln待機 = False Then
                If bln時間切れ Then
                    bytコード = CByte(MsgBox("指定不可能な出力デバイスです", MsgBoxStyle.Information, "連続印刷"))
                    Exit Function
                Else
                    bytコード = CByte(MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "連続印刷"))
                    Exit Function
                End If
            End If

            strコマンド = str用紙サイズ & vbCr
            MSG送信(CInt(lngコマンド受付), strコマンド)

            bln待機 = 指定待ち(gcon指定待ち_確認_用紙サイズ, strコマンド, bln時間切れ)

            If bln待機 = False Then
                If bln時間切れ = True Then
                    bytコード = CByte(MsgBox("指定不可能な用紙サイズです", MsgBoxStyle.Information, "連続印刷"))
                    Exit Function
                Else
                    bytコード = CByte(MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "連続印刷"))
                    Exit Function
                End If
            End If

            ' Twelve bare Enters accept the defaults for the prompts that follow the paper size.
            ' The count must match CAD's prompt sequence, or the "Y" sent after the next wait
            ' lands on a different prompt.
            strコマンド = "" & vbCr
            MSG送信(CInt(lngコマンド受付), strコマンド)
            strコマンド = "" & vbCr
            MSG送信(CInt(lngコマンド受付), strコマンド)
            strコマンド = "" & vbCr
            MSG送信(CInt(lngコマンド受付), strコマンド)
            strコマンド = "" & vbCr
            MSG送信(CInt(lngコマンド受付), strコマンド)
            strコマンド = "" & vbCr
            MSG送信(CInt(lngコマンド受付), strコマンド)
            strコマンド = "" & vbCr
            MSG送信(CInt(lngコマンド受付), strコマンド)
            strコマンド = "" & vbCr
            MSG送信(CInt(lngコマンド受付), strコマンド)
            strコマンド = "" & vbCr
            MSG送信(CInt(lngコマンド受付), strコマンド)
            strコマンド = "" & vbCr
            MSG送信(CInt(lngコマンド受付), strコマンド)
            strコマンド = "" & vbCr
            MSG送信(CInt(lngコマンド受付), strコマンド)
            strコマンド = "" & vbCr
            MSG送信(CInt(lngコマンド受付), strコマンド)
            strコマンド = "" & vbCr
            MSG送信(CInt(lngコマンド受付), strコマンド)

            bln待機 = 指定待ち(gcon指定待ち_確認_印刷続行, strコマンド, bln時間切れ)

            If bln待機 = False Then
                If bln時間切れ = True Then
                    bytコード = CByte(MsgBox("連続印刷が出来ません", MsgBoxStyle.Information, "連続印刷"))
                    Exit Function
                Else
                    bytコード = CByte(MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "連続印刷"))
                    Exit Function
                End If
            End If


            ' This "Y" answers the prompt reached after the 印刷続行 wait. After it, SAVEAS is sent
            ' with an extra Enter that accepts the default at its first prompt, and then the
            ' target path is given.
            strコマンド = "Y" & vbCr
            MSG送信(CInt(lngコマンド受付), strコマンド)

            strコマンド = "SAVEAS" & vbCr & vbCr
            MSG送信(CInt(lngコマンド受付), strコマンド)

            strコマンド = strディレクトリ & vbCr
            MSG送信(CInt(lngコマンド受付), strコマンド)

            ' When CADTMP.DWG existed at the start, SAVEAS asks for overwrite confirmation, and
            ' this "Y" answers it. Without it, the following commands would be typed into that
            ' prompt instead.
            If blnオートキャド存在 = True Then
                strコマンド = "Y" & vbCr
                MSG送信(CInt(lngコマンド受付), strコマンド)
            End If

            ' Only the last call of a series sets variables back to 1, and only those whose flag
            ' recorded "1" on the first call.
            If bln最終回 = True Then
                If blnFILEDIA Then
                    strコマンド = "_FILEDIA" & vbCr & "1" & vbCr
                    MSG送信(CInt(lngコマンド受付), strコマンド)
                End If
                If blnISAVEBAK Then
                    strコマンド = "_ISAVEBAK" & vbCr & "1" & vbCr
                    MSG送信(CInt(lngコマンド受付), strコマンド)
                End If
                If blnPROXYNOTICE = True Then
                    strコマンド = "_PROXYNOTICE" & vbCr & "1" & vbCr
                    MSG送信(CInt(lngコマンド受付), strコマンド)
                End If
            End If

            ' CLOSE is sent after the save to CADTMP.DWG. The function reports True once it has
            ' sent the commands, without waiting for CAD to finish them.
            strコマンド = "CLOSE" & vbCr
            MSG送信(CInt(lngコマンド受付), strコマンド)

            連続印刷 = True
        End If

    End Function

    ''' <summary>
    ''' Sets FILEDIA, ISAVEBAK and PROXYNOTICE to 1 regardless of their earlier values, unlike the
    ''' end of 連続印刷, which restores only the variables recorded as 1. No wait is made between the
    ''' three commands.
    ''' </summary>
    Public Sub 保存ダイアログオン(ByVal LthWnd As Long)

        Dim strコマンド As String

        strコマンド = "_FILEDIA" & vbCr & "1" & vbCr
        MSG送信(CInt(LthWnd), strコマンド)

        strコマンド = "_ISAVEBAK" & vbCr & "1" & vbCr
        MSG送信(CInt(LthWnd), strコマンド)

        strコマンド = "_PROXYNOTICE" & vbCr & "1" & vbCr
        MSG送信(CInt(LthWnd), strコマンド)
    End Sub

End Module

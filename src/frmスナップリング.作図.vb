' Builds a cross-section of a snap ring groove, or of the ring in its groove, and sends it to a
' CAD program as command text; it also lets the user edit the dimension settings. The draw handler
' saves the form's inputs and base point, then picks the size row for the chosen figure type and
' nominal size. It halves the diameters to radii around the base point's Y and works out the
' groove's X span from the base point, the distance and the direction radio buttons. Every layer
' change, line and dimension is a command string sent through MSG送信 with the handle from 命令準備, so
' the order of the sends is the order in which the CAD program runs them. Only the groove figures
' (figure types 0, 2 and 4) get dimensions.
Option Strict Off
Option Explicit On

Partial Public Class frmスナップリング
    Inherits System.Windows.Forms.Form
    '用語集
    '基準径   外径か内径の区別なし
    '溝幅     基準径に対して指定の幅

    'C型
    Private Structure スナップ寸法
        Dim sng基準径 As Single     '基準径 ( 水平タイプの時の中心 )
        Dim sng基準径上限 As Single     '最大基準径 ( リング内径を求める為に使用 )
        ''' <summary>
        ''' btn作図_Click halves this value and draws lines at base Y plus and minus the result.
        ''' </summary>
        Dim sng溝底径 As Single     '溝底径 ( 水平タイプの時の溝幅 )
        Dim sng溝底径_上 As Single     '溝底径 ( 水平タイプの時の溝幅 ) (上寸法)
        Dim sng溝底径_下 As Single     '溝底径 ( 水平タイプの時の溝幅 ) (下寸法)
        ''' <summary>
        ''' For the ring figures (types 1, 3 and 5), this replaces the groove-bottom diameter when
        ''' rdoスナップ状態_1 is not checked. Its _上/_下 values then feed the same variables.
        ''' </summary>
        Dim sngスナップ径 As Single '最大スナップ径
        Dim sngスナップ径_上 As Single     '最大スナップ径 (上寸法)
        Dim sngスナップ径_下 As Single     '最大スナップ径 (下寸法)
        Dim sng溝幅 As Single       '溝幅
        Dim sng溝幅_上 As Single       '溝幅  (上寸法)
        Dim sng溝幅_下 As Single       '溝幅  (下寸法)
        ''' <summary>
        ''' Combined with the halved groove-bottom or snap diameter to get the ring's other edge:
        ''' subtracted for type 1, added for type 3, and halved on its own for type 5.
        ''' </summary>
        Dim sngスナップ先端 As Single   '中心からスナップ先端までの距離 (鉛直タイプの時は全長)
        Dim sngスナップ幅 As Single ' 水平タイプの時に使用
    End Structure

    ''' <summary>
    ''' Draws the selected figure at the stored base point. Ring figures (types 1, 3 and 5) are four
    ''' horizontal lines joined by four vertical edges. Groove figures (types 0, 2 and 4) are two
    ''' horizontal lines and two vertical lines. When chk寸法使用 is checked, the groove figures also
    ''' get a diameter dimension, a groove-width dimension and, if msng距離 is above zero, a dimension
    ''' for the distance from the base point. Any failing setup step ends the handler early.
    ''' </summary>
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click
        Dim strコマンド As String
        Dim sng基準径 As Single, sng溝幅 As Single, sng溝底径長 As Single, sng寸法開始縦 As Single, sng寸法開始横 As Single
        Dim sng溝幅_上 As Single, sng溝幅_下 As Single
        Dim sng寸法寸法位置 As Single, sng寸法開始_縦寸法 As Single
        Dim sng中心からスナップ先端 As Single, sngスナップ幅 As Single
        Dim sng始_上 As Single, sng始_下 As Single, sng終_下 As Single
        Dim sng寸法位置_横寸法 As Single, sng寸法位置_縦寸法 As Single
        Dim sng寸法始点_横寸法 As Single, sng寸法始点_縦寸法 As Single, sng寸法終点_横寸法 As Single, sng寸法終点_縦寸法 As Single
        Dim sng寸法左端 As Single, sng寸法右端 As Single
        Dim lngCAD As Long
        Dim bln戻り As Boolean
        Dim i As Integer
        Dim sng上寸法始_上 As Single, sng上寸法始_下 As Single
        Dim sng溝底径長上 As Single, sng溝底径長下 As Single, sngスナップ径上 As Single
        Dim str寸法前 As String, str寸法中 As String, str寸法後 As String
        Dim stu寸法公差 As 寸法公差

        ' Both writes run before anything is read, so the msng and gsng基準点 values used below come
        ' from the current form state.
        Call データ書込()
        Call 基準点書込()

        ' Starts from the form's own dimension settings. A preset chosen in cbo一括寸法 then overrides
        ' only the eight text, arrow and line fields copied below.
        Dim stu一括適用寸法 As 寸法 = mstu寸法
        If cbo一括寸法.SelectedIndex > 0 Then
            ' Index 0 of cbo一括寸法 means no preset, so combo index n maps to gstu一括寸法(n - 1).
            stu一括適用寸法.sng文字サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_文字サイズ
            stu一括適用寸法.sng文字サイズ尺度 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_文字サイズ尺度
            stu一括適用寸法.sng文字オフセット = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_文字オフセット
            stu一括適用寸法.byt矢印種類 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).byt寸法_矢印種類
            stu一括適用寸法.sng寸法線延長長さ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_寸法線延長長さ
            stu一括適用寸法.sng矢印サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_矢印サイズ
            stu一括適用寸法.sng起点オフセット = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_起点オフセット
            stu一括適用寸法.sng延長線長さ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_延長線長さ
        End If

        ' Figure types come in pairs that share a size table. In each pair the even index is the
        ' groove figure and the odd index is the ring figure.
        Select Case cbo図形種類.SelectedIndex
            Case 0, 1   '穴用C型
                i = cbo呼び_穴C.SelectedIndex
                sng基準径 = mstu穴用C型寸法(i).sng基準径
                sng溝幅 = mstu穴用C型寸法(i).sng溝幅
                sng溝幅_上 = mstu穴用C型寸法(i).sng溝幅_上
                sng溝幅_下 = mstu穴用C型寸法(i).sng溝幅_下
                sng中心からスナップ先端 = mstu穴用C型寸法(i).sngスナップ先端
                sngスナップ幅 = mstu穴用C型寸法(i).sngスナップ幅
                ' The ring figure swaps the groove-bottom diameter for the snap diameter unless
                ' rdoスナップ状態_1 is checked. Everything later that uses sng溝底径長 therefore draws at
                ' the snap diameter instead.
                If (cbo図形種類.SelectedIndex = 1 And Not rdoスナップ状態_1.Checked) Then
                    sng溝底径長 = mstu穴用C型寸法(i).sngスナップ径
                    sng溝底径長上 = mstu穴用C型寸法(i).sngスナップ径_上
                    sng溝底径長下 = mstu穴用C型寸法(i).sngスナップ径_下
                Else
                    sng溝底径長 = mstu穴用C型寸法(i).sng溝底径
                    sng溝底径長上 = mstu穴用C型寸法(i).sng溝底径_上
                    sng溝底径長下 = mstu穴用C型寸法(i).sng溝底径_下
                End If
            Case 2, 3   '軸用C型
                i = cbo呼び_軸C.SelectedIndex
                sng基準径 = mstu軸用C型寸法(i).sng基準径
                sng溝幅 = mstu軸用C型寸法(i).sng溝幅
                sng溝幅_上 = mstu軸用C型寸法(i).sng溝幅_上
                sng溝幅_下 = mstu軸用C型寸法(i).sng溝幅_下
                sng中心からスナップ先端 = mstu軸用C型寸法(i).sngスナップ先端
                sngスナップ幅 = mstu軸用C型寸法(i).sngスナップ幅
                If (cbo図形種類.SelectedIndex = 3 And Not rdoスナップ状態_1.Checked) Then
                    sng溝底径長 = mstu軸用C型寸法(i).sngスナップ径
                    sng溝底径長上 = mstu軸用C型寸法(i).sngスナップ径_上
                    sng溝底径長下 = mstu軸用C型寸法(i).sngスナップ径_下
                Else
                    sng溝底径長 = mstu軸用C型寸法(i).sng溝底径
                    sng溝底径長上 = mstu軸用C型寸法(i).sng溝底径_上
                    sng溝底径長下 = mstu軸用C型寸法(i).sng溝底径_下
                End If
            Case 4, 5   'E型
                i = cbo呼び_E.SelectedIndex
                ' Only for type 4, the E-type groove, the base diameter comes from msng基準径_E入力
                ' instead of the size table.
                If cbo図形種類.SelectedIndex = 4 Then
                    sng基準径 = msng基準径_E入力
                Else
                    sng基準径 = mstuE型寸法(i).sng基準径
                End If
                sng溝底径長 = mstuE型寸法(i).sng溝底径
                sng溝底径長上 = mstuE型寸法(i).sng溝底径_上
                sng溝底径長下 = mstuE型寸法(i).sng溝底径_下
                sng溝幅 = mstuE型寸法(i).sng溝幅
                sng溝幅_上 = mstuE型寸法(i).sng溝幅_上
                sng溝幅_下 = mstuE型寸法(i).sng溝幅_下
                sng中心からスナップ先端 = mstuE型寸法(i).sngスナップ先端
                sngスナップ幅 = mstuE型寸法(i).sngスナップ幅
                If (cbo図形種類.SelectedIndex = 5 And Not rdoスナップ状態_1.Checked) Then
                    sng溝底径長 = mstuE型寸法(i).sngスナップ径
                    sng溝底径長上 = mstuE型寸法(i).sngスナップ径_上
                    sng溝底径長下 = mstuE型寸法(i).sngスナップ径_下
                Else
                    sng溝底径長 = mstuE型寸法(i).sng溝底径
                    sng溝底径長上 = mstuE型寸法(i).sng溝底径_上
                    sng溝底径長下 = mstuE型寸法(i).sng溝底径_下
                End If
        End Select

        ' Turns both diameters into radii, because every figure is drawn symmetric about
        ' gsng基準点1Y. For example, a groove-bottom diameter of 19 gives lines at Y+9.5 and Y-9.5.
        ' The groove width and the tolerance values stay as they are.
        sng基準径 = sng基準径 * 0.5
        sng溝底径長 = sng溝底径長 * 0.5

        ' A False result from レイヤーチェック ends the handler before any command is sent.
        If gstuオプション.blnレイヤーチェック Then
            If レイヤーチェック(True, False, False, False, True) = False Then
                Exit Sub
            End If
        End If

        ' A handle of 0 means there is no CAD target, so nothing is drawn.
        lngCAD = 命令準備()
        If lngCAD = 0 Then Exit Sub

        '図形線レイヤー作成
        If gstuオプション.bln図形線レイヤー使用 Then
            ' vbCr acts as Enter in each command string. The extra vbCr at the end finishes the
            ' -LAYER prompt after the layer has been set.
            strコマンド = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
            MSG送信(lngCAD, strコマンド)
            strコマンド = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
            MSG送信(lngCAD, strコマンド)
        End If

        ' Sets the groove's X span from the base point. Example with base X 100, distance 10 and
        ' groove width 2: outward with rdo溝位置_1 gives 88 to 90, outward without it gives 90 to 92.
        ' Inward with rdo溝位置_1 gives 110 to 112, inward without it gives 108 to 110.
        If rdo出力方向_1.Checked = True Then    '外へ
            If rdo溝位置_1.Checked = True Then  '基準点【横寸法】側に統一
                sng寸法始点_横寸法 = gsng基準点1X - msng距離 - sng溝幅
                sng寸法位置_横寸法 = gsng基準点1X - msng距離
            Else
                sng寸法始点_横寸法 = gsng基準点1X - msng距離
                sng寸法位置_横寸法 = gsng基準点1X - msng距離 + sng溝幅
            End If
        Else
            If rdo溝位置_1.Checked = True Then  '基準点【横寸法】側に統一
                sng寸法始点_横寸法 = gsng基準点1X + msng距離
                sng寸法位置_横寸法 = gsng基準点1X + msng距離 + sng溝幅
            Else
                sng寸法始点_横寸法 = gsng基準点1X + msng距離 - sng溝幅
                sng寸法位置_横寸法 = gsng基準点1X + msng距離
            End If
        End If

        Select Case cbo図形種類.SelectedIndex
            ' Ring figures draw only outlines. The dimension block below sits in Case Else, so it
            ' never runs for types 1, 3 and 5.
            Case 1, 3, 5

                Select Case cbo図形種類.SelectedIndex
                    Case 1
                        ' Example for type 1: a snap radius of 20 and a tip distance of 3 give the
                        ' second edge at 17. Type 3 would give 23 instead.
                        sngスナップ径上 = sng溝底径長 - sng中心からスナップ先端
                    Case 3
                        sngスナップ径上 = sng溝底径長 + sng中心からスナップ先端
                    Case Else
                        sngスナップ径上 = sng中心からスナップ先端 * 0.5
                End Select

                ' Narrows the span to the ring width, keeping one edge and moving the other
                ' according to rdoリング方向_1. For example, outward with ring direction 1 keeps the
                ' start at 88, and a width of 1.6 puts the end at 89.6.
                If rdo出力方向_1.Checked = True Then    '外へ
                    If rdoリング方向_1.Checked = True Then
                        sng寸法位置_横寸法 = sng寸法始点_横寸法 + sngスナップ幅
                    Else
                        sng寸法始点_横寸法 = sng寸法位置_横寸法 - sngスナップ幅
                    End If
                Else                                    '内へ
                    If rdoリング方向_1.Checked = True Then
                        sng寸法始点_横寸法 = sng寸法位置_横寸法 - sngスナップ幅
                    Else
                        sng寸法位置_横寸法 = sng寸法始点_横寸法 + sngスナップ幅
                    End If
                End If

                ' The four horizontal lines below lie at plus and minus sng溝底径長 and at plus and
                ' minus sngスナップ径上. All of them span the same X range.
                sng寸法開始縦 = gsng基準点1Y + sng溝底径長

                strコマンド = "_LINE" & vbCr & _
                    sng寸法始点_横寸法.ToString("0.####") & "," & sng寸法開始縦.ToString("0.####") & vbCr & _
                    sng寸法位置_横寸法.ToString("0.####") & "," & sng寸法開始縦.ToString("0.####") & vbCr & vbCr
                MSG送信(lngCAD, strコマンド)

                sng寸法開始縦 = gsng基準点1Y - sng溝底径長

                strコマンド = "_LINE" & vbCr & _
                    sng寸法始点_横寸法.ToString("0.####") & "," & sng寸法開始縦.ToString("0.####") & vbCr & _
                    sng寸法位置_横寸法.ToString("0.####") & "," & sng寸法開始縦.ToString("0.####") & vbCr & vbCr
                MSG送信(lngCAD, strコマンド)

                sng寸法開始縦 = gsng基準点1Y + sngスナップ径上

                strコマンド = "_LINE" & vbCr & _
                    sng寸法始点_横寸法.ToString("0.####") & "," & sng寸法開始縦.ToString("0.####") & vbCr & _
                    sng寸法位置_横寸法.ToString("0.####") & "," & sng寸法開始縦.ToString("0.####") & vbCr & vbCr
                MSG送信(lngCAD, strコマンド)

                sng寸法開始縦 = gsng基準点1Y - sngスナップ径上

                strコマンド = "_LINE" & vbCr & _
                    sng寸法始点_横寸法.ToString("0.####") & "," & sng寸法開始縦.ToString("0.####") & vbCr & _
                    sng寸法位置_横寸法.ToString("0.####") & "," & sng寸法開始縦.ToString("0.####") & vbCr & vbCr
                MSG送信(lngCAD, strコマンド)

                ' The next four lines close the two sections above and below the centre. Each
                ' vertical edge at the span's two X values joins the outer line to the inner line.
                sng上寸法始_上 = gsng基準点1Y + sng溝底径長
                sng上寸法始_下 = gsng基準点1Y + sngスナップ径上

                strコマンド = "_LINE" & vbCr & _
                    sng寸法始点_横寸法.ToString("0.####") & "," & (gsng基準点1Y + sng溝底径長).ToString("0.####") & vbCr & _
                    sng寸法始点_横寸法.ToString("0.####") & "," & sng上寸法始_下.ToString("0.####") & vbCr & vbCr
                MSG送信(lngCAD, strコマンド)


                strコマンド = "_LINE" & vbCr & _
                    sng寸法位置_横寸法.ToString("0.####") & "," & sng上寸法始_上.ToString("0.####") & vbCr & _
                    sng寸法位置_横寸法.ToString("0.####") & "," & sng上寸法始_下.ToString("0.####") & vbCr & vbCr
                MSG送信(lngCAD, strコマンド)

                sng上寸法始_上 = gsng基準点1Y - sng溝底径長
                sng上寸法始_下 = gsng基準点1Y - sngスナップ径上

                strコマンド = "_LINE" & vbCr & _
                    sng寸法始点_横寸法.ToString("0.####") & "," & sng上寸法始_上.ToString("0.####") & vbCr & _
                    sng寸法始点_横寸法.ToString("0.####") & "," & sng上寸法始_下.ToString("0.####") & vbCr & vbCr
                MSG送信(lngCAD, strコマンド)


                strコマンド = "_LINE" & vbCr & _
                    sng寸法位置_横寸法.ToString("0.####") & "," & sng上寸法始_上.ToString("0.####") & vbCr & _
                    sng寸法位置_横寸法.ToString("0.####") & "," & sng上寸法始_下.ToString("0.####") & vbCr & vbCr
                MSG送信(lngCAD, strコマンド)

            Case Else
                ' Groove figure: the groove-bottom lines at plus and minus the radius, then one
                ' vertical line at each X edge of the groove.
                sng寸法開始縦 = gsng基準点1Y + sng溝底径長

                strコマンド = "_LINE" & vbCr & _
                    sng寸法始点_横寸法.ToString("0.####") & "," & sng寸法開始縦.ToString("0.####") & vbCr & _
                    sng寸法位置_横寸法.ToString("0.####") & "," & sng寸法開始縦.ToString("0.####") & vbCr & vbCr
                MSG送信(lngCAD, strコマンド)

                sng寸法開始縦 = gsng基準点1Y - sng溝底径長

                strコマンド = "_LINE" & vbCr & _
                    sng寸法始点_横寸法.ToString("0.####") & "," & sng寸法開始縦.ToString("0.####") & vbCr & _
                    sng寸法位置_横寸法.ToString("0.####") & "," & sng寸法開始縦.ToString("0.####") & vbCr & vbCr
                MSG送信(lngCAD, strコマンド)

                ' The vertical lines reach plus and minus the groove-bottom radius for type 0, and
                ' plus and minus the base radius for types 2 and 4.
                Select Case cbo図形種類.SelectedIndex
                    Case 0   '穴用C
                        sng始_下 = sng溝底径長
                    Case Else
                        sng始_下 = sng基準径
                End Select

                sng始_上 = gsng基準点1Y + sng始_下
                sng終_下 = gsng基準点1Y - sng始_下

                strコマンド = "_LINE" & vbCr & _
                    sng寸法始点_横寸法.ToString("0.####") & "," & sng始_上.ToString("0.####") & vbCr & _
                    sng寸法始点_横寸法.ToString("0.####") & "," & sng終_下.ToString("0.####") & vbCr & vbCr
                MSG送信(lngCAD, strコマンド)

                strコマンド = "_LINE" & vbCr & _
                    sng寸法位置_横寸法.ToString("0.####") & "," & sng始_上.ToString("0.####") & vbCr & _
                    sng寸法位置_横寸法.ToString("0.####") & "," & sng終_下.ToString("0.####") & vbCr & vbCr
                MSG送信(lngCAD, strコマンド)

                ' The dimensions go on the dimension-line layer, which is selected first if that
                ' option is on. The figure-line layer is restored at the end of this block.
                If chk寸法使用.Checked Then
                    If gstuオプション.bln寸法線レイヤー使用 Then
                        strコマンド = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str寸法線レイヤー名 & vbCr & vbCr
                        MSG送信(lngCAD, strコマンド)
                        strコマンド = "CELTSCALE" & vbCr & gstuオプション.sng寸法線線種尺度.ToString("0.####") & vbCr
                        MSG送信(lngCAD, strコマンド)
                    End If

                    ' Marks the current style data as not yet output before the text style and the
                    ' dimension settings are sent. A False result from any of the three calls ends
                    ' the handler.
                    gstu現在スタイルデータ.bln出力済み = False
                    bln戻り = 文字スタイル設定(lngCAD, gconスタイル_寸法)
                    If bln戻り = False Then Exit Sub
                    bln戻り = 設定出力_寸法(lngCAD, stu一括適用寸法, 設定出力寸法_寸法)
                    If bln戻り = False Then Exit Sub
                    bln戻り = 設定出力_寸法サブ(lngCAD)
                    If bln戻り = False Then Exit Sub

                    '溝底径
                    stu寸法公差.str前文字 = "φ"
                    stu寸法公差.str中文字 = ""
                    stu寸法公差.str後文字 = ""
                    ' The diameter and groove-width dimensions use a fixed tolerance mode of 2,
                    ' with upper and lower values from the size row. The distance dimension
                    ' instead takes its mode from cbo公差.
                    stu寸法公差.byt公差 = 2
                    stu寸法公差.sng上数値 = sng溝底径長上
                    stu寸法公差.sng下数値 = sng溝底径長下
                    stu寸法公差.bln数値置き換え使用 = False
                    stu寸法公差.sng置き換え = 0
                    str寸法前 = ""
                    str寸法中 = ""
                    str寸法後 = ""
                    ' 寸法出力作成 fills the prefix and suffix text from the tolerance data and the text
                    ' scale. _DIMPOST then wraps them around <>, which the CAD program replaces
                    ' with the measured value.
                    Call 寸法出力作成(stu寸法公差, stu一括適用寸法.sng文字サイズ尺度, str寸法前, str寸法中, str寸法後)
                    strコマンド = "_DIMPOST" & vbCr & str寸法前 & "<>" & str寸法後 & vbCr
                    MSG送信(lngCAD, strコマンド)

                    ' Directions 1 and 2 put the diameter dimension left of the groove's start X,
                    ' offset by msng寸法開始横余分. The other directions put it right of the end X, with
                    ' extra room for the text. Example: text size 2.5, scale 1, offset 0.5 and
                    ' extra 5 give 5 + (2.5*2 + 3.3)*1 + 0.5 = 13.8.
                    Select Case cbo寸法方向.SelectedIndex
                        Case 1, 2
                            sng寸法開始横 = sng寸法始点_横寸法
                            sng寸法寸法位置 = sng寸法開始横 - msng寸法開始横余分
                        Case Else
                            sng寸法開始横 = sng寸法位置_横寸法
                            sng寸法寸法位置 = sng寸法開始横 + msng寸法開始横余分 + (stu一括適用寸法.sng文字サイズ * 2 + 3.3) * stu一括適用寸法.sng文字サイズ尺度 + stu一括適用寸法.sng文字オフセット
                    End Select

                    ' Directions 0 and 1 measure upward from the lower radius, and the others
                    ' measure downward. The dimension line is placed at the first point's Y.
                    Select Case cbo寸法方向.SelectedIndex
                        Case 0, 1
                            sng寸法始点_縦寸法 = gsng基準点1Y - sng溝底径長
                            sng寸法終点_縦寸法 = gsng基準点1Y + sng溝底径長
                        Case Else
                            sng寸法始点_縦寸法 = gsng基準点1Y + sng溝底径長
                            sng寸法終点_縦寸法 = gsng基準点1Y - sng溝底径長
                    End Select

                    ' Both picked points share one X, and V forces a vertical dimension whose
                    ' length is the full groove-bottom diameter.
                    strコマンド = "_DIMLINEAR" & vbCr & _
                        sng寸法開始横.ToString("0.####") & "," & sng寸法始点_縦寸法.ToString("0.####") & vbCr & _
                        sng寸法開始横.ToString("0.####") & "," & sng寸法終点_縦寸法.ToString("0.####") & vbCr & "V" & vbCr & _
                        sng寸法寸法位置.ToString("0.####") & "," & sng寸法始点_縦寸法.ToString("0.####") & vbCr
                    MSG送信(lngCAD, strコマンド)

                    '溝幅
                    stu寸法公差.str前文字 = ""
                    stu寸法公差.str中文字 = ""
                    stu寸法公差.str後文字 = ""
                    stu寸法公差.byt公差 = 2
                    stu寸法公差.sng上数値 = sng溝幅_上
                    stu寸法公差.sng下数値 = sng溝幅_下
                    stu寸法公差.bln数値置き換え使用 = False
                    stu寸法公差.sng置き換え = 0
                    Call 寸法出力作成(stu寸法公差, stu一括適用寸法.sng文字サイズ尺度, str寸法前, str寸法中, str寸法後)
                    strコマンド = "_DIMPOST" & vbCr & str寸法前 & "<>" & str寸法後 & vbCr
                    MSG送信(lngCAD, strコマンド)

                    ' Works out the groove's left and right X again, the same way as the span
                    ' computed earlier, for the width dimension.
                    If rdo出力方向_1.Checked = True Then    '外へ
                        If rdo溝位置_1.Checked = True Then
                            sng寸法右端 = gsng基準点1X - msng距離
                            sng寸法左端 = sng寸法右端 - sng溝幅
                        Else
                            sng寸法左端 = gsng基準点1X - msng距離
                            sng寸法右端 = sng寸法左端 + sng溝幅
                        End If
                    Else
                        If rdo溝位置_1.Checked = True Then
                            sng寸法左端 = gsng基準点1X + msng距離
                            sng寸法右端 = sng寸法左端 + sng溝幅
                        Else
                            sng寸法右端 = gsng基準点1X + msng距離
                            sng寸法左端 = sng寸法右端 - sng溝幅
                        End If
                    End If

                    ' For directions 1 and 2 the width dimension starts at the right edge and ends
                    ' at the left. For the others it runs left to right.
                    Select Case cbo寸法方向.SelectedIndex
                        Case 1, 2
                            sng寸法寸法位置 = sng寸法右端
                            sng寸法終点_横寸法 = sng寸法左端
                        Case Else
                            sng寸法寸法位置 = sng寸法左端
                            sng寸法終点_横寸法 = sng寸法右端
                    End Select

                    ' The width dimension is attached at the top or bottom of the vertical lines
                    ' drawn earlier, so it uses the same radius: the groove-bottom radius for type
                    ' 0 and the base radius otherwise.
                    If cbo図形種類.SelectedIndex = 0 Then
                        sng寸法開始_縦寸法 = sng溝底径長
                    Else
                        sng寸法開始_縦寸法 = sng基準径
                    End If

                    ' Directions 0 and 1 place the width dimension above the figure with only
                    ' msng寸法開始縦余分 of clearance. The others place it below, also leaving room for
                    ' the text height.
                    Select Case cbo寸法方向.SelectedIndex
                        Case 0, 1
                            sng寸法開始_縦寸法 = gsng基準点1Y + sng寸法開始_縦寸法
                            sng寸法位置_縦寸法 = sng寸法開始_縦寸法 + msng寸法開始縦余分
                        Case Else
                            sng寸法開始_縦寸法 = gsng基準点1Y - sng寸法開始_縦寸法
                            sng寸法位置_縦寸法 = sng寸法開始_縦寸法 - msng寸法開始縦余分 - (stu一括適用寸法.sng文字サイズ * 2 + 3.3) * stu一括適用寸法.sng文字サイズ尺度 - stu一括適用寸法.sng文字オフセット
                    End Select

                    ' H forces a horizontal dimension between the groove's two X edges. The
                    ' dimension line goes at sng寸法位置_縦寸法.
                    strコマンド = "_DIMLINEAR" & vbCr & _
                        sng寸法寸法位置.ToString("0.####") & "," & sng寸法開始_縦寸法.ToString("0.####") & vbCr & _
                        sng寸法終点_横寸法.ToString("0.####") & "," & sng寸法開始_縦寸法.ToString("0.####") & vbCr & "H" & vbCr & _
                        sng寸法寸法位置.ToString("0.####") & "," & sng寸法位置_縦寸法.ToString("0.####") & vbCr
                    MSG送信(lngCAD, strコマンド)

                    '基準点からの距離
                    If msng距離 > 0 Then
                        stu寸法公差.str前文字 = ""
                        stu寸法公差.str中文字 = ""
                        stu寸法公差.str後文字 = ""
                        stu寸法公差.byt公差 = CByte(cbo公差.SelectedIndex)
                        stu寸法公差.sng上数値 = msng上数値
                        stu寸法公差.sng下数値 = msng下数値
                        stu寸法公差.bln数値置き換え使用 = False
                        stu寸法公差.sng置き換え = 0
                        Call 寸法出力作成(stu寸法公差, stu一括適用寸法.sng文字サイズ尺度, str寸法前, str寸法中, str寸法後)
                        strコマンド = "_DIMPOST" & vbCr & str寸法前 & "<>" & str寸法後 & vbCr
                        MSG送信(lngCAD, strコマンド)

                        ' Spans from the base point's X to the groove edge nearest it, msng距離 away
                        ' in the output direction.
                        If rdo出力方向_1.Checked = True Then    '外へ
                            sng寸法右端 = gsng基準点1X
                            sng寸法左端 = sng寸法右端 - msng距離
                        Else
                            sng寸法左端 = gsng基準点1X
                            sng寸法右端 = sng寸法左端 + msng距離
                        End If

                        Select Case cbo寸法方向.SelectedIndex
                            Case 1, 2
                                sng寸法寸法位置 = sng寸法右端
                                sng寸法終点_横寸法 = sng寸法左端
                            Case Else
                                sng寸法寸法位置 = sng寸法左端
                                sng寸法終点_横寸法 = sng寸法右端
                        End Select

                        ' With rdo溝位置_1 checked, the groove lies next to this span, so both
                        ' dimensions share one line. Otherwise the groove overlaps the span, and
                        ' this dimension moves a further gap plus one text height away from the
                        ' width dimension.
                        If Not rdo溝位置_1.Checked Then
                            Select Case cbo寸法方向.SelectedIndex
                                Case 0, 1
                                    sng寸法位置_縦寸法 = sng寸法位置_縦寸法 + msng寸法間余分 + stu一括適用寸法.sng文字オフセット + (stu一括適用寸法.sng文字サイズ * 2 + 3.3) * stu一括適用寸法.sng文字サイズ尺度
                                Case Else
                                    sng寸法位置_縦寸法 = sng寸法位置_縦寸法 - msng寸法間余分 - (stu一括適用寸法.sng文字サイズ * 2 + 3.3) * stu一括適用寸法.sng文字サイズ尺度 - stu一括適用寸法.sng文字オフセット
                            End Select
                        End If

                        strコマンド = "_DIMLINEAR" & vbCr & _
                            sng寸法寸法位置.ToString("0.####") & "," & sng寸法開始_縦寸法.ToString("0.####") & vbCr & _
                            sng寸法終点_横寸法.ToString("0.####") & "," & sng寸法開始_縦寸法.ToString("0.####") & vbCr & "H" & vbCr & _
                            sng寸法寸法位置.ToString("0.####") & "," & sng寸法位置_縦寸法.ToString("0.####") & vbCr
                        MSG送信(lngCAD, strコマンド)
                    End If

                    '図形線レイヤーに戻す
                    If gstuオプション.bln図形線レイヤー使用 Then
                        ' Sends the same commands as the opening layer setup, so that later
                        ' drawing goes back onto the figure-line layer.
                        strコマンド = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
                        MSG送信(lngCAD, strコマンド)
                        strコマンド = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
                        MSG送信(lngCAD, strコマンド)
                    End If
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Hands the form's dimension settings to the modal settings dialog through gstu寸法 and reads
    ''' them back after it closes. The copy to gstu寸法 has to happen before ShowDialog, and the copy
    ''' back after it. Whatever gstu寸法 holds when the dialog returns becomes mstu寸法.
    ''' </summary>
    Private Sub btn寸法_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn寸法.Click
        Dim frm寸法 As 作図ツール.frm寸法設定

        gstu寸法 = mstu寸法
        frm寸法 = New 作図ツール.frm寸法設定()
        frm寸法.ShowDialog()
        frm寸法.Dispose()
        mstu寸法 = gstu寸法
    End Sub
End Class

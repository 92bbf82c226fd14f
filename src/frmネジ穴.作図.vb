' Handles the draw button by checking the hole parameters on the form, then sending command-line
' strings through MSG送信 on a handle from 命令準備. It draws either a plan view (a single hole, or
' holes spaced on a pitch circle) or a side section view, then an optional leader with the hole
' callout. Input comes from form controls and module fields such as msng底径, msngPCD and msngネジ深さ.
' The figure type byt図形種類 decides which outline, drill, thread and tip lines exist, and bln立会図
' chooses section over plan. In the section view, point pairs for both sides of the hole axis are
' computed once, then each line is sent either in place or moved onto the pitch circle.
Option Strict Off
Option Explicit On
Partial Public Class frmネジ穴
    Inherits System.Windows.Forms.Form
#Region "作図"
    ''' <summary>
    ''' Each validation failure shows a MsgBox and returns before 命令準備 is called, so rejected input
    ''' sends nothing. The exits at the layer check, the handle test and the style setup come later,
    ''' and the last two of these can happen after layer commands or shapes have already been sent.
    ''' </summary>
    Private Sub btn作図_Click( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs) _
            Handles btn作図.Click
        ' True only in a pitch-circle section view when both the upper and lower checkboxes are
        ' on. Every section line is then drawn a second time at the bottom of the pitch circle.
        Dim bln前出力 As Boolean
        Dim bln円中心点 As Boolean
        Dim blnレイヤーチェック As Boolean
        Dim blnタップ径文字付き As Boolean
        Dim bln立会図 As Boolean
        Dim bln簡易図面枠 As Boolean
        Dim bln有り As Boolean
        Dim i As Integer
        Dim byt図形種類 As Byte
        Dim bly基準サイズ As Byte
        ' Leader quadrant, as the end-point offsets below define it: 1 is up-right, 2 up-left, 3
        ' down-left and 4 down-right. The plan-view search uses 5 as its stop value.
        Dim byt引出線象限 As Byte
        Dim byt形状種類 As Byte
        Dim byt引出線数 As Byte
        Dim strコマンド As String
        ' Slope of the axis from base point 1 to the direction point, and the slope perpendicular
        ' to it. Both are used only in the oblique section branch.
        Dim dbl傾き As Double, dbl法線傾き As Double
        Dim dbl軸点X As Double, dbl軸点Y As Double
        Dim dbl軸方向X As Double, dbl軸方向Y As Double
        Dim dbl径方向X As Double, dbl径方向Y As Double
        Dim dbl差分1 As Double, dbl差分2 As Double
        Dim int出力方向 As Integer
        Dim int上下方向 As Integer
        Dim int象限 As Integer
        ' +1 places the section at the top of the pitch circle and -1 at the bottom. It is set
        ' only for a pitch-circle section view.
        Dim intfrm位置 As Integer
        Dim hlcコマンド As Long
        Dim sngサイズ As Single
        Dim sng間隔 As Single
        Dim sng下穴深さ As Single
        Dim sng名称文字幅 As Single, sng数量文字幅 As Single
        Dim sng調整文字幅 As Single
        Dim sngテーパ長さ As Single
        Dim sng底点X As Single, sng底点Y As Single
        Dim sng先端長 As Single
        Dim sng穴中心X As Single, sng穴中心Y As Single
        Dim sng始点X As Single, sng始点Y As Single
        Dim sng終点X As Single, sng終点Y As Single
        Dim sng出力Y1 As Single, sng出力Y2 As Single
        Dim sng軸幅 As Single
        Dim sng外形深さ As Single
        ' Each pair suffixed 1 and 2 holds the mirror points on opposite sides of the hole axis.
        ' 入口 is the outer entry, 奥 the end of the outer profile, 下穴 the drill walls and ネジ the
        ' thread-root lines.
        Dim sng入口1X As Single, sng入口1Y As Single, sng入口2X As Single, sng入口2Y As Single
        Dim sng奥1X As Single, sng奥1Y As Single, sng奥2X As Single, sng奥2Y As Single
        Dim sng下穴口1X As Single, sng下穴口1Y As Single, sng下穴口2X As Single, sng下穴口2Y As Single
        Dim sng下穴奥1X As Single, sng下穴奥1Y As Single, sng下穴奥2X As Single, sng下穴奥2Y As Single
        Dim sngネジ口1X As Single, sngネジ口1Y As Single, sngネジ口2X As Single, sngネジ口2Y As Single
        Dim sngネジ奥1X As Single, sngネジ奥1Y As Single, sngネジ奥2X As Single, sngネジ奥2Y As Single
        Dim sng下穴径 As Single
        Dim sng下穴長さ As Single
        Dim sngネジ底径 As Single
        Dim sng方向点X As Single, sng方向点Y As Single
        Dim sng角度 As Single
        Dim sng距離 As Single
        Dim sng作業値 As Single
        Dim str付加文字 As String
        Dim str空白 As String
        Dim str名称 As String, str数量 As String
        Dim str名称前文字 As String, str名称上文字 As String, str名称下文字 As String
        Dim strサイズ名_穴 As String
        Dim str計測文字 As String
        ' Shown while text widths are measured, and closed once the name and quantity padding is
        ' settled.
        Dim frm計測用 As frmダミー
        データ書込()
        Call 基準点書込()
        ' Leader settings start from mstu引出線. A batch preset index above 0 replaces text size,
        ' text offset, arrow type and arrow size with entry SelectedIndex - 1 of gstu一括寸法, so
        ' index 0 keeps the stored values.
        Dim stu引出線 As bas共通変数.寸法 = mstu引出線
        If cbo一括寸法.SelectedIndex > 0 Then
            stu引出線.sng文字サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng引出線_文字サイズ
            stu引出線.sng文字オフセット = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng引出線_文字オフセット
            stu引出線.byt矢印種類 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).byt引出線_矢印種類
            stu引出線.sng矢印サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng引出線_矢印サイズ
        End If
        ' rdo作図数_1 means a single hole at base point 1; otherwise the holes lie on the msngPCD
        ' circle around that point. rdo作図向き_1 selects the section view instead of the plan view.
        bln簡易図面枠 = rdo作図数_1.Checked
        bln立会図 = rdo作図向き_1.Checked
        byt図形種類 = cbo図形種類.SelectedIndex
        byt形状種類 = cbo形状.SelectedIndex
        ' Local copies, so the two-point distance below can replace a depth or diameter without
        ' changing the module fields.
        sngサイズ = msngネジ径
        sng間隔 = msngネジ深さ
        sng下穴深さ = msng下穴深さ
        ' Two-point mode in the section view, for center holes (type 7) or a single hole. The
        ' distance between base points 1 and 2 can replace a depth, and for type 7 the taper
        ' diameter is then derived from it.
        If bln立会図 And (byt図形種類 = 7 Or bln簡易図面枠) And (cbo使用点数.SelectedIndex = 1) Then
            If gsng基準点1X = gsng基準点2X And gsng基準点1Y = gsng基準点2Y Then
                Result = MsgBox("基準点が同座標になっています", MsgBoxStyle.Information, "ネジ穴")
                Exit Sub
            End If
            ' The measured distance is used only when rdo基準点2_2 is checked. Otherwise point 2 only
            ' serves later as the direction point of the section.
            If rdo基準点2_2.Checked Then
                sng作業値 = 距離計算(gsng基準点1Y, gsng基準点1X, gsng基準点2Y, gsng基準点2X)
                ' Types 0, 2, 4 and 5 take the distance as drill depth sng下穴深さ; every other type
                ' takes it as sng間隔.
                Select Case byt図形種類
                    Case 0, 2, 4, 5
                        sng下穴深さ = sng作業値
                    Case Else
                        sng間隔 = sng作業値
                End Select
                If byt図形種類 = 7 Then
                    If cbo形状.SelectedIndex = 4 Then
                        ' B shape: the first taper's axial length is half the diameter step
                        ' divided by the tangent of a fixed constant. What remains of the total
                        ' depth after that length and the drill length is the second taper. That
                        ' taper widens the diameter from msngB型中間径 by twice its length times the
                        ' tangent of a second constant.
                        sng作業値 = (msngB型中間径 - msng底径) * 0.5 / Math.Tan(0.5235988333333333) '１段目テーパ長さを求める
                        sng作業値 = sng間隔 - (sng作業値 + sng下穴深さ)  'B型テーパ長さを求める
                        sngサイズ = msngB型中間径 + sng作業値 * Math.Tan(1.0471976666666667) * 2
                    Else
                        ' The half-angles 30, 35, 37.5 and 45 are half of the included angles
                        ' named in the leader text for shape indices 0 to 3. Shape 5 also uses 30.
                        Select Case cbo形状.SelectedIndex
                            Case 0, 5
                                sng角度 = 30
                            Case 1
                                sng角度 = 35
                            Case 2
                                sng角度 = 37.5
                            Case 3
                                sng角度 = 45
                        End Select
                        ' The diameter grows by twice the taper length times tan(half-angle), with
                        ' degrees converted to radians. Example: 底径 2, 間隔 5, 下穴深さ 2 and shape 3
                        ' (45) give 2 + 3 × 1 × 2 = 8.
                        sngサイズ = msng底径 + (sng間隔 - sng下穴深さ) * Math.Tan(sng角度 * 0.017453294444444444) * 2
                    End If
                End If
            End If
        End If
        ' Checks for each figure type, using the values as overridden above. Depth relations are
        ' checked only in the section view, where those depths shape the lines.
        Select Case byt図形種類
            Case 0
                If sng間隔 = 0 Then
                    Result = MsgBox("ネジ深さが０になっています", MsgBoxStyle.Information, "ネジ穴")
                    Exit Sub
                End If
                If sngサイズ <= msng底径 Then
                    Result = MsgBox("ネジ径を下穴径より大きくして下さい", MsgBoxStyle.Information, "ネジ穴")
                    Exit Sub
                End If
                If bln立会図 Then
                    If sng下穴深さ = 0 Then
                        Result = MsgBox("下穴深さが０になっています", MsgBoxStyle.Information, "ネジ穴")
                        Exit Sub
                    End If
                    ' Equal depths are rejected as well, since the test is >=.
                    If sng間隔 >= sng下穴深さ Then
                        Result = MsgBox("ネジ深さを下穴深さより小さくして下さい", MsgBoxStyle.Information, "ネジ穴")
                        Exit Sub
                    End If
                End If
            Case 1
                If bln立会図 Then
                    If sng間隔 = 0 Then
                        Result = MsgBox("長さが０になっています", MsgBoxStyle.Information, "ネジ穴")
                        Exit Sub
                    End If
                End If
                If sngサイズ <= msng底径 Then
                    Result = MsgBox("ネジ径を下穴径より大きくして下さい", MsgBoxStyle.Information, "ネジ穴")
                    Exit Sub
                End If
            Case 2
                If sng下穴深さ = 0 Then
                    Result = MsgBox("下穴深さが０になっています", MsgBoxStyle.Information, "ネジ穴")
                    Exit Sub
                End If
            Case 3
                If bln立会図 Then
                    If sng間隔 = 0 Then
                        Result = MsgBox("長さが０になっています", MsgBoxStyle.Information, "ネジ穴")
                        Exit Sub
                    End If
                End If
            Case 4
                If sng間隔 = 0 Then
                    Result = MsgBox("沈め深さが０になっています", MsgBoxStyle.Information, "ネジ穴")
                    Exit Sub
                End If
                If sngサイズ <= msng底径 Then
                    Result = MsgBox("沈め穴径を下穴径より大きくして下さい", MsgBoxStyle.Information, "ネジ穴")
                    Exit Sub
                End If
                If bln立会図 Then
                    If sng下穴深さ = 0 Then
                        Result = MsgBox("長さが０になっています", MsgBoxStyle.Information, "ネジ穴")
                        Exit Sub
                    End If
                    If sng間隔 >= sng下穴深さ Then
                        Result = MsgBox("沈め深さを長さより小さくして下さい", MsgBoxStyle.Information, "ネジ穴")
                        Exit Sub
                    End If
                End If
            Case 5
                If sngサイズ <= msng底径 Then
                    Result = MsgBox("テーパ穴径を下穴径より大きくして下さい", MsgBoxStyle.Information, "ネジ穴")
                    Exit Sub
                End If
                If bln立会図 Then
                    If sng下穴深さ = 0 Then
                        Result = MsgBox("長さが０になっています", MsgBoxStyle.Information, "ネジ穴")
                        Exit Sub
                    End If
                    If sng間隔 >= sng下穴深さ Then
                        Result = MsgBox("沈め深さを長さより小さくして下さい", MsgBoxStyle.Information, "ネジ穴")
                        Exit Sub
                    End If
                End If
            Case 6
                ' Type 6 compares against msngネジ底径 instead of msng底径.
                If sngサイズ <= msngネジ底径 Then
                    Result = MsgBox("テーパ穴径をネジ底径より大きくして下さい", MsgBoxStyle.Information, "ネジ穴")
                    Exit Sub
                End If
                If bln立会図 Then
                    If sng間隔 = 0 Then
                        Result = MsgBox("ネジ深さが０になっています", MsgBoxStyle.Information, "ネジ穴")
                        Exit Sub
                    End If
                    If sng間隔 >= sng下穴深さ Then
                        Result = MsgBox("沈め深さを長さより小さくして下さい", MsgBoxStyle.Information, "ネジ穴")
                        Exit Sub
                    End If
                    ' gconテーパプラグ傾き times the thread depth is the radial shrink over that depth. It
                    ' may not exceed half of msng底径, the radius it is later subtracted from for
                    ' the drill-line ends.
                    dbl軸方向Y = gconテーパプラグ傾き * sng間隔
                    If dbl軸方向Y > msng底径 * 0.5 Then
                        Result = MsgBox("ネジ深さが長過ぎます", MsgBoxStyle.Information, "ネジ穴")
                        Exit Sub
                    End If
                End If
            Case 7
                If sngサイズ <= msng底径 Then
                    Result = MsgBox("テーパ穴径をドリル径より大きくして下さい", MsgBoxStyle.Information, "ネジ穴")
                    Exit Sub
                End If
                If bln立会図 Then
                    If sng間隔 = 0 Then
                        Result = MsgBox("深さが０になっています", MsgBoxStyle.Information, "ネジ穴")
                        Exit Sub
                    End If
                    ' For center holes the total depth must exceed the drill length, because sng間隔
                    ' - sng下穴深さ is used below as the taper depth.
                    If sng間隔 <= sng下穴深さ Then
                        Result = MsgBox("深さをドリル長さより大きくして下さい", MsgBoxStyle.Information, "ネジ穴")
                        Exit Sub
                    End If
                End If
                ' The B shape needs 底径 < 中間径 < サイズ. sngテーパ長さ holds the first taper's axial length,
                ' which is later subtracted from the outer profile depth.
                If cbo形状.SelectedIndex = 4 Then
                    If sngサイズ <= msngB型中間径 Then
                        Result = MsgBox("テーパ穴径を1段目テーパ部より大きくして下さい", MsgBoxStyle.Information, "ネジ穴")
                        Exit Sub
                    End If
                    If msng底径 >= msngB型中間径 Then
                        Result = MsgBox("ドリル径を1段目テーパ部より小さくして下さい", MsgBoxStyle.Information, "ネジ穴")
                        Exit Sub
                    End If
                    sngテーパ長さ = (msngB型中間径 - msng底径) * 0.5 / Math.Tan(0.5235988333333333) '１段目テーパ長さを求める
                End If
                ' Center holes are always drawn as a single hole. This overrides the radio button
                ' only after the two-point check at the top has read it.
                bln簡易図面枠 = True
        End Select
        ' Each family has its own size combo. The index picks the gstuネジサイズ or gstuテーパプラグ entry
        ' used for the leader text.
        Select Case byt図形種類
            Case 5
                bly基準サイズ = cbo基準サイズ_皿ビス.SelectedIndex
            Case 6
                bly基準サイズ = cbo基準サイズ_テーパ.SelectedIndex
            Case 7
                Select Case byt形状種類
                    Case 4
                        bly基準サイズ = cbo基準サイズ_センターB.SelectedIndex
                    Case 5
                        bly基準サイズ = cbo基準サイズ_センターC.SelectedIndex
                    Case Else
                        bly基準サイズ = cbo基準サイズ_センターA.SelectedIndex
                End Select
            Case Else
                bly基準サイズ = cbo基準サイズ.SelectedIndex
        End Select
        ' A pitch-circle section needs at least one of the upper and lower copies. The upper copy
        ' takes the primary position when checked, and bln前出力 adds the lower copy when both are
        ' on.
        If bln立会図 And bln簡易図面枠 = False Then
            If chk上出力.Checked = False And chk下出力.Checked = False Then
                Result = MsgBox("出力するネジ穴がありません", MsgBoxStyle.Information, "ネジ穴")
                Exit Sub
            End If
            If chk上出力.Checked Then
                intfrm位置 = 1
            Else
                intfrm位置 = -1
            End If
            bln前出力 = (chk上出力.Checked And chk下出力.Checked)
        End If
        '処理前設定
        With gstuオプション
            'レイヤーのチェック
            If .blnレイヤーチェック Then
                ' A False result cancels before any command handle is obtained.
                blnレイヤーチェック = レイヤーチェック(True, True, False, False, True)
                If blnレイヤーチェック = False Then
                    Exit Sub
                End If
            End If
            ' A zero handle ends the click. Every later MSG送信 call uses this handle.
            hlcコマンド = 命令準備()
            If hlcコマンド = 0 Then
                Exit Sub
            End If
            If .bln図形線レイヤー使用 Then
                ' Selects the figure layer and its linetype scale. Like every coordinate sent, the
                ' scale is formatted to at most four decimals.
                strコマンド = "-LAYER" + vbCr + "S" + vbCr + .str図形線レイヤー名 + vbCr + vbCr
                MSG送信(hlcコマンド, strコマンド)
                strコマンド = "CELTSCALE" + vbCr + (.sng図形線線種尺度).ToString("0.####") + vbCr
                MSG送信(hlcコマンド, strコマンド)
            End If
        End With
        If bln立会図 = False Then
            ' Plan view: one set of circles per hole, placed at base point 1 for a single hole or
            ' spaced evenly on the pitch circle.
            If bln簡易図面枠 Then
                byt引出線数 = 1
            Else
                byt引出線数 = mbyt穴数
            End If
            ' byt引出線数 - 1 is evaluated as Integer, so a hole count of 0 runs no iterations.
            For i = 0 To byt引出線数 - 1
                If bln簡易図面枠 Then
                    sng穴中心X = gsng基準点1X
                    sng穴中心Y = gsng基準点1Y
                Else
                    ' The angle steps by 360 / count from msng開始角度 and wraps once at 360. Example:
                    ' 4 holes starting at 100 give 100, 190, 280 and 370 → 10.
                    sng角度 = 360 * i / byt引出線数
                    sng角度 = sng角度 + msng開始角度
                    If sng角度 >= 360 Then
                        sng角度 = sng角度 - 360
                    End If
                    ' The angle in degrees is converted to radians, and the hole center is placed
                    ' PCD/2 from base point 1.
                    sng穴中心X = gsng基準点1X + msngPCD * 0.5 * Math.Cos(sng角度 * 0.017453294444444444)
                    sng穴中心Y = gsng基準点1Y + msngPCD * 0.5 * Math.Sin(sng角度 * 0.017453294444444444)
                End If
                Select Case byt図形種類
                    ' Drill circle of radius 底径/2, drawn for every type except 3.
                    Case 0, 1, 2, 4, 5, 6, 7
                        strコマンド = "_CIRCLE" + vbCr + sng穴中心X.ToString("0.####") + "," + sng穴中心Y.ToString("0.####") + vbCr + (msng底径 * 0.5).ToString("0.####") + vbCr
                        MSG送信(hlcコマンド, strコマンド)
                End Select
                ' Intermediate circle: the thread root for taper thread type 6, or the first-stage
                ' diameter for B-shape center holes.
                If (byt図形種類 = 7 And cbo形状.SelectedIndex = 4) Or (byt図形種類 = 6) Then
                    If byt図形種類 = 6 Then
                        sng作業値 = msngネジ底径 * 0.5
                    Else
                        sng作業値 = msngB型中間径 * 0.5
                    End If
                    strコマンド = "_CIRCLE" + vbCr + sng穴中心X.ToString("0.####") + "," + sng穴中心Y.ToString("0.####") + vbCr + sng作業値.ToString("0.####") + vbCr
                    MSG送信(hlcコマンド, strコマンド)
                End If
                ' Outer circle at sngサイズ for every type except 2. sng作業値 keeps the outermost
                ' radius drawn, so the center lines reach msng余分長さ past it.
                Select Case byt図形種類
                    Case 0, 1, 3, 4, 5, 6, 7
                        strコマンド = "_CIRCLE" + vbCr + sng穴中心X.ToString("0.####") + "," + sng穴中心Y.ToString("0.####") + vbCr + (sngサイズ * 0.5).ToString("0.####") + vbCr
                        MSG送信(hlcコマンド, strコマンド)
                        sng作業値 = sngサイズ * 0.5
                    Case Else
                        sng作業値 = msng底径 * 0.5
                End Select
                If chk基準線使用.Checked Then
                    ' Single hole: a horizontal and a vertical center line crossing the hole.
                    If bln簡易図面枠 Then
                        基準線出力(hlcコマンド, 0, sng穴中心X - sng作業値 - msng余分長さ, sng穴中心Y, sng穴中心X + sng作業値 + msng余分長さ, sng穴中心Y, 0, 0)
                        基準線出力(hlcコマンド, 0, sng穴中心X, sng穴中心Y - sng作業値 - msng余分長さ, sng穴中心X, sng穴中心Y + sng作業値 + msng余分長さ, 0, 0)
                    Else
                        ' Pitch-circle hole: one radial line along the hole's angle, from PCD/2 -
                        ' r - 余分 to PCD/2 + r + 余分 measured from base point 1.
                        sng距離 = msngPCD * 0.5 - sng作業値 - msng余分長さ
                        sng始点X = gsng基準点1X + sng距離 * Math.Cos(sng角度 * 0.017453294444444444)
                        sng始点Y = gsng基準点1Y + sng距離 * Math.Sin(sng角度 * 0.017453294444444444)
                        sng距離 = msngPCD * 0.5 + sng作業値 + msng余分長さ
                        sng終点X = gsng基準点1X + sng距離 * Math.Cos(sng角度 * 0.017453294444444444)
                        sng終点Y = gsng基準点1Y + sng距離 * Math.Sin(sng角度 * 0.017453294444444444)
                        基準線出力(hlcコマンド, 0, sng始点X, sng始点Y, sng終点X, sng終点Y, 0, 0)
                    End If
                End If
            Next i
            ' After the loop, one call with kind 1, base point 1 and a point PCD/2 above it.
            If bln簡易図面枠 = False And chk基準線使用.Checked Then
                基準線出力(hlcコマンド, 1, gsng基準点1X, gsng基準点1Y, gsng基準点1X, gsng基準点1Y + msngPCD * 0.5, 0, 0)
            End If
        Else
            ' The direction point fixes the section axis. A point 10 units left or right of base
            ' point 1 keeps the axis horizontal, and every pitch-circle layout takes this path.
            ' Only single-hole two-point mode takes base point 2, which can tilt the axis.
            If cbo使用点数.SelectedIndex = 0 Or bln簡易図面枠 = False Then
                sng方向点Y = gsng基準点1Y
                If rdo出力方向_1.Checked Then
                    sng方向点X = gsng基準点1X - 10
                Else
                    sng方向点X = gsng基準点1X + 10
                End If
            Else
                sng方向点X = gsng基準点2X
                sng方向点Y = gsng基準点2Y
            End If
            '内部データ設定
            Select Case byt図形種類
                ' sng軸幅 is the entry width and sng外形深さ the depth of the outer profile. That
                ' profile is the drill itself for type 2, the countersink cone for 5 and the taper
                ' part for 7; for other types it is the thread or counterbore depth.
                Case 2
                    sng軸幅 = msng底径
                    sng外形深さ = sng下穴深さ
                Case 5
                    sng軸幅 = sngサイズ
                    ' The countersink depth equals its radial step. Example: サイズ 10 and 底径 4 give
                    ' 3.
                    sng外形深さ = (sngサイズ - msng底径) * 0.5
                Case 7
                    sng軸幅 = sngサイズ
                    If cbo形状.SelectedIndex = 4 Then
                        ' The taper depth is the total depth minus the drill length, and for the B
                        ' shape also minus the first taper's length.
                        sng外形深さ = sng間隔 - sng下穴深さ - sngテーパ長さ
                    Else
                        sng外形深さ = sng間隔 - sng下穴深さ
                    End If
                Case Else
                    sng軸幅 = sngサイズ
                    sng外形深さ = sng間隔
            End Select
            sng下穴径 = msng底径
            sng下穴長さ = sng下穴深さ
            sngネジ底径 = msngネジ底径
            Select Case byt図形種類
                Case 0, 2, 7
                    ' The drill tip length is the drill radius divided by a fixed factor. Types 0
                    ' and 7 shorten the straight drill walls by it. Type 2, whose outline is the
                    ' drill itself, shortens the outer profile instead. Example: 底径 6 gives 3 /
                    ' 1.732 ≈ 1.732.
                    sng先端長 = msng底径 * 0.5 / 1.732
                    Select Case byt図形種類
                        Case 0, 7
                            sng下穴長さ = sng下穴長さ - sng先端長
                        Case Else
                            sng外形深さ = sng外形深さ - sng先端長
                    End Select
                Case 5
                    ' A countersink deeper than the hole is clipped: the hole diameter becomes the
                    ' cone width at the hole depth. Example: サイズ 10, 底径 4 and 下穴深さ 2 give 外形深さ 3 >
                    ' 2, so 下穴径 = 10 - 4 = 6 and 外形深さ = 2.
                    If sng外形深さ > sng下穴長さ Then
                        sng下穴径 = sng軸幅 - sng下穴長さ * 2
                        sng外形深さ = sng下穴長さ
                    End If
            End Select
            ' Horizontal axis: int出力方向 is +1 toward the right. int象限 follows it, so side 1 lies
            ' above the axis when drawing right and below it when drawing left.
            If gsng基準点1Y = sng方向点Y Then
                If gsng基準点1X < sng方向点X Then
                    int出力方向 = 1 : int象限 = 1
                Else
                    int出力方向 = -1 : int象限 = -1
                End If
                sng入口1X = gsng基準点1X : sng入口2X = gsng基準点1X
                sng入口1Y = gsng基準点1Y + int象限 * (sng軸幅 * 0.5) : sng入口2Y = gsng基準点1Y - int象限 * (sng軸幅 * 0.5)
                sng奥1X = gsng基準点1X + int出力方向 * sng外形深さ : sng奥2X = sng奥1X
                sngネジ口1X = gsng基準点1X : sngネジ口2X = gsng基準点1X
                sngネジ口1Y = gsng基準点1Y + int象限 * (sngネジ底径 * 0.5) : sngネジ口2Y = gsng基準点1Y - int象限 * (sngネジ底径 * 0.5)
                sngネジ奥1X = gsng基準点1X + int出力方向 * sng外形深さ : sngネジ奥2X = sngネジ奥1X
                ' Width at the profile end: the cone narrows to the drill or first-stage diameter
                ' for types 5 and 7, and the taper shrink applies for type 6. Otherwise the
                ' profile runs straight at the entry width.
                Select Case byt図形種類
                    Case 5, 7
                        If byt図形種類 = 7 And cbo形状.SelectedIndex = 4 Then
                            sng奥1Y = gsng基準点1Y + int象限 * msngB型中間径 * 0.5
                            sng奥2Y = gsng基準点1Y - int象限 * msngB型中間径 * 0.5
                        Else
                            sng奥1Y = gsng基準点1Y + int象限 * sng下穴径 * 0.5
                            sng奥2Y = gsng基準点1Y - int象限 * sng下穴径 * 0.5
                        End If
                    Case 6
                        ' dbl軸方向Y is reused here as the radial shrink over the outer depth, not as
                        ' an axis component.
                        dbl軸方向Y = gconテーパプラグ傾き * sng外形深さ
                        sng奥1Y = gsng基準点1Y + int象限 * (sng軸幅 * 0.5 - dbl軸方向Y)
                        sng奥2Y = gsng基準点1Y - int象限 * (sng軸幅 * 0.5 - dbl軸方向Y)
                        sngネジ奥1Y = gsng基準点1Y + int象限 * (sngネジ底径 * 0.5 - dbl軸方向Y)
                        sngネジ奥2Y = gsng基準点1Y - int象限 * (sngネジ底径 * 0.5 - dbl軸方向Y)
                    Case Else
                        sng奥1Y = sng入口1Y
                        sng奥2Y = sng入口2Y
                End Select
                ' Drill walls start at the entry for types 0 and 1, at the end of the outer
                ' profile for 4, 5 and 6, and at the taper end for 7. Types 2 and 3 leave these
                ' points unset.
                Select Case byt図形種類
                    Case 0, 1, 4, 5, 6, 7
                        Select Case byt図形種類
                            Case 4, 5, 6
                                sng下穴口1X = gsng基準点1X + int出力方向 * sng外形深さ
                                sng下穴口2X = sng下穴口1X
                            Case 7
                                sng下穴口1X = gsng基準点1X + int出力方向 * (sng間隔 - sng下穴深さ)
                                sng下穴口2X = sng下穴口1X
                            Case Else
                                sng下穴口1X = sng入口1X
                                sng下穴口2X = sng入口2X
                        End Select
                        sng下穴口1Y = gsng基準点1Y + int象限 * (sng下穴径 * 0.5)
                        sng下穴口2Y = gsng基準点1Y - int象限 * (sng下穴径 * 0.5)
                        ' Drill walls end at the shortened drill length for 0, 4, 5 and 6, at the
                        ' total depth minus the tip for 7, and at the profile end for type 1.
                        Select Case byt図形種類
                            Case 0, 4, 5, 6
                                sng下穴奥1X = gsng基準点1X + int出力方向 * sng下穴長さ
                                sng下穴奥2X = sng下穴奥1X
                            Case 7
                                sng下穴奥1X = gsng基準点1X + int出力方向 * (sng間隔 - sng先端長)
                                sng下穴奥2X = sng下穴奥1X
                            Case Else
                                sng下穴奥1X = sng奥1X
                                sng下穴奥2X = sng奥2X
                        End Select
                        sng下穴奥1Y = sng下穴口1Y
                        sng下穴奥2Y = sng下穴口2Y
                End Select
                ' The center line runs from msng余分長さ before the entry to msng余分長さ beyond the
                ' deepest point. That point is the tip apex for 0, 2 and 7, the drill end for 4, 5
                ' and 6, and the profile end otherwise.
                sng始点X = gsng基準点1X - int出力方向 * msng余分長さ
                Select Case byt図形種類
                    Case 0, 2, 7
                        If byt図形種類 = 7 Then
                            sng底点X = gsng基準点1X + int出力方向 * sng間隔
                        Else
                            sng底点X = gsng基準点1X + int出力方向 * sng下穴深さ
                        End If
                        sng底点Y = gsng基準点1Y
                        sng終点X = sng底点X + int出力方向 * msng余分長さ
                    Case 4, 5, 6
                        sng終点X = sng下穴奥1X + int出力方向 * msng余分長さ
                    Case Else
                        sng終点X = sng奥1X + int出力方向 * msng余分長さ
                End Select
                sng始点Y = gsng基準点1Y
                sng終点Y = gsng基準点1Y
            ElseIf gsng基準点1X = sng方向点X Then
                If gsng基準点1Y > sng方向点Y Then
                    int出力方向 = 1 : int象限 = -1
                Else
                    int出力方向 = -1 : int象限 = 1
                End If
                sng入口1Y = gsng基準点1Y : sng入口2Y = gsng基準点1Y
                sng入口1X = gsng基準点1X + int出力方向 * (sng軸幅 * 0.5) : sng入口2X = gsng基準点1X - int出力方向 * (sng軸幅 * 0.5)
                sng奥1Y = gsng基準点1Y + int象限 * sng外形深さ : sng奥2Y = sng奥1Y
                sngネジ口1Y = gsng基準点1Y : sngネジ口2Y = gsng基準点1Y
                sngネジ口1X = gsng基準点1X + int出力方向 * (sngネジ底径 * 0.5) : sngネジ口2X = gsng基準点1X - int出力方向 * (sngネジ底径 * 0.5)
                sngネジ奥1Y = sng奥1Y : sngネジ奥2Y = sng奥1Y
                Select Case byt図形種類
                    Case 5, 7
                        If byt図形種類 = 7 And cbo形状.SelectedIndex = 4 Then
                            sng奥1X = gsng基準点1X + int出力方向 * msngB型中間径 * 0.5
                            sng奥2X = gsng基準点1X - int出力方向 * msngB型中間径 * 0.5
                        Else
                            sng奥1X = gsng基準点1X + int出力方向 * sng下穴径 * 0.5
                            sng奥2X = gsng基準点1X - int出力方向 * sng下穴径 * 0.5
                        End If
                    Case 6
                        dbl軸方向Y = gconテーパプラグ傾き * sng外形深さ
                        sng奥1X = gsng基準点1X + int出力方向 * (sng軸幅 * 0.5 - dbl軸方向Y)
                        sng奥2X = gsng基準点1X - int出力方向 * (sng軸幅 * 0.5 - dbl軸方向Y)
                        sngネジ奥1X = gsng基準点1X + int出力方向 * (sngネジ底径 * 0.5 - dbl軸方向Y)
                        sngネジ奥2X = gsng基準点1X - int出力方向 * (sngネジ底径 * 0.5 - dbl軸方向Y)
                    Case Else
                        sng奥1X = sng入口1X
                        sng奥2X = sng入口2X
                End Select
                Select Case byt図形種類
                    Case 0, 1, 4, 5, 6, 7
                        Select Case byt図形種類
                            Case 4, 5
                                sng下穴口1Y = gsng基準点1Y + int象限 * sng外形深さ
                                sng下穴口2Y = sng下穴口1Y
                            Case 7
                                sng下穴口1Y = gsng基準点1Y + int象限 * (sng間隔 - sng下穴深さ)
                                sng下穴口2Y = sng下穴口1Y
                            Case Else
                                sng下穴口1Y = sng入口1Y
                                sng下穴口2Y = sng入口2Y
                        End Select
                        sng下穴口1X = gsng基準点1X + int出力方向 * (sng下穴径 * 0.5)
                        sng下穴口2X = gsng基準点1X - int出力方向 * (sng下穴径 * 0.5)
                        Select Case byt図形種類
                            Case 0, 4, 5
                                sng下穴奥1Y = gsng基準点1Y + int象限 * sng下穴長さ
                                sng下穴奥2Y = sng下穴奥1Y
                            Case 7
                                sng下穴奥1Y = gsng基準点1Y + int象限 * (sng間隔 - sng先端長)
                                sng下穴奥2Y = sng下穴奥1Y
                            Case Else
                                sng下穴奥1Y = sng奥1Y
                                sng下穴奥2Y = sng奥2Y
                        End Select
                        ' Type 6 drill walls narrow by the taper shrink at their far end; other
                        ' types keep them parallel.
                        If byt図形種類 = 6 Then
                            dbl軸方向Y = gconテーパプラグ傾き * sng外形深さ
                            sng下穴奥1X = gsng基準点1X + int出力方向 * (sng下穴径 * 0.5 - dbl軸方向Y)
                            sng下穴奥2X = gsng基準点1X - int出力方向 * (sng下穴径 * 0.5 - dbl軸方向Y)
                        Else
                            sng下穴奥1X = sng下穴口1X
                            sng下穴奥2X = sng下穴口2X
                        End If
                End Select
                sng始点Y = gsng基準点1Y - int象限 * msng余分長さ
                Select Case byt図形種類
                    Case 0, 2, 7
                        If byt図形種類 = 7 Then
                            sng底点Y = gsng基準点1Y + int象限 * sng間隔
                        Else
                            sng底点Y = gsng基準点1Y + int象限 * sng下穴深さ
                        End If
                        sng底点X = gsng基準点1X
                        sng終点Y = sng底点Y + int象限 * msng余分長さ
                    Case 4, 5
                        sng終点Y = sng下穴奥1Y + int象限 * msng余分長さ
                    Case Else
                        sng終点Y = sng奥1Y + int象限 * msng余分長さ
                End Select
                sng始点X = gsng基準点1X
                sng終点X = gsng基準点1X
            Else
                ' Oblique axis: slope m and normal -1/m are finite and non-zero here, because
                ' equal Y and equal X were handled above.
                dbl傾き = CDbl(sng方向点Y - gsng基準点1Y) / CDbl(sng方向点X - gsng基準点1X)
                dbl法線傾き = -1 / dbl傾き
                If gsng基準点1X < sng方向点X Then
                    int出力方向 = 1
                Else
                    int出力方向 = -1
                End If
                If gsng基準点1Y > sng方向点Y Then
                    int上下方向 = 1
                Else
                    int上下方向 = -1
                End If
                ' A length L is laid along the axis as dx = ±sqrt(L²/(m²+1)) and dy = m·dx, with
                ' the sign from int出力方向. Example: m = 1 and L = 10 give dx ≈ 7.071 and dy ≈ 7.071.
                dbl軸方向X = int出力方向 * Math.Sqrt(sng外形深さ ^ 2 / (dbl傾き ^ 2 + 1))
                dbl軸方向Y = dbl傾き * dbl軸方向X
                dbl軸点X = gsng基準点1X + dbl軸方向X
                dbl軸点Y = gsng基準点1Y + dbl軸方向Y
                ' Half the entry width laid along the normal, signed by int上下方向, gives the two
                ' entry points on either side of base point 1.
                dbl径方向X = int上下方向 * Math.Sqrt((sng軸幅 * 0.5) ^ 2 / (dbl法線傾き ^ 2 + 1))
                dbl径方向Y = dbl法線傾き * dbl径方向X
                sng入口1X = gsng基準点1X + dbl径方向X
                sng入口1Y = gsng基準点1Y + dbl径方向Y
                sng入口2X = gsng基準点1X - dbl径方向X
                sng入口2Y = gsng基準点1Y - dbl径方向Y
                ' Radial offset at the profile end, added to the axis point at depth 外形深さ. For
                ' type 6 the thread-root entry and end points are set here too, and the last
                ' offset computed is the narrowed outer one.
                Select Case byt図形種類
                    Case 5, 7
                        If byt図形種類 = 7 And cbo形状.SelectedIndex = 4 Then
                            dbl径方向X = int上下方向 * Math.Sqrt((msngB型中間径 * 0.5) ^ 2 / (dbl法線傾き ^ 2 + 1))
                            dbl径方向Y = dbl法線傾き * dbl径方向X
                        Else
                            dbl径方向X = int上下方向 * Math.Sqrt((sng下穴径 * 0.5) ^ 2 / (dbl法線傾き ^ 2 + 1))
                            dbl径方向Y = dbl法線傾き * dbl径方向X
                        End If
                    Case 6
                        dbl軸方向Y = gconテーパプラグ傾き * sng外形深さ
                        dbl径方向X = int上下方向 * Math.Sqrt((sngネジ底径 * 0.5) ^ 2 / (dbl法線傾き ^ 2 + 1))
                        dbl径方向Y = dbl法線傾き * dbl径方向X
                        sngネジ口1X = gsng基準点1X + dbl径方向X : sngネジ口1Y = gsng基準点1Y + dbl径方向Y
                        sngネジ口2X = gsng基準点1X - dbl径方向X : sngネジ口2Y = gsng基準点1Y - dbl径方向Y
                        dbl径方向X = int上下方向 * Math.Sqrt((sngネジ底径 * 0.5 - dbl軸方向Y) ^ 2 / (dbl法線傾き ^ 2 + 1))
                        dbl径方向Y = dbl法線傾き * dbl径方向X
                        sngネジ奥1X = dbl軸点X + dbl径方向X : sngネジ奥1Y = dbl軸点Y + dbl径方向Y
                        sngネジ奥2X = dbl軸点X - dbl径方向X : sngネジ奥2Y = dbl軸点Y - dbl径方向Y
                        dbl径方向X = int上下方向 * Math.Sqrt((sng軸幅 * 0.5 - dbl軸方向Y) ^ 2 / (dbl法線傾き ^ 2 + 1))
                        dbl径方向Y = dbl法線傾き * dbl径方向X
                End Select
                sng奥1X = dbl軸点X + dbl径方向X
                sng奥1Y = dbl軸点Y + dbl径方向Y
                sng奥2X = dbl軸点X - dbl径方向X
                sng奥2Y = dbl軸点Y - dbl径方向Y
                ' This block reuses dbl軸点 and dbl軸方向, so the profile-end points must be set before
                ' it. For type 7 the drill entry sits at depth 間隔 - 下穴深さ.
                Select Case byt図形種類
                    Case 0, 1, 4, 5, 6, 7
                        dbl径方向X = int上下方向 * Math.Sqrt((sng下穴径 * 0.5) ^ 2 / (dbl法線傾き ^ 2 + 1))
                        dbl径方向Y = dbl法線傾き * dbl径方向X
                        Select Case byt図形種類
                            Case 4, 5
                                sng下穴口1X = dbl軸点X + dbl径方向X
                                sng下穴口1Y = dbl軸点Y + dbl径方向Y
                                sng下穴口2X = dbl軸点X - dbl径方向X
                                sng下穴口2Y = dbl軸点Y - dbl径方向Y
                            Case 7
                                dbl軸方向X = int出力方向 * Math.Sqrt((sng間隔 - sng下穴深さ) ^ 2 / (dbl傾き ^ 2 + 1))
                                dbl軸方向Y = dbl傾き * dbl軸方向X
                                dbl軸点X = gsng基準点1X + dbl軸方向X
                                dbl軸点Y = gsng基準点1Y + dbl軸方向Y
                                sng下穴口1X = dbl軸点X + dbl径方向X
                                sng下穴口1Y = dbl軸点Y + dbl径方向Y
                                sng下穴口2X = dbl軸点X - dbl径方向X
                                sng下穴口2Y = dbl軸点Y - dbl径方向Y
                            Case Else
                                sng下穴口1X = gsng基準点1X + dbl径方向X
                                sng下穴口1Y = gsng基準点1Y + dbl径方向Y
                                sng下穴口2X = gsng基準点1X - dbl径方向X
                                sng下穴口2Y = gsng基準点1Y - dbl径方向Y
                        End Select
                        Select Case byt図形種類
                            Case 0, 4, 5
                                sng作業値 = sng下穴長さ
                            Case 7
                                sng作業値 = sng間隔 - sng先端長
                            Case Else
                                sng作業値 = sng外形深さ
                        End Select
                        ' Axis point at the drill-wall end depth chosen above, then its two mirror
                        ' points. Type 6 first narrows the offset by the taper shrink.
                        dbl軸方向X = int出力方向 * Math.Sqrt(sng作業値 ^ 2 / (dbl傾き ^ 2 + 1))
                        dbl軸方向Y = dbl傾き * dbl軸方向X
                        dbl軸点X = gsng基準点1X + dbl軸方向X
                        dbl軸点Y = gsng基準点1Y + dbl軸方向Y
                        If byt図形種類 = 6 Then
                            dbl軸方向Y = gconテーパプラグ傾き * sng外形深さ
                            dbl径方向X = int上下方向 * Math.Sqrt((sng下穴径 * 0.5 - dbl軸方向Y) ^ 2 / (dbl法線傾き ^ 2 + 1))
                            dbl径方向Y = dbl法線傾き * dbl径方向X
                        End If
                        sng下穴奥1X = dbl軸点X + dbl径方向X
                        sng下穴奥1Y = dbl軸点Y + dbl径方向Y
                        sng下穴奥2X = dbl軸点X - dbl径方向X
                        sng下穴奥2Y = dbl軸点Y - dbl径方向Y
                End Select
                ' dbl軸方向 now holds the extra-length vector. It backs the start point off the
                ' entry, and for types 0, 2 and 7 it also extends the end past the tip apex, so it
                ' must not be overwritten before those lines.
                dbl軸方向X = int出力方向 * Math.Sqrt(msng余分長さ ^ 2 / (dbl傾き ^ 2 + 1))
                dbl軸方向Y = dbl傾き * dbl軸方向X
                sng始点X = gsng基準点1X - dbl軸方向X
                sng始点Y = gsng基準点1Y - dbl軸方向Y
                Select Case byt図形種類
                    Case 0, 2, 7
                        If byt図形種類 = 7 Then
                            dbl径方向X = int出力方向 * Math.Sqrt(sng間隔 ^ 2 / (dbl傾き ^ 2 + 1))
                        Else
                            dbl径方向X = int出力方向 * Math.Sqrt(sng下穴深さ ^ 2 / (dbl傾き ^ 2 + 1))
                        End If
                        dbl径方向Y = dbl傾き * dbl径方向X
                        sng底点X = gsng基準点1X + dbl径方向X
                        sng底点Y = gsng基準点1Y + dbl径方向Y
                        sng終点X = sng底点X + dbl軸方向X
                        sng終点Y = sng底点Y + dbl軸方向Y
                    Case Else
                        Select Case byt図形種類
                            Case 4, 5
                                sng作業値 = sng下穴長さ
                            Case Else
                                sng作業値 = sng外形深さ
                        End Select
                        ' Other types reach the end point in one step, as depth plus the extra
                        ' length.
                        dbl軸方向X = int出力方向 * Math.Sqrt((sng作業値 + msng余分長さ) ^ 2 / (dbl傾き ^ 2 + 1))
                        dbl軸方向Y = dbl傾き * dbl軸方向X
                        sng終点X = gsng基準点1X + dbl軸方向X
                        sng終点Y = gsng基準点1Y + dbl軸方向Y
                End Select
            End If
            '図形描画
            If bln簡易図面枠 Then
                ' A single hole is drawn at the computed Y. Pitch-circle mode keeps each point's Y
                ' offset from base point 1 and moves it to the top or bottom of the pitch circle,
                ' while X stays the same because the axis is horizontal there. Example: base Y
                ' 100, PCD 80 and entry Y 103 give 143 on top and 63 for the lower copy.
                sng出力Y1 = sng入口1Y : sng出力Y2 = sng奥1Y
            Else
                dbl差分1 = sng入口1Y - gsng基準点1Y : dbl差分2 = sng奥1Y - gsng基準点1Y
                sng出力Y1 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分2
            End If
            strコマンド = "_LINE" + vbCr + sng入口1X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sng奥1X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
            MSG送信(hlcコマンド, strコマンド)
            If bln簡易図面枠 Then
                sng出力Y1 = sng入口2Y : sng出力Y2 = sng奥2Y
            Else
                ' The lower copy of side 1 is drawn before dbl差分 is recomputed for side 2, because
                ' it reuses side 1's differences. Every line pair below follows this same order.
                If bln前出力 Then
                    sng出力Y1 = gsng基準点1Y - msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y - msngPCD * 0.5 + dbl差分2
                    strコマンド = "_LINE" + vbCr + sng入口1X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sng奥1X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
                    MSG送信(hlcコマンド, strコマンド)
                End If
                dbl差分1 = sng入口2Y - gsng基準点1Y : dbl差分2 = sng奥2Y - gsng基準点1Y
                sng出力Y1 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分2
            End If
            strコマンド = "_LINE" + vbCr + sng入口2X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sng奥2X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
            MSG送信(hlcコマンド, strコマンド)
            If bln簡易図面枠 = False And bln前出力 Then
                sng出力Y1 = gsng基準点1Y - msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y - msngPCD * 0.5 + dbl差分2
                strコマンド = "_LINE" + vbCr + sng入口2X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sng奥2X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
                MSG送信(hlcコマンド, strコマンド)
            End If
            ' Thread-root lines are drawn only for taper thread type 6.
            If byt図形種類 = 6 Then
                If bln簡易図面枠 Then
                    sng出力Y1 = sngネジ口1Y : sng出力Y2 = sngネジ奥1Y
                Else
                    dbl差分1 = sngネジ口1Y - gsng基準点1Y : dbl差分2 = sngネジ奥1Y - gsng基準点1Y
                    sng出力Y1 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分2
                End If
                strコマンド = "_LINE" + vbCr + sngネジ口1X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sngネジ奥1X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
                MSG送信(hlcコマンド, strコマンド)
                If bln簡易図面枠 Then
                    sng出力Y1 = sngネジ口2Y : sng出力Y2 = sngネジ奥2Y
                Else
                    If bln前出力 Then
                        sng出力Y1 = gsng基準点1Y - msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y - msngPCD * 0.5 + dbl差分2
                        strコマンド = "_LINE" + vbCr + sngネジ口1X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sngネジ奥1X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
                        MSG送信(hlcコマンド, strコマンド)
                    End If
                    dbl差分1 = sngネジ口2Y - gsng基準点1Y : dbl差分2 = sngネジ奥2Y - gsng基準点1Y
                    sng出力Y1 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分2
                End If
                strコマンド = "_LINE" + vbCr + sngネジ口2X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sngネジ奥2X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
                MSG送信(hlcコマンド, strコマンド)
                If bln簡易図面枠 = False And bln前出力 Then
                    sng出力Y1 = gsng基準点1Y - msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y - msngPCD * 0.5 + dbl差分2
                    strコマンド = "_LINE" + vbCr + sngネジ口2X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sngネジ奥2X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
                    MSG送信(hlcコマンド, strコマンド)
                End If
            End If
            ' Closing line across the profile end; types 1 and 3 skip it.
            Select Case byt図形種類
                Case 0, 2, 4, 5, 6, 7
                    If bln簡易図面枠 Then
                        sng出力Y1 = sng奥1Y : sng出力Y2 = sng奥2Y
                    Else
                        dbl差分1 = sng奥1Y - gsng基準点1Y : dbl差分2 = sng奥2Y - gsng基準点1Y
                        sng出力Y1 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分2
                    End If
                    strコマンド = "_LINE" + vbCr + sng奥1X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sng奥2X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
                    MSG送信(hlcコマンド, strコマンド)
                    If bln簡易図面枠 = False And bln前出力 Then
                        sng出力Y1 = gsng基準点1Y - msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y - msngPCD * 0.5 + dbl差分2
                        strコマンド = "_LINE" + vbCr + sng奥1X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sng奥2X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
                        MSG送信(hlcコマンド, strコマンド)
                    End If
            End Select
            ' Drill-only type 2: cone from the profile end points to the tip apex.
            If byt図形種類 = 2 Then
                If bln簡易図面枠 Then
                    sng出力Y1 = sng奥1Y : sng出力Y2 = sng底点Y
                Else
                    dbl差分1 = sng奥1Y - gsng基準点1Y : dbl差分2 = sng底点Y - gsng基準点1Y
                    sng出力Y1 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分2
                End If
                strコマンド = "_LINE" + vbCr + sng奥1X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sng底点X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
                MSG送信(hlcコマンド, strコマンド)
                If bln簡易図面枠 Then
                    sng出力Y1 = sng奥2Y : sng出力Y2 = sng底点Y
                Else
                    If bln前出力 Then
                        sng出力Y1 = gsng基準点1Y - msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y - msngPCD * 0.5 + dbl差分2
                        strコマンド = "_LINE" + vbCr + sng奥1X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sng底点X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
                        MSG送信(hlcコマンド, strコマンド)
                    End If
                    dbl差分1 = sng奥2Y - gsng基準点1Y : dbl差分2 = sng底点Y - gsng基準点1Y
                    sng出力Y1 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分2
                End If
                strコマンド = "_LINE" + vbCr + sng奥2X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sng底点X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
                MSG送信(hlcコマンド, strコマンド)
                If bln簡易図面枠 = False And bln前出力 Then
                    sng出力Y1 = gsng基準点1Y - msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y - msngPCD * 0.5 + dbl差分2
                    strコマンド = "_LINE" + vbCr + sng奥2X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sng底点X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
                    MSG送信(hlcコマンド, strコマンド)
                End If
            End If
            ' Drill walls for every type except 2 and 3. For 0 and 7 the drill is then closed
            ' across its end and coned to the apex.
            Select Case byt図形種類
                Case 0, 1, 4, 5, 6, 7
                    If bln簡易図面枠 Then
                        sng出力Y1 = sng下穴口1Y : sng出力Y2 = sng下穴奥1Y
                    Else
                        dbl差分1 = sng下穴口1Y - gsng基準点1Y : dbl差分2 = sng下穴奥1Y - gsng基準点1Y
                        sng出力Y1 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分2
                    End If
                    strコマンド = "_LINE" + vbCr + sng下穴口1X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sng下穴奥1X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
                    MSG送信(hlcコマンド, strコマンド)
                    If bln簡易図面枠 Then
                        sng出力Y1 = sng下穴口2Y : sng出力Y2 = sng下穴奥2Y
                    Else
                        If bln前出力 Then
                            sng出力Y1 = gsng基準点1Y - msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y - msngPCD * 0.5 + dbl差分2
                            strコマンド = "_LINE" + vbCr + sng下穴口1X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sng下穴奥1X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
                            MSG送信(hlcコマンド, strコマンド)
                        End If
                        dbl差分1 = sng下穴口2Y - gsng基準点1Y : dbl差分2 = sng下穴奥2Y - gsng基準点1Y
                        sng出力Y1 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分2
                    End If
                    strコマンド = "_LINE" + vbCr + sng下穴口2X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sng下穴奥2X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
                    MSG送信(hlcコマンド, strコマンド)
                    If bln簡易図面枠 = False And bln前出力 Then
                        sng出力Y1 = gsng基準点1Y - msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y - msngPCD * 0.5 + dbl差分2
                        strコマンド = "_LINE" + vbCr + sng下穴口2X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sng下穴奥2X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
                        MSG送信(hlcコマンド, strコマンド)
                    End If
                    Select Case byt図形種類
                        Case 0, 7
                            If bln簡易図面枠 Then
                                sng出力Y1 = sng下穴奥1Y : sng出力Y2 = sng下穴奥2Y
                            Else
                                dbl差分1 = sng下穴奥1Y - gsng基準点1Y : dbl差分2 = sng下穴奥2Y - gsng基準点1Y
                                sng出力Y1 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分2
                            End If
                            strコマンド = "_LINE" + vbCr + sng下穴奥1X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sng下穴奥2X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
                            MSG送信(hlcコマンド, strコマンド)
                            If bln簡易図面枠 Then
                                sng出力Y1 = sng下穴奥1Y : sng出力Y2 = sng底点Y
                            Else
                                If bln前出力 Then
                                    sng出力Y1 = gsng基準点1Y - msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y - msngPCD * 0.5 + dbl差分2
                                    strコマンド = "_LINE" + vbCr + sng下穴奥1X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sng下穴奥2X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
                                    MSG送信(hlcコマンド, strコマンド)
                                End If
                                dbl差分1 = sng下穴奥1Y - gsng基準点1Y : dbl差分2 = sng底点Y - gsng基準点1Y
                                sng出力Y1 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分2
                            End If
                            strコマンド = "_LINE" + vbCr + sng下穴奥1X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sng底点X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
                            MSG送信(hlcコマンド, strコマンド)
                            If bln簡易図面枠 Then
                                sng出力Y1 = sng下穴奥2Y : sng出力Y2 = sng底点Y
                            Else
                                If bln前出力 Then
                                    sng出力Y1 = gsng基準点1Y - msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y - msngPCD * 0.5 + dbl差分2
                                    strコマンド = "_LINE" + vbCr + sng下穴奥1X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sng底点X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
                                    MSG送信(hlcコマンド, strコマンド)
                                End If
                                dbl差分1 = sng下穴奥2Y - gsng基準点1Y : dbl差分2 = sng底点Y - gsng基準点1Y
                                sng出力Y1 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分2
                            End If
                            strコマンド = "_LINE" + vbCr + sng下穴奥2X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sng底点X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
                            MSG送信(hlcコマンド, strコマンド)
                            If bln簡易図面枠 = False And bln前出力 Then
                                sng出力Y1 = gsng基準点1Y - msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y - msngPCD * 0.5 + dbl差分2
                                strコマンド = "_LINE" + vbCr + sng下穴奥2X.ToString("0.####") + "," + sng出力Y1.ToString("0.####") + vbCr + sng底点X.ToString("0.####") + "," + sng出力Y2.ToString("0.####") + vbCr + vbCr
                                MSG送信(hlcコマンド, strコマンド)
                            End If
                    End Select
            End Select
            ' B-shape lines use raw coordinates, which match because type 7 always forces the
            ' single-hole frame. They join the first taper end to the drill entry and close across
            ' the drill entry.
            If byt図形種類 = 7 And cbo形状.SelectedIndex = 4 Then
                strコマンド = "_LINE" + vbCr + sng奥1X.ToString("0.####") + "," + sng奥1Y.ToString("0.####") + vbCr + sng下穴口1X.ToString("0.####") + "," + sng下穴口1Y.ToString("0.####") + vbCr + vbCr
                MSG送信(hlcコマンド, strコマンド)
                strコマンド = "_LINE" + vbCr + sng奥2X.ToString("0.####") + "," + sng奥2Y.ToString("0.####") + vbCr + sng下穴口2X.ToString("0.####") + "," + sng下穴口2Y.ToString("0.####") + vbCr + vbCr
                MSG送信(hlcコマンド, strコマンド)
                strコマンド = "_LINE" + vbCr + sng下穴口1X.ToString("0.####") + "," + sng下穴口1Y.ToString("0.####") + vbCr + sng下穴口2X.ToString("0.####") + "," + sng下穴口2Y.ToString("0.####") + vbCr + vbCr
                MSG送信(hlcコマンド, strコマンド)
            End If
            ' Axis center line, moved to the top or bottom of the pitch circle the same way as the
            ' outlines.
            If chk基準線使用.Checked Then
                If bln簡易図面枠 Then
                    sng出力Y1 = sng始点Y : sng出力Y2 = sng終点Y
                Else
                    dbl差分1 = sng始点Y - gsng基準点1Y : dbl差分2 = sng終点Y - gsng基準点1Y
                    sng出力Y1 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y + intfrm位置 * msngPCD * 0.5 + dbl差分2
                End If
                基準線出力(hlcコマンド, 0, sng始点X, sng出力Y1, sng終点X, sng出力Y2, 0, 0)
                If bln簡易図面枠 = False And bln前出力 Then
                    sng出力Y1 = gsng基準点1Y - msngPCD * 0.5 + dbl差分1 : sng出力Y2 = gsng基準点1Y - msngPCD * 0.5 + dbl差分2
                    基準線出力(hlcコマンド, 0, sng始点X, sng出力Y1, sng終点X, sng出力Y2, 0, 0)
                End If
            End If
        End If
        '引出線処理
        If chk引出線使用.Checked Then
            If bln立会図 = False Then
                ' The plan-view leader starts on a hole's outer circle, at 45° for direction 1 and
                ' -45° otherwise.
                If rdo引出線方向_1.Checked Then
                    byt引出線象限 = 1 : sng角度 = 45
                Else
                    byt引出線象限 = 4 : sng角度 = -45
                End If
                If bln簡易図面枠 Then
                    ' Single hole: the distance is the outer radius, or the drill radius for type
                    ' 2, which has no outer circle.
                    If byt図形種類 = 2 Then
                        sng距離 = msng底径 * 0.5
                    Else
                        sng距離 = sngサイズ * 0.5
                    End If
                Else
                    bln円中心点 = False
                    ' Searches for a hole in the requested quadrant, trying 1→2→4→3 for direction
                    ' 1 and 4→3→1→2 otherwise; 5 ends the loop. Without a match, the leader goes
                    ' to the hole at msng開始角度 with quadrant 1.
                    Do Until byt引出線象限 > 4
                        bln円中心点 = 象限指定角度取得(mbyt穴数, msng開始角度, byt引出線象限, sng角度)
                        If bln円中心点 Then Exit Do
                        If rdo引出線方向_1.Checked Then
                            Select Case byt引出線象限
                                Case 1
                                    byt引出線象限 = 2
                                Case 2
                                    byt引出線象限 = 4
                                Case 3
                                    byt引出線象限 = 5
                                Case 4
                                    byt引出線象限 = 3
                            End Select
                        Else
                            Select Case byt引出線象限
                                Case 1
                                    byt引出線象限 = 2
                                Case 2
                                    byt引出線象限 = 5
                                Case 3
                                    byt引出線象限 = 1
                                Case 4
                                    byt引出線象限 = 3
                            End Select
                        End If
                    Loop
                    If bln円中心点 = False Then
                        sng角度 = msng開始角度
                        byt引出線象限 = 1
                    End If
                    ' Radial distance from base point 1 to the outer edge of the chosen hole.
                    If byt図形種類 = 2 Then
                        sng距離 = msngPCD * 0.5 + msng底径 * 0.5
                    Else
                        sng距離 = msngPCD * 0.5 + sngサイズ * 0.5
                    End If
                End If
                sng始点X = gsng基準点1X + sng距離 * Math.Cos(sng角度 * 0.017453294444444444)
                sng始点Y = gsng基準点1Y + sng距離 * Math.Sin(sng角度 * 0.017453294444444444)
            Else
                ' The section-view leader starts on the axis at base point 1, or at the top or
                ' bottom of the pitch circle where the section was drawn.
                sng始点X = gsng基準点1X
                If bln簡易図面枠 Then
                    sng始点Y = gsng基準点1Y
                    ' Leader direction 1 chooses up (quadrants 1 and 2), and output direction 1
                    ' chooses right (quadrants 1 and 4).
                    If rdo引出線方向_1.Checked And rdo出力方向_1.Checked Then
                        byt引出線象限 = 1
                    ElseIf rdo引出線方向_1.Checked And Not rdo出力方向_1.Checked Then
                        byt引出線象限 = 2
                    ElseIf Not rdo引出線方向_1.Checked And Not rdo出力方向_1.Checked Then
                        byt引出線象限 = 3
                    Else
                        byt引出線象限 = 4
                    End If
                ElseIf chk上出力.Checked And (chk下出力.Checked = False) Then
                    sng始点Y = gsng基準点1Y + msngPCD * 0.5
                    If rdo出力方向_1.Checked Then
                        byt引出線象限 = 1
                    Else
                        byt引出線象限 = 2
                    End If
                ElseIf (chk上出力.Checked = False) And chk下出力.Checked Then
                    sng始点Y = gsng基準点1Y - msngPCD * 0.5
                    If rdo出力方向_1.Checked Then
                        byt引出線象限 = 4
                    Else
                        byt引出線象限 = 3
                    End If
                ElseIf rdo引出線方向_1.Checked Then
                    sng始点Y = gsng基準点1Y + msngPCD * 0.5
                    If rdo出力方向_1.Checked Then
                        byt引出線象限 = 1
                    Else
                        byt引出線象限 = 2
                    End If
                Else
                    sng始点Y = gsng基準点1Y - msngPCD * 0.5
                    If rdo出力方向_1.Checked Then
                        byt引出線象限 = 4
                    Else
                        byt引出線象限 = 3
                    End If
                End If
            End If
            ' The end point goes up for quadrants 1 and 2 by the vertical extra plus text height
            ' plus offset, and down for 3 and 4. It goes right for 1 and 4 and left for 2 and 3.
            ' Example: start (0,0), 縦余分 5, size 3.5, offset 1, 横余分 10 and quadrant 2 give (-10,
            ' 9.5).
            Select Case byt引出線象限
                Case 1, 2
                    sng終点Y = sng始点Y + msng引出線縦余分 + stu引出線.sng文字サイズ + stu引出線.sng文字オフセット
                Case Else
                    sng終点Y = sng始点Y - msng引出線縦余分 - stu引出線.sng文字サイズ - stu引出線.sng文字オフセット
            End Select
            Select Case byt引出線象限
                Case 1, 4
                    sng終点X = sng始点X + msng引出線横余分
                Case Else
                    sng終点X = sng始点X - msng引出線横余分
            End Select
            ' Suffix for tapped holes: the pitch, taken from the pitch combo when several pitches
            ' exist or else from the label, then the hand. Type 6 gets only the hand.
            str付加文字 = ""
            Select Case byt図形種類
                Case 0, 1 'ネジ穴
                    If cboピッチ表記.SelectedIndex <> 0 Then
                        If mbln複数ピッチ Then
                            str付加文字 = "×P" & cboピッチ.Items.Item(cboピッチ.SelectedIndex)
                        Else
                            str付加文字 = "×P" + lblピッチ_h.Text
                        End If
                    End If
                    Select Case cboネジ方向表記.SelectedIndex
                        Case 1
                            str付加文字 = str付加文字 + " 右ネジ"
                        Case 2
                            str付加文字 = str付加文字 + " 左ネジ"
                    End Select
                Case 6 'テーパー
                    Select Case cboネジ方向表記.SelectedIndex
                        Case 1
                            str付加文字 = " 右ネジ"
                        Case 2
                            str付加文字 = " 左ネジ"
                    End Select
            End Select
            ' The count prefix, such as "4-", appears only for pitch-circle layouts.
            If bln簡易図面枠 Then
                str名称 = ""
            Else
                str名称 = Format(mbyt穴数, "") + "-"
            End If
            frm計測用 = New frmダミー
            frm計測用.Show()
            sng数量文字幅 = 0
            str数量 = ""
            '寸法名称及び数量を設定
            Select Case byt図形種類
                ' Types 0, 1, 4 and 5 read the metric size from gstuネジサイズ at the chosen index.
                ' sng間隔 appears as the thread or counterbore depth, and a zero depth for type 5
                ' leaves the quantity empty.
                Case 0, 1, 4, 5
                    strサイズ名_穴 = CStr(gstuネジサイズ(bly基準サイズ).sngネジ径)
                    Select Case byt図形種類
                        Case 4
                            str名称 = str名称 + "M" + strサイズ名_穴 + " CSボルト沈め穴"
                            str数量 = "沈め深さ" + Format(sng間隔, "") + "mm"
                        Case 5
                            str名称 = str名称 + "M" + strサイズ名_穴 + " 皿ビス沈め穴"
                            If sng間隔 > 0 Then
                                str数量 = "沈め深さ" + Format(sng間隔, "") + "mm"
                            End If
                        Case Else
                            str名称 = str名称 + "M" + strサイズ名_穴 + "タップ" + str付加文字
                            If byt図形種類 = 1 Then
                                str数量 = "貫通"
                            Else
                                str数量 = "深さ" + Format(sng間隔, "") + "mm"
                            End If
                    End Select
                Case 2
                    str名称 = str名称 + "φ" + Format(msng底径, "") + "キリ穴"
                    str数量 = "深さ" + Format(sng下穴深さ, "") + "mm"
                Case 3
                    str名称 = str名称 + "φ" + Format(sngサイズ, "") + "キリ穴"
                    str数量 = "貫通"
                Case 6
                    ' Taper thread names come from gstuテーパプラグ. Sizes 6 and 9 use only the prefix
                    ' text; the others build a stacked form as prefix, \S, upper text, #, lower
                    ' text and ;.
                    str名称前文字 = gstuテーパプラグ(bly基準サイズ).str名称前文字
                    str名称上文字 = gstuテーパプラグ(bly基準サイズ).str名称上文字
                    str名称下文字 = gstuテーパプラグ(bly基準サイズ).str名称下文字
                    Select Case bly基準サイズ
                        Case 6, 9
                            strサイズ名_穴 = str名称前文字
                            blnタップ径文字付き = True
                        Case Else
                            strサイズ名_穴 = str名称前文字 + "\S" + str名称上文字 + "#" + str名称下文字 + ";"
                            blnタップ径文字付き = False
                    End Select
                    str名称 = str名称 + "Rc" + strサイズ名_穴 + str付加文字
                    ' The width is summed from printed parts: Rc with the prefix and suffix, the
                    ' count prefix if any, and the upper and lower parts at the text size times
                    ' sng文字サイズ尺度.
                    If blnタップ径文字付き Then
                        sng名称文字幅 = 文字幅計算(2, stu引出線.sng文字サイズ, "Rc" + str名称前文字 + str付加文字)
                        If bln簡易図面枠 = False Then
                            sng名称文字幅 = sng名称文字幅 + 文字幅計算(2, stu引出線.sng文字サイズ, Format(mbyt穴数, "") + "-")
                        End If
                        sng名称文字幅 = sng名称文字幅 + 文字幅計算(2, stu引出線.sng文字サイズ * stu引出線.sng文字サイズ尺度, str名称上文字 + str名称下文字)
                    Else
                        sng名称文字幅 = 文字幅計算(2, stu引出線.sng文字サイズ, str名称)
                    End If
                Case 7
                    ' Center-hole names carry the included angle or shape letter and have no
                    ' quantity text.
                    Select Case cbo形状.SelectedIndex
                        Case 0
                            str名称 = str名称 + "60°センター穴加工"
                        Case 1
                            str名称 = str名称 + "70°センター穴加工"
                        Case 2
                            str名称 = str名称 + "75°センター穴加工"
                        Case 3
                            str名称 = str名称 + "90°センター穴加工"
                        Case 4
                            str名称 = str名称 + "B型センター穴加工"
                        Case 5
                            str名称 = str名称 + "C型センター穴加工"
                    End Select
            End Select
            ' Type 6 keeps its own name width and an empty quantity, so no padding follows for it.
            If byt図形種類 <> 6 Then
                sng名称文字幅 = 文字幅計算(2, stu引出線.sng文字サイズ, str名称)
                sng数量文字幅 = 文字幅計算(2, stu引出線.sng文字サイズ, str数量)
            End If
            ' The shorter line is padded toward the other's width. Spaces are added one at a time
            ' until the spaces plus "_" measure at least the gap. Then all but one space, followed
            ' by "\~", are appended. Example: name 20 wide and quantity 26 wide add spaces until
            ' the measured string reaches 6.
            If str数量 <> "" Then
                If sng名称文字幅 < sng数量文字幅 Then
                    str空白 = "" : sng調整文字幅 = 0
                    Do Until (sng名称文字幅 + sng調整文字幅 >= sng数量文字幅)
                        str計測文字 = str空白 + "_"
                        str空白 = str空白 + " "
                        sng調整文字幅 = 文字幅計算(2, stu引出線.sng文字サイズ, str計測文字)
                    Loop
                    If str空白 <> "" Then str名称 = str名称 + str空白.Substring(0, str空白.Length - 1) + "\~"
                ElseIf sng名称文字幅 > sng数量文字幅 And (byt引出線象限 = 2 Or byt引出線象限 = 3) Then
                    str空白 = "" : sng調整文字幅 = 0
                    Do Until (sng数量文字幅 + sng調整文字幅 >= sng名称文字幅)
                        str計測文字 = str空白 + "_"
                        str空白 = str空白 + " "
                        sng調整文字幅 = 文字幅計算(2, stu引出線.sng文字サイズ, str計測文字)
                    Loop
                    If str空白 <> "" Then str数量 = str数量 + str空白.Substring(0, str空白.Length - 1) + "\~"
                End If
            End If
            frm計測用.Close()
            ' The leader and its text go on the dimension layer when that option is on.
            If gstuオプション.bln寸法線レイヤー使用 Then
                strコマンド = "-LAYER" + vbCr + "S" + vbCr + gstuオプション.str寸法線レイヤー名 + vbCr + vbCr
                MSG送信(hlcコマンド, strコマンド)
                strコマンド = "CELTSCALE" + vbCr + gstuオプション.sng寸法線線種尺度.ToString("0.####") + vbCr
                MSG送信(hlcコマンド, strコマンド)
            End If
            gstu現在スタイルデータ.bln出力済み = False
            ' A False result from either setup exits before the leader is sent.
            ' gstu現在スタイルデータ.bln出力済み is cleared just before.
            bln有り = 文字スタイル設定(hlcコマンド, 2) : If bln有り = False Then Exit Sub
            bln有り = 設定出力_寸法(hlcコマンド, stu引出線, 1) : If bln有り = False Then Exit Sub
            ' Leader from the start point to the end point, with the name as its annotation.
            strコマンド = "_LEADER" + vbCr + sng始点X.ToString("0.####") + "," + sng始点Y.ToString("0.####") + vbCr + sng終点X.ToString("0.####") + "," + sng終点Y.ToString("0.####") + vbCr + vbCr + str名称 + vbCr + vbCr
            MSG送信(hlcコマンド, strコマンド)
            If str数量 <> "" Then
                ' The quantity text sits the text offset below the leader end. It is top-left
                ' justified for right-pointing leaders and top-right for left-pointing ones, and
                ' shifted outward by the offset.
                sng終点Y = sng終点Y - stu引出線.sng文字オフセット
                Select Case byt引出線象限
                    Case 1, 4
                        strコマンド = "TL"
                        sng終点X = sng終点X + stu引出線.sng文字オフセット
                    Case Else
                        strコマンド = "TR"
                        sng終点X = sng終点X - stu引出線.sng文字オフセット
                End Select
                ' -MTEXT receives the insertion point, justification and height, then a second
                ' corner at the same point. The quantity text follows after the \A1; alignment
                ' code.
                strコマンド = "-MTEXT" + vbCr + sng終点X.ToString("0.####") + "," + sng終点Y.ToString("0.####") + vbCr + "J" + vbCr + strコマンド + vbCr + "H" + vbCr + stu引出線.sng文字サイズ.ToString("0.####") + vbCr + sng終点X.ToString("0.####") + "," + sng終点Y.ToString("0.####") + vbCr + "\A1;" + str数量 + vbCr + vbCr
                MSG送信(hlcコマンド, strコマンド)
            End If
            ' Selects the figure layer and its linetype scale again after the annotation.
            If gstuオプション.bln図形線レイヤー使用 Then
                strコマンド = "-LAYER" + vbCr + "S" + vbCr + gstuオプション.str図形線レイヤー名 + vbCr + vbCr
                MSG送信(hlcコマンド, strコマンド)
                strコマンド = "CELTSCALE" + vbCr + (gstuオプション.sng図形線線種尺度).ToString("0.####") + vbCr
                MSG送信(hlcコマンド, strコマンド)
            End If
        End If
    End Sub
#End Region
End Class

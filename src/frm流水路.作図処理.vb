' Handles btn作図 clicks on frm流水路. It checks the entered sizes, lays out a left end section, a side
' view unrolled at ヤキバメ径, and a right end section in a row from reference point 1, then sends all
' geometry as CAD command-line strings through MSG送信, using the handle returned by 命令準備. The steps
' run in a fixed order: save data and the reference point, pick dimension settings, validate,
' compute positions, measure the title width, check layers, draw one pass per group (side view
' plus both sections), then draw circles, titles, break lines, center lines and, optionally,
' dimensions and leaders. Inputs come from form fields (msng…, mbyt組数, mstu…), and options,
' presets and the reference point come from g-prefixed globals. Layer and linetype-scale changes
' are also sent as commands, so which layer an entity lands on depends only on the order of the
' sends.
Option Strict Off
Option Explicit On

Imports JRO
Partial Public Class frm流水路
	Inherits System.Windows.Forms.Form
#Region "作図処理"
    ''' <summary>
    ''' Produces one whole drawing per click. Any early Exit Sub after the first command has been
    ''' sent leaves the entities already drawn in place, because nothing here undoes them.
    ''' </summary>
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click
        ' Working dimension and leader settings, passed later to 設定出力_寸法. They start from the
        ' dialog fields and can be overwritten by a preset from cbo一括寸法.
        Dim stu寸法 As 寸法
        Dim stu引出線 As 寸法
        Dim bln短縮表示 As Boolean
        Dim bln基準線使用 As Boolean
        Dim bln寸法使用 As Boolean
        Dim bln縦壁使用 As Boolean
        Dim bln続行 As Boolean
        Dim bln成功 As Boolean
        ' Group counter for the main loop, which runs from 0 to mbyt組数 - 1, one pass per group of
        ' channels.
        Dim byt As Byte
        Dim str基準点 As String
        ' Command handle from 命令準備. Zero means no command target is available, and the method
        ' stops before drawing.
        Dim lngAcCmd As Long
        ' Dummy form shown only while 文字幅計算 measures the title text width.
        Dim frm文字幅 As frmダミー

        ' Double-precision offsets from a section center, reused for the radial hole center lines
        ' and for the leader start and end points.
        Dim dbl外X As Double
        Dim dbl外Y As Double
        Dim dbl内X As Double
        Dim dbl内Y As Double

        ' Halved sizes computed once: half length, the radii of the four diameters, half hole
        ' diameter and half horizontal wall thickness.
        Dim sng長さ半分 As Single
        Dim sng外径半径 As Single
        Dim sngヤキバメ半径 As Single
        Dim sng底径半径 As Single
        Dim sng内径半径 As Single
        Dim sng穴半径 As Single
        Dim sng横壁半厚 As Single
        Dim sng表示長さ As Single

        ' Layout X positions of the two section centers, the side-view ends, the vertical-wall
        ' lines and the two break lines, plus the overall Y limits of the side view.
        Dim sng左断面中心X As Single
        Dim sng右断面中心X As Single
        Dim sng側面左端X As Single
        Dim sng側面右端X As Single
        Dim sng左縦壁X As Single
        Dim sng右縦壁X As Single
        Dim sng短縮左X As Single
        Dim sng短縮右X As Single
        Dim sng上端Y As Single
        Dim sng下端Y As Single
        ' Circumference: first at 底径 (for the hole-size check) and then at ヤキバメ径, which sets the
        ' side-view height and the group spacing.
        Dim sng円周 As Single
        Dim sng水路幅 As Single
        ' Baseline Y for the next tier of horizontal dimensions; it grows upward tier by tier.
        Dim sng寸法開始位置 As Single
        Dim sng文字位置Y As Single
        Dim sng文字幅 As Single

        ' Per-group values: Y band of the group, hole angles in degrees, half the angular pitch,
        ' and the four wall-edge angles used in the sections.
        Dim sng組上端Y As Single
        Dim sng組下端Y As Single
        Dim sng左穴角度 As Single
        Dim sng右穴角度 As Single
        Dim sng半角度 As Single
        Dim sng右壁角度1 As Single
        Dim sng右壁角度2 As Single
        Dim sng左壁角度1 As Single
        Dim sng左壁角度2 As Single

        ' Scratch X values for one side-view line. 短縮後X keeps the original end point when a line
        ' is split at the break.
        Dim sng始X As Single
        Dim sng終X As Single
        Dim sng短縮後X As Single
        Dim sng線Y As Single
        Dim sng線X1 As Single
        Dim sng線Y1 As Single
        Dim sng線X2 As Single
        Dim sng線Y2 As Single

        ' Four points returned by 二重円と筒の交点計算. Points 1–2 and 3–4 are each drawn as one segment.
        ' 退避X/Y keeps point 2 of one call so an arc can join it to point 4 of the next call.
        Dim sng交点1X As Single
        Dim sng交点1Y As Single
        Dim sng交点2X As Single
        Dim sng交点2Y As Single
        Dim sng交点3X As Single
        Dim sng交点3Y As Single
        Dim sng交点4X As Single
        Dim sng交点4Y As Single
        Dim sng退避X As Single
        Dim sng退避Y As Single

        データ書込()
        基準点書込()

        'ダイアログの値を詳細設定値に採用
        stu寸法 = mstu寸法
        stu引出線 = mstu引出線

        ' Index 0 keeps the dialog settings. Any later index selects preset SelectedIndex - 1, so
        ' index 2 uses gstu一括寸法(1) for both the dimension and the leader fields.
        If cbo一括寸法.SelectedIndex > 0 Then
            stu寸法.sng文字サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_文字サイズ
            stu寸法.sng文字サイズ尺度 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_文字サイズ尺度
            stu寸法.sng文字オフセット = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_文字オフセット
            stu寸法.byt矢印種類 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).byt寸法_矢印種類
            stu寸法.sng寸法線延長長さ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_寸法線延長長さ
            stu寸法.sng矢印サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_矢印サイズ
            stu寸法.sng起点オフセット = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_起点オフセット
            stu寸法.sng延長線長さ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_延長線長さ

            stu引出線.sng文字サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng引出線_文字サイズ
            stu引出線.sng文字オフセット = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng引出線_文字オフセット
            stu引出線.byt矢印種類 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).byt引出線_矢印種類
            stu引出線.sng矢印サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng引出線_矢印サイズ
        End If

        '短縮表示するかどうかの運命の別れ道.
        bln短縮表示 = CBool(IIf(chk短縮表示.Checked = True, True, False))
        '基準線を表示するかどうか
        bln基準線使用 = CBool(IIf(chk基準線使用.Checked = True, True, False))
        '寸法使用するかどうか
        bln寸法使用 = CBool(IIf(chk寸法使用.Checked = True, True, False))
        '縦壁を表示するかどうか
        bln縦壁使用 = CBool(IIf(chk縦壁使用.Checked = True, True, False))

        ' Halves of each size, used as radii and offsets throughout. For example, 外径 100 gives
        ' 外径半径 50.
        sng長さ半分 = msng長さ * 0.5
        sng外径半径 = msng外径 * 0.5
        sngヤキバメ半径 = msngヤキバメ径 * 0.5
        sng底径半径 = msng底径 * 0.5
        sng内径半径 = msng内径 * 0.5
        sng穴半径 = msng穴径 * 0.5
        sng横壁半厚 = msng横壁厚さ * 0.5

        '-外径とヤキバメ径の関係チェック
        If msng外径 <= msngヤキバメ径 Then
            ' The checks run in sequence and stop at the first failure. They require 外径 > ヤキバメ径 >
            ' 底径 > 内径, 縦壁厚さ < 開き幅 < 長さ/2, and 穴半径 < 穴位置幅 < 長さ/2. Each failure re-enables the form
            ' and returns before any command is sent.
            Result = MsgBox("外径をヤキバメ径より大きくして下さい", MsgBoxStyle.Information, "流水路")
            Me.Enabled = True
            Exit Sub
            '-ヤキバメ径と底径の関係チェック
        ElseIf msngヤキバメ径 <= msng底径 Then
            Result = MsgBox("ヤキバメ径を底径より大きくして下さい", MsgBoxStyle.Information, "流水路")
            Me.Enabled = True
            Exit Sub
            '-底径と内径の関係チェック
        ElseIf msng底径 <= msng内径 Then
            Result = MsgBox("底径を内径より大きくして下さい", MsgBoxStyle.Information, "流水路")
            Me.Enabled = True
            Exit Sub
            '-開き幅と縦壁厚さの関係チェック
        ElseIf msng開き幅 <= msng縦壁厚さ Then
            Result = MsgBox("開き幅を縦壁厚さより大きくして下さい", MsgBoxStyle.Information, "流水路")
            Me.Enabled = True
            Exit Sub
            '-開き幅と長さの関係チェック
        ElseIf msng開き幅 >= msng長さ * 0.5 Then
            Result = MsgBox("開き幅を長さの半分より小さくして下さい", MsgBoxStyle.Information, "流水路")
            Me.Enabled = True
            Exit Sub
            '-穴位置幅と穴径の関係チェック
        ElseIf msng穴位置幅 <= sng穴半径 Then
            Result = MsgBox("穴位置幅を穴径の半分より大きくして下さい", MsgBoxStyle.Information, "流水路")
            Me.Enabled = True
            Exit Sub
            '-穴位置幅と長さの関係チェック
        ElseIf msng穴位置幅 >= sng長さ半分 Then
            Result = MsgBox("穴位置幅を長さの半分より小さくして下さい", MsgBoxStyle.Information, "流水路")
            Me.Enabled = True
            Exit Sub
        End If

        ' With shortening on, each visible half beside the break is (短縮長さ - 短縮線_幅)/2. For example,
        ' 短縮長さ 100 and 短縮線_幅 10 give 45, so 開き幅 and 穴位置幅 + 穴半径 must both stay below 45. This keeps
        ' the opening and the holes clear of the break gap.
        If bln短縮表示 = True Then

            '-短縮長さと長さの関係チェック
            If msng短縮長さ >= msng長さ Then
                Result = MsgBox("短縮長さを長さより短くして下さい", MsgBoxStyle.Information, "流水路")
                Me.Enabled = True
                Exit Sub
                '-短縮長さと開き幅の関係チェック
            ElseIf (msng短縮長さ - mstu特殊線.sng短縮線_幅) * 0.5 <= msng開き幅 Then
                Result = MsgBox("開き幅を短縮長さの半分より短くして下さい", MsgBoxStyle.Information, "流水路")
                Me.Enabled = True
                Exit Sub
                '-短縮長さと穴位置の関係チェック
            ElseIf (msng短縮長さ - mstu特殊線.sng短縮線_幅) * 0.5 <= msng穴位置幅 + sng穴半径 Then
                Result = MsgBox("穴径が短縮線にかかっています", MsgBoxStyle.Information, "流水路")
                Me.Enabled = True
                Exit Sub
            End If
            ' The side view is drawn 短縮長さ long. The overall-length dimension later overrides its
            ' text with the real 長さ.
            sng表示長さ = msng短縮長さ
        Else
            sng表示長さ = msng長さ

        End If

        '-各図の位置の計算
        '-右
        If rdo基準点1_1.Checked = True Then
            ' Views placed to the right of reference point 1. With X = 0, 外径 100, 表示長さ 200 and no
            ' center lines: left section center 50, side view 120 to 320, right section center
            ' 390. Each gap is 20 beyond the circle edge. With center lines, 余分長さ is added once on
            ' each side of a section, so the overhanging center lines do not overlap.
            sng左断面中心X = gsng基準点1X + sng外径半径
            If bln基準線使用 = True Then
                sng左断面中心X = sng左断面中心X + msng余分長さ
            End If
            sng側面左端X = gsng基準点1X + msng外径 + 20
            If bln基準線使用 = True Then
                sng側面左端X = sng側面左端X + msng余分長さ * 2
            End If
            sng側面右端X = sng側面左端X + sng表示長さ
            sng右断面中心X = sng側面右端X + 20 + sng外径半径
            If bln基準線使用 = True Then
                sng右断面中心X = sng右断面中心X + msng余分長さ
            End If
            '-左
        Else
            ' Same layout mirrored to the left of reference point 1, working from the right
            ' section toward the left.
            sng右断面中心X = gsng基準点1X - sng外径半径
            If bln基準線使用 = True Then
                sng右断面中心X = sng右断面中心X - msng余分長さ
            End If
            sng側面右端X = gsng基準点1X - msng外径 - 20
            If bln基準線使用 = True Then
                sng側面右端X = sng側面右端X - msng余分長さ * 2
            End If
            sng側面左端X = sng側面右端X - sng表示長さ
            sng左断面中心X = sng側面左端X - 20 - sng外径半径
            If bln基準線使用 = True Then
                sng左断面中心X = sng左断面中心X - msng余分長さ
            End If
        End If

        ' Channel width for the hole check: one third of the per-group share of the 底径
        ' circumference, minus one wall thickness. For example, 底径 60 and 組数 2 give 188.5/2/3 - 4
        ' = 27.4 with a wall of 4, so 穴径 may be at most 27.4.
        sng円周 = msng底径 * gconPi
        sng水路幅 = sng円周 / mbyt組数 / 3 - msng横壁厚さ

        If msng穴径 > sng水路幅 Then
            Result = MsgBox("穴径を水路底幅の" & sng水路幅 & "以下にして下さい", MsgBoxStyle.Information, "流水路")
            Me.Enabled = True
            Exit Sub
        End If

        ' Recomputed at ヤキバメ径. Each group band is 円周/組数 = 3 × (水路幅 + 横壁厚さ) high, and the side-view
        ' lines are spaced from these values.
        sng円周 = msngヤキバメ径 * gconPi
        '-一円の組分の隙間
        sng水路幅 = sng円周 / mbyt組数 / 3 - msng横壁厚さ

        ' The side view spans the full circumference, centered vertically on reference point 1.
        sng上端Y = gsng基準点1Y + sng円周 * 0.5
        sng下端Y = gsng基準点1Y - sng円周 * 0.5

        ' Without vertical walls, the wall lines coincide with the side-view ends, so lines that
        ' stop at 右縦壁X run to the edge.
        If bln縦壁使用 = True Then
            sng左縦壁X = sng側面左端X + msng縦壁厚さ
            sng右縦壁X = sng側面右端X - msng縦壁厚さ

        Else
            sng左縦壁X = sng側面左端X
            sng右縦壁X = sng側面右端X
        End If

        If bln短縮表示 = True Then
            ' The break gap is centered on the side view. With the left end at 120, 表示長さ 200 and
            ' 短縮線_幅 10, the gap runs from 215 to 225.
            sng短縮左X = sng側面左端X + sng表示長さ * 0.5 - mstu特殊線.sng短縮線_幅 * 0.5
            sng短縮右X = sng短縮左X + mstu特殊線.sng短縮線_幅
        End If

        ' The first dimension tier sits 寸法開始縦余分 above the top of the side view.
        sng寸法開始位置 = sng上端Y + msng寸法開始縦余分

        ' The section titles go below the circles. With reference Y 0, 外径 100 and 文字サイズ 5, the
        ' baseline is at -65, which is 15 below the circle bottom at -50. It moves a further 余分長さ
        ' down when center lines are drawn.
        sng文字位置Y = gsng基準点1Y - sng外径半径 - 10 - msng文字サイズ
        If bln基準線使用 = True Then
            sng文字位置Y = sng文字位置Y - msng余分長さ
        End If
        '文字幅計算
        frm文字幅 = New frmダミー
        frm文字幅.Show()
        ' The width of the left title string sets the underline length for both titles.
        sng文字幅 = 文字幅計算(gconスタイル_文字, msng文字サイズ, "内筒左端面位置断面図")
        frm文字幅.Close()

        If gstuオプション.blnレイヤーチェック = True Then
            ' Runs only when the option is on. A False result stops the method before any command
            ' is prepared.
            bln続行 = レイヤーチェック(True, True, True, True, True)
            If bln続行 = False Then
                Exit Sub
            End If
        End If

        ' Nothing is sent to the CAD side before this point, so all earlier exits leave the
        ' drawing untouched.
        lngAcCmd = 命令準備()
        If lngAcCmd = 0 Then
            Exit Sub
        End If
        ' Cleared once the command handle is obtained, before the first style or geometry command.
        gstu現在スタイルデータ.bln出力済み = False
        '図形線用レイヤー名が設定されている場合
        If gstuオプション.bln図形線レイヤー使用 = True Then
            'レイヤーの変更
            str基準点 = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
            ' Makes the figure-line layer current and then sets CELTSCALE. Every command string
            ' ends with vbCr, which stands in for pressing Enter; the doubled vbCr closes the
            ' prompt.
            MSG送信(lngAcCmd, str基準点)
            '線種の尺度の変更
            str基準点 = "CELTSCALE" & vbCr & (gstuオプション.sng図形線線種尺度).ToString("0.####") & vbCr
            MSG送信(lngAcCmd, str基準点)
        End If

        '-側面図左端
        str基準点 = "_LINE" & vbCr & sng側面左端X.ToString("0.####") & "," & sng上端Y.ToString("0.####") & vbCr & sng側面左端X.ToString("0.####") & "," & sng下端Y.ToString("0.####") & vbCr & vbCr
        MSG送信(lngAcCmd, str基準点)
        '-側面図右端
        str基準点 = "_LINE" & vbCr & sng側面右端X.ToString("0.####") & "," & sng上端Y.ToString("0.####") & vbCr & sng側面右端X.ToString("0.####") & "," & sng下端Y.ToString("0.####") & vbCr & vbCr
        ' Sent as a complete _LINE command, like every side-view line here.
        MSG送信(lngAcCmd, str基準点)

        ' One pass per group draws that group's band of the side view, its two holes, and its hole
        ' and wall segments in both end sections.
        For byt = 0 To mbyt組数 - 1
            ' Group bands run top down. With 円周 200, 組数 2 and 上端Y 100, group 0 spans 100 to 0 and
            ' group 1 spans 0 to -100.
            sng組上端Y = sng上端Y - sng円周 * byt / mbyt組数
            sng組下端Y = sng上端Y - sng円周 * (byt + 1) / mbyt組数
            ' Angles are in degrees, with group 0 starting at 90. For 組数 2 and byt 0: left hole
            ' 90, right hole 210, half pitch 30, right walls 240/180, left walls 120/60. For byt
            ' 1: left hole 270, right hole 390, right walls 420/360, left walls 300/240.
            sng左穴角度 = 360 * byt / mbyt組数 + 90
            sng右穴角度 = 360 * (byt * 3 + 2) / (mbyt組数 * 3) + 90
            sng半角度 = 360 / (mbyt組数 * 3) * 0.5
            sng右壁角度1 = sng右穴角度 + sng半角度
            sng右壁角度2 = sng右穴角度 - sng半角度
            sng左壁角度1 = sng左穴角度 + sng半角度
            sng左壁角度2 = sng左穴角度 - sng半角度
            ' A single subtraction is enough because the largest value, 450 - 60/組数, stays below
            ' 720. The byt 1 angles above become right hole 30 and right walls 60 and 0.
            If sng左穴角度 >= 360 Then
                sng左穴角度 = sng左穴角度 - 360
            End If
            If sng右穴角度 >= 360 Then
                sng右穴角度 = sng右穴角度 - 360
            End If
            If sng右壁角度1 >= 360 Then
                sng右壁角度1 = sng右壁角度1 - 360
            End If
            If sng右壁角度2 >= 360 Then
                sng右壁角度2 = sng右壁角度2 - 360
            End If
            If sng左壁角度1 >= 360 Then
                sng左壁角度1 = sng左壁角度1 - 360
            End If
            If sng左壁角度2 >= 360 Then
                sng左壁角度2 = sng左壁角度2 - 360
            End If
            ' Mirrors the right-hole angle across the vertical axis and keeps it in 0 to 360, so
            ' the right section is drawn as a mirror image. For example, 210 becomes 540 - 210 =
            ' 330 and 30 becomes 180 - 30 = 150.
            If sng右穴角度 <= 180 Then
                sng右穴角度 = -(sng右穴角度 - 90) + 90
            Else
                sng右穴角度 = -(sng右穴角度 - 270) + 270
            End If

            '-組の上端の線
            sng始X = sng側面左端X
            ' Only the first group's top edge runs to the right end of the side view. Later groups
            ' stop at the right wall line.
            If byt > 0 Then
                sng終X = sng右縦壁X
            Else
                sng終X = sng側面右端X
            End If
            ' With shortening on, each horizontal line becomes two pieces: start to 短縮左X, and
            ' original end back to 短縮右X. A line from 120 to 320 with the gap 215 to 225 becomes
            ' 120→215 and 320→225.
            If bln短縮表示 = True Then
                sng短縮後X = sng終X
                sng終X = sng短縮左X
            End If
            str基準点 = "_LINE" & vbCr & sng始X.ToString("0.####") & "," & sng組上端Y.ToString("0.####") & vbCr & sng終X.ToString("0.####") & "," & sng組上端Y.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            If bln短縮表示 = True Then
                str基準点 = "_LINE" & vbCr & sng短縮後X.ToString("0.####") & "," & sng組上端Y.ToString("0.####") & vbCr & sng短縮右X.ToString("0.####") & "," & sng組上端Y.ToString("0.####") & vbCr & vbCr
                MSG送信(lngAcCmd, str基準点)
            End If

            '-上側の横壁の下の線
            sng線Y = sng組上端Y - msng横壁厚さ
            ' One wall thickness below the group top, running from the left wall line to the right
            ' end.
            sng始X = sng左縦壁X
            sng終X = sng側面右端X
            If bln短縮表示 = True Then
                sng短縮後X = sng終X
                sng終X = sng短縮左X
            End If
            str基準点 = "_LINE" & vbCr & sng始X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & sng終X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            If bln短縮表示 = True Then
                str基準点 = "_LINE" & vbCr & sng短縮後X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & sng短縮右X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & vbCr
                MSG送信(lngAcCmd, str基準点)
            End If

            '-水路の下の線
            sng線Y = sng線Y - sng水路幅
            ' One channel width lower. It starts 開き幅 in from the left end, which the shortening
            ' checks keep left of the break.
            sng始X = sng側面左端X + msng開き幅
            sng終X = sng側面右端X
            If bln短縮表示 = True Then
                sng短縮後X = sng終X
                sng終X = sng短縮左X
            End If
            str基準点 = "_LINE" & vbCr & sng始X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & sng終X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            If bln短縮表示 = True Then
                str基準点 = "_LINE" & vbCr & sng短縮後X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & sng短縮右X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & vbCr
                MSG送信(lngAcCmd, str基準点)
            End If

            '-中央の横壁の下の線
            sng線Y = sng線Y - msng横壁厚さ
            ' One more wall thickness lower, from the opening line to the right wall line.
            sng始X = sng側面左端X + msng開き幅
            sng終X = sng右縦壁X
            If bln短縮表示 = True Then
                sng短縮後X = sng終X
                sng終X = sng短縮左X
            End If
            str基準点 = "_LINE" & vbCr & sng始X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & sng終X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            If bln短縮表示 = True Then
                str基準点 = "_LINE" & vbCr & sng短縮後X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & sng短縮右X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & vbCr
                MSG送信(lngAcCmd, str基準点)
            End If

            '-下側の水路の上の線
            sng線Y = sng組下端Y + sng水路幅 + msng横壁厚さ
            ' Measured up from the group bottom: 水路幅 + 横壁厚さ above it. It runs from the left wall
            ' to 開き幅 short of the right end.
            sng始X = sng左縦壁X
            sng終X = sng側面右端X - msng開き幅
            If bln短縮表示 = True Then
                sng短縮後X = sng終X
                sng終X = sng短縮左X
            End If
            str基準点 = "_LINE" & vbCr & sng始X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & sng終X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            If bln短縮表示 = True Then
                str基準点 = "_LINE" & vbCr & sng短縮後X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & sng短縮右X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & vbCr
                MSG送信(lngAcCmd, str基準点)
            End If

            '-中央の横壁の上の線
            sng線Y = sng線Y - msng横壁厚さ
            ' One wall thickness lower, at 組下端Y + 水路幅, from the left end to 開き幅 short of the right
            ' end.
            sng始X = sng側面左端X
            sng終X = sng側面右端X - msng開き幅
            If bln短縮表示 = True Then
                sng短縮後X = sng終X
                sng終X = sng短縮左X
            End If
            str基準点 = "_LINE" & vbCr & sng始X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & sng終X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            If bln短縮表示 = True Then
                str基準点 = "_LINE" & vbCr & sng短縮後X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & sng短縮右X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & vbCr
                MSG送信(lngAcCmd, str基準点)
            End If

            '-組の下端の線
            sng線Y = sng組下端Y
            sng始X = sng側面左端X
            ' Only the last group's bottom edge reaches the right end. Earlier groups stop at the
            ' right wall line, mirroring the top-edge rule.
            If byt < mbyt組数 - 1 Then
                sng終X = sng右縦壁X
            Else
                sng終X = sng側面右端X
            End If
            If bln短縮表示 = True Then
                sng短縮後X = sng終X
                sng終X = sng短縮左X
            End If
            str基準点 = "_LINE" & vbCr & sng始X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & sng終X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            If bln短縮表示 = True Then
                str基準点 = "_LINE" & vbCr & sng短縮後X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & sng短縮右X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & vbCr
                MSG送信(lngAcCmd, str基準点)
            End If

            '-開き幅の縦線（左）
            sng始X = sng側面左端X + msng開き幅
            ' Short verticals of one wall thickness close the line ends at the opening. The left
            ' one hangs down from the channel bottom; the right one rises from 組下端Y + 水路幅.
            sng線Y = sng組上端Y - msng横壁厚さ - sng水路幅
            str基準点 = "_LINE" & vbCr & sng始X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & sng始X.ToString("0.####") & "," & (sng線Y - msng横壁厚さ).ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            '-開き幅の縦線（右）
            sng始X = sng側面右端X - msng開き幅
            sng線Y = sng組下端Y + sng水路幅
            str基準点 = "_LINE" & vbCr & sng始X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & sng始X.ToString("0.####") & "," & (sng線Y + msng横壁厚さ).ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)

            ' The left wall runs from the upper wall's underside down to the line at 組下端Y + 水路幅 +
            ' 横壁厚さ. The right wall runs from 2 × 横壁厚さ + 水路幅 below the group top down to the group
            ' bottom.
            If bln縦壁使用 = True Then
                '-左縦壁
                sng線Y1 = sng組上端Y - msng横壁厚さ
                sng線Y2 = sng組下端Y + sng水路幅 + msng横壁厚さ
                str基準点 = "_LINE" & vbCr & sng左縦壁X.ToString("0.####") & "," & sng線Y1.ToString("0.####") & vbCr & sng左縦壁X.ToString("0.####") & "," & sng線Y2.ToString("0.####") & vbCr & vbCr
                MSG送信(lngAcCmd, str基準点)
                '-右縦壁
                sng線Y1 = sng組上端Y - msng横壁厚さ * 2 - sng水路幅
                str基準点 = "_LINE" & vbCr & sng右縦壁X.ToString("0.####") & "," & sng線Y1.ToString("0.####") & vbCr & sng右縦壁X.ToString("0.####") & "," & sng組下端Y.ToString("0.####") & vbCr & vbCr
                MSG送信(lngAcCmd, str基準点)
            End If

            '-右側の穴
            sng線Y = sng組上端Y - msng横壁厚さ - sng水路幅 * 0.5
            ' The right hole sits 穴位置幅 in from the right end, centered in the channel below the
            ' upper wall.
            sng始X = sng側面右端X - msng穴位置幅
            sng線Y1 = sng始X + sng穴半径
            ' _CIRCLE takes the center and then a point on the circle, which sets the radius to
            ' 穴半径.
            str基準点 = "_CIRCLE " & sng始X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & sng線Y1.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr
            MSG送信(lngAcCmd, str基準点)
            If bln基準線使用 = True Then
                ' The horizontal center line overhangs the hole by 余分長さ. On the side toward the
                ' break it is clipped at 短縮右X so it does not enter the gap.
                sng終X = sng始X - sng穴半径 - msng余分長さ
                If bln短縮表示 And sng終X < sng短縮右X Then
                    sng終X = sng短縮右X
                End If
                基準線出力(lngAcCmd, gcon基準線_直線, sng終X, sng線Y, sng始X + sng穴半径 + msng余分長さ, sng線Y, 0, 0)
                基準線出力(lngAcCmd, gcon基準線_直線, sng始X, sng線Y + sng穴半径 + msng余分長さ, sng始X, sng線Y - sng穴半径 - msng余分長さ, 0, 0)
            End If

            '-左側の穴
            sng線Y = sng組下端Y + sng水路幅 * 0.5
            ' The left hole sits 穴位置幅 in from the left end, centered 水路幅/2 above the group bottom.
            sng始X = sng側面左端X + msng穴位置幅
            sng線Y1 = sng始X - sng穴半径
            str基準点 = "_CIRCLE " & sng始X.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr & sng線Y1.ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr
            MSG送信(lngAcCmd, str基準点)
            If bln基準線使用 = True Then
                ' Clipped at 短縮左X for the same reason as on the right hole.
                sng終X = sng始X + sng穴半径 + msng余分長さ
                If bln短縮表示 And sng終X > sng短縮左X Then
                    sng終X = sng短縮左X
                End If
                基準線出力(lngAcCmd, gcon基準線_直線, sng終X, sng線Y, sng始X - sng穴半径 - msng余分長さ, sng線Y, 0, 0)
                基準線出力(lngAcCmd, gcon基準線_直線, sng始X, sng線Y + sng穴半径 + msng余分長さ, sng始X, sng線Y - sng穴半径 - msng余分長さ, 0, 0)

                '-断面図の穴の基準線
                Select Case sng左穴角度
                    ' Angles on an axis draw nothing, because the section center lines drawn after
                    ' the loop already pass through them.
                    Case 0, 90, 180, 270
                    Case Else
                        ' The radial line runs from 余分長さ outside 底径 to 余分長さ inside 内径.
                        ' gconラジアンへ変換 is gconPi / 180, which converts degrees to
                        ' radians with the same pi used for the circumference.
                        dbl外X = Math.Cos(sng左穴角度 * gconラジアンへ変換) * (sng底径半径 + msng余分長さ)
                        dbl外Y = Math.Sin(sng左穴角度 * gconラジアンへ変換) * (sng底径半径 + msng余分長さ)
                        dbl内X = Math.Cos(sng左穴角度 * gconラジアンへ変換) * (sng内径半径 - msng余分長さ)
                        dbl内Y = Math.Sin(sng左穴角度 * gconラジアンへ変換) * (sng内径半径 - msng余分長さ)
                        基準線出力(lngAcCmd, gcon基準線_直線, sng左断面中心X + dbl外X, gsng基準点1Y + dbl外Y, sng左断面中心X + dbl内X, gsng基準点1Y + dbl内Y, 0, 0)
                End Select
                ' Uses the mirrored right-hole angle, so this radial line is drawn in the right
                ' section's mirrored frame.
                Select Case sng右穴角度
                    Case 0, 90, 180, 270
                    Case Else
                        dbl外X = Math.Cos(sng右穴角度 * gconラジアンへ変換) * (sng底径半径 + msng余分長さ)
                        dbl外Y = Math.Sin(sng右穴角度 * gconラジアンへ変換) * (sng底径半径 + msng余分長さ)
                        dbl内X = Math.Cos(sng右穴角度 * gconラジアンへ変換) * (sng内径半径 - msng余分長さ)
                        dbl内Y = Math.Sin(sng右穴角度 * gconラジアンへ変換) * (sng内径半径 - msng余分長さ)
                        基準線出力(lngAcCmd, gcon基準線_直線, sng右断面中心X + dbl外X, gsng基準点1Y + dbl外Y, sng右断面中心X + dbl内X, gsng基準点1Y + dbl内Y, 0, 0)
                End Select
            End If

            '-左断面図
            If gstuオプション.bln図面内部線レイヤー使用 = True Then
                ' When the interior-line layer option is on, the hole segments of the left section
                ' go on that layer.
                str基準点 = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図面内部線レイヤー名 & vbCr & vbCr
                MSG送信(lngAcCmd, str基準点)
                str基準点 = "CELTSCALE" & vbCr & gstuオプション.sng図面内部線線種尺度.ToString("0.####") & vbCr
                MSG送信(lngAcCmd, str基準点)
            End If
            二重円と筒の交点計算(sng左穴角度, sng底径半径, sng内径半径, sng穴半径, sng交点1X, sng交点1Y, sng交点2X, sng交点2Y, sng交点3X, sng交点3Y, sng交点4X, sng交点4Y)
            ' The hole is drawn in section as two parallel segments between the 底径 and 内径 radii,
            ' offset by 穴半径. Points are relative to the section center, so the center is added to
            ' each.
            sng線X1 = sng左断面中心X + sng交点1X
            sng線Y1 = gsng基準点1Y + sng交点1Y
            sng線X2 = sng左断面中心X + sng交点2X
            sng線Y2 = gsng基準点1Y + sng交点2Y
            str基準点 = "_LINE" & vbCr & sng線X1.ToString("0.####") & "," & sng線Y1.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & sng線Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            sng線X1 = sng左断面中心X + sng交点3X
            sng線Y1 = gsng基準点1Y + sng交点3Y
            sng線X2 = sng左断面中心X + sng交点4X
            sng線Y2 = gsng基準点1Y + sng交点4Y
            str基準点 = "_LINE" & vbCr & sng線X1.ToString("0.####") & "," & sng線Y1.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & sng線Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            ' Without vertical walls, every wall segment and arc of this section goes on the
            ' figure-line layer.
            If Not bln縦壁使用 And gstuオプション.bln図形線レイヤー使用 Then
                str基準点 = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
                MSG送信(lngAcCmd, str基準点)
                str基準点 = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
                MSG送信(lngAcCmd, str基準点)
            End If
            二重円と筒の交点計算(sng右壁角度2, sngヤキバメ半径, sng底径半径, sng横壁半厚, sng交点1X, sng交点1Y, sng交点2X, sng交点2Y, sng交点3X, sng交点3Y, sng交点4X, sng交点4Y)
            ' The same routine is called with the ヤキバメ and 底径 radii and a half width of 横壁半厚 to
            ' get each wall edge as two segments.
            sng線X1 = sng左断面中心X + sng交点1X
            sng線Y1 = gsng基準点1Y + sng交点1Y
            sng線X2 = sng左断面中心X + sng交点2X
            sng線Y2 = gsng基準点1Y + sng交点2Y
            str基準点 = "_LINE" & vbCr & sng線X1.ToString("0.####") & "," & sng線Y1.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & sng線Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            sng線X1 = sng左断面中心X + sng交点3X
            sng線Y1 = gsng基準点1Y + sng交点3Y
            sng線X2 = sng左断面中心X + sng交点4X
            sng線Y2 = gsng基準点1Y + sng交点4Y
            str基準点 = "_LINE" & vbCr & sng線X1.ToString("0.####") & "," & sng線Y1.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & sng線Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            二重円と筒の交点計算(sng右壁角度1, sngヤキバメ半径, sng底径半径, sng横壁半厚, sng交点1X, sng交点1Y, sng交点2X, sng交点2Y, sng交点3X, sng交点3Y, sng交点4X, sng交点4Y)
            sng線X1 = sng左断面中心X + sng交点1X
            sng線Y1 = gsng基準点1Y + sng交点1Y
            sng線X2 = sng左断面中心X + sng交点2X
            sng線Y2 = gsng基準点1Y + sng交点2Y
            str基準点 = "_LINE" & vbCr & sng線X1.ToString("0.####") & "," & sng線Y1.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & sng線Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            ' Point 2 of the 右壁角度1 call is kept, because the next call overwrites all four points.
            sng退避X = sng交点2X
            sng退避Y = sng交点2Y
            二重円と筒の交点計算(sng左壁角度1, sngヤキバメ半径, sng底径半径, sng横壁半厚, sng交点1X, sng交点1Y, sng交点2X, sng交点2Y, sng交点3X, sng交点3Y, sng交点4X, sng交点4Y)
            sng線X1 = sng左断面中心X + sng交点3X
            sng線Y1 = gsng基準点1Y + sng交点3Y
            sng線X2 = sng左断面中心X + sng交点4X
            sng線Y2 = gsng基準点1Y + sng交点4Y
            str基準点 = "_LINE" & vbCr & sng線X1.ToString("0.####") & "," & sng線Y1.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & sng線Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            sng線X1 = sng左断面中心X + sng交点4X
            sng線Y1 = gsng基準点1Y + sng交点4Y
            sng線X2 = sng左断面中心X + sng退避X
            sng線Y2 = gsng基準点1Y + sng退避Y
            ' _ARC with C takes the center, a start point and an end point. Here it joins point 4
            ' of the 左壁角度1 edge to the saved point on the ヤキバメ side.
            str基準点 = "_ARC" & vbCr & "C" & vbCr & sng左断面中心X.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr & sng線X1.ToString("0.####") & "," & sng線Y1.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & sng線Y2.ToString("0.####") & vbCr
            MSG送信(lngAcCmd, str基準点)
            ' With vertical walls, the layer switches only here. The earlier wall segments and the
            ' first arc stay on the interior-line layer when that option is on, and the rest go on
            ' the figure-line layer.
            If bln縦壁使用 And gstuオプション.bln図形線レイヤー使用 Then
                str基準点 = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
                MSG送信(lngAcCmd, str基準点)
                str基準点 = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
                MSG送信(lngAcCmd, str基準点)
            End If
            sng線X1 = sng左断面中心X + sng交点1X
            sng線Y1 = gsng基準点1Y + sng交点1Y
            sng線X2 = sng左断面中心X + sng交点2X
            sng線Y2 = gsng基準点1Y + sng交点2Y
            str基準点 = "_LINE" & vbCr & sng線X1.ToString("0.####") & "," & sng線Y1.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & sng線Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            ' Point 2 of the 左壁角度1 call, kept for the second arc.
            sng退避X = sng交点2X
            sng退避Y = sng交点2Y
            二重円と筒の交点計算(sng左壁角度2, sngヤキバメ半径, sng底径半径, sng横壁半厚, sng交点1X, sng交点1Y, sng交点2X, sng交点2Y, sng交点3X, sng交点3Y, sng交点4X, sng交点4Y)
            sng線X1 = sng左断面中心X + sng交点3X
            sng線Y1 = gsng基準点1Y + sng交点3Y
            sng線X2 = sng左断面中心X + sng交点4X
            sng線Y2 = gsng基準点1Y + sng交点4Y
            str基準点 = "_LINE" & vbCr & sng線X1.ToString("0.####") & "," & sng線Y1.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & sng線Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            sng線X1 = sng左断面中心X + sng交点4X
            sng線Y1 = gsng基準点1Y + sng交点4Y
            sng線X2 = sng左断面中心X + sng退避X
            sng線Y2 = gsng基準点1Y + sng退避Y
            str基準点 = "_ARC" & vbCr & "C" & vbCr & sng左断面中心X.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr & sng線X1.ToString("0.####") & "," & sng線Y1.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & sng線Y2.ToString("0.####") & vbCr
            MSG送信(lngAcCmd, str基準点)

            '-右断面図用に角度を反転
            If sng右壁角度1 <= 180 Then
                ' Mirrors all four wall angles for the right section in the same way as the
                ' right-hole angle. After this, the right section pairs 左壁角度1/2 first and 右壁角度2/1
                ' last.
                sng右壁角度1 = -(sng右壁角度1 - 90) + 90
            Else
                sng右壁角度1 = -(sng右壁角度1 - 270) + 270
            End If
            If sng右壁角度2 <= 180 Then
                sng右壁角度2 = -(sng右壁角度2 - 90) + 90
            Else
                sng右壁角度2 = -(sng右壁角度2 - 270) + 270
            End If
            If sng左壁角度1 <= 180 Then
                sng左壁角度1 = -(sng左壁角度1 - 90) + 90
            Else
                sng左壁角度1 = -(sng左壁角度1 - 270) + 270
            End If
            If sng左壁角度2 <= 180 Then
                sng左壁角度2 = -(sng左壁角度2 - 90) + 90
            Else
                sng左壁角度2 = -(sng左壁角度2 - 270) + 270
            End If

            '-右断面図
            If gstuオプション.bln図面内部線レイヤー使用 = True Then
                str基準点 = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図面内部線レイヤー名 & vbCr & vbCr
                MSG送信(lngAcCmd, str基準点)
                ' Right section: hole segments on the interior-line layer when that option is on.
                str基準点 = "CELTSCALE" & vbCr & gstuオプション.sng図面内部線線種尺度 & vbCr
                MSG送信(lngAcCmd, str基準点)
            End If
            二重円と筒の交点計算(sng右穴角度, sng底径半径, sng内径半径, sng穴半径, sng交点1X, sng交点1Y, sng交点2X, sng交点2Y, sng交点3X, sng交点3Y, sng交点4X, sng交点4Y)
            ' Same two-segment hole as in the left section, using the mirrored right-hole angle
            ' around the right section center.
            sng線X1 = sng右断面中心X + sng交点1X
            sng線Y1 = gsng基準点1Y + sng交点1Y
            sng線X2 = sng右断面中心X + sng交点2X
            sng線Y2 = gsng基準点1Y + sng交点2Y
            str基準点 = "_LINE" & vbCr & sng線X1.ToString("0.####") & "," & sng線Y1.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & sng線Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            sng線X1 = sng右断面中心X + sng交点3X
            sng線Y1 = gsng基準点1Y + sng交点3Y
            sng線X2 = sng右断面中心X + sng交点4X
            sng線Y2 = gsng基準点1Y + sng交点4Y
            str基準点 = "_LINE" & vbCr & sng線X1.ToString("0.####") & "," & sng線Y1.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & sng線Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            If Not bln縦壁使用 And gstuオプション.bln図形線レイヤー使用 Then
                str基準点 = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
                MSG送信(lngAcCmd, str基準点)
                str基準点 = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
                MSG送信(lngAcCmd, str基準点)
            End If
            二重円と筒の交点計算(sng左壁角度1, sngヤキバメ半径, sng底径半径, sng横壁半厚, sng交点1X, sng交点1Y, sng交点2X, sng交点2Y, sng交点3X, sng交点3Y, sng交点4X, sng交点4Y)
            ' Same segment and arc sequence as in the left section, with the mirrored angles taken
            ' in the order 左壁角度1, 左壁角度2, 右壁角度2, 右壁角度1.
            sng線X1 = sng右断面中心X + sng交点1X
            sng線Y1 = gsng基準点1Y + sng交点1Y
            sng線X2 = sng右断面中心X + sng交点2X
            sng線Y2 = gsng基準点1Y + sng交点2Y
            str基準点 = "_LINE" & vbCr & sng線X1.ToString("0.####") & "," & sng線Y1.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & sng線Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            sng線X1 = sng右断面中心X + sng交点3X
            sng線Y1 = gsng基準点1Y + sng交点3Y
            sng線X2 = sng右断面中心X + sng交点4X
            sng線Y2 = gsng基準点1Y + sng交点4Y
            str基準点 = "_LINE" & vbCr & sng線X1.ToString("0.####") & "," & sng線Y1.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & sng線Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            二重円と筒の交点計算(sng左壁角度2, sngヤキバメ半径, sng底径半径, sng横壁半厚, sng交点1X, sng交点1Y, sng交点2X, sng交点2Y, sng交点3X, sng交点3Y, sng交点4X, sng交点4Y)
            sng線X1 = sng右断面中心X + sng交点1X
            sng線Y1 = gsng基準点1Y + sng交点1Y
            sng線X2 = sng右断面中心X + sng交点2X
            sng線Y2 = gsng基準点1Y + sng交点2Y
            str基準点 = "_LINE" & vbCr & sng線X1.ToString("0.####") & "," & sng線Y1.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & sng線Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            ' Point 2 of the 左壁角度2 call, joined by the following arc.
            sng退避X = sng交点2X
            sng退避Y = sng交点2Y
            二重円と筒の交点計算(sng右壁角度2, sngヤキバメ半径, sng底径半径, sng横壁半厚, sng交点1X, sng交点1Y, sng交点2X, sng交点2Y, sng交点3X, sng交点3Y, sng交点4X, sng交点4Y)
            sng線X1 = sng右断面中心X + sng交点3X
            sng線Y1 = gsng基準点1Y + sng交点3Y
            sng線X2 = sng右断面中心X + sng交点4X
            sng線Y2 = gsng基準点1Y + sng交点4Y
            str基準点 = "_LINE" & vbCr & sng線X1.ToString("0.####") & "," & sng線Y1.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & sng線Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            sng線X1 = sng右断面中心X + sng交点4X
            sng線Y1 = gsng基準点1Y + sng交点4Y
            sng線X2 = sng右断面中心X + sng退避X
            sng線Y2 = gsng基準点1Y + sng退避Y
            str基準点 = "_ARC" & vbCr & "C" & vbCr & sng右断面中心X.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr & sng線X1.ToString("0.####") & "," & sng線Y1.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & sng線Y2.ToString("0.####") & vbCr
            MSG送信(lngAcCmd, str基準点)
            If bln縦壁使用 And gstuオプション.bln図形線レイヤー使用 Then
                str基準点 = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
                MSG送信(lngAcCmd, str基準点)
                str基準点 = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
                MSG送信(lngAcCmd, str基準点)
            End If
            sng線X1 = sng右断面中心X + sng交点1X
            sng線Y1 = gsng基準点1Y + sng交点1Y
            sng線X2 = sng右断面中心X + sng交点2X
            sng線Y2 = gsng基準点1Y + sng交点2Y
            str基準点 = "_LINE" & vbCr & sng線X1.ToString("0.####") & "," & sng線Y1.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & sng線Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            ' Point 2 of the 右壁角度2 call, joined by the last arc of this pass.
            sng退避X = sng交点2X
            sng退避Y = sng交点2Y
            二重円と筒の交点計算(sng右壁角度1, sngヤキバメ半径, sng底径半径, sng横壁半厚, sng交点1X, sng交点1Y, sng交点2X, sng交点2Y, sng交点3X, sng交点3Y, sng交点4X, sng交点4Y)
            sng線X1 = sng右断面中心X + sng交点3X
            sng線Y1 = gsng基準点1Y + sng交点3Y
            sng線X2 = sng右断面中心X + sng交点4X
            sng線Y2 = gsng基準点1Y + sng交点4Y
            str基準点 = "_LINE" & vbCr & sng線X1.ToString("0.####") & "," & sng線Y1.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & sng線Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            sng線X1 = sng右断面中心X + sng交点4X
            sng線Y1 = gsng基準点1Y + sng交点4Y
            sng線X2 = sng右断面中心X + sng退避X
            sng線Y2 = gsng基準点1Y + sng退避Y
            str基準点 = "_ARC" & vbCr & "C" & vbCr & sng右断面中心X.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr & sng線X1.ToString("0.####") & "," & sng線Y1.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & sng線Y2.ToString("0.####") & vbCr
            MSG送信(lngAcCmd, str基準点)
        Next

        '-左断面図の円
        sng線X2 = sng左断面中心X + sng外径半径
        ' Three full circles per section at 外径, ヤキバメ径 and 内径. The 底径 radius appears only through
        ' the hole and wall segments.
        str基準点 = "_CIRCLE " & sng左断面中心X.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr
        MSG送信(lngAcCmd, str基準点)
        sng線X2 = sng左断面中心X + sngヤキバメ半径
        str基準点 = "_CIRCLE " & sng左断面中心X.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr
        MSG送信(lngAcCmd, str基準点)
        sng線X2 = sng左断面中心X + msng内径 * 0.5
        str基準点 = "_CIRCLE " & sng左断面中心X.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr
        MSG送信(lngAcCmd, str基準点)
        '-右断面図の円
        sng線X2 = sng右断面中心X + sng外径半径
        str基準点 = "_CIRCLE " & sng右断面中心X.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr
        MSG送信(lngAcCmd, str基準点)
        sng線X2 = sng右断面中心X + sngヤキバメ半径
        str基準点 = "_CIRCLE " & sng右断面中心X.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr
        MSG送信(lngAcCmd, str基準点)
        sng線X2 = sng右断面中心X + sng内径半径
        str基準点 = "_CIRCLE " & sng右断面中心X.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr & sng線X2.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr
        MSG送信(lngAcCmd, str基準点)

        ' Text style for the titles. On failure the method stops, and the geometry already drawn
        ' stays.
        bln成功 = 文字スタイル設定(lngAcCmd, gconスタイル_文字)
        If bln成功 = False Then
            Exit Sub
        End If

        '-断面図の題名
        str基準点 = "-MTEXT" & vbCr & sng左断面中心X.ToString("0.####") & "," & sng文字位置Y.ToString("0.####") & vbCr & "J" & vbCr & "BC" & vbCr
        str基準点 = str基準点 & "H" & vbCr & msng文字サイズ.ToString("0.####") & vbCr & sng左断面中心X.ToString("0.####") & "," & sng文字位置Y.ToString("0.####") & vbCr
        str基準点 = str基準点 & "内筒左端面位置断面図" & vbCr & vbCr
        MSG送信(lngAcCmd, str基準点)
        ' Underline one drawing unit below the title baseline, centered and 文字幅 long.
        str基準点 = "_LINE" & vbCr & (sng左断面中心X - sng文字幅 * 0.5).ToString("0.####") & "," & (sng文字位置Y - 1).ToString("0.####") & vbCr & (sng左断面中心X + sng文字幅 * 0.5).ToString("0.####") & "," & (sng文字位置Y - 1).ToString("0.####") & vbCr & vbCr
        MSG送信(lngAcCmd, str基準点)
        ' The right title uses the same Y and the underline width measured for the left title.
        str基準点 = "-MTEXT" & vbCr & sng右断面中心X.ToString("0.####") & "," & sng文字位置Y.ToString("0.####") & vbCr & "J" & vbCr & "BC" & vbCr
        str基準点 = str基準点 & "H" & vbCr & msng文字サイズ.ToString("0.####") & vbCr & sng右断面中心X.ToString("0.####") & "," & sng文字位置Y.ToString("0.####") & vbCr
        str基準点 = str基準点 & "内筒右端面位置断面図" & vbCr & vbCr
        MSG送信(lngAcCmd, str基準点)
        str基準点 = "_LINE" & vbCr & (sng右断面中心X - sng文字幅 * 0.5).ToString("0.####") & "," & (sng文字位置Y - 1).ToString("0.####") & vbCr & (sng右断面中心X + sng文字幅 * 0.5).ToString("0.####") & "," & (sng文字位置Y - 1).ToString("0.####") & vbCr & vbCr
        MSG送信(lngAcCmd, str基準点)

        If bln短縮表示 = True Then
            '-短縮線
            短縮線出力(lngAcCmd, 0, sng短縮左X, sng上端Y + mstu特殊線.sng短縮線_余分長さ, sng短縮左X, sng下端Y - mstu特殊線.sng短縮線_余分長さ)
            短縮線出力(lngAcCmd, 0, sng短縮右X, sng上端Y + mstu特殊線.sng短縮線_余分長さ, sng短縮右X, sng下端Y - mstu特殊線.sng短縮線_余分長さ)
        End If

        ' Horizontal and vertical center lines through both section centers, each overhanging the
        ' 外径 circle by 余分長さ.
        If bln基準線使用 = True Then
            基準線出力(lngAcCmd, gcon基準線_直線, sng左断面中心X - sng外径半径 - msng余分長さ, gsng基準点1Y, sng左断面中心X + sng外径半径 + msng余分長さ, gsng基準点1Y, 0, 0)
            基準線出力(lngAcCmd, gcon基準線_直線, sng左断面中心X, gsng基準点1Y + sng外径半径 + msng余分長さ, sng左断面中心X, gsng基準点1Y - sng外径半径 - msng余分長さ, 0, 0)
            基準線出力(lngAcCmd, gcon基準線_直線, sng右断面中心X - sng外径半径 - msng余分長さ, gsng基準点1Y, sng右断面中心X + sng外径半径 + msng余分長さ, gsng基準点1Y, 0, 0)
            基準線出力(lngAcCmd, gcon基準線_直線, sng右断面中心X, gsng基準点1Y + sng外径半径 + msng余分長さ, sng右断面中心X, gsng基準点1Y - sng外径半径 - msng余分長さ, 0, 0)
        End If

        ' Dimension tiers are stacked upward from 寸法開始位置: wall position (only with vertical
        ' walls), hole position, opening width, then overall length, followed by wall thicknesses
        ' and the hole leaders.
        If bln寸法使用 = True Then

            If gstuオプション.bln寸法線レイヤー使用 = True Then
                'レイヤーの変更
                str基準点 = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str寸法線レイヤー名 & vbCr & vbCr
                MSG送信(lngAcCmd, str基準点)
                '線種の尺度の変更
                str基準点 = "CELTSCALE" & vbCr & (gstuオプション.sng寸法線線種尺度).ToString("0.####") & vbCr
                MSG送信(lngAcCmd, str基準点)
            End If

            ' Each setup call must succeed before any dimension is sent. A False result ends the
            ' method with the geometry already drawn.
            bln成功 = 文字スタイル設定(lngAcCmd, gconスタイル_寸法)
            If bln成功 = False Then
                Exit Sub
            End If
            '寸法線とばし幅を設定する
            bln成功 = 設定出力_寸法(lngAcCmd, stu寸法, 設定出力寸法_寸法)

            If bln成功 = False Then
                Exit Sub
            End If

            ' Runs after 設定出力_寸法 has applied stu寸法, and before the dimension text format is set.
            bln成功 = 設定出力_寸法サブ(lngAcCmd)

            If bln成功 = False Then
                Exit Sub
            End If

            ' DIMPOST "<>" makes the dimension text exactly the measured value, without prefix or
            ' suffix.
            str基準点 = "_DIMPOST" & vbCr & "<>" & vbCr
            MSG送信(lngAcCmd, str基準点)

            ' The loop left 組下端Y at the last group's bottom. This resets it to the first group's
            ' bottom, which the dimensions below measure against.
            sng組下端Y = sng上端Y - sng円周 / mbyt組数

            If bln縦壁使用 = True Then

                ' Horizontal (H) dimension from the left end to the left wall, placed on the
                ' current tier.
                str基準点 = "_DIMLINEAR" & vbCr & sng側面左端X.ToString("0.####") & "," & sng上端Y.ToString("0.####") & vbCr _
                & sng左縦壁X.ToString("0.####") & "," & (sng上端Y - msng横壁厚さ).ToString("0.####") & vbCr _
                & "H" & vbCr & sng側面左端X.ToString("0.####") & "," & sng寸法開始位置.ToString("0.####") & vbCr
                MSG送信(lngAcCmd, str基準点)

                ' The matching right-wall dimension, measured to the right wall's top at 上端Y - 2 ×
                ' 横壁厚さ - 水路幅.
                str基準点 = "_DIMLINEAR" & vbCr & sng側面右端X.ToString("0.####") & "," & sng上端Y.ToString("0.####") & vbCr _
                & sng右縦壁X.ToString("0.####") & "," & (sng上端Y - msng横壁厚さ * 2 - sng水路幅).ToString("0.####") & vbCr _
                & "H" & vbCr & sng側面右端X.ToString("0.####") & "," & sng寸法開始位置.ToString("0.####") & vbCr
                MSG送信(lngAcCmd, str基準点)

                ' Moves up one tier. For example, text offset 1, text size 3.5 and gap 2 raise the
                ' next tier by 6.5.
                sng寸法開始位置 = sng寸法開始位置 + stu寸法.sng文字オフセット + stu寸法.sng文字サイズ + msng寸法間余分

            End If

            '-穴位置幅
            sng線Y = sng組下端Y + sng水路幅 * 0.5 + sng穴半径
            ' The second point is at the top of group 0's left hole. With center lines it is at
            ' the overhang tip, so the extension line reaches the drawn center line.
            If bln基準線使用 = True Then
                sng線Y = sng線Y + msng余分長さ
            End If
            ' 穴位置幅 from the left end, measured to the left hole of group 0.
            str基準点 = "_DIMLINEAR" & vbCr & sng側面左端X.ToString("0.####") & "," & sng上端Y.ToString("0.####") & vbCr _
            & (sng側面左端X + msng穴位置幅).ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr _
            & "H" & vbCr & sng側面左端X.ToString("0.####") & "," & sng寸法開始位置.ToString("0.####") & vbCr
            MSG送信(lngAcCmd, str基準点)

            ' Same measurement for group 0's right hole, taken from the right end.
            sng線Y = sng上端Y - msng横壁厚さ - sng水路幅 * 0.5 + sng穴半径
            If bln基準線使用 = True Then
                sng線Y = sng線Y + msng余分長さ
            End If
            str基準点 = "_DIMLINEAR" & vbCr & sng側面右端X.ToString("0.####") & "," & sng上端Y.ToString("0.####") & vbCr _
            & (sng側面右端X - msng穴位置幅).ToString("0.####") & "," & sng線Y.ToString("0.####") & vbCr _
            & "H" & vbCr & sng側面右端X.ToString("0.####") & "," & sng寸法開始位置.ToString("0.####") & vbCr
            MSG送信(lngAcCmd, str基準点)

            ' The opening-width tier sits one step above the hole-position tier.
            sng寸法開始位置 = sng寸法開始位置 + stu寸法.sng文字オフセット + stu寸法.sng文字サイズ + msng寸法間余分

            '-開き幅
            str基準点 = "_DIMLINEAR" & vbCr & sng側面左端X.ToString("0.####") & "," & sng上端Y.ToString("0.####") & vbCr _
            & (sng側面左端X + msng開き幅).ToString("0.####") & "," & (sng上端Y - msng横壁厚さ - sng水路幅).ToString("0.####") & vbCr _
            & "H" & vbCr & sng側面左端X.ToString("0.####") & "," & sng寸法開始位置.ToString("0.####") & vbCr
            ' 開き幅 from the left end, with the second point at the opening's vertical line.
            MSG送信(lngAcCmd, str基準点)
            ' 開き幅 from the right end, with the second point at the top of the right opening line
            ' in group 0.
            str基準点 = "_DIMLINEAR" & vbCr & sng側面右端X.ToString("0.####") & "," & sng上端Y.ToString("0.####") & vbCr _
            & (sng側面右端X - msng開き幅).ToString("0.####") & "," & (sng組下端Y + sng水路幅 + msng横壁厚さ).ToString("0.####") & vbCr _
            & "H" & vbCr & sng側面右端X.ToString("0.####") & "," & sng寸法開始位置.ToString("0.####") & vbCr
            MSG送信(lngAcCmd, str基準点)

            ' The overall length goes on the highest tier.
            sng寸法開始位置 = sng寸法開始位置 + stu寸法.sng文字オフセット + stu寸法.sng文字サイズ + msng寸法間余分
            '-短縮有りの時は短縮後の外形
            str基準点 = "_DIMLINEAR" & vbCr & sng側面左端X.ToString("0.####") & "," & sng上端Y.ToString("0.####") & vbCr _
            & sng側面右端X.ToString("0.####") & "," & sng上端Y.ToString("0.####") & vbCr _
            & "H" & vbCr
            If bln短縮表示 = True Then
                ' With shortening on, the measured distance is only 短縮長さ, so the text is
                ' overridden with the real 長さ. For example, a 100-long view of a 300 part is
                ' labelled 300.
                str基準点 = str基準点 & "T" & vbCr & (msng長さ).ToString("0.####") & vbCr
            End If
            str基準点 = str基準点 & sng側面左端X.ToString("0.####") & "," & sng寸法開始位置.ToString("0.####") & vbCr
            MSG送信(lngAcCmd, str基準点)

            '-横壁厚さ
            str基準点 = "_DIMLINEAR" & vbCr & sng左縦壁X.ToString("0.####") & "," & (sng上端Y - msng横壁厚さ).ToString("0.####") & vbCr _
            & sng側面左端X.ToString("0.####") & "," & sng上端Y.ToString("0.####") & vbCr _
            & "V" & vbCr & (sng側面左端X - msng寸法開始横余分).ToString("0.####") & "," & (sng上端Y - msng横壁厚さ).ToString("0.####") & vbCr
            ' Vertical (V) wall-thickness dimension, placed 寸法開始横余分 left of the side view.
            MSG送信(lngAcCmd, str基準点)

            ' The right-side wall-thickness dimension is pushed out by one more text size plus
            ' offset, so its text sits clear of the side view.
            str基準点 = "_DIMLINEAR" & vbCr & sng右縦壁X.ToString("0.####") & "," & (sng上端Y - msng横壁厚さ * 2 - sng水路幅).ToString("0.####") & vbCr _
            & sng側面右端X.ToString("0.####") & "," & (sng上端Y - msng横壁厚さ - sng水路幅).ToString("0.####") & vbCr _
            & "V" & vbCr & (sng側面右端X + msng寸法開始横余分 + stu寸法.sng文字サイズ + stu寸法.sng文字オフセット).ToString("0.####") & "," & (sng上端Y - msng横壁厚さ * 2 - sng水路幅).ToString("0.####") & vbCr
            MSG送信(lngAcCmd, str基準点)

            ' Thickness of the wall line above the group 0 bottom region, placed on the left like
            ' the first one.
            str基準点 = "_DIMLINEAR" & vbCr & sng側面左端X.ToString("0.####") & "," & (sng組下端Y + sng水路幅).ToString("0.####") & vbCr _
            & sng左縦壁X.ToString("0.####") & "," & (sng組下端Y + sng水路幅 + msng横壁厚さ).ToString("0.####") & vbCr _
            & "V" & vbCr & (sng側面左端X - msng寸法開始横余分).ToString("0.####") & "," & (sng組下端Y + sng水路幅).ToString("0.####") & vbCr
            MSG送信(lngAcCmd, str基準点)

            ' Leader text style and leader settings are applied before either _LEADER command.
            bln成功 = 文字スタイル設定(lngAcCmd, gconスタイル_引出線)
            If bln成功 = False Then
                Exit Sub
            End If
            '穴明け指示線とばし幅を設定する
            bln成功 = 設定出力_寸法(lngAcCmd, stu引出線, 設定出力寸法_引出線)
            If bln成功 = False Then
                Exit Sub
            End If

            ' The right leader starts at group 0's right hole, whose center is the same point used
            ' when the hole was drawn in the loop.
            sng始X = sng側面右端X - msng穴位置幅
            sng線Y = sng上端Y - msng横壁厚さ - sng水路幅 * 0.5
            ' 30 * gconラジアンへ変換 is 30 degrees in radians, so the leader leaves the right hole at 30 degrees. The
            ' left hole uses seven times that (210 degrees). Each leader starts on the hole edge
            ' and ends 穴位置幅 + 寸法開始横余分 from the hole center.
            dbl外X = Math.Cos(30 * gconラジアンへ変換) * sng穴半径
            dbl外Y = Math.Sin(30 * gconラジアンへ変換) * sng穴半径
            dbl内X = Math.Cos(30 * gconラジアンへ変換) * (msng穴位置幅 + msng寸法開始横余分)
            dbl内Y = Math.Sin(30 * gconラジアンへ変換) * (msng穴位置幅 + msng寸法開始横余分)
            '-指示線
            str基準点 = "_LEADER" & vbCr & (sng始X + dbl外X).ToString("0.####") & "," & (sng線Y + dbl外Y).ToString("0.####") & vbCr _
            & (sng始X + dbl内X).ToString("0.####") & "," & (sng線Y + dbl内Y).ToString("0.####") & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            ' Leader text is the group count, φ, the hole diameter, then キリ穴. For example, 組数 2
            ' and 穴径 6 give "2-φ6キリ穴".
            str基準点 = mbyt組数 & "-φ" & msng穴径.ToString("0.####") & "キリ穴" & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)

            sng始X = sng側面左端X + msng穴位置幅
            ' The center of group 0's left hole: 上端Y - 円周/組数 is that group's bottom, plus half a
            ' channel.
            sng線Y = sng上端Y - sng円周 / mbyt組数 + sng水路幅 * 0.5
            dbl外X = Math.Cos(210 * gconラジアンへ変換) * sng穴半径
            dbl外Y = Math.Sin(210 * gconラジアンへ変換) * sng穴半径
            dbl内X = Math.Cos(210 * gconラジアンへ変換) * (msng穴位置幅 + msng寸法開始横余分)
            dbl内Y = Math.Sin(210 * gconラジアンへ変換) * (msng穴位置幅 + msng寸法開始横余分)
            '-指示線
            str基準点 = "_LEADER" & vbCr & (sng始X + dbl外X).ToString("0.####") & "," & (sng線Y + dbl外Y).ToString("0.####") & vbCr _
            & (sng始X + dbl内X).ToString("0.####") & "," & (sng線Y + dbl内Y).ToString("0.####") & vbCr & vbCr
            ' The text for this leader is sent as a separate command string after the leader
            ' geometry, as for the right hole.
            MSG送信(lngAcCmd, str基準点)
            str基準点 = mbyt組数 & "-φ" & msng穴径.ToString("0.####") & "キリ穴" & vbCr & vbCr
            MSG送信(lngAcCmd, str基準点)
            'レイヤーの変更状態を保持していた場合はレイヤーを変更する
            If gstuオプション.bln図形線レイヤー使用 = True Then
                'レイヤーの変更
                str基準点 = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
                ' Makes the figure-line layer and its linetype scale current again after the
                ' dimension-layer switch.
                MSG送信(lngAcCmd, str基準点)
                '線種の尺度の変更
                str基準点 = "CELTSCALE" & vbCr & (gstuオプション.sng図形線線種尺度).ToString("0.####") & vbCr
                MSG送信(lngAcCmd, str基準点)
            End If
        End If

    End Sub
#End Region

End Class

' Collects the settings for one CAD dimension, stores them in the single-row TM_寸法 table, and
' turns them into command strings sent to the CAD window. frmLoad fills the combo lists, then
' データ読込 loads the saved row into the controls and into the m-prefixed work fields. The form then
' rebuilds its state with 状態変更, 規格の分類変更 and 規格公差変更, in that order. After that, control events flow
' through 変更, テキスト更新 and タブ管理, and each path ends by refreshing enabled and visible states. The
' flag mblnイベント停止 keeps the 変更 handler quiet while code sets controls itself, and mbln編集中 makes
' テキスト更新 act only after an edit. The 作図, 更新 and 戻る buttons always write the row and the base
' points before doing anything else.
Option Explicit On

Imports System.Data.OleDb

Public Class frm寸法
    ' *** 変数定義 ***
    ' * 定数 *
    Private Const mcon寸法種類_長さ As Byte = 0
    Private Const mcon寸法種類_半径 As Byte = 1
    Private Const mcon寸法種類_直径 As Byte = 2
    Private Const mcon寸法種類_角度 As Byte = 3

    ''' <summary>
    ''' These values match the item order of cbo寸法平面 (垂直, 水平, 斜め) set in frmLoad, and 基準点間距離 uses
    ''' them to pick which coordinates to measure.
    ''' </summary>
    Private Const mcon寸法平面_垂直 As Byte = 0
    Private Const mcon寸法平面_水平 As Byte = 1
    Private Const mcon寸法平面_斜め As Byte = 2

    Private Const mcon寸法値垂直位置_中央 As Byte = 0
    Private Const mcon寸法値垂直位置_上 As Byte = 1
    Private Const mcon寸法値垂直位置_外側 As Byte = 2
    Private Const mcon寸法値垂直位置_JIS As Byte = 3
    Private Const mcon寸法値水平位置_中央 As Byte = 0
    Private Const mcon寸法値水平位置_基準点1寄り As Byte = 1
    Private Const mcon寸法値水平位置_基準点2寄り As Byte = 2
    Private Const mcon寸法値水平位置_基準点1上垂直 As Byte = 3
    Private Const mcon寸法値水平位置_基準点2上垂直 As Byte = 4

    ' * ワーク *
    Private Connection As New OleDbConnection
    ''' <summary>
    ''' This flag starts as True, so 変更 ignores the events raised while frmLoad fills the controls.
    ''' Each routine that sets controls from code raises it first and lowers it at the end. データ読込
    ''' lowers it only when the read succeeds.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' This flag is set by any TextChanged on the listed boxes and cleared by テキスト更新. It is one
    ''' flag for the whole form, not one per control, so a change in one box lets the next
    ''' validation of any box run.
    ''' </summary>
    Private mbln編集中 As Boolean = False
    ''' <summary>
    ''' This holds the name of the text box that last received a mouse click, so a repeated click in
    ''' the same box does not reselect all its text.
    ''' </summary>
    Private mstrTarget As String
    ''' <summary>
    ''' These fields hold the last accepted, range-clamped values. データ書込 and the CAD output read
    ''' these fields, not the box text, so input that is not numeric leaves the previous value in
    ''' place.
    ''' </summary>
    Private msng文字サイズ As Single
    Private msng置き換え As Single
    Private msng上数値 As Single
    Private msng下数値 As Single
    Private msng文字サイズ尺度 As Single
    Private msng寸法線延長長さ As Single
    Private msng矢印サイズ As Single
    Private msng文字オフセット As Single
    Private msng起点オフセット As Single
    Private msng延長線長さ As Single
    ''' <summary>
    ''' This value is recomputed from the global base points whenever the plane or a base point
    ''' changes. It serves as the default base value for the fit tolerance when replacement is off.
    ''' </summary>
    Private msng基準点間距離 As Single
    ''' <summary>
    ''' These are list indices into cbo規格_分類, cbo規格_頭 and cbo規格_数値. A head index of 0 is the "無し"
    ''' entry, which means no fit tolerance.
    ''' </summary>
    Private mlng規格_分類 As Long
    Private mlng規格_頭 As Long
    Private mlng規格_数値 As Long

    ' *** プロシージャ定義 ***
    ' * 主要 *
    Private Sub 状態変更()
        Dim i As Byte
        Dim bln一括指定しない As Boolean
        Dim bln規格 As Boolean
        Dim bln公差 As Boolean

        ' 前後文字項目設定
        cbo前文字.Items.Clear()
        cbo後文字.Items.Clear()
        If cbo寸法種類.SelectedIndex = mcon寸法種類_長さ Then
            If cbo寸法平面.SelectedIndex = mcon寸法平面_垂直 Then
                ' The count check skips the loop when no entries are defined.
                If gbyt径寸法前文字数 > 0 Then
                    For i = 0 To (gbyt径寸法前文字数 - 1)
                        cbo前文字.Items.Add(gstr径寸法前文字(i))
                    Next
                End If
                If gbyt径寸法後文字数 > 0 Then
                    For i = 0 To (gbyt径寸法後文字数 - 1)
                        cbo後文字.Items.Add(gstr径寸法後文字(i))
                    Next
                End If
            ElseIf cbo寸法平面.SelectedIndex = mcon寸法平面_水平 Then
                If gbyt長さ寸法前文字数 > 0 Then
                    For i = 0 To (gbyt長さ寸法前文字数 - 1)
                        cbo前文字.Items.Add(gstr長さ寸法前文字(i))
                    Next
                End If
                If gbyt長さ寸法後文字数 > 0 Then
                    For i = 0 To (gbyt長さ寸法後文字数 - 1)
                        cbo後文字.Items.Add(gstr長さ寸法後文字(i))
                    Next
                End If
            End If
        End If
        ' 一括寸法関連項目設定
        If cbo一括寸法.SelectedIndex = 0 Then
            bln一括指定しない = True
        Else
            bln一括指定しない = False
        End If
        lbl文字サイズ.Enabled = bln一括指定しない
        txt文字サイズ.Enabled = bln一括指定しない
        lbl文字サイズ尺度.Enabled = bln一括指定しない
        txt文字サイズ尺度.Enabled = bln一括指定しない
        lbl矢印種類.Enabled = bln一括指定しない
        cbo矢印種類.Enabled = bln一括指定しない
        lbl矢印サイズ.Enabled = bln一括指定しない
        txt矢印サイズ.Enabled = bln一括指定しない
        lbl文字オフセット.Enabled = bln一括指定しない
        txt文字オフセット.Enabled = bln一括指定しない
        lbl起点オフセット.Enabled = bln一括指定しない
        txt起点オフセット.Enabled = bln一括指定しない
        lbl延長線長さ.Enabled = bln一括指定しない
        txt延長線長さ.Enabled = bln一括指定しない
        ' 指定矢印種類により有効な項目
        bln一括指定しない = False    ' 一括時用に再利用
        ' The dimension-line extension length is enabled only when no bulk style is chosen and the
        ' arrow index is 7, 14, 15, 18 or 19 in the list filled from gstr矢印名. Every other arrow
        ' type leaves it disabled.
        If cbo一括寸法.SelectedIndex = 0 Then
            Select Case cbo矢印種類.SelectedIndex
                Case 7      ' 外形対応片面二本矢印
                    bln一括指定しない = True
                Case 14     ' 二本矢印_片面横機械図面
                    bln一括指定しない = True
                Case 15     ' 二本矢印_片面横構造図面
                    bln一括指定しない = True
                Case 18     ' 各種矢印_外形対応片面二本矢印
                    bln一括指定しない = True
                Case 19     ' 各種矢印_二本矢印片面横
                    bln一括指定しない = True
            End Select
        End If
        lbl寸法線延長長さ.Enabled = bln一括指定しない
        txt寸法線延長長さ.Enabled = bln一括指定しない
        ' 寸法平面項目設定
        If cbo寸法種類.SelectedIndex = mcon寸法種類_長さ Then
            bln一括指定しない = True
        Else
            bln一括指定しない = False
        End If
        lbl寸法平面.Enabled = bln一括指定しない
        cbo寸法平面.Enabled = bln一括指定しない
        grp基準点3使用.Enabled = bln一括指定しない
        grp公差入力.Enabled = bln一括指定しない
        btn基準点1.Enabled = bln一括指定しない
        btn基準点2.Enabled = bln一括指定しない
        ' Base point 3 can be picked only for a length dimension when its use radio is on. In the
        ' other branch of btn作図, the stored point 3 is still sent when the radio is on.
        If cbo寸法種類.SelectedIndex = mcon寸法種類_長さ And rdo基準点3使用_1.Checked = True Then
            btn基準点3.Enabled = True
        Else
            btn基準点3.Enabled = False
        End If
        ' 数値置き換え項目設定
        If rdo数値置き換え使用_1.Checked = True Then
            lbl距離_h.Text = CStr(msng置き換え)
            bln一括指定しない = True
        Else
            lbl距離_h.Text = CStr(msng基準点間距離)
            bln一括指定しない = False
        End If
        lbl置き換え.Enabled = bln一括指定しない
        txt置き換え.Enabled = bln一括指定しない
        ' 公差入力項目設定
        If cbo寸法種類.SelectedIndex = mcon寸法種類_長さ And rdo公差入力_1.Checked = True Then
            bln規格 = True
            bln公差 = False
        Else
            bln規格 = False
            bln公差 = True
        End If
        lbl規格.Visible = bln規格
        cbo規格_分類.Visible = bln規格
        cbo規格_頭.Visible = bln規格
        cbo規格_数値.Visible = bln規格
        lbl距離.Visible = bln規格
        lbl距離_h.Visible = bln規格
        lbl公差.Visible = bln公差
        cbo公差.Visible = bln公差
        ' 公差数値項目設定
        If cbo寸法種類.SelectedIndex = mcon寸法種類_長さ And rdo公差入力_1.Checked = True And Not (cbo規格_頭.SelectedIndex = gcon規格_頭_無し) Then
            bln一括指定しない = True
        Else
            bln一括指定しない = False
        End If
        cbo規格_数値.Enabled = bln一括指定しない
        ' In fit mode the computed upper and lower labels are active only when a head is chosen.
        ' In manual mode the upper box needs a tolerance other than 無し, and the lower box needs
        ' 上下.
        If cbo寸法種類.SelectedIndex = mcon寸法種類_長さ And rdo公差入力_1.Checked = True Then
            If cbo規格_頭.SelectedIndex <> gcon規格_頭_無し Then
                bln一括指定しない = True
            Else
                bln一括指定しない = False
            End If
            lbl上数値_h.Enabled = bln一括指定しない
            lbl下数値_h.Enabled = bln一括指定しない
            bln規格 = True
            bln公差 = False
        Else
            If cbo公差.SelectedIndex <> gcon上下公差_無し Then
                bln一括指定しない = True
            Else
                bln一括指定しない = False
            End If
            txt上数値.Enabled = bln一括指定しない
            If cbo公差.SelectedIndex = gcon上下公差_上下 Then
                bln一括指定しない = True
            Else
                bln一括指定しない = False
            End If
            txt下数値.Enabled = bln一括指定しない
            bln規格 = False
            bln公差 = True
        End If
        lbl上数値_h.Visible = bln規格
        lbl下数値_h.Visible = bln規格
        txt上数値.Visible = bln公差
        txt下数値.Visible = bln公差
        ' 中文字項目設定
        If cbo寸法種類.SelectedIndex = mcon寸法種類_長さ And rdo公差入力_1.Checked = True Then
            If cbo規格_頭.SelectedIndex <> gcon規格_頭_無し Then
                bln一括指定しない = True
            Else
                bln一括指定しない = False
            End If
        Else
            If cbo公差.SelectedIndex <> gcon上下公差_無し Then
                bln一括指定しない = True
            Else
                bln一括指定しない = False
            End If
        End If
        lbl上数値.Enabled = bln一括指定しない
        lbl中文字.Enabled = bln一括指定しない
        txt中文字.Enabled = bln一括指定しない
        ' The lower-value caption also needs a lower value: either a fit head, or the manual 上下
        ' choice. With 一つ there is only one value.
        If cbo寸法種類.SelectedIndex = mcon寸法種類_長さ And rdo公差入力_1.Checked = True Then
            If cbo規格_頭.SelectedIndex <> gcon規格_頭_無し Then
                bln一括指定しない = True
            Else
                bln一括指定しない = False
            End If
        ElseIf cbo公差.SelectedIndex = gcon上下公差_上下 Then
            bln一括指定しない = True
        Else
            bln一括指定しない = False
        End If
        lbl下数値.Enabled = bln一括指定しない
    End Sub

    ''' <summary>
    ''' Fetches the fit tolerance for the stored class, head and number indices and writes it into
    ''' the upper and lower labels. It lowers mblnイベント停止 on exit even if a caller had raised it.
    ''' </summary>
    Private Sub 規格公差変更()
        Dim sng置き換え As Single
        Dim 寸法公差その１ As 寸法公差

        mblnイベント停止 = True

        ' TMの規格公差取得
        If rdo数値置き換え使用_1.Checked = True Then
            sng置き換え = msng置き換え
        Else
            sng置き換え = msng基準点間距離
        End If
        寸法公差その１.str前文字 = ""
        寸法公差その１.str中文字 = ""
        寸法公差その１.str後文字 = ""
        寸法公差その１.bln数値置き換え使用 = False
        寸法公差その１.sng置き換え = 0
        寸法公差その１.byt公差 = gcon上下公差_無し
        寸法公差その１.sng上数値 = 0
        寸法公差その１.sng下数値 = 0
        規格公差(mlng規格_分類, mlng規格_頭, mlng規格_数値, sng置き換え, 寸法公差その１)

        ' 表示用公差数値作成
        If 寸法公差その１.byt公差 = gcon上下公差_無し Then ' 公差なし
            lbl上数値_h.Text = "無し"
            lbl下数値_h.Text = "無し"
        Else
            ' 上数値
            If 寸法公差その１.byt公差 = gcon上下公差_一つ Then ' 一つ
                lbl上数値_h.Text = "±" & CStr(Math.Abs(寸法公差その１.sng上数値))
            ElseIf 寸法公差その１.sng上数値 > 0 Then ' 上下の+
                lbl上数値_h.Text = "+" & CStr(寸法公差その１.sng上数値)
            Else
                lbl上数値_h.Text = CStr(寸法公差その１.sng上数値)
            End If
            ' 下数値
            If 寸法公差その１.byt公差 = gcon上下公差_一つ Then ' 一つ
                lbl下数値_h.Text = "無し"
            ElseIf 寸法公差その１.sng下数値 > 0 Then ' 上下の+
                lbl下数値_h.Text = "+" & CStr(寸法公差その１.sng下数値)
            Else
                lbl下数値_h.Text = CStr(寸法公差その１.sng下数値)
            End If
        End If

        mblnイベント停止 = False
    End Sub

    ''' <summary>
    ''' Rebuilds the fit-head list for the chosen class: "無し" at index 0, followed by 28 shaft
    ''' letters in lower case or hole letters in upper case, in the same order. A class index
    ''' outside both cases leaves only "無し".
    ''' </summary>
    Private Sub 規格の分類変更()
        ' 規格の頭項目設定
        mblnイベント停止 = True
        cbo規格_頭.Items.Clear()
        cbo規格_頭.Items.Add("無し")
        With cbo規格_頭.Items
            Select Case cbo規格_分類.SelectedIndex
                Case gcon規格_分類_軸 ' 軸
                    .Add("a")
                    .Add("b")
                    .Add("c")
                    .Add("cd")
                    .Add("d")
                    .Add("e")
                    .Add("ef")
                    .Add("f")
                    .Add("fg")
                    .Add("g")
                    .Add("h")
                    .Add("js")
                    .Add("j")
                    .Add("k")
                    .Add("m")
                    .Add("n")
                    .Add("p")
                    .Add("r")
                    .Add("s")
                    .Add("t")
                    .Add("u")
                    .Add("v")
                    .Add("x")
                    .Add("y")
                    .Add("z")
                    .Add("za")
                    .Add("zb")
                    .Add("zc")
                Case gcon規格_分類_穴 ' 穴
                    .Add("A")
                    .Add("B")
                    .Add("C")
                    .Add("CD")
                    .Add("D")
                    .Add("E")
                    .Add("EF")
                    .Add("F")
                    .Add("FG")
                    .Add("G")
                    .Add("H")
                    .Add("JS")
                    .Add("J")
                    .Add("K")
                    .Add("M")
                    .Add("N")
                    .Add("P")
                    .Add("R")
                    .Add("S")
                    .Add("T")
                    .Add("U")
                    .Add("V")
                    .Add("X")
                    .Add("Y")
                    .Add("Z")
                    .Add("ZA")
                    .Add("ZB")
                    .Add("ZC")
            End Select
        End With
        ' When the class really changes, the head resets to index 11. Counting from "無し" at 0, a=1
        ' … g=10, index 11 is "h" or "H". When the class is unchanged, as after データ読込, the stored
        ' head is kept.
        If cbo規格_分類.SelectedIndex <> mlng規格_分類 Then
            mlng規格_分類 = cbo規格_分類.SelectedIndex
            mlng規格_頭 = 11
        End If
        cbo規格_頭.SelectedIndex = CInt(mlng規格_頭)
        mblnイベント停止 = False
    End Sub

    ''' <summary>
    ''' Returns the distance between base points 1 and 2 for the chosen plane. For example, with
    ''' points (0,0) and (3,4) it returns 4 for vertical and 3 for horizontal, and the diagonal case
    ''' goes through 距離計算. With no plane selected, nothing is assigned and the result is 0.
    ''' </summary>
    Private Function 基準点間距離() As Single
        Select Case cbo寸法平面.SelectedIndex
            Case mcon寸法平面_垂直
                基準点間距離 = Math.Abs(gsng基準点1Y - gsng基準点2Y)
            Case mcon寸法平面_水平
                基準点間距離 = Math.Abs(gsng基準点1X - gsng基準点2X)
            ' 距離計算 receives the Y coordinate before the X coordinate for each point.
            Case mcon寸法平面_斜め
                基準点間距離 = CSng(距離計算(gsng基準点1Y, gsng基準点1X, gsng基準点2Y, gsng基準点2X))
        End Select
    End Function

    ''' <summary>
    ''' Sets the middle text to the fit designation: the head text followed by the number text. For
    ''' example, head "h" with number index 6 gives "h7". It sets an empty string when the head is
    ''' "無し".
    ''' </summary>
    Private Sub 中文字更新()
        Dim str文字 As String

        mblnイベント停止 = True

        If cbo規格_頭.SelectedIndex = gcon規格_頭_無し Then
            str文字 = ""
        Else
            str文字 = cbo規格_頭.Text & cbo規格_数値.Text
        End If
        txt中文字.Text = str文字

        mblnイベント停止 = False
    End Sub

    ' * コントロール *
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Dim frm新frm寸法関連 As frm寸法関連

        ' The row and the base points are saved before the next form is shown and this one closes,
        ' so the values are reloaded next time.
        Me.Cursor = Cursors.WaitCursor
        データ書込()
        基準点書込()
        frm新frm寸法関連 = New frm寸法関連
        frm新frm寸法関連.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills every list, loads the last saved row, and then builds the dependent state. The
    ''' numbered list contents must exist before データ読込 sets SelectedIndex values from the row.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim hlpProvider As New HelpProvider
        Dim i As Byte

        ' F1 help opens topic 104010 of the help file that sits next to the executable.
        hlpProvider.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hlpProvider.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hlpProvider.SetHelpKeyword(Me, "104010")

        ' 一括寸法項目設定
        cbo一括寸法.Items.Add("指定無し")
        ' The bulk list has "指定無し" at index 0, followed by the gstu一括寸法 entries, so combo index n
        ' maps to gstu一括寸法(n - 1) in btn作図 and btn更新.
        If gbyt一括寸法数 > 0 Then
            For i = 0 To (gbyt一括寸法数 - 1)
                cbo一括寸法.Items.Add(gstu一括寸法(i).str名称)
            Next
        End If
        ' 寸法種類項目設定
        With cbo寸法種類.Items
            ' The order must match the mcon寸法種類 constants.
            .Add("長さ")
            .Add("半径")
            .Add("直径")
            .Add("角度")
        End With
        ' 規格の分類項目設定
        cbo規格_分類.Items.Add("軸")
        cbo規格_分類.Items.Add("穴")
        ' 規格の頭項目設定
        With cbo規格_頭.Items
            ' This first head list equals the shaft list from 規格の分類変更, so a stored head index can
            ' be selected before that routine rebuilds the list for the stored class.
            .Add("無し")
            .Add("a")
            .Add("b")
            .Add("c")
            .Add("cd")
            .Add("d")
            .Add("e")
            .Add("ef")
            .Add("f")
            .Add("fg")
            .Add("g")
            .Add("h")
            .Add("js")
            .Add("j")
            .Add("k")
            .Add("m")
            .Add("n")
            .Add("p")
            .Add("r")
            .Add("s")
            .Add("t")
            .Add("u")
            .Add("v")
            .Add("x")
            .Add("y")
            .Add("z")
            .Add("za")
            .Add("zb")
            .Add("zc")
        End With
        ' 規格の数値項目設定
        With cbo規格_数値.Items
            ' The items are the numbers 1 to 18, so the stored index is the number minus one. For
            ' example, number 7 is index 6.
            For i = 1 To 18
                .Add(i)
            Next
        End With
        ' 公差項目設定
        With cbo公差.Items
            .Add("無し")
            .Add("一つ")
            .Add("上下")
        End With
        ' 寸法平面項目設定
        With cbo寸法平面.Items
            .Add("垂直")
            .Add("水平")
            .Add("斜め")
        End With
        ' 矢印種類項目設定
        For i = 0 To 19
            ' Exactly 20 arrow names (indices 0 to 19) are loaded. 状態変更 refers to some of these
            ' indices by number.
            cbo矢印種類.Items.Add(gstr矢印名(i))
        Next
        ' ラベル表示位置設定
        lbl距離.Top = lbl公差.Top
        ' The fit-mode labels are moved onto the manual tolerance controls, so the two sets share
        ' one spot. 状態変更 shows only one set at a time.
        lbl距離_h.Top = cbo公差.Top
        lbl上数値_h.Top = txt上数値.Top
        lbl下数値_h.Top = txt下数値.Top
        ' 前回値読込
        Connection.ConnectionString = gstr接続文字列
        ' Reading row 1 loads the values of the previous session.
        mstrTarget = ""
        データ読込(False)
        ' The distance must be known before 状態変更 and 規格公差変更, because both use it as the default
        ' base value.
        msng基準点間距離 = 基準点間距離()
        状態変更()
        規格の分類変更()
        規格公差変更()
        ' Filling the boxes raised TextChanged and set this flag, so it is cleared here to keep
        ' the first validation from reprocessing values that were just loaded.
        mbln編集中 = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Loads one TM_寸法 row into the work fields and the controls. With bln初期化 = True it reads the
    ''' default row (作図番号 0), and otherwise the working row (作図番号 1). Events are held off
    ''' throughout.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        Dim Adapter As New OleDbDataAdapter
        Dim DataSet As New DataSet
        Dim DataView As New DataView
        Dim lng作図番号 As Long
        Dim drv寸法行 As DataRowView

        mblnイベント停止 = True
        Try
            If bln初期化 = True Then
                lng作図番号 = 0
            Else
                lng作図番号 = 1
            End If
            ' 作図番号 is a Long here, so it is concatenated into the query without quotes.
            Adapter = New OleDbDataAdapter("SELECT * FROM TM_寸法 WHERE 作図番号 = " & lng作図番号, Connection)
            Adapter.Fill(DataSet, "TM_寸法")
            DataView.Table = DataSet.Tables("TM_寸法")
            ' Only the first row of the result is used. An empty result raises an exception and
            ' ends up in the Catch.
            drv寸法行 = DataView(0)
            ' 1行のみ、必ず存在すると仮定してデータ取得
            ' 一括寸法設定
            msng文字サイズ = CType(drv寸法行("文字サイズ"), Single)
            msng置き換え = CType(drv寸法行("置き換え"), Single)
            msng上数値 = CType(drv寸法行("上数値"), Single)
            msng下数値 = CType(drv寸法行("下数値"), Single)
            msng文字サイズ尺度 = CType(drv寸法行("文字サイズ尺度"), Single)
            msng寸法線延長長さ = CType(drv寸法行("寸法線延長長さ"), Single)
            msng矢印サイズ = CType(drv寸法行("矢印サイズ"), Single)
            msng文字オフセット = CType(drv寸法行("文字オフセット"), Single)
            msng起点オフセット = CType(drv寸法行("起点オフセット"), Single)
            msng延長線長さ = CType(drv寸法行("延長線長さ"), Single)
            mlng規格_分類 = CType(drv寸法行("規格_分類"), Long)
            mlng規格_頭 = CType(drv寸法行("規格_頭"), Long)
            mlng規格_数値 = CType(drv寸法行("規格_数値"), Long)
            ' The bulk and type selections are set while events are off, so 変更 does not overwrite
            ' the loaded prefix and suffix.
            cbo一括寸法.SelectedIndex = CType(drv寸法行("一括寸法"), Integer)
            cbo寸法種類.SelectedIndex = CType(drv寸法行("寸法種類"), Integer)
            txt文字サイズ.Text = msng文字サイズ.ToString("0.####")
            ' A null in the text columns becomes an empty string. データ書込 stores an empty string
            ' back as null.
            cbo前文字.Text = CStr(IIf(IsDBNull(drv寸法行("前文字")), "", drv寸法行("前文字")))
            ' The Boolean columns select one radio of each pair, and setting one radio clears its
            ' partner in the same group.
            If drv寸法行("数値置き換え使用") = True Then
                rdo数値置き換え使用_1.Checked = True
            Else
                rdo数値置き換え使用_2.Checked = True
            End If
            txt置き換え.Text = msng置き換え.ToString("0.####")
            If drv寸法行("公差入力") = True Then
                rdo公差入力_1.Checked = True
            Else
                rdo公差入力_2.Checked = True
            End If
            ' The combos take the stored indices. The head list at this point is still the shaft
            ' list from frmLoad, and 規格の分類変更 later swaps it for the class read here.
            cbo規格_分類.SelectedIndex = CInt(mlng規格_分類)
            cbo規格_頭.SelectedIndex = CInt(mlng規格_頭)
            cbo規格_数値.SelectedIndex = CInt(mlng規格_数値)
            cbo公差.SelectedIndex = CType(drv寸法行("公差"), Integer)
            txt上数値.Text = msng上数値.ToString("0.####")
            txt下数値.Text = msng下数値.ToString("0.####")
            ' The text size scale is shown through CStr, not through the "0.####" format that the
            ' other numeric boxes use.
            txt文字サイズ尺度.Text = CStr(msng文字サイズ尺度)
            txt中文字.Text = CStr(IIf(IsDBNull(drv寸法行("中文字")), "", drv寸法行("中文字")))
            cbo後文字.Text = CStr(IIf(IsDBNull(drv寸法行("後文字")), "", drv寸法行("後文字")))
            cbo寸法平面.SelectedIndex = CType(drv寸法行("寸法平面"), Integer)
            If drv寸法行("基準点3使用") = True Then
                rdo基準点3使用_1.Checked = True
            Else
                rdo基準点3使用_2.Checked = True
            End If
            cbo矢印種類.SelectedIndex = CType(drv寸法行("矢印種類"), Integer)
            txt寸法線延長長さ.Text = msng寸法線延長長さ.ToString("0.####")
            txt矢印サイズ.Text = msng矢印サイズ.ToString("0.####")
            txt文字オフセット.Text = msng文字オフセット.ToString("0.####")
            txt起点オフセット.Text = msng起点オフセット.ToString("0.####")
            txt延長線長さ.Text = msng延長線長さ.ToString("0.####")
            chk寸法線出力.Checked = CBool(drv寸法行("寸法線出力"))
            chk寸法補助線出力.Checked = CBool(drv寸法行("寸法補助線出力"))
            mblnイベント停止 = False
        Catch ex As Exception
            ' Any read or conversion failure shows the message and then End stops the whole
            ' application.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    ''' <summary>
    ''' Copies the work fields and control states back into the single working row (作図番号 1) and
    ''' saves it. Empty text is stored as null.
    ''' </summary>
    Private Sub データ書込()
        Dim Adapter As New OleDbDataAdapter
        Dim DataSet As New DataSet
        Dim DataView As New DataView
        Dim Builder As New OleDbCommandBuilder
        Dim drv寸法行 As DataRowView

        Try
            ' The command builder creates the UPDATE from this SELECT, so the row must come from a
            ' query on the one table.
            Adapter = New OleDbDataAdapter("SELECT * FROM TM_寸法 WHERE 作図番号 = 1;", Connection)
            Adapter.Fill(DataSet, "TM_寸法")
            DataView.Table = DataSet.Tables("TM_寸法")
            ' ※作図テンポラリテーブルには常に１行のみだから 必ず(0)でＯＫ
            drv寸法行 = DataView(0)
            ' 一括寸法設定
            drv寸法行("一括寸法") = cbo一括寸法.SelectedIndex
            drv寸法行("寸法種類") = cbo寸法種類.SelectedIndex
            drv寸法行("文字サイズ") = msng文字サイズ
            ' IIf evaluates both branches, but both are plain values here, so no side effect
            ' results.
            drv寸法行("前文字") = IIf(cbo前文字.Text = "", DBNull.Value, cbo前文字.Text)
            drv寸法行("数値置き換え使用") = rdo数値置き換え使用_1.Checked
            drv寸法行("置き換え") = msng置き換え
            drv寸法行("公差入力") = rdo公差入力_1.Checked
            drv寸法行("規格_分類") = mlng規格_分類
            drv寸法行("規格_頭") = mlng規格_頭
            drv寸法行("規格_数値") = mlng規格_数値
            drv寸法行("公差") = cbo公差.SelectedIndex
            drv寸法行("上数値") = msng上数値
            drv寸法行("下数値") = msng下数値
            drv寸法行("文字サイズ尺度") = msng文字サイズ尺度
            drv寸法行("中文字") = IIf(txt中文字.Text = "", DBNull.Value, txt中文字.Text)
            drv寸法行("後文字") = IIf(cbo後文字.Text = "", DBNull.Value, cbo後文字.Text)
            drv寸法行("寸法平面") = cbo寸法平面.SelectedIndex
            drv寸法行("基準点3使用") = rdo基準点3使用_1.Checked
            drv寸法行("矢印種類") = cbo矢印種類.SelectedIndex
            drv寸法行("寸法線延長長さ") = msng寸法線延長長さ
            drv寸法行("矢印サイズ") = msng矢印サイズ
            drv寸法行("文字オフセット") = msng文字オフセット
            drv寸法行("起点オフセット") = msng起点オフセット
            drv寸法行("延長線長さ") = msng延長線長さ
            drv寸法行("寸法線出力") = chk寸法線出力.Checked
            drv寸法行("寸法補助線出力") = chk寸法補助線出力.Checked
            Builder.DataAdapter = Adapter
            Adapter.Update(DataSet, "TM_寸法")
        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    ''' <summary>
    ''' Handles Enter on every input control. For a text box, the first Enter commits and clamps the
    ''' value and selects it all, and a second Enter moves on. For example, typing 5 and pressing
    ''' Enter shows "5" selected, and pressing Enter again moves focus. An empty box moves on at
    ''' once.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt起点オフセット.KeyPress, txt延長線長さ.KeyPress, txt上数値.KeyPress, txt下数値.KeyPress, txt寸法線延長長さ.KeyPress, txt文字オフセット.KeyPress, txt置き換え.KeyPress, txt矢印サイズ.KeyPress, txt中文字.KeyPress, txt文字サイズ.KeyPress, txt文字サイズ尺度.KeyPress, cbo後文字.KeyPress, cbo矢印種類.KeyPress, cbo前文字.KeyPress, cbo寸法平面.KeyPress, cbo寸法種類.KeyPress, cbo一括寸法.KeyPress, cbo規格_頭.KeyPress, cbo規格_数値.KeyPress, cbo規格_分類.KeyPress, cbo公差.KeyPress, chk寸法線出力.KeyPress, chk寸法補助線出力.KeyPress, rdo基準点3使用_1.KeyPress, rdo基準点3使用_2.KeyPress, rdo公差入力_1.KeyPress, rdo公差入力_2.KeyPress, rdo数値置き換え使用_1.KeyPress, rdo数値置き換え使用_2.KeyPress
        Select Case Asc(e.KeyChar)
            Case Keys.Return ' Enterキーが押された場合
                If TypeOf sender Is TextBox Then
                    With CType(sender, TextBox)
                        テキスト更新(sender)
                        ' When the text is already fully selected (or the box is empty, with
                        ' length 0), Enter moves focus. Otherwise it only selects all.
                        If .SelectionLength <> Len(.Text) Then
                            .SelectionStart = 0
                            .SelectionLength = Len(.Text)
                        Else
                            タブ管理(sender)
                        End If
                    End With
                Else
                    タブ管理(sender)   ' テキストボックス(数値)以外
                End If
                ' Marking the key handled stops the default Enter processing on the control.
                e.Handled = True   ' 処理済み
        End Select
    End Sub

    ''' <summary>
    ''' Selects all the text when a box gets focus, so typing replaces the old value.
    ''' </summary>
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt起点オフセット.Enter, txt延長線長さ.Enter, txt上数値.Enter, txt下数値.Enter, txt寸法線延長長さ.Enter, txt文字オフセット.Enter, txt置き換え.Enter, txt矢印サイズ.Enter, txt中文字.Enter, txt文字サイズ.Enter, txt文字サイズ尺度.Enter
        With CType(sender, TextBox)
            .SelectAll()
        End With
    End Sub

    ''' <summary>
    ''' Only the first click into a box selects all its text. Later clicks in the same box, while
    ''' mstrTarget holds its name, place the caret normally.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt起点オフセット.MouseDown, txt延長線長さ.MouseDown, txt上数値.MouseDown, txt下数値.MouseDown, txt寸法線延長長さ.MouseDown, txt文字オフセット.MouseDown, txt置き換え.MouseDown, txt矢印サイズ.MouseDown, txt中文字.MouseDown, txt文字サイズ.MouseDown, txt文字サイズ尺度.MouseDown
        With CType(sender, TextBox)
            If mstrTarget <> .Name Then
                mstrTarget = .Name
                .SelectAll()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Clearing the name when focus leaves makes the next click into this box select all again.
    ''' </summary>
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt起点オフセット.Leave, txt延長線長さ.Leave, txt上数値.Leave, txt下数値.Leave, txt寸法線延長長さ.Leave, txt文字オフセット.Leave, txt置き換え.Leave, txt矢印サイズ.Leave, txt中文字.Leave, txt文字サイズ.Leave, txt文字サイズ尺度.Leave
        With CType(sender, TextBox)
            If mstrTarget = .Name Then
                mstrTarget = ""
            End If
        End With
    End Sub

    ''' <summary>
    ''' Any text change, including ones made from code, marks the form as edited so that the next
    ''' validation runs テキスト更新.
    ''' </summary>
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt起点オフセット.TextChanged, txt延長線長さ.TextChanged, txt上数値.TextChanged, txt下数値.TextChanged, txt寸法線延長長さ.TextChanged, txt文字オフセット.TextChanged, txt置き換え.TextChanged, txt矢印サイズ.TextChanged, txt中文字.TextChanged, txt文字サイズ.TextChanged, txt文字サイズ尺度.TextChanged, cbo後文字.TextChanged, cbo前文字.TextChanged
        mbln編集中 = True
    End Sub

    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbo後文字.Validating, cbo前文字.Validating, txt上数値.Validating, txt下数値.Validating, txt寸法線延長長さ.Validating, txt文字オフセット.Validating, txt置き換え.Validating, txt矢印サイズ.Validating, txt中文字.Validating, txt起点オフセット.Validating, txt文字サイズ.Validating, txt延長線長さ.Validating, txt文字サイズ尺度.Validating
        テキスト更新(sender)
    End Sub

    ''' <summary>
    ''' Validates and clamps the sender's text, stores the result in its work field, and writes the
    ''' formatted value back. When nothing has been edited since the last run, it does nothing.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        Dim sng数値 As Single
        Dim cbo対象 As ComboBox
        Dim txt対象 As TextBox

        ' Without this check, every focus change would rewrite the text and could retrigger the
        ' tolerance update.
        If mbln編集中 = True Then
            If TypeOf sender Is TextBox Then
                txt対象 = CType(sender, TextBox)
                Select Case txt対象.Name
                    Case "txt中文字"
                        ' The middle text is cut to 50 characters with no other check.
                        txt対象.Text = Strings.Left(txt対象.Text, 50)
                    Case "txt文字サイズ", "txt文字サイズ尺度", "txt矢印サイズ"
                        Select Case txt対象.Name
                            Case "txt文字サイズ"
                                sng数値 = msng文字サイズ
                            Case "txt文字サイズ尺度"
                                sng数値 = msng文字サイズ尺度
                            Case Else
                                sng数値 = msng矢印サイズ
                        End Select
                        ' Input that is not numeric keeps the previous work value, which is then
                        ' shown again. Numeric input is clamped to 0.001 to 99.999; for example,
                        ' 150 becomes 99.999 and 0 becomes 0.001.
                        If IsNumeric(txt対象.Text) = True Then
                            If CDbl(txt対象.Text) > 99.999! Then
                                sng数値 = 99.999
                            ElseIf CDbl(txt対象.Text) < 0.001! Then
                                sng数値 = 0.001
                            Else
                                sng数値 = CSng(txt対象.Text)
                            End If
                        End If
                        ' The value is written back as the text. For example, 2.50 shows as "2.5"
                        ' and 3 shows as "3".
                        txt対象.Text = sng数値.ToString("0.####")
                        Select Case txt対象.Name
                            Case "txt文字サイズ"
                                msng文字サイズ = sng数値
                            Case "txt文字サイズ尺度"
                                msng文字サイズ尺度 = sng数値
                            Case Else
                                msng矢印サイズ = sng数値
                        End Select
                    Case "txt置き換え"
                        If IsNumeric(txt対象.Text) = True Then
                            ' The replacement value ranges from 0.001 to 9999.999, so it can be
                            ' far larger than the other settings.
                            If CDbl(txt対象.Text) > 9999.999! Then
                                msng置き換え = 9999.999
                            ElseIf CDbl(txt対象.Text) < 0.001! Then
                                msng置き換え = 0.001
                            Else
                                msng置き換え = CSng(txt対象.Text)
                            End If
                        End If
                        txt対象.Text = msng置き換え.ToString("0.####")
                        lbl距離_h.Text = msng置き換え.ToString("0.####")
                        ' A new base value changes the fit tolerance, so the labels are recomputed
                        ' in fit mode.
                        If rdo公差入力_1.Checked = True Then
                            規格公差変更()
                        End If
                    Case "txt上数値", "txt下数値"
                        Select Case txt対象.Name
                            Case "txt上数値"
                                sng数値 = msng上数値
                            Case Else
                                sng数値 = msng下数値
                        End Select
                        ' The manual tolerance values may be negative and are clamped to -99.9999
                        ' to 99.9999. For example, -120 becomes -99.9999.
                        If IsNumeric(txt対象.Text) = True Then
                            If CDbl(txt対象.Text) > 99.9999! Then
                                sng数値 = 99.9999
                            ElseIf CDbl(txt対象.Text) < (-99.9999!) Then
                                sng数値 = (-99.9999)
                            Else
                                sng数値 = CSng(txt対象.Text)
                            End If
                        End If
                        txt対象.Text = sng数値.ToString("0.####")
                        Select Case txt対象.Name
                            Case "txt上数値"
                                msng上数値 = sng数値
                            Case Else
                                msng下数値 = sng数値
                        End Select
                    Case Else
                        Select Case txt対象.Name
                            Case "txt文字オフセット"
                                sng数値 = msng文字オフセット
                            Case "txt起点オフセット"
                                sng数値 = msng起点オフセット
                            Case "txt寸法線延長長さ"
                                sng数値 = msng寸法線延長長さ
                            Case Else
                                sng数値 = msng延長線長さ
                        End Select
                        ' The offsets and extension lengths allow zero, with a range of 0 to
                        ' 99.999. A negative entry becomes 0.
                        If IsNumeric(txt対象.Text) = True Then
                            If CDbl(txt対象.Text) > 99.999! Then
                                sng数値 = 99.999
                            ElseIf CDbl(txt対象.Text) < 0 Then
                                sng数値 = 0
                            Else
                                sng数値 = CSng(txt対象.Text)
                            End If
                        End If
                        txt対象.Text = sng数値.ToString("0.####")
                        Select Case txt対象.Name
                            Case "txt文字オフセット"
                                msng文字オフセット = sng数値
                            Case "txt起点オフセット"
                                msng起点オフセット = sng数値
                            Case "txt寸法線延長長さ"
                                msng寸法線延長長さ = sng数値
                            Case Else
                                msng延長線長さ = sng数値
                        End Select
                End Select
            Else
                ' Only the prefix and suffix combos reach this branch. Their text is only cut to
                ' 50 characters.
                cbo対象 = CType(sender, ComboBox)
                cbo対象.Text = Strings.Left(cbo対象.Text, 50)
            End If
            ' The flag is cleared only after a processed edit, so it is one shot per edit.
            mbln編集中 = False
        End If
    End Sub

    ''' <summary>
    ''' Moves focus to the next control in a fixed order when Enter is pressed. Disabled or hidden
    ''' controls are skipped through CanFocus, and the order wraps from chk寸法補助線出力 back to cbo一括寸法.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)
        If sender Is cbo一括寸法 Then
            cbo寸法種類.Focus()
        ElseIf sender Is cbo寸法種類 Then
            ' For a type other than length, the plane is disabled. When a bulk style also disables
            ' the size box, focus jumps straight to the prefix.
            If cbo寸法平面.CanFocus = True Then
                cbo寸法平面.Focus()
            ElseIf txt文字サイズ.CanFocus = True Then
                txt文字サイズ.Focus()
            Else
                cbo前文字.Focus()
            End If
        ElseIf sender Is cbo寸法平面 Then
            If txt文字サイズ.CanFocus = True Then
                txt文字サイズ.Focus()
            Else
                ' Within a radio pair, focus goes to the checked button, so moving focus does not
                ' change the choice.
                If rdo基準点3使用_1.Checked Then
                    rdo基準点3使用_1.Focus()
                Else
                    rdo基準点3使用_2.Focus()
                End If
            End If
        ElseIf sender Is txt文字サイズ Then
            txt文字サイズ尺度.Focus()
        ElseIf sender Is txt文字サイズ尺度 Then
            If rdo基準点3使用_1.CanFocus = True Then
                If rdo基準点3使用_1.Checked Then
                    rdo基準点3使用_1.Focus()
                Else
                    rdo基準点3使用_2.Focus()
                End If
            Else
                cbo前文字.Focus()
            End If
        ElseIf sender Is rdo基準点3使用_1 Or sender Is rdo基準点3使用_2 Then
            cbo前文字.Focus()
        ElseIf sender Is cbo前文字 Then
            If rdo数値置き換え使用_1.Checked Then
                rdo数値置き換え使用_1.Focus()
            Else
                rdo数値置き換え使用_2.Focus()
            End If
        ElseIf sender Is rdo数値置き換え使用_1 Or sender Is rdo数値置き換え使用_2 Then
            If txt置き換え.CanFocus = True Then
                txt置き換え.Focus()
            ElseIf grp公差入力.CanFocus = True Then
                If rdo公差入力_1.Checked Then
                    rdo公差入力_1.Focus()
                Else
                    rdo公差入力_2.Focus()
                End If
            Else
                cbo公差.Focus()
            End If
        ElseIf sender Is txt置き換え Then
            If grp公差入力.CanFocus = True Then
                If rdo公差入力_1.Checked Then
                    rdo公差入力_1.Focus()
                Else
                    rdo公差入力_2.Focus()
                End If
            Else
                cbo公差.Focus()
            End If
        ElseIf sender Is rdo公差入力_1 Or sender Is rdo公差入力_2 Then
            If cbo規格_分類.CanFocus = True Then
                cbo規格_分類.Focus()
            Else
                cbo公差.Focus()
            End If
        ElseIf sender Is cbo規格_分類 Then
            cbo規格_頭.Focus()
        ElseIf sender Is cbo規格_頭 Then
            If cbo規格_数値.CanFocus = True Then
                cbo規格_数値.Focus()
            Else
                cbo後文字.Focus()
            End If
        ElseIf sender Is cbo公差 Then
            If txt上数値.CanFocus = True Then
                txt上数値.Focus()
            Else
                cbo後文字.Focus()
            End If
        ElseIf sender Is txt上数値 Then
            If txt下数値.CanFocus = True Then
                txt下数値.Focus()
            Else
                txt中文字.Focus()
            End If
        ElseIf sender Is cbo規格_数値 Or sender Is txt下数値 Then
            txt中文字.Focus()
        ElseIf sender Is txt中文字 Then
            cbo後文字.Focus()
        ElseIf sender Is cbo後文字 Then
            If cbo矢印種類.CanFocus = True Then
                cbo矢印種類.Focus()
            Else
                chk寸法線出力.Focus()
            End If
        ElseIf sender Is cbo矢印種類 Then
            txt矢印サイズ.Focus()
        ElseIf sender Is txt矢印サイズ Then
            If txt寸法線延長長さ.CanFocus = True Then
                txt寸法線延長長さ.Focus()
            Else
                txt文字オフセット.Focus()
            End If
        ElseIf sender Is txt寸法線延長長さ Then
            txt文字オフセット.Focus()
        ElseIf sender Is txt文字オフセット Then
            txt起点オフセット.Focus()
        ElseIf sender Is txt起点オフセット Then
            txt延長線長さ.Focus()
        ElseIf sender Is txt延長線長さ Then
            chk寸法線出力.Focus()
        ElseIf sender Is chk寸法線出力 Then
            chk寸法補助線出力.Focus()
        ElseIf sender Is chk寸法補助線出力 Then
            cbo一括寸法.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The single handler for the selection controls. Each branch adjusts the dependent values, and
    ''' every call then ends in 状態変更. Changes to the bulk style, arrow type and manual tolerance go
    ''' straight to 状態変更.
    ''' </summary>
    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo一括寸法.SelectedIndexChanged, cbo寸法平面.SelectedIndexChanged, cbo寸法種類.SelectedIndexChanged, rdo基準点3使用_1.CheckedChanged, rdo基準点3使用_2.CheckedChanged, rdo公差入力_1.CheckedChanged, rdo公差入力_2.CheckedChanged, rdo数値置き換え使用_1.CheckedChanged, rdo数値置き換え使用_2.CheckedChanged, cbo規格_分類.SelectedIndexChanged, cbo規格_頭.SelectedIndexChanged, cbo規格_数値.SelectedIndexChanged, cbo矢印種類.SelectedIndexChanged, cbo公差.SelectedIndexChanged
        ' Programmatic changes made while the flag is raised are ignored, which avoids recursion
        ' during loading and list rebuilding.
        If mblnイベント停止 = True Then Return
        If sender Is cbo寸法種類 Then
            ' A new type sets a default prefix: "φ" for a vertical length or a diameter, "R" for a
            ' radius, and nothing otherwise. The suffix is always cleared.
            Select Case cbo寸法種類.SelectedIndex
                Case mcon寸法種類_長さ
                    Select Case cbo寸法平面.SelectedIndex
                        Case mcon寸法平面_垂直
                            cbo前文字.Text = "φ"
                        Case Else
                            cbo前文字.Text = ""
                    End Select
                Case mcon寸法種類_半径
                    cbo前文字.Text = "R"
                Case mcon寸法種類_直径
                    cbo前文字.Text = "φ"
                Case Else
                    cbo前文字.Text = ""
            End Select
            cbo後文字.Text = ""
        ElseIf sender Is rdo数値置き換え使用_1 Then
            ' 数値置き換え使用のみを対象(TM直接入力状態で置き換え使用を操作する可能性有り)
            If rdo公差入力_1.Checked = True Then
                規格公差変更()
            End If
        ElseIf sender Is rdo公差入力_1 Or sender Is rdo公差入力_2 Then
            ' When the automatic middle-text option is on, switching to fit mode fills in the
            ' designation and switching to manual mode clears it.
            If gstuオプション.bln自動中文字入力 Then
                If rdo公差入力_1.Checked = True Then
                    中文字更新()
                Else
                    txt中文字.Text = ""
                End If
            End If
            cbo後文字.Text = ""
        ElseIf sender Is cbo規格_分類 Then
            規格の分類変更()
            規格公差変更()
            If gstuオプション.bln自動中文字入力 Then
                中文字更新()
            End If
        ElseIf sender Is cbo規格_頭 Then
            ' 一旦ワークに取り込み(無しの可能性有り)
            mlng規格_頭 = cbo規格_頭.SelectedIndex
            規格公差変更()
            If gstuオプション.bln自動中文字入力 Then
                中文字更新()
            End If
        ElseIf sender Is cbo規格_数値 Then
            ' The index is stored first because 規格公差変更 reads the work field, not the combo.
            mlng規格_数値 = cbo規格_数値.SelectedIndex
            規格公差変更()
            If gstuオプション.bln自動中文字入力 Then
                中文字更新()
            End If
        ElseIf sender Is cbo寸法平面 Then
            ' A plane change alters the measured distance, so the distance and its label are
            ' updated before the tolerance is reset.
            msng基準点間距離 = 基準点間距離()
            lbl距離_h.Text = CStr(msng基準点間距離)
            Select Case cbo寸法平面.SelectedIndex
                Case mcon寸法平面_垂直
                    cbo前文字.Text = "φ"
                Case Else
                    cbo前文字.Text = ""
            End Select
            cbo後文字.Text = ""
            ' Any tolerance is reset to none after a plane change. If the head index actually
            ' changes, setting it re-enters this handler through the cbo規格_頭 branch, which stores
            ' index 0 in mlng規格_頭.
            If rdo公差入力_1.Checked = True Then
                cbo規格_頭.SelectedIndex = gcon規格_頭_無し
                規格公差変更()
            Else
                cbo公差.SelectedIndex = gcon上下公差_無し
            End If
        End If
        状態変更()
    End Sub

    ''' <summary>
    ''' Draws a fixed-pixel sketch of a length dimension, with leader lines from the output
    ''' checkboxes and the base point buttons to the parts they control. The leaders are grayed when
    ''' a part does not apply.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim gra寸法画 As Graphics
        Dim pen寸法画 As Pen
        Dim sng下端 As Single
        Dim sng基準点2X As Single
        Dim sng寸法線Y As Single
        Dim sng補助線上端 As Single
        Dim sng補助線下端 As Single
        Dim sng矢印上 As Single
        Dim sng矢印下 As Single
        Dim sng矢印1X As Single
        Dim sng矢印2X As Single
        Dim sng左寸法X As Single
        Dim sng左寸法左 As Single
        Dim sng左寸法右 As Single
        Dim sng右寸法X As Single
        Dim sng右寸法右 As Single
        Dim sng右寸法左 As Single
        Dim sng左寸法延長 As Single
        Dim sng文字下 As Single
        Dim sng文字基準 As Single
        Dim sng右寸法上 As Single
        Dim sng寸法線出力X As Single
        Dim sng寸法線出力Y As Single
        Dim sng寸法線先X As Single
        Dim sng寸法線先Y As Single
        Dim sng補助線出力X As Single
        Dim sng補助線出力Y As Single
        Dim sng補助線先X As Single
        Dim sng補助線先Y As Single
        Dim sng基準点1ボタンX As Single
        Dim sng基準点1ボタンY As Single
        Dim sng基準点1先X As Single
        Dim sng基準点1先Y As Single
        Dim sng基準点2ボタンX As Single
        Dim sng基準点2ボタンY As Single
        Dim sng基準点2先X As Single
        Dim sng基準点2先Y As Single
        Dim sng基準点3ボタンX As Single
        Dim sng基準点3ボタンY As Single
        Dim sng基準点3先X As Single
        Dim sng基準点3先Y As Single

        ' The drawing goes through a Graphics from CreateGraphics, which is disposed at the end
        ' together with the pen.
        gra寸法画 = Me.CreateGraphics
        pen寸法画 = New Pen(Color.Black, 1)

        ' All the sketch coordinates are fixed pixels. For example, the extension lines run from y
        ' 331 (341 - 10) to 369, and the dimension line lies at y 341 between x 192 and 302.
        sng下端 = 426
        sng基準点2X = 302
        sng寸法線Y = 341
        sng補助線上端 = sng寸法線Y - 10
        sng補助線下端 = 369
        sng矢印上 = sng寸法線Y - 3.0
        sng矢印下 = sng寸法線Y + 3.0
        sng矢印1X = 207
        ' The arrowheads are 15 px long and 6 px high. For example, the right arrow runs from
        ' (302,341) to (287,338) and (287,344).
        sng矢印2X = sng基準点2X - 15
        sng左寸法X = 175
        sng左寸法左 = sng左寸法X - 10
        sng左寸法右 = 185
        sng右寸法X = sng基準点2X + 16
        sng右寸法右 = sng右寸法X + 10
        sng右寸法左 = sng基準点2X + 7
        sng左寸法延長 = 199
        sng文字下 = sng寸法線Y - 7
        sng文字基準 = sng寸法線Y
        sng右寸法上 = sng寸法線Y - 10
        sng寸法線出力X = chk寸法線出力.Left - 7
        sng寸法線出力Y = chk寸法線出力.Top + 10
        sng寸法線先X = 262
        sng寸法線先Y = sng寸法線Y + 7
        sng補助線出力X = chk寸法補助線出力.Left - 7
        sng補助線出力Y = chk寸法補助線出力.Top + 6
        sng補助線先X = sng基準点2X + 7
        sng補助線先Y = sng補助線下端 - 3
        sng基準点1ボタンX = btn基準点1.Left + btn基準点1.Width
        sng基準点1ボタンY = btn基準点1.Top
        sng基準点1先X = 185
        sng基準点1先Y = 383
        sng基準点2ボタンX = btn基準点2.Left
        sng基準点2ボタンY = btn基準点2.Top
        sng基準点2先X = sng基準点2X + 7
        sng基準点2先Y = 383
        sng基準点3ボタンX = btn基準点3.Left
        sng基準点3ボタンY = btn基準点3.Top + btn基準点3.Height
        sng基準点3先X = sng基準点2X + 7
        sng基準点3先Y = sng寸法線Y - 7

        ' These lines form the part outline and the dimension geometry, always drawn in black.
        gra寸法画.DrawLine(pen寸法画, 192, 376, sng基準点2X, 376)
        gra寸法画.DrawLine(pen寸法画, 192, 376, 192, sng下端)
        gra寸法画.DrawLine(pen寸法画, sng基準点2X, 376, sng基準点2X, sng下端)
        gra寸法画.DrawLine(pen寸法画, 192, sng寸法線Y, sng基準点2X, sng寸法線Y)
        gra寸法画.DrawLine(pen寸法画, 192, sng補助線上端, 192, sng補助線下端)
        gra寸法画.DrawLine(pen寸法画, sng基準点2X, sng補助線上端, sng基準点2X, sng補助線下端)
        gra寸法画.DrawLine(pen寸法画, 192, sng寸法線Y, sng矢印1X, sng矢印上)
        gra寸法画.DrawLine(pen寸法画, 192, sng寸法線Y, sng矢印1X, sng矢印下)
        gra寸法画.DrawLine(pen寸法画, sng基準点2X, sng寸法線Y, sng矢印2X, sng矢印上)
        gra寸法画.DrawLine(pen寸法画, sng基準点2X, sng寸法線Y, sng矢印2X, sng矢印下)
        gra寸法画.DrawLine(pen寸法画, sng左寸法X, sng文字下, sng左寸法X, sng文字基準)
        gra寸法画.DrawLine(pen寸法画, sng左寸法左, sng文字下, sng左寸法延長, sng文字下)
        gra寸法画.DrawLine(pen寸法画, sng左寸法左, sng文字基準, sng左寸法右, sng文字基準)
        gra寸法画.DrawLine(pen寸法画, sng左寸法X, sng補助線下端, sng左寸法X, 376)
        gra寸法画.DrawLine(pen寸法画, sng左寸法左, sng補助線下端, sng左寸法右, sng補助線下端)
        gra寸法画.DrawLine(pen寸法画, sng左寸法左, 376, sng左寸法右, 376)
        gra寸法画.DrawLine(pen寸法画, sng右寸法X, sng右寸法上, sng右寸法X, sng寸法線Y)
        gra寸法画.DrawLine(pen寸法画, sng右寸法左, sng右寸法上, sng右寸法右, sng右寸法上)
        gra寸法画.DrawLine(pen寸法画, sng右寸法左, sng寸法線Y, sng右寸法右, sng寸法線Y)
        ' The leaders from the two output checkboxes end on the dimension line and on the right
        ' extension line.
        gra寸法画.DrawLine(pen寸法画, sng寸法線出力X, sng寸法線出力Y, sng寸法線先X, sng寸法線先Y)
        gra寸法画.DrawLine(pen寸法画, sng補助線出力X, sng補助線出力Y, sng補助線先X, sng補助線先Y)

        ' 長さ以外は基準点1・2を灰色表示
        If cbo寸法種類.SelectedIndex <> mcon寸法種類_長さ Then
            ' For a type other than length, the base point 1 and 2 leaders are drawn in gray.
            pen寸法画.Color = Color.Gray
        End If
        gra寸法画.DrawLine(pen寸法画, sng基準点1ボタンX, sng基準点1ボタンY, sng基準点1先X, sng基準点1先Y)
        gra寸法画.DrawLine(pen寸法画, sng基準点2ボタンX, sng基準点2ボタンY, sng基準点2先X, sng基準点2先Y)
        ' 基準点3
        If rdo基準点3使用_1.Checked = False Then
            ' The pen is never reset to black, so the base point 3 leader is gray when point 3 is
            ' off or the type is not length.
            pen寸法画.Color = Color.Gray
        End If
        gra寸法画.DrawLine(pen寸法画, sng基準点3ボタンX, sng基準点3ボタンY, sng基準点3先X, sng基準点3先Y)

        pen寸法画.Dispose()
        gra寸法画.Dispose()
    End Sub

    ''' <summary>
    ''' After confirmation, the controls are reloaded from the default row (作図番号 0) and the
    ''' dependent state is rebuilt. Nothing is written until a later save.
    ''' </summary>
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click

        ' Answering No leaves every value unchanged.
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "初期化") Then Exit Sub
        データ読込(True)
        状態変更()
        規格の分類変更()
        規格公差変更()
        ' Invalidate repaints the sketch so the leader colors match the reloaded type and point 3
        ' setting.
        Invalidate()
    End Sub

    ''' <summary>
    ''' Sends a new dimension to the CAD. It saves the row, prepares the CAD, sends the style and
    ''' settings, suppression options, precision and the prefix and suffix, then the creation
    ''' command with its points or object choice. Any failed step ends the click at that point.
    ''' </summary>
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click
        Dim lngCADhandle As Long
        Dim bln戻値 As Boolean
        Dim sng置き換え As Single
        Dim 寸法公差その１ As 寸法公差
        Dim str前文字 As String
        Dim str後文字 As String
        Dim str中文字 As String
        Dim str命令 As String

        データ書込()
        基準点書込()
        ' A zero distance between the base points stops a length dimension. The row and the base
        ' points have already been saved at this point.
        If cbo寸法種類.SelectedIndex = mcon寸法種類_長さ And msng基準点間距離 = 0 Then
            Result = MsgBox("基準点の距離が０になっています", MsgBoxStyle.Information, "寸法")
            Exit Sub
        End If
        ' A handle of 0 from 命令準備 means that no CAD window is available for commands.
        lngCADhandle = 命令準備()
        If lngCADhandle = 0 Then Exit Sub

        Dim 寸法その１ As 寸法
        ' The style values come either from the individual fields or from the bulk entry at index
        ' - 1, matching the list built in frmLoad.
        If cbo一括寸法.SelectedIndex = 0 Then
            寸法その１.str名称 = ""
            寸法その１.sng文字サイズ = msng文字サイズ
            寸法その１.sng文字サイズ尺度 = msng文字サイズ尺度
            寸法その１.sng文字オフセット = msng文字オフセット
            寸法その１.byt矢印種類 = CByte(cbo矢印種類.SelectedIndex)
            寸法その１.sng寸法線延長長さ = msng寸法線延長長さ
            寸法その１.sng矢印サイズ = msng矢印サイズ
            寸法その１.sng起点オフセット = msng起点オフセット
            寸法その１.sng延長線長さ = msng延長線長さ
        Else
            寸法その１.str名称 = ""
            寸法その１.sng文字サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_文字サイズ
            寸法その１.sng文字サイズ尺度 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_文字サイズ尺度
            寸法その１.sng文字オフセット = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_文字オフセット
            寸法その１.byt矢印種類 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).byt寸法_矢印種類
            寸法その１.sng寸法線延長長さ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_寸法線延長長さ
            寸法その１.sng矢印サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_矢印サイズ
            寸法その１.sng起点オフセット = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_起点オフセット
            寸法その１.sng延長線長さ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_延長線長さ
        End If
        ' Clearing this flag forces the settings to be sent again, because the style data has to
        ' be output before the style values can be obtained.
        gstu現在スタイルデータ.bln出力済み = False
        '↓で最初の設定出力後にtrueにしているが 現在変更できないので
        ' 基本値が入っている限り設定出力をせねばスタイル関連を取得できない
        bln戻値 = 文字スタイル設定(lngCADhandle, gconスタイル_寸法)
        ' Each setup step returns False on failure, and then nothing more is sent.
        If bln戻値 = False Then
            Exit Sub
        End If
        bln戻値 = 設定出力_寸法(lngCADhandle, 寸法その１, 設定出力寸法_寸法)
        If bln戻値 = False Then
            Exit Sub
        End If
        bln戻値 = 設定出力_寸法サブ(lngCADhandle)
        If bln戻値 = False Then
            Exit Sub
        End If

        ' When dimension-line output is unchecked, both dimension-line halves are suppressed.
        If chk寸法線出力.Checked = False Then
            MSG送信(lngCADhandle, "_DIMSD1" & vbCr & "ON" & vbCr)
            MSG送信(lngCADhandle, "_DIMSD2" & vbCr & "ON" & vbCr)
        End If
        ' Extension lines are suppressed only for length and angle, since only those types have
        ' them.
        Select Case cbo寸法種類.SelectedIndex
            Case mcon寸法種類_長さ, mcon寸法種類_角度
                If chk寸法補助線出力.Checked = False Then
                    MSG送信(lngCADhandle, "_DIMSE1" & vbCr & "ON" & vbCr)
                    MSG送信(lngCADhandle, "_DIMSE2" & vbCr & "ON" & vbCr)
                End If
        End Select
        If cbo寸法種類.SelectedIndex = mcon寸法種類_角度 Then
            Dim byt0省略 As Byte
            ' For an angle, the precision comes from the options. The zero-suppression code adds 1
            ' for leading zeros and 2 for trailing zeros, so both options give 3.
            str命令 = "_DIMADEC" & vbCr & CStr(gstuオプション.byt寸法精度) & vbCr
            MSG送信(lngCADhandle, str命令)
            If gstuオプション.bln接頭0省略 Then
                byt0省略 = 1
            Else
                byt0省略 = 0
            End If
            If gstuオプション.bln接尾0省略 Then
                byt0省略 = CByte(byt0省略 + 2) 'And 1とは排他なので+でＯＫ
            End If
            str命令 = "_DIMAZIN" & vbCr & CStr(byt0省略) & vbCr
            MSG送信(lngCADhandle, str命令)
        End If

        ' 公差・置き換え・スタック設定
        寸法公差その１.str前文字 = cbo前文字.Text
        寸法公差その１.str後文字 = cbo後文字.Text
        寸法公差その１.str中文字 = txt中文字.Text
        寸法公差その１.bln数値置き換え使用 = rdo数値置き換え使用_1.Checked
        寸法公差その１.sng置き換え = msng置き換え
        ' The base value for the fit tolerance is chosen as in 規格公差変更, so the output matches the
        ' label shown.
        If rdo数値置き換え使用_1.Checked = True Then
            sng置き換え = msng置き換え
        Else
            sng置き換え = msng基準点間距離
        End If
        ' Fit mode passes the current combo indices. Manual mode copies the combo index and the
        ' clamped values.
        If cbo寸法種類.SelectedIndex = mcon寸法種類_長さ And rdo公差入力_1.Checked = True Then
            規格公差(cbo規格_分類.SelectedIndex, cbo規格_頭.SelectedIndex, cbo規格_数値.SelectedIndex, sng置き換え, 寸法公差その１)
        Else
            寸法公差その１.byt公差 = CByte(cbo公差.SelectedIndex)
            寸法公差その１.sng上数値 = msng上数値
            寸法公差その１.sng下数値 = msng下数値
        End If
        ' The outputs are cleared before 寸法出力作成 fills them from the tolerance structure and the
        ' text size scale.
        str前文字 = "" : str中文字 = "" : str後文字 = ""
        寸法出力作成(寸法公差その１, 寸法その１.sng文字サイズ尺度, str前文字, str中文字, str後文字)
        ' "<>" in the post text stands for the measured value, so the output is the prefix, then
        ' the value, then the suffix.
        str命令 = "_DIMPOST" & vbCr & str前文字 & "<>" & str後文字 & vbCr
        MSG送信(lngCADhandle, str命令)

        ' 基準点
        If cbo寸法種類.SelectedIndex = mcon寸法種類_長さ Then
            ' A diagonal plane uses the aligned command. Vertical and horizontal use the linear
            ' command, with "V" or "H" to force the orientation.
            If cbo寸法平面.SelectedIndex = mcon寸法平面_斜め Then
                str命令 = "_DIMALIGNED" & vbCr
            Else
                str命令 = "_DIMLINEAR" & vbCr
            End If
            ' The points are sent as "x,y" using up to four decimals.
            str命令 = str命令 & gsng基準点1X.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr & gsng基準点2X.ToString("0.####") & "," & gsng基準点2Y.ToString("0.####") & vbCr
            If cbo寸法平面.SelectedIndex = mcon寸法平面_垂直 Then
                str命令 &= "V" & vbCr
            ElseIf cbo寸法平面.SelectedIndex = mcon寸法平面_水平 Then
                str命令 &= "H" & vbCr
            End If
            ' "T" followed by the middle text overrides the dimension text through 寸法出力作成.
            str命令 = str命令 & "T" & vbCr & str中文字 & vbCr
            ' When point 3 is used, it places the dimension line from the stored coordinates.
            ' Otherwise the CAD window is shown so the user places it.
            If rdo基準点3使用_1.Checked Then
                str命令 = str命令 & gsng基準点3X.ToString("0.####") & "," & gsng基準点3Y.ToString("0.####") & vbCr
            Else
                AutoCadLt表示(lngCADhandle)
            End If
        Else
            Dim bytパス As Byte
            ' Radius, diameter and angle first let the user pick the object through 3 path codes,
            ' 0 to 2. A False result stops the click before the text option is sent.
            Select Case cbo寸法種類.SelectedIndex
                Case mcon寸法種類_半径
                    bytパス = 0
                    bln戻値 = オブジェクト指定(bytパス)
                Case mcon寸法種類_直径
                    bytパス = 1
                    bln戻値 = オブジェクト指定(bytパス)
                Case mcon寸法種類_角度
                    bytパス = 2
                    bln戻値 = オブジェクト指定(bytパス)
            End Select
            If bln戻値 = False Then
                Exit Sub
            End If
            str命令 = "T" & vbCr & str中文字 & vbCr
            If rdo基準点3使用_1.Checked Then
                str命令 = str命令 & gsng基準点3X.ToString("0.####") & "," & gsng基準点3Y.ToString("0.####") & vbCr
            End If
        End If
        ' The command built by either branch is sent in one message at the end.
        MSG送信(lngCADhandle, str命令)
    End Sub

    ''' <summary>
    ''' Applies the current settings to dimensions already in the drawing. It sends the same
    ''' settings as 作図, with tolerance output turned off, and then starts the apply option of the
    ''' dimension style command. No geometry or text override is sent.
    ''' </summary>
    Private Sub btn更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn更新.Click
        Dim byt0省略 As Byte
        Dim lngCADhandle As Long
        Dim bln戻値 As Boolean
        Dim sng置き換え As Single
        Dim str前文字 As String
        Dim str後文字 As String
        Dim str中文字 As String
        Dim str命令 As String
        Dim 寸法公差その１ As 寸法公差

        データ書込()
        基準点書込()
        If cbo寸法種類.SelectedIndex = mcon寸法種類_長さ And msng基準点間距離 = 0 Then
            Result = MsgBox("基準点の距離が０になっています", MsgBoxStyle.Information, "作図")
            Exit Sub
        End If
        lngCADhandle = 命令準備()
        If lngCADhandle = 0 Then Exit Sub

        Dim 寸法その１ As 寸法
        If cbo一括寸法.SelectedIndex = 0 Then
            寸法その１.str名称 = ""
            寸法その１.sng文字サイズ = msng文字サイズ
            寸法その１.sng文字サイズ尺度 = msng文字サイズ尺度
            寸法その１.sng文字オフセット = msng文字オフセット
            寸法その１.byt矢印種類 = CByte(cbo矢印種類.SelectedIndex)
            寸法その１.sng寸法線延長長さ = msng寸法線延長長さ
            寸法その１.sng矢印サイズ = msng矢印サイズ
            寸法その１.sng起点オフセット = msng起点オフセット
            寸法その１.sng延長線長さ = msng延長線長さ
        Else
            寸法その１.str名称 = ""
            寸法その１.sng文字サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_文字サイズ
            寸法その１.sng文字サイズ尺度 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_文字サイズ尺度
            寸法その１.sng文字オフセット = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_文字オフセット
            寸法その１.byt矢印種類 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).byt寸法_矢印種類
            寸法その１.sng寸法線延長長さ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_寸法線延長長さ
            寸法その１.sng矢印サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_矢印サイズ
            寸法その１.sng起点オフセット = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_起点オフセット
            寸法その１.sng延長線長さ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_延長線長さ
        End If
        ' This path does not send the text style. It still clears the output flag so the dimension
        ' settings are sent in full.
        gstu現在スタイルデータ.bln出力済み = False
        bln戻値 = 設定出力_寸法(lngCADhandle, 寸法その１, 設定出力寸法_寸法)
        If bln戻値 = False Then
            Exit Sub
        End If
        設定出力_寸法サブ(lngCADhandle)

        If chk寸法線出力.Checked = False Then
            MSG送信(lngCADhandle, "_DIMSD1" & vbCr & "ON" & vbCr)
            MSG送信(lngCADhandle, "_DIMSD2" & vbCr & "ON" & vbCr)
        End If
        ' Tolerance display is turned off here. The limits travel in the prefix and suffix from
        ' 寸法出力作成 instead.
        str命令 = "_DIMTOL" & vbCr & "OF" & vbCr
        MSG送信(lngCADhandle, str命令)
        Select Case cbo寸法種類.SelectedIndex
            Case mcon寸法種類_長さ, mcon寸法種類_角度
                If chk寸法補助線出力.Checked = False Then
                    MSG送信(lngCADhandle, "_DIMSE1" & vbCr & "ON" & vbCr)
                    MSG送信(lngCADhandle, "_DIMSE2" & vbCr & "ON" & vbCr)
                End If
        End Select
        If cbo寸法種類.SelectedIndex = mcon寸法種類_角度 Then
            str命令 = "_DIMADEC" & vbCr & CStr(gstuオプション.byt寸法精度) & vbCr
            MSG送信(lngCADhandle, str命令)
            If gstuオプション.bln接頭0省略 Then
                byt0省略 = 1
            Else
                byt0省略 = 0
            End If
            If gstuオプション.bln接尾0省略 Then
                byt0省略 = CByte(byt0省略 + 2) 'And 1とは排他なので+でＯＫ
            End If
            str命令 = "_DIMAZIN" & vbCr & CStr(byt0省略) & vbCr
            MSG送信(lngCADhandle, str命令)
        End If

        ' 公差・置き換え・スタック設定
        寸法公差その１.str前文字 = cbo前文字.Text
        寸法公差その１.str後文字 = cbo後文字.Text
        寸法公差その１.str中文字 = txt中文字.Text
        寸法公差その１.bln数値置き換え使用 = rdo数値置き換え使用_1.Checked
        寸法公差その１.sng置き換え = msng置き換え
        If rdo数値置き換え使用_1.Checked = True Then
            sng置き換え = msng置き換え
        Else
            sng置き換え = msng基準点間距離
        End If
        If cbo寸法種類.SelectedIndex = mcon寸法種類_長さ And rdo公差入力_1.Checked = True Then
            規格公差(cbo規格_分類.SelectedIndex, cbo規格_頭.SelectedIndex, cbo規格_数値.SelectedIndex, sng置き換え, 寸法公差その１)
        Else
            寸法公差その１.byt公差 = CByte(cbo公差.SelectedIndex)
            寸法公差その１.sng上数値 = msng上数値
            寸法公差その１.sng下数値 = msng下数値
        End If
        str前文字 = "" : str中文字 = "" : str後文字 = ""
        寸法出力作成(寸法公差その１, 寸法その１.sng文字サイズ尺度, str前文字, str中文字, str後文字)
        str命令 = "_DIMPOST" & vbCr & str前文字 & "<>" & str後文字 & vbCr
        MSG送信(lngCADhandle, str命令)
        ' The style command with "A" is left waiting for the user to pick the dimensions, so the
        ' CAD window is brought forward.
        str命令 = "-DIMSTYLE" & vbCr & "A" & vbCr
        MSG送信(lngCADhandle, str命令)
        AutoCadLt表示(lngCADhandle)
    End Sub

    ''' <summary>
    ''' Lets the user pick base point 1, 2 or 3 in the CAD, then updates the distance and, when
    ''' needed, the tolerance.
    ''' </summary>
    Private Sub btn基準点_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn基準点1.Click, btn基準点2.Click, btn基準点3.Click
        ' The form is disabled while the point is being picked, so no other control can change
        ' values during the pick.
        Me.Enabled = False
        If sender Is btn基準点1 Then
            基準点指定(Me, 1)
        ElseIf sender Is btn基準点2 Then
            基準点指定(Me, 2)
        Else
            基準点指定(Me, 3)
        End If
        ' The distance is recomputed after any point pick, including point 3, which does not
        ' affect it.
        msng基準点間距離 = 基準点間距離()
        ' The label and the fit tolerance depend on the distance only when replacement is off.
        ' Otherwise they show the replacement value.
        If rdo数値置き換え使用_1.Checked = False Then
            lbl距離_h.Text = CStr(msng基準点間距離)
            If rdo公差入力_1.Checked = True Then
                規格公差変更()
            End If
        End If
        ' The form is re-enabled only after the pick returns.
        Me.Enabled = True
    End Sub
End Class

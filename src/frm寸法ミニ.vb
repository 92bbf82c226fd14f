''' <summary>
''' Edits how one dimension's tolerance is shown, working on a working copy of the global structure
''' gstu寸法渡し. The user chooses either a standard-fit letter and grade (rdo公差入力_1), whose deviations
''' come from 規格公差 and appear in read-only labels, or typed upper and lower values picked by cbo公差.
''' Form load copies the structure into the controls and fields through データ読込, and btn戻る copies them
''' back through データ書込 before closing. mblnイベント停止 stops 変更 from reacting while the code itself sets
''' controls. mbln編集中 marks typed edits so that テキスト更新 only rewrites a box the user has changed.
''' </summary>
Public Class frm寸法ミニ

    ''' <summary>
    ''' Starts True so that control events raised while the form is built are ignored until データ読込
    ''' clears it.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' A single flag shared by every text box and both free-text combos; any TextChanged sets it,
    ''' and the next テキスト更新 clears it.
    ''' </summary>
    Private mbln編集中 As Boolean = False
    ''' <summary>
    ''' Name of the text box that last took a mouse click, so that only the first click selects all
    ''' of its text.
    ''' </summary>
    Private mstrTarget As String

    ''' <summary>
    ''' The committed numbers; the text boxes may hold unchecked text until テキスト更新 parses it into
    ''' these fields.
    ''' </summary>
    Private msng上数値 As Single
    Private msng下数値 As Single
    Private msng基準点間距離 As Single
    ''' <summary>
    ''' Read from and written back to gstu寸法渡し as bytes. Each value must fit in a Byte when written
    ''' back.
    ''' </summary>
    Private mlng規格_分類 As Long
    Private mlng規格_頭 As Long
    Private mlng規格_数値 As Long

    '状態変更
    Private Sub 状態変更()
        Dim bln規格入力 As Boolean
        Dim bln公差入力 As Boolean

        ' The first block only switches between the two groups of controls. The later blocks
        ' enable controls inside the visible group by reusing the same two flags.
        If rdo公差入力_1.Checked Then
            bln規格入力 = True
            bln公差入力 = False
        Else
            bln規格入力 = False
            bln公差入力 = True
        End If

        lbl規格.Visible = bln規格入力
        cbo規格_頭.Visible = bln規格入力
        cbo規格_数値.Visible = bln規格入力
        lbl距離.Visible = bln規格入力
        lbl距離_h.Visible = bln規格入力

        lbl上数値_h.Visible = bln規格入力
        lbl下数値_h.Visible = bln規格入力

        lbl公差.Visible = bln公差入力
        cbo公差.Visible = bln公差入力
        txt上数値.Visible = bln公差入力
        txt下数値.Visible = bln公差入力

        ' The grade and the computed deviation labels stay disabled while the fit letter is the
        ' "無し" entry at index 0.
        If rdo公差入力_1.Checked And cbo規格_頭.SelectedIndex <> 0 Then
            bln規格入力 = True
        Else
            bln規格入力 = False
        End If
        cbo規格_数値.Enabled = bln規格入力
        lbl上数値_h.Enabled = bln規格入力
        lbl下数値_h.Enabled = bln規格入力

        ' cbo公差 indexes are 0 = "無し", 1 = "一つ" and 2 = "上下". The upper value needs any index
        ' except 0.
        If Not rdo公差入力_1.Checked And cbo公差.SelectedIndex <> 0 Then
            bln公差入力 = True
        Else
            bln公差入力 = False
        End If
        txt上数値.Enabled = bln公差入力

        ' The lower value is used only for the two-sided choice, index 2.
        If Not rdo公差入力_1.Checked And cbo公差.SelectedIndex = 2 Then
            bln公差入力 = True
        Else
            bln公差入力 = False
        End If
        txt下数値.Enabled = bln公差入力

        ' And binds tighter than Or in VB, so this reads as (fit mode with a letter) Or (direct
        ' mode with a tolerance). In either case the middle text is enabled.
        If rdo公差入力_1.Checked And cbo規格_頭.SelectedIndex <> 0 Or _
         Not rdo公差入力_1.Checked And cbo公差.SelectedIndex <> 0 Then
            bln規格入力 = True
        Else
            bln規格入力 = False
        End If
        lbl上数値.Enabled = bln規格入力
        lbl中文字.Enabled = bln規格入力
        txt中文字.Enabled = bln規格入力

        ' Same test as above, except that direct mode must be two-sided before the lower value
        ' label is enabled.
        If rdo公差入力_1.Checked And cbo規格_頭.SelectedIndex <> 0 Or _
         Not rdo公差入力_1.Checked And cbo公差.SelectedIndex = 2 Then
            bln規格入力 = True
        Else
            bln規格入力 = False
        End If
        lbl下数値.Enabled = bln規格入力
    End Sub

    '規格公差変更
    Private Sub 規格公差変更()
        Dim stu As 寸法公差

        ' Blocks 変更 while labels are rewritten. The flag is cleared at the end even if a caller
        ' had set it.
        mblnイベント停止 = True
        With stu
            .str前文字 = ""
            .str中文字 = ""
            .str後文字 = ""

            .bln数値置き換え使用 = False
            .sng置き換え = 0

            .byt公差 = 0
            .sng上数値 = 0
            .sng下数値 = 0
        End With

        規格公差(mlng規格_分類, mlng規格_頭, mlng規格_数値, msng基準点間距離, stu)

        ' Kind 0 gives no deviations. Kind 1 shows the upper value as ± its absolute value, so
        ' -0.02 gives "±0.02" and the lower label shows "無し". Any other kind shows both signed
        ' values.
        If stu.byt公差 = 0 Then
            lbl上数値_h.Text = "無し"
            lbl下数値_h.Text = "無し"

        Else
            If stu.byt公差 = 1 Then
                lbl上数値_h.Text = "±" & Math.Abs(stu.sng上数値)
            Else
                ' Only positive values get an explicit "+", so 0.025 gives "+0.025", while 0 gives
                ' "0" and -0.01 gives "-0.01".
                If stu.sng上数値 > 0 Then
                    lbl上数値_h.Text = "+" & stu.sng上数値
                Else
                    lbl上数値_h.Text = stu.sng上数値
                End If
            End If

            If stu.byt公差 = 1 Then
                lbl下数値_h.Text = "無し"
            Else
                If stu.sng下数値 > 0 Then
                    lbl下数値_h.Text = "+" & stu.sng下数値
                Else
                    lbl下数値_h.Text = stu.sng下数値
                End If
            End If
        End If

        mblnイベント停止 = False
    End Sub

    '中文字更新
    Private Sub 中文字更新()
        Dim str中 As String

        mblnイベント停止 = True
        ' Index 0 of the letter list is always "無し", so no fit code is built from it.
        If cbo規格_頭.SelectedIndex = 0 Then
            str中 = ""
        Else
            ' Joins the displayed letter and grade, for example "h" and "7" give "h7".
            str中 = cbo規格_頭.Text & cbo規格_数値.Text
        End If
        txt中文字.Text = str中

        mblnイベント停止 = False
    End Sub

    Private Sub frmLoad(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles MyBase.Load
        Dim byt As Byte
        Dim bytEnd As Byte
        ' Points F1 help at a topic of the .chm file in the program folder.
        Dim hlp As HelpProvider = New HelpProvider()

        hlp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hlp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hlp.SetHelpKeyword(Me, "201000")

        lblタイトル.Text = gstu寸法渡し.str名称

        ' Classification 2 hides the fit or direct choice and puts only "無し" in the letter list.
        ' Any stored letter index must then be 0, because データ読込 sets SelectedIndex directly and an
        ' index outside the list throws.
        If gstu寸法渡し.byt規格_分類 = 2 Then
            grp公差入力.Visible = False

            If gbyt長さ寸法前文字数 > 0 Then
                bytEnd = gbyt長さ寸法前文字数 - 1
                For byt = 0 To bytEnd
                    cbo前文字.Items.Add(gstr長さ寸法前文字(byt))
                Next
            End If
            If gbyt長さ寸法後文字数 > 0 Then
                bytEnd = gbyt長さ寸法後文字数 - 1
                For byt = 0 To bytEnd
                    cbo後文字.Items.Add(gstr長さ寸法後文字(byt))
                Next
            End If
            cbo規格_頭.Items.Add("無し")
        Else
            If gbyt径寸法前文字数 > 0 Then
                bytEnd = gbyt径寸法前文字数 - 1
                For byt = 0 To bytEnd
                    cbo前文字.Items.Add(gstr径寸法前文字(byt))
                Next
            End If
            If gbyt径寸法後文字数 > 0 Then
                bytEnd = gbyt径寸法後文字数 - 1
                For byt = 0 To bytEnd
                    cbo後文字.Items.Add(gstr径寸法後文字(byt))
                Next
            End If

            With cbo規格_頭.Items
                .Add("無し")
                ' Classification 0 gets lowercase letters and any other value except 2 gets
                ' uppercase ones. Both lists have the same order, so a stored index means the same
                ' position in either list.
                If gstu寸法渡し.byt規格_分類 = 0 Then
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
                Else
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
                End If
            End With
        End If

        ' Items are the grades 1 to 18, so list index n shows grade n + 1. For example, a stored
        ' 規格_数値 of 6 selects "7".
        With cbo規格_数値.Items
            For byt = 1 To 18
                .Add(byt)
            Next
        End With

        With cbo公差.Items
            .Add("無し")
            .Add("一つ")
            .Add("上下")
        End With

        ' The distance controls take the same row as the tolerance controls, and the deviation
        ' labels take the same rows as the value boxes. Only one group is visible at a time.
        lbl距離.Top = lbl公差.Top
        lbl距離_h.Top = cbo公差.Top

        lbl上数値_h.Top = txt上数値.Top
        lbl下数値_h.Top = txt下数値.Top

        mstrTarget = ""

        'データ読込処理
        データ読込(False)
        'データ読込処理後
        lbl距離_h.Text = msng基準点間距離
        状態変更()

        If rdo公差入力_1.Checked Then
            規格公差変更()
        End If

        ' Cleared here because setting text in データ読込 raised TextChanged, and that marked the boxes
        ' as edited.
        mbln編集中 = False
        Cursor = Cursors.Default
    End Sub

    'データ読込
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        ' Keeps the radio and combo assignments below from running 変更, which would clear 後文字 and
        ' recompute the middle text.
        mblnイベント停止 = True

        msng上数値 = gstu寸法渡し.sng上数値
        msng下数値 = gstu寸法渡し.sng下数値
        msng基準点間距離 = gstu寸法渡し.sng距離

        mlng規格_分類 = gstu寸法渡し.byt規格_分類
        mlng規格_頭 = gstu寸法渡し.byt規格_頭
        mlng規格_数値 = gstu寸法渡し.byt規格_数値

        cbo前文字.Text = gstu寸法渡し.str前文字

        If gstu寸法渡し.bln公差入力 Then
            rdo公差入力_1.Checked = True
        Else
            rdo公差入力_2.Checked = True
        End If

        cbo規格_頭.SelectedIndex = mlng規格_頭
        cbo規格_数値.SelectedIndex = mlng規格_数値
        cbo公差.SelectedIndex = gstu寸法渡し.byt公差

        ' "0.####" shows at most four decimals without trailing zeros, so 1.5 shows "1.5" and
        ' 0.0125 shows "0.0125".
        txt上数値.Text = msng上数値.ToString("0.####")
        txt下数値.Text = msng下数値.ToString("0.####")
        txt中文字.Text = gstu寸法渡し.str中文字

        cbo後文字.Text = gstu寸法渡し.str後文字

        mblnイベント停止 = False
    End Sub

    'データ書込
    Private Sub データ書込()

        ' The upper and lower values come from the fields, not from the text boxes, so only text
        ' already passed through テキスト更新 is saved.
        gstu寸法渡し.str前文字 = cbo前文字.Text

        gstu寸法渡し.bln公差入力 = rdo公差入力_1.Checked

        gstu寸法渡し.byt規格_分類 = mlng規格_分類
        gstu寸法渡し.byt規格_頭 = mlng規格_頭
        gstu寸法渡し.byt規格_数値 = mlng規格_数値
        ' The tolerance kind is not kept in a field and is read straight from the combo.
        gstu寸法渡し.byt公差 = cbo公差.SelectedIndex

        gstu寸法渡し.sng上数値 = msng上数値
        gstu寸法渡し.sng下数値 = msng下数値

        gstu寸法渡し.str中文字 = txt中文字.Text

        gstu寸法渡し.str後文字 = cbo後文字.Text
    End Sub

    '全てからのイベント
    Private Sub コントロール_KeyPress(ByVal sender As System.Object, _
     ByVal e As System.Windows.Forms.KeyPressEventArgs) _
     Handles txt中文字.KeyPress, txt上数値.KeyPress, _
     txt下数値.KeyPress, _
     rdo公差入力_2.KeyPress, rdo公差入力_1.KeyPress, _
     cbo規格_頭.KeyPress, cbo規格_数値.KeyPress, _
     cbo公差.KeyPress, cbo前文字.KeyPress, cbo後文字.KeyPress
        Dim intAsc As Short
        Dim txt As TextBox

        ' Only Enter (13) is handled. Every other key passes through unchanged.
        intAsc = Asc(e.KeyChar)
        If intAsc = 13 Then
            If TypeOf (sender) Is TextBox Then
                txt = CType(sender, TextBox)

                テキスト更新(sender)
                ' The first Enter commits the value and selects all of it. A second Enter, when
                ' the whole text is already selected, moves on to the next control.
                If txt.SelectionLength <> Len(txt.Text) Then
                    txt.SelectionStart = 0
                    txt.SelectionLength = Len(txt.Text)
                Else
                    タブ管理(sender)
                End If
            Else
                タブ管理(sender)
            End If

            ' Marking the key handled keeps the Enter character out of the control.
            e.Handled = True
        End If
    End Sub

    '寸法完成数_Enterイベント
    Private Sub テキスト_Enter(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles txt中文字.Enter, _
     txt上数値.Enter, txt下数値.Enter
        Dim txt As TextBox

        txt = CType(sender, TextBox)
        txt.SelectAll()

    End Sub

    'テキスト_MouseDown
    Private Sub テキスト_MouseDown(ByVal sender As Object, _
     ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt中文字.MouseDown, _
     txt上数値.MouseDown, txt下数値.MouseDown
        Dim txt As TextBox

        txt = CType(sender, TextBox)
        ' Selects all only on the first click after entering a box, so later clicks can place the
        ' caret normally.
        If mstrTarget <> txt.Name Then
            mstrTarget = txt.Name
            txt.SelectAll()
        End If
    End Sub

    'テキスト_Leave
    Private Sub テキスト_Leave(ByVal sender As Object, _
     ByVal e As System.EventArgs) Handles txt中文字.Leave, _
     txt上数値.Leave, txt下数値.Leave
        Dim txt As TextBox

        txt = CType(sender, TextBox)
        ' Forgetting the box here makes the next click after returning to it select all again.
        If mstrTarget = txt.Name Then
            mstrTarget = ""
        End If
    End Sub

    'テキスト_TextChangedイベント
    Private Sub テキスト_TextChanged(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles txt中文字.TextChanged, _
     txt上数値.TextChanged, txt下数値.TextChanged, _
     cbo前文字.TextChanged, cbo後文字.TextChanged

        ' Typing in any of these controls marks the form as edited, and that enables the
        ' normalisation in テキスト更新.
        mbln編集中 = True
    End Sub

    'テキスト_Validating
    Private Sub テキスト_Validating(ByVal sender As System.Object, _
     ByVal e As System.ComponentModel.CancelEventArgs) Handles txt中文字.Validating, _
     txt上数値.Validating, txt下数値.Validating, cbo前文字.Validating, cbo後文字.Validating

        テキスト更新(sender)
    End Sub

    '実数テキスト更新
    Private Sub テキスト更新(ByVal sender As System.Object)
        Dim txt As TextBox
        Dim cbo As ComboBox
        Dim sng As Single
        Dim str As String

        ' Does nothing unless a change is pending, so Enter followed by leaving the box parses the
        ' text only once.
        If mbln編集中 Then
            If TypeOf sender Is TextBox Then
                txt = CType(sender, TextBox)
                str = txt.Name
                ' The middle text is cut to 50 characters and is not otherwise checked.
                If str = "txt中文字" Then
                    txt.Text = Microsoft.VisualBasic.Left(txt.Text, 50)
                Else
                    If str = "txt上数値" Then
                        sng = msng上数値
                    Else
                        sng = msng下数値
                    End If
                    ' Text that is not numeric keeps the previous value, so "abc" restores the old
                    ' number. Values beyond about ±99.9999 are clamped, so "150" becomes 99.9999
                    ' and "-0.02" is kept as it is.
                    If IsNumeric(txt.Text) Then
                        If CDbl(txt.Text) > 99.9999008178711 Then
                            sng = 99.9999
                        ElseIf CDbl(txt.Text) < -99.9999008178711 Then
                            sng = -99.9999
                        Else
                            sng = CSng(txt.Text)
                        End If
                    End If
                    ' The box is rewritten in the same "0.####" format, so it always shows the
                    ' stored number.
                    txt.Text = sng.ToString("0.####")

                    If str = "txt上数値" Then
                        msng上数値 = sng
                    Else
                        msng下数値 = sng
                    End If
                End If
            Else
                ' A sender that is not a TextBox here comes only from the Validating of the 前文字
                ' and 後文字 combos. Their text is cut to 50 characters.
                cbo = CType(sender, ComboBox)
                cbo.Text = Microsoft.VisualBasic.Left(cbo.Text, 50)
            End If

            mbln編集中 = False
        End If
    End Sub

    '寸法タブ管理
    Private Sub タブ管理(ByVal sender As System.Object)
        '前文字数値
        If sender Is cbo前文字 Then
            ' Enter moves focus along a fixed loop ending at 後文字 → 前文字. CanFocus is false for
            ' hidden or disabled controls, so those steps fall to the next usable control.
            If grp公差入力.CanFocus Then
                If rdo公差入力_1.Checked Then
                    rdo公差入力_1.Focus()
                Else
                    rdo公差入力_2.Focus()
                End If
            Else
                cbo公差.Focus()
            End If

            '規格数値公差直接追加後文字中文字
        ElseIf sender Is rdo公差入力_1 Or sender Is rdo公差入力_2 Then
            ' After the mode choice, focus goes to the fit letter when fit mode shows it,
            ' otherwise to the tolerance kind.
            If cbo規格_頭.CanFocus Then
                cbo規格_頭.Focus()
            Else
                cbo公差.Focus()
            End If

            '規格頭
        ElseIf sender Is cbo規格_頭 Then
            If cbo規格_数値.CanFocus Then
                cbo規格_数値.Focus()
            Else
                cbo後文字.Focus()
            End If

            '規格公差上数値
        ElseIf sender Is cbo公差 Then
            If txt上数値.CanFocus Then
                txt上数値.Focus()
            Else
                cbo後文字.Focus()
            End If

            '上数値
        ElseIf sender Is txt上数値 Then
            If txt下数値.CanFocus Then
                txt下数値.Focus()
            Else
                txt中文字.Focus()
            End If

            '規格数値下数値
        ElseIf sender Is cbo規格_数値 Or sender Is txt下数値 Then
            txt中文字.Focus()

            '中文字
        ElseIf sender Is txt中文字 Then
            cbo後文字.Focus()

            '後文字
        ElseIf sender Is cbo後文字 Then
            cbo前文字.Focus()

        End If
    End Sub

    '変更
    Private Sub 変更(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles rdo公差入力_1.CheckedChanged, _
     rdo公差入力_2.CheckedChanged, cbo規格_頭.SelectedIndexChanged, _
     cbo規格_数値.SelectedIndexChanged, cbo公差.SelectedIndexChanged

        ' Changes made by code while the flag is set are ignored. Only user changes recompute
        ' deviations, middle text and enabled states.
        If Not mblnイベント停止 Then
            If sender Is rdo公差入力_1 Or sender Is rdo公差入力_2 Then
                If gstuオプション.bln自動中文字入力 Then
                    If rdo公差入力_1.Checked Then
                        中文字更新()
                    Else
                        txt中文字.Text = ""
                    End If
                End If
                ' Switching into fit mode recomputes the deviations from the current letter and
                ' grade.
                If rdo公差入力_1.Checked Then
                    規格公差変更()
                End If
                ' Changing mode always clears the suffix text.
                cbo後文字.Text = ""

            ElseIf sender Is cbo規格_頭 Then
                ' The selected index is stored as it is, and データ書込 writes it back from this field.
                mlng規格_頭 = cbo規格_頭.SelectedIndex
                規格公差変更()
                If gstuオプション.bln自動中文字入力 Then
                    中文字更新()
                End If

            ElseIf sender Is cbo規格_数値 Then
                mlng規格_数値 = cbo規格_数値.SelectedIndex
                規格公差変更()
                If gstuオプション.bln自動中文字入力 Then
                    中文字更新()
                End If
            End If

            状態変更()
        End If
    End Sub

    '中止ボタンクリック
    Private Sub btn戻る_Click(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles btn戻る.Click

        ' The wait cursor stays on while the data is written and the form closes.
        Cursor = Cursors.WaitCursor

        データ書込()

        Me.Close()
    End Sub
End Class

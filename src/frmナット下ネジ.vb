''' <summary>
''' Lets the user set up a threaded shaft end with an optional round-ended key groove, shows a
''' schematic preview of it, and sends the drawing to a CAD program as command text. The settings
''' live in table TM_ナット下ネジ. データ読込 loads row 作図番号 1 into the fields and controls, or row 0 when
''' restoring defaults, and データ書込 writes them back to row 1 before leaving the form or drawing.
''' Picking a size in cbo基準サイズ recomputes pitch, root diameter and key sizes, which the user may
''' then override in the text boxes; each box is parsed and clamped when it is validated or when
''' Enter is pressed. btn作図 checks the sizes, computes coordinates from the global reference point
''' 1, and emits line, arc, dimension and leader commands through MSG送信. mblnイベント停止 must stay True
''' while code fills the controls, so that the change handlers do not overwrite the loaded values.
''' </summary>
Public Class frmナット下ネジ

    ''' <summary>
    ''' The connection string is set in frmLoad from the global gstr接続文字列; the data adapters open
    ''' and close the connection around each Fill and Update.
    ''' </summary>
    Private Connection As New OleDb.OleDbConnection()

    ''' <summary>
    ''' Starts True so that change events raised while the designer builds the form and while Load
    ''' runs are ignored; データ読込 sets it to False only after every control has been filled.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Set by any TextChanged; テキスト更新 parses a box only while this is True.
    ''' </summary>
    Private mbln編集中 As Boolean = False
    ''' <summary>
    ''' Name of the text box that has already received a mouse press, so that only the first press
    ''' selects all of its text.
    ''' </summary>
    Private mstrTarget As String

    Private msngピッチ As Single
    Private msng寸法開始縦余分 As Single

    Private msng引出線縦余分 As Single
    Private msng引出線横余分 As Single

    Private msngネジ長さ As Single
    Private msngネジ底径 As Single

    Private msngキー深さ As Single
    Private msngキー幅 As Single
    Private msngキー長さ As Single

    Private msng延長長さ As Single

    ''' <summary>
    ''' Holds 38 nominal diameters, at indexes 0 to 37, one per entry of cbo基準サイズ.
    ''' </summary>
    Private msng基準径候補(37) As Single
    Private msng基準径 As Single
    ''' <summary>
    ''' Radial depth of the thread on one side; the root diameter is 基準径 minus twice this value, and
    ''' the chamfer in btn作図 uses it along X.
    ''' </summary>
    Private msngネジ片径差 As Single

    ''' <summary>
    ''' mstu寸法 and mstu引出線 hold the individual style settings; a preset chosen in cbo一括寸法 overrides
    ''' only local copies of them in btn作図.
    ''' </summary>
    Private mstu寸法 As 寸法
    Private mstu引出線 As 寸法

    ''' <summary>
    ''' Derives every size below from the index chosen in cbo基準サイズ, which lines up with msng基準径候補
    ''' (index 6 is M30). For M30 it gives 片径差 0.8, キー幅 5.5, キー深さ 3 and pitch 1.5 (since 30 ≤ 50),
    ''' then ネジ底径 30 − 0.8×2 = 28.4 and 延長長さ 5.5×0.5 + 1 = 3.75. Values the user typed into these
    ''' boxes are overwritten.
    ''' </summary>
    Private Sub 基準サイズ変更()
        msng基準径 = msng基準径候補(cbo基準サイズ.SelectedIndex)
        ' Per-side thread depth comes in index bands: M10–M20, M25–M50, M55–M150, and 1.5 for M155
        ' and larger.
        Select Case cbo基準サイズ.SelectedIndex
            Case 0 To 4
                msngネジ片径差 = 0.5
            Case 5 To 10
                msngネジ片径差 = 0.8
            Case 11 To 30
                msngネジ片径差 = 1
            Case Else
                msngネジ片径差 = 1.5
        End Select
        ' Key width rises by 1 or 2 per band of three to five sizes; indexes 35 to 37 (M180–M200)
        ' fall to Case Else and take 20.5.
        Select Case cbo基準サイズ.SelectedIndex
            Case 0 To 1
                msngキー幅 = 3.5
            Case 2 To 4
                msngキー幅 = 4.5
            Case 5 To 6
                msngキー幅 = 5.5
            Case 7 To 10
                msngキー幅 = 6.5
            Case 11 To 15
                msngキー幅 = 8.5
            Case 16 To 19
                msngキー幅 = 10.5
            Case 20 To 23
                msngキー幅 = 12.5
            Case 24 To 27
                msngキー幅 = 14.5
            Case 28 To 31
                msngキー幅 = 16.5
            Case 32 To 34
                msngキー幅 = 18.5
            Case Else
                msngキー幅 = 20.5
        End Select
        ' Key depth by index: indexes 31 and 33 (M155, M165) take 8, while 32 and 34 to 37 fall to
        ' Case Else and take 6.5.
        Select Case cbo基準サイズ.SelectedIndex
            Case 0 To 4
                msngキー深さ = 2
            Case 5
                msngキー深さ = 2.5
            Case 6 To 13
                msngキー深さ = 3
            Case 14 To 20
                msngキー深さ = 4
            Case 21 To 23
                msngキー深さ = 5
            Case 24 To 30
                msngキー深さ = 5.5
            Case 31, 33
                msngキー深さ = 8
            Case Else
                msngキー深さ = 6.5
        End Select
        ' Pitch is chosen from the diameter value rather than the index, and each bound is
        ' inclusive, so M20 gets 1 and M50 gets 1.5.
        If msng基準径 <= 10 Then
            msngピッチ = 0.75
        ElseIf msng基準径 <= 20 Then
            msngピッチ = 1
        ElseIf msng基準径 <= 50 Then
            msngピッチ = 1.5
        ElseIf msng基準径 <= 150 Then
            msngピッチ = 2
        Else
            msngピッチ = 3
        End If
        ' Key length depends on the current ネジ長さ, so changing ネジ長さ alone does not update it; only
        ' picking a size again does. With ネジ長さ 20 and キー幅 5.5 it is 20 + 2.75 + 1 = 23.75, whose
        ' straight part (23.75 − 2.75 = 21) reaches past the thread as btn作図 requires.
        msngキー長さ = msngネジ長さ + msngキー幅 * 0.5 + 1
        msngネジ底径 = msng基準径 - msngネジ片径差 * 2
        msng延長長さ = msngキー幅 * 0.5 + 1

        ' "0.####" prints up to four decimals without trailing zeros, for example 28.4. Setting
        ' Text raises TextChanged, which sets mbln編集中.
        txtネジ底径.Text = msngネジ底径.ToString("0.####")
        txtキー深さ.Text = msngキー深さ.ToString("0.####")
        txtキー幅.Text = msngキー幅.ToString("0.####")
        txtキー長さ.Text = msngキー長さ.ToString("0.####")
        txt延長長さ.Text = msng延長長さ.ToString("0.####")
        txtピッチ.Text = msngピッチ.ToString("0.####")
    End Sub
    ''' <summary>
    ''' Enables inputs according to the check boxes and cbo一括寸法. It runs after loading and on each
    ''' change of those controls; a box it disables has CanFocus False, so タブ管理 skips it.
    ''' </summary>
    Private Sub 状態変更()

        Dim bln As Boolean

        bln = IIf(chk寸法使用.Checked, True, False)
        lbl寸法開始縦余分.Enabled = bln
        txt寸法開始縦余分.Enabled = bln
        ' The individual dimension-style button is usable only at index 0 of cbo一括寸法 ("指定無し");
        ' with a preset chosen, btn作図 takes the style from gstu一括寸法 instead.
        bln = IIf(chk寸法使用.Checked And cbo一括寸法.SelectedIndex = 0, True, False)
        btn寸法.Enabled = bln


        bln = IIf(chk引出線使用.Checked = True, True, False)
        lbl引出線縦余分.Enabled = bln
        txt引出線縦余分.Enabled = bln
        lbl引出線横余分.Enabled = bln
        txt引出線横余分.Enabled = bln

        bln = IIf(chk引出線使用.Checked And cbo一括寸法.SelectedIndex = 0, True, False)
        btn引出線.Enabled = bln

        bln = IIf(chkワッシャ下キー使用.Checked, True, False)
        lblキー深さ.Enabled = bln
        txtキー深さ.Enabled = bln
        lblキー幅.Enabled = bln
        txtキー幅.Enabled = bln
        lblキー長さ.Enabled = bln
        txtキー長さ.Enabled = bln
        chkキー延長.Enabled = bln

        ' The extension length is editable only when both the key and its extension are on;
        ' chkキー延長 is itself disabled while the key is off.
        bln = IIf(chkワッシャ下キー使用.Checked And chkキー延長.Checked, True, False)
        lbl延長長さ.Enabled = bln
        txt延長長さ.Enabled = bln
    End Sub

    ''' <summary>
    ''' Saves the settings and the reference point before opening frm軸関連 and closing this form, so
    ''' the next visit loads what was last shown.
    ''' </summary>
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Dim f1 As frm軸関連

        Me.Cursor = Cursors.WaitCursor
        Call データ書込()
        Call 基準点書込()
        f1 = New frm軸関連
        f1.Show()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Order matters here: both combo boxes and msng基準径候補 must be filled before データ読込, which sets
    ''' SelectedIndex from the stored row and indexes msng基準径候補 with it.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim p1 As System.Windows.Forms.HelpProvider
        Dim i As Byte

        ' F1 on this form opens topic id 103010 of the help file in the application's startup
        ' folder.
        p1 = New System.Windows.Forms.HelpProvider
        p1.HelpNamespace = Application.StartupPath & "\kurara.chm"
        p1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        p1.SetHelpKeyword(Me, "103010")

        ' Item 0 means no preset, so preset k of gstu一括寸法 sits at combo index k + 1; btn作図 undoes
        ' this shift with SelectedIndex − 1.
        cbo一括寸法.Items.Add("指定無し")
        If gbyt一括寸法数 > 0 Then
            For i = 0 To gbyt一括寸法数 - 1
                cbo一括寸法.Items.Add(gstu一括寸法(i).str名称)
            Next i
        End If

        ' The diameters go up in steps of 5 to 170, then in steps of 10. The case bands in 基準サイズ変更
        ' are written against these indexes, so inserting a size shifts every band.
        msng基準径候補(0) = 10
        msng基準径候補(1) = 12
        msng基準径候補(2) = 15
        msng基準径候補(3) = 17
        msng基準径候補(4) = 20
        msng基準径候補(5) = 25
        msng基準径候補(6) = 30
        msng基準径候補(7) = 35
        msng基準径候補(8) = 40
        msng基準径候補(9) = 45
        msng基準径候補(10) = 50
        msng基準径候補(11) = 55
        msng基準径候補(12) = 60
        msng基準径候補(13) = 65
        msng基準径候補(14) = 70
        msng基準径候補(15) = 75
        msng基準径候補(16) = 80
        msng基準径候補(17) = 85
        msng基準径候補(18) = 90
        msng基準径候補(19) = 95
        msng基準径候補(20) = 100
        msng基準径候補(21) = 105
        msng基準径候補(22) = 110
        msng基準径候補(23) = 115
        msng基準径候補(24) = 120
        msng基準径候補(25) = 125
        msng基準径候補(26) = 130
        msng基準径候補(27) = 135
        msng基準径候補(28) = 140
        msng基準径候補(29) = 145
        msng基準径候補(30) = 150
        msng基準径候補(31) = 155
        msng基準径候補(32) = 160
        msng基準径候補(33) = 165
        msng基準径候補(34) = 170
        msng基準径候補(35) = 180
        msng基準径候補(36) = 190
        msng基準径候補(37) = 200
        ' Each entry is shown as "M" followed by the diameter, for example "M30", so the list
        ' index equals the array index.
        For i = 0 To UBound(msng基準径候補)
            cbo基準サイズ.Items.Add("M" & msng基準径候補(i))
        Next i
        Connection.ConnectionString = gstr接続文字列
        mstrTarget = ""
        Call データ読込(False)
        Call 状態変更()

        ' Filling the text boxes in データ読込 raised TextChanged; clearing the flag here keeps the
        ' first Validating from re-parsing text the user has not changed.
        mbln編集中 = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Loads one row into the fields and controls while events are suppressed. With bln初期化 True it
    ''' reads row 作図番号 0, the defaults used by btn初期化; with False it reads row 1, the working
    ''' settings that データ書込 maintains. Only the first matching row is used; if there is none,
    ''' dv.Item(0) throws and the Catch ends the program.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)

        Dim lng作図番号 As Long
        Dim ds As New DataSet()
        Dim da As New OleDb.OleDbDataAdapter()
        Dim dv As New DataView
        Dim drv As DataRowView

        mblnイベント停止 = True
        Try
            If bln初期化 Then
                lng作図番号 = 0
            Else
                lng作図番号 = 1
            End If
            ' 作図番号 is concatenated into the SQL as a Long, and only 0 or 1 ever reaches it.
            da = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ナット下ネジ WHERE 作図番号 = " & lng作図番号, Connection)
            Call da.Fill(ds, "TM_ナット下ネジ")

            dv.Table = ds.Tables("TM_ナット下ネジ")
            ' Column values come back as Object and are converted implicitly on assignment to
            ' Single, Boolean or an index; a value that cannot be converted raises an error, which
            ' ends the program through the Catch.
            drv = dv.Item(0)
            msngピッチ = drv("ピッチ")
            msng寸法開始縦余分 = drv("寸法開始縦余分")
            msng引出線縦余分 = drv("引出線縦余分")
            msng引出線横余分 = drv("引出線横余分")
            msngネジ長さ = drv("ネジ長さ")
            msngネジ底径 = drv("ネジ底径")
            msngキー深さ = drv("キー深さ")
            msngキー幅 = drv("キー幅")
            msngキー長さ = drv("キー長さ")
            msng延長長さ = drv("延長長さ")

            ' These SelectedIndex and Checked assignments raise change events, which
            ' 変更_SelectedIndexChanged ignores while mblnイベント停止 is True, so 基準サイズ変更 does not
            ' overwrite the stored sizes.
            cbo一括寸法.SelectedIndex = drv("一括寸法")
            ' A stored True selects rdo出力方向_1, which btn作図 maps to drawing direction −1.
            If drv("出力方向") = True Then
                rdo出力方向_1.Checked = True
            Else
                rdo出力方向_2.Checked = True
            End If
            cbo基準サイズ.SelectedIndex = drv("基準サイズ")
            txtピッチ.Text = msngピッチ.ToString("0.####")
            chk寸法使用.Checked = drv("寸法使用")
            txt寸法開始縦余分.Text = msng寸法開始縦余分.ToString("0.####")
            chk引出線使用.Checked = drv("引出線使用")
            txt引出線縦余分.Text = msng引出線縦余分.ToString("0.####")
            txt引出線横余分.Text = msng引出線横余分.ToString("0.####")
            txtネジ長さ.Text = msngネジ長さ.ToString("0.####")
            txtネジ底径.Text = msngネジ底径.ToString("0.####")
            chkワッシャ下キー使用.Checked = drv("ワッシャ下キー使用")
            txtキー深さ.Text = msngキー深さ.ToString("0.####")
            txtキー幅.Text = msngキー幅.ToString("0.####")
            txtキー長さ.Text = msngキー長さ.ToString("0.####")
            chkキー延長.Checked = drv("キー延長")
            txt延長長さ.Text = msng延長長さ.ToString("0.####")

            ' The names and 公差有り are fixed in code rather than stored. sng文字サイズ尺度 is not read from
            ' the table, and the leader structure takes only four of the style values.
            mstu寸法.str名称 = "ナット下ネジ寸法設定"
            mstu寸法.bln公差有り = False
            mstu寸法.sng文字サイズ = drv("寸法_文字サイズ")
            mstu寸法.sng文字オフセット = drv("寸法_文字オフセット")
            mstu寸法.byt矢印種類 = drv("寸法_矢印種類")
            mstu寸法.sng矢印サイズ = drv("寸法_矢印サイズ")
            mstu寸法.sng寸法線延長長さ = drv("寸法_寸法線延長長さ")
            mstu寸法.sng起点オフセット = drv("寸法_起点オフセット")
            mstu寸法.sng延長線長さ = drv("寸法_延長線長さ")
            mstu引出線.str名称 = "ナット下ネジ引出線設定"
            mstu引出線.bln公差有り = False
            mstu引出線.sng文字サイズ = drv("引出線_文字サイズ")
            mstu引出線.sng文字オフセット = drv("引出線_文字オフセット")
            mstu引出線.byt矢印種類 = drv("引出線_矢印種類")
            mstu引出線.sng矢印サイズ = drv("引出線_矢印サイズ")

            ' Repeats the first part of 基準サイズ変更 for the loaded index, so btn作図 has the diameter
            ' and per-side depth while the stored key sizes and pitch are kept.
            msng基準径 = msng基準径候補(cbo基準サイズ.SelectedIndex)
            Select Case cbo基準サイズ.SelectedIndex
                Case 0 To 4
                    msngネジ片径差 = 0.5
                Case 5 To 10
                    msngネジ片径差 = 0.8
                Case 11 To 30
                    msngネジ片径差 = 1
                Case Else
                    msngネジ片径差 = 1.5
            End Select
            ' Events resume only after every assignment above has succeeded.
            mblnイベント停止 = False

        Catch ex As System.Exception
            ' The exception text is shown, and End then terminates the whole application at once.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End

        End Try
    End Sub
    ''' <summary>
    ''' Copies the current fields and control states back into row 作図番号 1. Typed sizes come from the
    ''' msng fields, so a box whose text has not yet passed through テキスト更新 is saved with its earlier
    ''' value.
    ''' </summary>
    Private Sub データ書込()
        Dim da As New OleDb.OleDbDataAdapter()
        Dim ds As New DataSet()
        Dim dv As New DataView
        Dim drv As DataRowView
        ' Once attached to the adapter, the command builder derives the UPDATE statement from the
        ' SELECT; OleDbCommandBuilder needs a primary key or unique column in the selected table
        ' to do this.
        Dim cb As New OleDb.OleDbCommandBuilder()

        Try
            'データ取り出し
            da = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ナット下ネジ WHERE 作図番号 = 1;", Connection)
            Call da.Fill(ds, "TM_ナット下ネジ")

            dv.Table = ds.Tables("TM_ナット下ネジ")
            drv = dv.Item(0)

            drv("一括寸法") = cbo一括寸法.SelectedIndex
            drv("出力方向") = rdo出力方向_1.Checked

            drv("基準サイズ") = cbo基準サイズ.SelectedIndex
            drv("ピッチ") = msngピッチ
            drv("寸法使用") = chk寸法使用.Checked
            drv("寸法開始縦余分") = msng寸法開始縦余分
            drv("引出線使用") = chk引出線使用.Checked
            drv("引出線縦余分") = msng引出線縦余分
            drv("引出線横余分") = msng引出線横余分

            drv("ネジ長さ") = msngネジ長さ
            drv("ネジ底径") = msngネジ底径
            drv("ワッシャ下キー使用") = chkワッシャ下キー使用.Checked
            drv("キー深さ") = msngキー深さ
            drv("キー幅") = msngキー幅
            drv("キー長さ") = msngキー長さ
            drv("キー延長") = chkキー延長.Checked
            drv("延長長さ") = msng延長長さ

            drv("寸法_文字サイズ") = mstu寸法.sng文字サイズ
            drv("寸法_文字オフセット") = mstu寸法.sng文字オフセット
            drv("寸法_矢印種類") = mstu寸法.byt矢印種類
            drv("寸法_矢印サイズ") = mstu寸法.sng矢印サイズ
            drv("寸法_寸法線延長長さ") = mstu寸法.sng寸法線延長長さ
            drv("寸法_起点オフセット") = mstu寸法.sng起点オフセット
            drv("寸法_延長線長さ") = mstu寸法.sng延長線長さ

            drv("引出線_文字サイズ") = mstu引出線.sng文字サイズ
            drv("引出線_文字オフセット") = mstu引出線.sng文字オフセット
            drv("引出線_矢印種類") = mstu引出線.byt矢印種類
            drv("引出線_矢印サイズ") = mstu引出線.sng矢印サイズ

            'データベース更新
            cb.DataAdapter = da
            ' Update sends only rows whose state changed, which here is the single edited row.
            Call da.Update(ds, "TM_ナット下ネジ")
        Catch ex As System.Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub
    ''' <summary>
    ''' In a text box, the first Enter commits the value through テキスト更新 and selects the whole text;
    ''' Enter pressed while all the text is selected moves on through タブ管理. On other controls Enter
    ''' moves on at once. Handled keeps the Enter character from reaching the control.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles txt寸法開始縦余分.KeyPress, chk引出線使用.KeyPress, txt引出線縦余分.KeyPress, txt引出線横余分.KeyPress, _
                txtネジ長さ.KeyPress, txtネジ底径.KeyPress, chkワッシャ下キー使用.KeyPress, txtキー深さ.KeyPress, _
                txtキー幅.KeyPress, txtキー長さ.KeyPress, chkキー延長.KeyPress, txt延長長さ.KeyPress, rdo出力方向_1.KeyPress, rdo出力方向_2.KeyPress, _
                txtピッチ.KeyPress, cbo一括寸法.KeyPress, cbo基準サイズ.KeyPress, chk寸法使用.KeyPress

        Dim KeyChar As Short

        KeyChar = Asc(e.KeyChar)
        Select Case KeyChar
            Case System.Windows.Forms.Keys.Enter
                If TypeOf sender Is System.Windows.Forms.TextBox Then
                    'KeyPressイベントの発生源をTextBoxにキャスト 
                    Dim objTextBox As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
                    Call テキスト更新(sender)
                    ' After typing "25" the selection is empty, so the first Enter reformats the
                    ' value and selects "25"; the second Enter finds the selection length equal to
                    ' the text length and moves focus. An empty box has 0 = 0 and moves on at
                    ' once.
                    If objTextBox.SelectionLength <> Len(objTextBox.Text) Then
                        objTextBox.SelectionStart = 0
                        objTextBox.SelectionLength = Len(objTextBox.Text)
                    Else
                        Call タブ管理(sender)
                    End If
                Else
                    Call タブ管理(sender)
                End If
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Selects all the text when a box gets focus, so typing replaces the value.
    ''' </summary>
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txt寸法開始縦余分.Enter, txt引出線縦余分.Enter, txt引出線横余分.Enter, txtネジ長さ.Enter, txtネジ底径.Enter, txtキー深さ.Enter, _
                txtキー幅.Enter, txtキー長さ.Enter, txt延長長さ.Enter, txtピッチ.Enter
        Dim txt As TextBox

        'キャスト
        txt = CType(sender, TextBox)
        txt.SelectAll()
    End Sub
    ''' <summary>
    ''' Selects all the text on the first mouse press in a box. mstrTarget remembers that box, so
    ''' later presses in it place the caret as usual; テキスト_Leave clears it so that the next visit
    ''' selects all again.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles txt寸法開始縦余分.MouseDown, txt引出線縦余分.MouseDown, txt引出線横余分.MouseDown, txtネジ長さ.MouseDown, txtネジ底径.MouseDown, txtキー深さ.MouseDown, _
                txtキー幅.MouseDown, txtキー長さ.MouseDown, txt延長長さ.MouseDown, txtピッチ.MouseDown
        Dim txt As TextBox

        'キャスト
        txt = CType(sender, TextBox)
        If mstrTarget <> txt.Name Then
            mstrTarget = txt.Name
            txt.SelectAll()
        End If
    End Sub
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txt寸法開始縦余分.Leave, txt引出線縦余分.Leave, txt引出線横余分.Leave, txtネジ長さ.Leave, txtネジ底径.Leave, txtキー深さ.Leave, _
                txtキー幅.Leave, txtキー長さ.Leave, txt延長長さ.Leave, txtピッチ.Leave
        Dim txt As TextBox

        'キャスト
        txt = CType(sender, TextBox)
        If mstrTarget = txt.Name Then mstrTarget = ""
    End Sub
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt寸法開始縦余分.TextChanged, _
            txt引出線縦余分.TextChanged, txt引出線横余分.TextChanged, txtネジ長さ.TextChanged, _
            txtネジ底径.TextChanged, _
            txtキー深さ.TextChanged, txtキー幅.TextChanged, txtキー長さ.TextChanged, _
            txt延長長さ.TextChanged, txtピッチ.TextChanged
        mbln編集中 = True
    End Sub
    ''' <summary>
    ''' Runs when focus leaves a box, so leaving by Tab or by mouse also commits the text into its
    ''' field.
    ''' </summary>
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt寸法開始縦余分.Validating, txt引出線縦余分.Validating, txt引出線横余分.Validating, txtネジ長さ.Validating, _
            txtネジ底径.Validating, txtキー深さ.Validating, txtキー幅.Validating, txtキー長さ.Validating, _
            txt延長長さ.Validating, txtピッチ.Validating
        Call テキスト更新(sender)
    End Sub
    ''' <summary>
    ''' Parses the box passed as sender into its matching field, clamps the value, and writes the
    ''' formatted result back. The three margin boxes accept 0 to 9999.999; the size and pitch boxes
    ''' accept 0.001 to 9999.999. Non-numeric text leaves the field unchanged, and the box shows the
    ''' old value again. mbln編集中 is cleared only in frmLoad, so once any box has changed, every
    ''' later call re-parses.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        Dim txt As TextBox
        Dim sng As Single

        txt = CType(sender, TextBox)
        If mbln編集中 Then
            'テキスト編集後のフォーカス時の処理
            Select Case txt.Name
                Case "txt寸法開始縦余分", "txt引出線縦余分", "txt引出線横余分"
                    Select Case txt.Name
                        Case "txt寸法開始縦余分"
                            sng = msng寸法開始縦余分
                        Case "txt引出線縦余分"
                            sng = msng引出線縦余分
                        Case Else
                            sng = msng引出線横余分
                    End Select
                    If IsNumeric(txt.Text) Then
                        ' The text is compared with a Single through implicit conversion;
                        ' IsNumeric above ensures the conversion succeeds. For example, "-3"
                        ' becomes 0 and "12345" becomes 9999.999.
                        If txt.Text > 9999.999F Then
                            sng = 9999.999
                        ElseIf txt.Text < 0 Then
                            sng = 0
                        Else
                            sng = CSng(txt.Text)
                        End If
                    End If
                    ' Writing the text back raises TextChanged again, which keeps mbln編集中 True.
                    txt.Text = sng.ToString("0.####")
                    Select Case txt.Name
                        Case "txt寸法開始縦余分"
                            msng寸法開始縦余分 = sng
                        Case "txt引出線縦余分"
                            msng引出線縦余分 = sng
                        Case Else
                            msng引出線横余分 = sng
                    End Select
                ' Every other box, including txtピッチ through Case Else, uses the positive range, so
                ' a size or pitch never becomes 0; "0" becomes 0.001.
                Case Else
                    Select Case txt.Name
                        Case "txtネジ長さ"
                            sng = msngネジ長さ
                        Case "txtネジ底径"
                            sng = msngネジ底径
                        Case "txtキー深さ"
                            sng = msngキー深さ
                        Case "txtキー幅"
                            sng = msngキー幅
                        Case "txtキー長さ"
                            sng = msngキー長さ
                        Case "txt延長長さ"
                            sng = msng延長長さ
                        Case Else
                            sng = msngピッチ
                    End Select
                    If IsNumeric(txt.Text) Then
                        If txt.Text > 9999.999F Then
                            sng = 9999.999
                        ElseIf txt.Text < 0.001F Then
                            sng = 0.001
                        Else
                            sng = CSng(txt.Text)
                        End If
                    End If
                    txt.Text = sng.ToString("0.####")
                    Select Case txt.Name
                        Case "txtネジ長さ"
                            msngネジ長さ = sng
                        Case "txtネジ底径"
                            msngネジ底径 = sng
                        Case "txtキー深さ"
                            msngキー深さ = sng
                        Case "txtキー幅"
                            msngキー幅 = sng
                        Case "txtキー長さ"
                            msngキー長さ = sng
                        Case "txt延長長さ"
                            msng延長長さ = sng
                        Case Else
                            msngピッチ = sng
                    End Select
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Fixed Enter order: cbo一括寸法, the checked direction button, cbo基準サイズ, txtピッチ, the dimension
    ''' controls, the leader controls, the thread boxes and the key controls, then back to cbo一括寸法.
    ''' A text box disabled by 状態変更 reports CanFocus False, so focus jumps to the next group.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)
        ' Focus goes to whichever direction button is currently checked.
        If sender Is cbo一括寸法 Then
            If rdo出力方向_1.Checked Then
                rdo出力方向_1.Focus()
            Else
                rdo出力方向_2.Focus()
            End If
        ElseIf sender Is rdo出力方向_1 Or sender Is rdo出力方向_2 Then
            cbo基準サイズ.Focus()
        ElseIf sender Is cbo基準サイズ Then
            txtピッチ.Focus()
        ElseIf sender Is txtピッチ Then
            chk寸法使用.Focus()
        ElseIf sender Is chk寸法使用 Then
            If txt寸法開始縦余分.CanFocus Then
                txt寸法開始縦余分.Focus()
            Else
                chk引出線使用.Focus()
            End If
        ElseIf sender Is txt寸法開始縦余分 Then
            chk引出線使用.Focus()
        ElseIf sender Is chk引出線使用 Then
            If txt引出線縦余分.CanFocus Then
                txt引出線縦余分.Focus()
            Else
                txtネジ長さ.Focus()
            End If
        ElseIf sender Is txt引出線縦余分 Then
            txt引出線横余分.Focus()
        ElseIf sender Is txt引出線横余分 Then
            txtネジ長さ.Focus()

        ElseIf sender Is txtネジ長さ Then
            txtネジ底径.Focus()
        ElseIf sender Is txtネジ底径 Then
            chkワッシャ下キー使用.Focus()
        ElseIf sender Is chkワッシャ下キー使用 Then
            If txtキー深さ.CanFocus Then
                txtキー深さ.Focus()
            Else
                cbo一括寸法.Focus()
            End If
        ElseIf sender Is txtキー深さ Then
            txtキー幅.Focus()
        ElseIf sender Is txtキー幅 Then
            txtキー長さ.Focus()
        ElseIf sender Is txtキー長さ Then
            chkキー延長.Focus()
        ElseIf sender Is chkキー延長 Then
            If txt延長長さ.CanFocus Then
                txt延長長さ.Focus()
            Else
                cbo一括寸法.Focus()
            End If
        ElseIf sender Is txt延長長さ Then
            cbo一括寸法.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Ignored while mblnイベント停止 is True, that is, during データ読込. The two key check boxes repaint the
    ''' preview; the check boxes and cbo一括寸法 refresh the enabled states; a new size recomputes the
    ''' derived values through 基準サイズ変更.
    ''' </summary>
    Private Sub 変更_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles chk引出線使用.CheckedChanged, cbo基準サイズ.SelectedIndexChanged, chkワッシャ下キー使用.CheckedChanged, chkキー延長.CheckedChanged, cbo一括寸法.SelectedIndexChanged, chk寸法使用.CheckedChanged
        If mblnイベント停止 = False Then
            If sender Is chkワッシャ下キー使用 Or sender Is chkキー延長 Then Me.Invalidate()
            If sender Is cbo一括寸法 Or sender Is chk寸法使用 Or sender Is chk引出線使用 Or sender Is chkワッシャ下キー使用 Or sender Is chkキー延長 Then
                Call 状態変更()
            End If

            If sender Is cbo基準サイズ Then
                Call 基準サイズ変更()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws a fixed-size schematic in form pixels that does not depend on the entered sizes; only
    ''' the two key check boxes change it, turning the groove or its extension gray when the option
    ''' is off.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        'アプリケーションが描いたグラフィックスの描画先とするGraphicsオブジェクト
        Dim g As Graphics = Me.CreateGraphics()
        Dim pRed As Pen
        Dim p As Pen = New Pen(Color.Black, 1)
        pRed = New Pen(Color.Red, 1)

        ' The outer diameter spans y 218 to 298, so the centre line lies at (218+298)/2 = 258; the
        ' root lines are 8 px inside at 226 and 290, and the groove runs 243 to 273, 15 px either
        ' side of 258.
        Dim y外径上 As Single = 218
        Dim y外径下 As Single = 298
        Dim x端面 As Single = 205
        Dim x右端 As Single = 285
        Dim y底径上 As Single = 226
        Dim y底径下 As Single = 290
        Dim xネジ端 As Single = 250
        Dim x面取端 As Single = xネジ端 + 8
        Dim y溝上 As Single = 243
        Dim y溝下 As Single = 273
        Dim x溝端 As Single = xネジ端 + 7
        Dim x延長端 As Single = x端面 - 7
        Dim x延長円弧 As Single = x延長端 - 15
        Dim x溝円弧 As Single = x溝端 - 15
        Dim x溝先端 As Single = x溝端 + 15
        Dim x中心線左 As Single = x延長円弧 - 7
        Dim yネジ長寸法 As Single = y外径上 - 28
        Dim yネジ長補助上 As Single = yネジ長寸法 - 7
        Dim yネジ長補助下 As Single = y外径上 - 7
        Dim x溝幅寸法 As Single = x右端 + 78
        Dim x溝幅補助右 As Single = x溝幅寸法 + 7
        Dim x底径寸法 As Single = 131
        Dim x底径補助左 As Single = x底径寸法 - 7
        Dim x底径補助右 As Single = 198
        Dim y溝長寸法 As Single = y外径下 + 55
        Dim y溝長補助上 As Single = y外径下 + 7
        Dim y溝長補助下 As Single = y溝長寸法 + 7
        Dim x延長寸法 As Single = x端面 - 152
        Dim y溝補助上 As Single = y溝下 + 7
        ' These leader lines start from the positions of lblキー深さ, chkキー延長 and btn基準点1, so moving
        ' those controls in the designer moves the lines.
        Dim x深さ引出 As Single = lblキー深さ.Left
        Dim y深さ引出 As Single = lblキー深さ.Top + lblキー深さ.Height
        Dim x深さ先 As Single = x溝端 + 7
        Dim y深さ先 As Single = y溝上 - 7
        Dim x延長引出 As Single = chkキー延長.Left + 55
        Dim y延長引出 As Single = chkキー延長.Top
        Dim x基準点引出 As Single = btn基準点1.Left + btn基準点1.Width
        Dim y基準点引出 As Single = btn基準点1.Top + btn基準点1.Height
        Dim x基準点先 As Single = 200
        Dim y基準点先 As Single = 253

        pRed.DashPattern = New Single() {10, 4}

        '外径
        If chkワッシャ下キー使用.Checked And chkキー延長.Checked Then
            ' With the extension on, the end face is broken where the groove passes through it.
            g.DrawLine(p, x端面, y外径上, x端面, y溝上)
            g.DrawLine(p, x端面, y外径下, x端面, y溝下)
        Else
            g.DrawLine(p, x端面, y外径上, x端面, y外径下)
        End If
        g.DrawLine(p, x端面, y外径上, x右端, y外径上)
        g.DrawLine(p, x端面, y外径下, x右端, y外径下)

        'ネジ部
        If chkワッシャ下キー使用.Checked Then
            g.DrawLine(p, xネジ端, y底径上, xネジ端, y溝上)
            g.DrawLine(p, xネジ端, y底径下, xネジ端, y溝下)
        Else
            g.DrawLine(p, xネジ端, y底径上, xネジ端, y底径下)
        End If
        g.DrawLine(p, x端面, y底径上, xネジ端, y底径上)
        g.DrawLine(p, x端面, y底径下, xネジ端, y底径下)
        g.DrawLine(p, xネジ端, y底径上, x面取端, y外径上)
        g.DrawLine(p, xネジ端, y底径下, x面取端, y外径下)

        'ネジ長さ
        g.DrawLine(p, x端面, yネジ長寸法, xネジ端, yネジ長寸法)
        g.DrawLine(p, x端面, yネジ長補助上, x端面, yネジ長補助下)
        g.DrawLine(p, xネジ端, yネジ長補助上, xネジ端, yネジ長補助下)

        '基準点
        g.DrawLine(p, x基準点引出, y基準点引出, x基準点先, y基準点先)

        'ネジ底径
        g.DrawLine(p, x底径寸法, y底径上, x底径寸法, y底径下)
        g.DrawLine(p, x底径補助左, y底径上, x底径補助右, y底径上)
        g.DrawLine(p, x底径補助左, y底径下, x底径補助右, y底径下)

        ' The groove and its dimension lines are drawn black only when the key is on, gray
        ' otherwise.
        If chkワッシャ下キー使用.Checked Then
            p.Color = Color.Black
        Else
            p.Color = Color.Gray
        End If

        '溝
        g.DrawLine(p, x端面, y溝上, x溝端, y溝上)
        g.DrawLine(p, x端面, y溝下, x溝端, y溝下)
        ' The bounding box starts at x 242 and is 30 wide and high, the same as the groove height;
        ' sweeping 180° from −90° draws the right half, the rounded groove end centred at x 257.
        g.DrawArc(p, x溝円弧, y溝上, 30, 30, -90, 180)

        '溝幅
        g.DrawLine(p, x溝幅寸法, y溝上, x溝幅寸法, y溝下)
        g.DrawLine(p, x溝先端, y溝上, x溝幅補助右, y溝上)
        g.DrawLine(p, x溝先端, y溝下, x溝幅補助右, y溝下)

        '溝深さ
        g.DrawLine(p, x深さ引出, y深さ引出, x深さ先, y深さ先)

        '溝長さ
        g.DrawLine(p, x端面, y溝長寸法, x溝先端, y溝長寸法)
        g.DrawLine(p, x端面, y溝長補助上, x端面, y溝長補助下)
        g.DrawLine(p, x溝先端, y溝補助上, x溝先端, y溝長補助下)

        If chkワッシャ下キー使用.Checked And chkキー延長.Checked Then
            p.Color = Color.Black
        Else
            p.Color = Color.Gray
        End If

        '溝延長
        g.DrawLine(p, x端面, y溝上, x延長端, y溝上)
        g.DrawLine(p, x端面, y溝下, x延長端, y溝下)
        ' A half-circle of the same size, sweeping from 90°, gives the left half centred at x 198,
        ' closing the extended groove beyond the end face.
        g.DrawArc(p, x延長円弧, y溝上, 30, 30, 90, 180)

        g.DrawLine(p, x延長寸法, y溝長寸法, x端面, y溝長寸法)
        g.DrawLine(p, x延長円弧, y溝補助上, x延長円弧, y溝長補助下)

        g.DrawLine(p, x延長引出, y延長引出, x延長円弧, y溝下)

        '中心線
        g.DrawLine(pRed, x中心線左, 258, x右端, 258)

        ' The pens and the Graphics obtained from CreateGraphics are released at the end of every
        ' paint.
        p.Dispose()
        pRed.Dispose()
        g.Dispose()
    End Sub

    ''' <summary>
    ''' After confirmation, reloads the defaults from row 作図番号 0; row 1 is not written until データ書込
    ''' runs from 戻る or 作図.
    ''' </summary>
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "初期化") Then
            Exit Sub
        End If
        Call データ読込(True)
        Call 状態変更()
        Me.Invalidate()
    End Sub

    Private Sub btn基準点_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn基準点1.Click
        ' The form stays disabled while 基準点指定 runs, so its controls cannot be used during that
        ' call.
        Me.Enabled = False
        Call 基準点指定(Me, 1)
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' The dialog exchanges data through the global gstu寸法: it is filled before ShowDialog and read
    ''' back after the modal dialog closes. btn引出線_Click uses the same global, so each copy-back
    ''' must stay right after its own dialog.
    ''' </summary>
    Private Sub btn寸法_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn寸法.Click
        Dim frm As frm寸法設定

        gstu寸法 = mstu寸法
        frm = New frm寸法設定
        frm.ShowDialog()
        frm.Dispose()
        mstu寸法 = gstu寸法
    End Sub

    Private Sub btn引出線_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn引出線.Click
        Dim frm As frm引出線設定

        gstu寸法 = mstu引出線
        frm = New frm引出線設定
        frm.ShowDialog()
        frm.Dispose()
        mstu引出線 = gstu寸法
    End Sub

    ''' <summary>
    ''' Runs in this order: save settings and reference point, apply a preset if one is chosen,
    ''' validate, compute coordinates, check layers, get the command target, then send the shapes,
    ''' the horizontal dimension and the leaders. Any failed check, or any helper returning False,
    ''' exits; commands already sent stay in the drawing.
    ''' </summary>
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click
        Dim ret As Boolean
        Dim strCmd As String
        Dim intDir As Integer
        Dim lngCAD As Long
        Dim stu寸法 As 寸法
        Dim stu引出線 As 寸法
        Dim sngCX As Single
        Dim sngR1 As Single
        Dim sngRe As Single
        Dim sngE1 As Single
        Dim sngM1 As Single
        Dim sngM11 As Single
        Dim sngM12 As Single
        Dim sngN1 As Single
        Dim sngCY As Single
        Dim sngCY2 As Single

        Dim str_ As String
        Dim sngPW As Single
        Dim sngTW As Single

        Dim frmダミー画面 As frmダミー

        'データ確定
        Call データ書込()
        ' Saving happens before validation, so rejected values are still stored.
        Call 基準点書込()

        '寸法設定適用
        stu寸法 = mstu寸法
        stu引出線 = mstu引出線
        ' Index k > 0 copies preset k − 1 over the local copies only; mstu寸法 and mstu引出線 keep the
        ' individual settings for later runs.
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

        'パラメータチェック
        If msngネジ底径 >= msng基準径 Then
            Result = MsgBox("ネジ底径を直径より小さくしてください", MsgBoxStyle.Information, "ナット下ネジ")
            Exit Sub
        End If

        If chkワッシャ下キー使用.Checked Then
            If msngキー幅 >= msngネジ底径 Then
                Result = MsgBox("溝幅をネジ底径より小さくして下さい", MsgBoxStyle.Information, "ナット下ネジ")
                Exit Sub
            ElseIf msngキー長さ - msngキー幅 * 0.5 < msngネジ長さ Then
                Result = MsgBox("溝長さを円弧部を含めてネジ長さ以上にしてください", MsgBoxStyle.Information, "ナット下ネジ")
                Exit Sub
            ElseIf msngキー深さ >= msng基準径 Then
                Result = MsgBox("溝深さを直径より小さくして下さい", MsgBoxStyle.Information, "ナット下ネジ")
                Exit Sub
            End If
            If chkキー延長.Checked Then
                If msng延長長さ < msngキー幅 * 0.5 Then
                    Result = MsgBox("延長長さを溝幅の半分以上にしてください", MsgBoxStyle.Information, "ナット下ネジ")
                    Exit Sub
                End If
            End If
        End If

        '出力方向
        If rdo出力方向_2.Checked Then
            ' rdo出力方向_2 draws toward +X from reference point 1, and rdo出力方向_1 draws toward −X.
            intDir = 1
        Else
            intDir = -1
        End If

        'パラメータ
        sngR1 = msng基準径 * 0.5
        ' Example with reference point (0,0), direction +1, M30, root 28.4, ネジ長さ 20, キー幅 5.5, キー長さ
        ' 23.75 and 延長長さ 3.75: R1 = 15, Re = 14.2, E1 = 2.75, M1 = 20, M11 = 20.8, M12 = −1, N1 =
        ' 21, CX = 10.
        sngRe = msngネジ底径 * 0.5
        sngE1 = msngキー幅 * 0.5

        sngM1 = gsng基準点1X + intDir * msngネジ長さ
        ' M11 adds the per-side depth along X, so the chamfer from root to outer diameter runs
        ' equally across and up, 0.8 each way in the example.
        sngM11 = gsng基準点1X + intDir * (msngネジ長さ + msngネジ片径差)
        If chkキー延長.Checked Then
            ' M12 is where the straight groove starts: the end face without the extension, or 延長長さ
            ' − E1 past it on the opposite side, so the far point of the extension arc lies 延長長さ
            ' from the face.
            sngM12 = gsng基準点1X - intDir * (msng延長長さ - sngE1)
        Else
            sngM12 = gsng基準点1X
        End If
        ' N1 ends the straight groove; its cap arc reaches N1 + E1, which is キー長さ from the face.
        sngN1 = gsng基準点1X + intDir * (msngキー長さ - sngE1)

        sngCX = gsng基準点1X + intDir * (msngネジ長さ * 0.5)

        ' The leader elbows sit 引出線縦余分 above and below the outer diameter: 15 + margin and −15 −
        ' margin in the example.
        sngCY = gsng基準点1Y + msng基準径 * 0.5 + msng引出線縦余分
        sngCY2 = gsng基準点1Y - msng基準径 * 0.5 - msng引出線縦余分

        'LINE
        If gstuオプション.blnレイヤーチェック Then
            ret = レイヤーチェック(True, False, False, False, True)
            If ret = False Then Exit Sub
        End If

        ' A returned 0 means there is no command target, and nothing is sent.
        lngCAD = 命令準備()
        If lngCAD = 0 Then Exit Sub

        If gstuオプション.bln図形線レイヤー使用 Then
            strCmd = "-LAYER" & vbCr & "S" & vbCr _
                    & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
            Call MSG送信(lngCAD, strCmd)
            strCmd = "CELTSCALE" & vbCr _
                    & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
            Call MSG送信(lngCAD, strCmd)
        End If

        ' Each _LINE string gives two "x,y" points, followed by an extra Enter that ends the
        ' command; coordinates use the same "0.####" format.
        strCmd = "_LINE" & vbCr _
                & gsng基準点1X.ToString("0.####") & "," _
                & (gsng基準点1Y + sngRe).ToString("0.####") & vbCr _
                & sngM1.ToString("0.####") & "," _
                & (gsng基準点1Y + sngRe).ToString("0.####") & vbCr & vbCr
        Call MSG送信(lngCAD, strCmd)
        strCmd = "_LINE" & vbCr _
                & gsng基準点1X.ToString("0.####") & "," _
                & (gsng基準点1Y - sngRe).ToString("0.####") & vbCr _
                & sngM1.ToString("0.####") & "," _
                & (gsng基準点1Y - sngRe).ToString("0.####") & vbCr & vbCr
        Call MSG送信(lngCAD, strCmd)

        ' The chamfer lines run from the root end (M1, ±Re) out to (M11, ±R1).
        strCmd = "_LINE" & vbCr _
                & sngM1.ToString("0.####") & "," _
                & (gsng基準点1Y + sngRe).ToString("0.####") & vbCr _
                & sngM11.ToString("0.####") & "," _
                & (gsng基準点1Y + sngR1).ToString("0.####") & vbCr & vbCr
        Call MSG送信(lngCAD, strCmd)
        strCmd = "_LINE" & vbCr _
                & sngM1.ToString("0.####") & "," _
                & (gsng基準点1Y - sngRe).ToString("0.####") & vbCr _
                & sngM11.ToString("0.####") & "," _
                & (gsng基準点1Y - sngR1).ToString("0.####") & vbCr & vbCr
        Call MSG送信(lngCAD, strCmd)

        ' With the key, the vertical end of the thread at M1 is drawn only from the root to the
        ' groove edge, leaving the groove gap open.
        If Me.chkワッシャ下キー使用.Checked Then
            strCmd = "_LINE" & vbCr _
                    & sngM1.ToString("0.####") & "," _
                    & (gsng基準点1Y + sngRe).ToString("0.####") & vbCr _
                    & sngM1.ToString("0.####") & "," _
                    & (gsng基準点1Y + sngE1).ToString("0.####") & vbCr & vbCr
            Call MSG送信(lngCAD, strCmd)
            strCmd = "_LINE" & vbCr _
                    & sngM1.ToString("0.####") & "," _
                    & (gsng基準点1Y - sngRe).ToString("0.####") & vbCr _
                    & sngM1.ToString("0.####") & "," _
                    & (gsng基準点1Y - sngE1).ToString("0.####") & vbCr & vbCr
            Call MSG送信(lngCAD, strCmd)

            strCmd = "_LINE" & vbCr _
                    & sngM12.ToString("0.####") & "," _
                    & (gsng基準点1Y + sngE1).ToString("0.####") & vbCr _
                    & sngN1.ToString("0.####") & "," _
                    & (gsng基準点1Y + sngE1).ToString("0.####") & vbCr & vbCr
            Call MSG送信(lngCAD, strCmd)
            strCmd = "_LINE" & vbCr _
                    & sngM12.ToString("0.####") & "," _
                    & (gsng基準点1Y - sngE1).ToString("0.####") & vbCr _
                    & sngN1.ToString("0.####") & "," _
                    & (gsng基準点1Y - sngE1).ToString("0.####") & vbCr & vbCr
            Call MSG送信(lngCAD, strCmd)

            ' A three-point arc is given as start point, a point on the curve at N1 ± E1 on the
            ' axis, and end point; the middle point lies on the drawing-direction side, so the cap
            ' bulges away from the thread.
            If rdo出力方向_2.Checked Then
                strCmd = "_ARC" & vbCr _
                        & sngN1.ToString("0.####") & "," _
                        & (gsng基準点1Y - sngE1).ToString("0.####") & vbCr _
                        & (sngN1 + sngE1).ToString("0.####") & "," _
                        & gsng基準点1Y.ToString("0.####") & vbCr _
                        & sngN1.ToString("0.####") & "," _
                        & (gsng基準点1Y + sngE1).ToString("0.####") & vbCr
                Call MSG送信(lngCAD, strCmd)

            Else
                strCmd = "_ARC" & vbCr _
                        & sngN1.ToString("0.####") & "," _
                        & (gsng基準点1Y + sngE1).ToString("0.####") & vbCr _
                        & (sngN1 - sngE1).ToString("0.####") & "," _
                        & gsng基準点1Y.ToString("0.####") & vbCr _
                        & sngN1.ToString("0.####") & "," _
                        & (gsng基準点1Y - sngE1).ToString("0.####") & vbCr
                Call MSG送信(lngCAD, strCmd)
            End If

            ' The extension cap bulges the opposite way, at M12 on the far side of the end face.
            If chkキー延長.Checked Then
                If rdo出力方向_2.Checked Then
                    strCmd = "_ARC" & vbCr _
                            & sngM12.ToString("0.####") & "," _
                            & (gsng基準点1Y + sngE1).ToString("0.####") & vbCr _
                            & (sngM12 - sngE1).ToString("0.####") & "," _
                            & gsng基準点1Y.ToString("0.####") & vbCr _
                            & sngM12.ToString("0.####") & "," _
                            & (gsng基準点1Y - sngE1).ToString("0.####") & vbCr
                    Call MSG送信(lngCAD, strCmd)
                Else
                    strCmd = "_ARC" & vbCr _
                            & sngM12.ToString("0.####") & "," _
                            & (gsng基準点1Y - sngE1).ToString("0.####") & vbCr _
                            & (sngM12 + sngE1).ToString("0.####") & "," _
                            & gsng基準点1Y.ToString("0.####") & vbCr _
                            & sngM12.ToString("0.####") & "," _
                            & (gsng基準点1Y + sngE1).ToString("0.####") & vbCr
                    Call MSG送信(lngCAD, strCmd)
                End If
            End If

        Else
            ' Without the key, a single vertical line at M1 closes the thread end from +Re to −Re.
            strCmd = "_LINE" & vbCr _
                    & sngM1.ToString("0.####") & "," _
                    & (gsng基準点1Y + sngRe).ToString("0.####") & vbCr _
                    & sngM1.ToString("0.####") & "," _
                    & (gsng基準点1Y - sngRe).ToString("0.####") & vbCr & vbCr
            Call MSG送信(lngCAD, strCmd)
        End If

        '''寸法
        '寸法設定
        If chk寸法使用.Checked Then
            If gstuオプション.bln寸法線レイヤー使用 Then
                strCmd = "-LAYER" & vbCr & "S" & vbCr _
                        & gstuオプション.str寸法線レイヤー名 & vbCr & vbCr
                Call MSG送信(lngCAD, strCmd)
                strCmd = "CELTSCALE" & vbCr _
                        & gstuオプション.sng寸法線線種尺度.ToString("0.####") & vbCr
                Call MSG送信(lngCAD, strCmd)
            End If
            ' This flag is cleared only in this branch; the leader branch calls 文字スタイル設定 without
            ' clearing it.
            gstu現在スタイルデータ.bln出力済み = False
            ret = 文字スタイル設定(lngCAD, gconスタイル_寸法)
            If ret = False Then Exit Sub
            ret = 設定出力_寸法サブ(lngCAD)
            If ret = False Then Exit Sub
            ret = 設定出力_寸法(lngCAD, stu寸法, 設定出力寸法_寸法)
            If ret = False Then Exit Sub

            '寸法
            strCmd = "_DIMPOST" & vbCr & "<>" & vbCr
            Call MSG送信(lngCAD, strCmd)

            '軸径
            strCmd = "_DIMLINEAR" & vbCr _
                    & gsng基準点1X.ToString("0.####") & "," _
                    & (gsng基準点1Y + sngR1).ToString("0.####") & vbCr _
                    & sngM1.ToString("0.####") & "," _
                    & (gsng基準点1Y + sngRe).ToString("0.####") & vbCr _
                    & "H" & vbCr _
                    & sngM1.ToString("0.####") & "," _
                    & (gsng基準点1Y + sngR1 + msng寸法開始縦余分).ToString("0.####") & vbCr
            ' A horizontal linear dimension from (X, Y+R1) to (M1, Y+Re) measures only the X
            ' distance, which is the thread length (20 in the example); it is placed 寸法開始縦余分 above
            ' the outer diameter.
            Call MSG送信(lngCAD, strCmd)
            ' Returns to the figure layer and line-type scale after dimensioning, as the leader
            ' branch below also does.
            If gstuオプション.bln図形線レイヤー使用 Then
                strCmd = "-LAYER" & vbCr _
                        & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
                Call MSG送信(lngCAD, strCmd)
                strCmd = "CELTSCALE" & vbCr _
                        & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
                Call MSG送信(lngCAD, strCmd)
            End If
        End If

        '引出線
        If chk引出線使用.Checked Then
            If gstuオプション.bln寸法線レイヤー使用 Then
                strCmd = "-LAYER" & vbCr & "S" & vbCr _
                        & gstuオプション.str寸法線レイヤー名 & vbCr & vbCr
                Call MSG送信(lngCAD, strCmd)
                strCmd = "CELTSCALE" & vbCr _
                        & gstuオプション.sng寸法線線種尺度.ToString("0.####") & vbCr
                Call MSG送信(lngCAD, strCmd)
            End If
            ret = 文字スタイル設定(lngCAD, gconスタイル_引出線)
            If ret = False Then Exit Sub
            ret = 設定出力_寸法(lngCAD, stu引出線, 設定出力寸法_引出線)
            If ret = False Then Exit Sub

            If chkワッシャ下キー使用.Checked Then
                frmダミー画面 = New frmダミー()
                frmダミー画面.Show()
                ' Pads the groove text with spaces until its width reaches the width of 菊座溝,
                ' measuring each step with the same number of underscores. Nothing is padded when
                ' the size text is already wider. The last pad becomes \~, the MTEXT non-breaking
                ' space, so the padding is kept. frmダミー画面 stays open only while the widths are
                ' measured.
                sngTW = 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ, msngキー幅 & "×" & msngキー深さ)
                sngPW = 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ, "菊座溝")
                str_ = ""
                If sngPW > sngTW Then
                    Dim i As String = "0"
                    Dim txt As String = ""
                    ' i holds the measured width of the underscore probe and is converted with
                    ' CDbl on each test; starting at "0", the first test compares the two text
                    ' widths alone.
                    Do While sngTW + CDbl(i) < sngPW
                        txt = str_ + "_"
                        str_ = str_ + " "
                        i = 文字幅計算(gconスタイル_引出線, stu引出線.sng文字サイズ, txt)
                    Loop
                    str_ = str_.Substring(0, str_.Length - 1) + "\~"
                End If
                frmダミー画面.Close()

                ' The groove leader starts on the lower groove edge at mid thread length (CX,
                ' Y−E1) and ends at (CX ± 引出線横余分, CY2) below the part.
                strCmd = "_LEADER" & vbCr _
                        & sngCX.ToString("0.####") & "," _
                        & (gsng基準点1Y - sngE1).ToString("0.####") & vbCr _
                        & (sngCX + intDir * msng引出線横余分).ToString("0.####") & "," _
                        & sngCY2.ToString("0.####") & vbCr & vbCr
                Call MSG送信(lngCAD, strCmd)
                ' The leader text is the groove size, for example "5.5×3", followed by the
                ' padding; str_ is empty when no padding was needed.
                strCmd = msngキー幅.ToString("0.####") & "×" & msngキー深さ.ToString("0.####") & str_ & vbCr & vbCr
                Call MSG送信(lngCAD, strCmd)

                ' 菊座溝 is placed as a separate text one 文字オフセット below the leader end. It is
                ' justified top-left when the leader goes right and top-right when it goes left,
                ' and is shifted sideways away from the leader; sngPW is reused here as that X
                ' position.
                sngCY2 = sngCY2 - stu引出線.sng文字オフセット
                If rdo出力方向_2.Checked Then
                    strCmd = "TL"
                    sngPW = sngCX + intDir * msng引出線横余分 + stu引出線.sng文字オフセット
                Else
                    strCmd = "TR"
                    sngPW = sngCX + intDir * msng引出線横余分 - stu引出線.sng文字オフセット
                End If

                ' The -MTEXT command text gives the first corner, J with the justification, H with
                ' the height, the opposite corner at the same point, and then the text.
                strCmd = "-MTEXT" & vbCr & sngPW.ToString("0.####") & "," & sngCY2.ToString("0.####") & vbCr _
                        & "J" & vbCr & strCmd & vbCr _
                        & "H" & vbCr & stu引出線.sng文字サイズ.ToString("0.####") & vbCr _
                        & sngPW.ToString("0.####") & "," & sngCY2.ToString("0.####") & vbCr _
                        & "菊座溝" & vbCr & vbCr
                Call MSG送信(lngCAD, strCmd)
            End If

            ' The thread leader runs from the outer diameter at mid thread length up to CY and
            ' carries text such as "M30×P1.5".
            strCmd = "_LEADER" & vbCr _
                    & sngCX.ToString("0.####") & "," _
                    & (gsng基準点1Y + sngR1).ToString("0.####") & vbCr _
                    & (sngCX + intDir * msng引出線横余分).ToString("0.####") & "," _
                    & sngCY.ToString("0.####") & vbCr & vbCr _
                    & "M" & msng基準径.ToString("0.####") & "×P" & msngピッチ.ToString("0.####") & vbCr & vbCr
            Call MSG送信(lngCAD, strCmd)

            If gstuオプション.bln図形線レイヤー使用 Then
                strCmd = "-LAYER" & vbCr _
                        & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
                Call MSG送信(lngCAD, strCmd)
                strCmd = "CELTSCALE" & vbCr _
                        & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
                Call MSG送信(lngCAD, strCmd)
            End If
        End If

        '終了
    End Sub
End Class

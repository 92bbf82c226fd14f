' Edits and draws one 面取り寸法 annotation: the form loads one row of TM_面取り寸法 into its controls,
' keeps the numeric entries clamped and mirrored in private Single fields, and writes that row
' back before leaving or drawing. Changes to the preset, point-count, auto-distance and direction
' controls pass through 変更 to 状態変更, which enables dependent controls and, for one point with auto
' distance, calls 距離測定 to derive the offsets from the text width. btn作図 resolves the end point,
' text angle and text position, then sends a leader command string and a text command string
' through MSG送信. The Paint handler draws a fixed preview sketch.
Option Explicit On

Public Class frm面取り寸法

    ''' <summary>
    ''' These four values equal the indexes of the items that the Load handler adds to cbo寸法方向, in
    ''' the same order.
    ''' </summary>
    Private Const mcon寸法方向_右上 As Byte = 0
    Private Const mcon寸法方向_左上 As Byte = 1
    Private Const mcon寸法方向_左下 As Byte = 2
    Private Const mcon寸法方向_右下 As Byte = 3

    ''' <summary>
    ''' Its connection string is set in the Load handler before the first データ読込, so neither adapter
    ''' method may run earlier.
    ''' </summary>
    Private Connection As New OleDb.OleDbConnection
    ''' <summary>
    ''' Starts True so that SelectedIndexChanged and CheckedChanged events raised while the form
    ''' loads are ignored by 変更; データ読込 clears it only after every control has been filled without an
    ''' exception.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True

    ''' <summary>
    ''' Set by any TextChanged and cleared at the end of テキスト更新; one flag is shared by all six text
    ''' boxes.
    ''' </summary>
    Private mbln編集中 As Boolean = False                               '状態 [編集中] / [編集中で無い]
    ''' <summary>
    ''' Holds the Name of the text box whose text was selected by a mouse click, or "" after that
    ''' box loses focus.
    ''' </summary>
    Private mstrTarget As String                                        'テキストボックス専用
    ''' <summary>
    ''' These hold the last accepted values, not the raw text; データ書込 stores them, and btn作図 uses
    ''' them when no preset is chosen.
    ''' </summary>
    Private msng文字サイズ As Single
    Private msng文字オフセット As Single
    Private msng矢印サイズ As Single
    ''' <summary>
    ''' Offsets from reference point 1 that btn作図 adds to find the end point when one point is used.
    ''' </summary>
    Private msng横距離 As Single
    Private msng縦距離 As Single

    '-------------------------------------------------------------------------------
    '　機能：距離測定
    '　引数：
    '　備考：
    '　　　：すべてのモードで呼ばれる
    '-------------------------------------------------------------------------------
    Private Sub 距離測定()

        Dim sngオフセットXY As Single
        Dim sng文字幅 As Single
        Dim sng合計 As Single
        Dim sngオフセットX As Single
        Dim sngオフセットY As Single
        Dim sng距離X As Single
        Dim sng距離Y As Single

        Dim strBuf As String
        Dim sng文字サイズ As Single
        Dim sng文字オフセット As Single
        Dim sng矢印サイズ As Single


        ' With no text there is nothing to measure, so both distances become 0 and the boxes show
        ' "0".
        If txt内容.Text = "" Then
            sng距離X = 0
            sng距離Y = 0
        Else
            strBuf = txt内容.Text

            ' Index 0 is the "指定無し" item, so index i > 0 reads preset gstu一括寸法(i - 1); the same
            ' mapping is used in btn作図.
            If cbo一括寸法.SelectedIndex = 0 Then
                sng文字サイズ = msng文字サイズ
                sng文字オフセット = msng文字オフセット
                sng矢印サイズ = msng矢印サイズ
            Else
                sng文字サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng面取り寸法_文字サイズ
                sng文字オフセット = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng面取り寸法_文字オフセット
                sng矢印サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng面取り寸法_矢印サイズ
            End If
            ' Horizontal extent is text size plus offset, vertical extent is arrow size plus
            ' offset.
            sngオフセットX = sng文字サイズ + sng文字オフセット
            sngオフセットY = sng矢印サイズ + sng文字オフセット

            sngオフセットXY = sng文字オフセット * 0.7071

            'for check text length
            Dim frmDummy As New frmダミー
            ' 文字幅計算 is called only while a frmダミー instance is shown, and that instance is closed
            ' right after the width is measured.
            frmDummy.Show()
            sng文字幅 = 文字幅計算(gconスタイル_面取り寸法, sng文字サイズ, strBuf)       'frmダミー専用
            frmDummy.Close()

            Dim sngX As Single
            Dim sngY As Single
            ' The offset is added once more on the X side; both sides are then scaled by the same
            ' factor, about 1/√2, so the comparison below picks the larger unscaled extent.
            sngX = (sngオフセットX + sng文字オフセット) * 0.7071
            sngY = (sngオフセットY) * 0.7071

            If (sngX > sngY) Then
                sng合計 = sngオフセットX + sng文字オフセット
            Else
                sng合計 = sngオフセットY
            End If

            ' Example: text size 3.5, offset 1, arrow size 2.5, text width 10 gives X side 5.5 and
            ' Y side 3.5; 5.5 wins, and (5.5 + 10) * 0.7071 ≈ 10.96 becomes the magnitude of both
            ' distances.
            sng合計 = (sng合計 + sng文字幅) * 0.7071

            'set横距離
            Select Case cbo寸法方向.SelectedIndex
                ' Signs by direction: 右上 (+,+), 左上 (−,+), 左下 (−,−), 右下 (+,−); any other index,
                ' including −1 for no selection, falls to (−,−) in both Select blocks.
                Case mcon寸法方向_右上
                    sng距離X = sng合計
                Case mcon寸法方向_左上
                    sng距離X = -sng合計
                Case mcon寸法方向_左下
                    sng距離X = -sng合計
                Case mcon寸法方向_右下
                    sng距離X = sng合計
                Case Else
                    sng距離X = -sng合計
            End Select


            'set縦距離
            Select Case cbo寸法方向.SelectedIndex
                Case mcon寸法方向_右上
                    sng距離Y = sng合計
                Case mcon寸法方向_左上
                    sng距離Y = sng合計
                Case mcon寸法方向_左下
                    sng距離Y = -sng合計
                Case mcon寸法方向_右下
                    sng距離Y = -sng合計
                Case Else
                    sng距離Y = -sng合計
            End Select

        End If

        ' Setting the text boxes below raises TextChanged, which sets mbln編集中 again until the next
        ' テキスト更新 resets it.
        msng横距離 = sng距離X
        msng縦距離 = sng距離Y

        ' "0.####" shows at most four decimals and drops trailing zeros, so 10.96 stays "10.96"
        ' and 5 shows as "5".
        txt横距離.Text = msng横距離.ToString("0.####")
        txt縦距離.Text = msng縦距離.ToString("0.####")

    End Sub

    '-------------------------------------------------------------------------------
    '　機能：状態変更
    '　引数：
    '　備考：
    '　　　：すべてのモードで呼ばれる
    '-------------------------------------------------------------------------------
    Private Sub 状態変更()

        Dim bln一括寸法 As Boolean
        Dim bln使用点数 As Boolean
        Dim bln基準点2 As Boolean
        Dim bln距離測定 As Boolean

        ' Style entries are editable only with "指定無し"; with a preset chosen, its values replace
        ' them in 距離測定 and btn作図.
        If cbo一括寸法.SelectedIndex = 0 Then bln一括寸法 = True Else bln一括寸法 = False
        lbl文字サイズ.Enabled = bln一括寸法
        txt文字サイズ.Enabled = bln一括寸法
        lbl文字オフセット.Enabled = bln一括寸法
        txt文字オフセット.Enabled = bln一括寸法
        lbl矢印種類.Enabled = bln一括寸法
        cbo矢印種類.Enabled = bln一括寸法
        lbl矢印サイズ.Enabled = bln一括寸法
        txt矢印サイズ.Enabled = bln一括寸法

        ' Index 0 is the "1" item; auto distance is offered only for a single point.
        If cbo使用点数.SelectedIndex = 0 Then bln使用点数 = True Else bln使用点数 = False
        chk距離自動計算.Enabled = bln使用点数

        ' The second reference point button is shown only when two points are used.
        bln基準点2 = IIf(bln使用点数, False, True)
        btn基準点2.Visible = bln基準点2

        ' A disabled checkbox counts as off here even if it is still checked, so the direction is
        ' locked whenever two points are used.
        If chk距離自動計算.Enabled And chk距離自動計算.Checked = True Then bln距離測定 = True Else bln距離測定 = False
        lbl寸法方向.Enabled = bln距離測定
        cbo寸法方向.Enabled = bln距離測定

        ' The variable is reused: the manual distance boxes are editable only for one point with
        ' auto distance off.
        If cbo使用点数.SelectedIndex = 0 And Not chk距離自動計算.Checked Then bln使用点数 = True Else bln使用点数 = False
        lbl横距離.Enabled = bln使用点数
        txt横距離.Enabled = bln使用点数
        lbl縦距離.Enabled = bln使用点数
        txt縦距離.Enabled = bln使用点数

        ' Recalculates here so that switching to auto distance refreshes the distance boxes at
        ' once.
        If cbo使用点数.SelectedIndex = 0 And chk距離自動計算.Checked Then
            距離測定()
        End If

    End Sub

    ''' <summary>
    ''' Saves the form row and the reference points first, then opens frm寸法関連 and closes this form.
    ''' </summary>
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Me.Cursor = Cursors.WaitCursor
        '***** データ書込 *****
        データ書込()
        基準点書込()

        Dim ffrm寸法関連 As New frm寸法関連
        ffrm寸法関連.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the combo boxes before データ読込 so that the stored SelectedIndex values have items to
    ''' point at.
    ''' </summary>
    Private Sub frm面取り寸法_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim int一括寸法 As Integer
        Dim byt矢印 As Byte
        Dim objHelp As New HelpProvider
        ' Help is looked up by topic id in kurara.chm beside the executable.
        objHelp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        objHelp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        objHelp.SetHelpKeyword(Me, "104020")

        '***** コンボボックス設定 *****
        cbo一括寸法.Items.Add("指定無し")
        ' Item 0 is "指定無し", so there are gbyt一括寸法数 + 1 items and preset k sits at index k + 1.
        For int一括寸法 = 0 To gbyt一括寸法数 - 1
            cbo一括寸法.Items.Add(gstu一括寸法(int一括寸法).str名称)
        Next

        ' Index 0 means one point and index 1 means two points throughout the form.
        With cbo使用点数.Items
            .Add("1")
            .Add("2")
        End With

        With cbo寸法方向.Items
            .Add("右上")
            .Add("左上")
            .Add("左下")
            .Add("右下")
        End With

        ' Exactly 20 arrow names, indexes 0 to 19, are listed; a stored 矢印種類 outside that range
        ' makes データ読込 fail.
        For byt矢印 = 0 To 19
            cbo矢印種類.Items.Add(gstr矢印名(byt矢印))
        Next

        Connection.ConnectionString = gstr接続文字列

        mstrTarget = ""
        'reload data
        データ読込((False))

        状態変更()
        ' Loading sets Text on the boxes and so raises TextChanged; the flag is cleared so that
        ' the first Validating does not re-parse unchanged text.
        mbln編集中 = False
        Me.Cursor = Cursors.Default
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：データ読込
    '　引数：bln初期化 (入力)   [ON] = 初期化
    '　戻値：なし
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub データ読込(ByVal bln初期化 As Boolean)

        Dim Adapter As New OleDb.OleDbDataAdapter()
        Dim DS As New DataSet()
        Dim dv As New DataView
        Dim lng作図番号 As Long
        Dim drv As DataRowView

        ' Suppresses 変更 while controls are set; it stays True if loading fails.
        mblnイベント停止 = True
        Try
            'read data section
            If bln初期化 Then
                ' Row 作図番号 = 0 holds the values used to reset the form, and row 1 holds the
                ' working values that データ書込 overwrites.
                lng作図番号 = 0
            Else
                lng作図番号 = 1
            End If
            Adapter = New OleDb.OleDbDataAdapter("SELECT * FROM TM_面取り寸法 WHERE 作図番号 = " & lng作図番号, Connection)
            Adapter.Fill(DS, "TM_面取り寸法")
            dv.Table = DS.Tables("TM_面取り寸法")
            ' Only the first matching row is used; if there is none, the exception is caught
            ' below.
            drv = dv.Item(0)

            ' Column values are converted implicitly to the field and control types.
            msng文字サイズ = drv.Item("文字サイズ")
            msng文字オフセット = drv.Item("文字オフセット")
            msng矢印サイズ = drv.Item("矢印サイズ")
            msng横距離 = drv.Item("横距離")
            msng縦距離 = drv.Item("縦距離")

            ' These assignments raise change events, which are ignored while mblnイベント停止 is True.
            cbo一括寸法.SelectedIndex = drv.Item("一括寸法")
            cbo使用点数.SelectedIndex = drv.Item("使用点数")
            chk距離自動計算.Checked = drv.Item("距離自動計算")
            cbo寸法方向.SelectedIndex = drv.Item("寸法方向")

            txt文字サイズ.Text = msng文字サイズ.ToString("0.####")
            txt文字オフセット.Text = msng文字オフセット.ToString("0.####")

            ' A NULL 内容 is shown as an empty box; データ書込 stores an empty box back as NULL.
            txt内容.Text = IIf(IsDBNull(drv.Item("内容")), "", drv.Item("内容"))
            cbo矢印種類.SelectedIndex = drv.Item("矢印種類")
            txt矢印サイズ.Text = msng矢印サイズ.ToString("0.####")

            txt横距離.Text = msng横距離.ToString("0.####")
            txt縦距離.Text = msng縦距離.ToString("0.####")

            ' True selects the first vertical-text option; anything else selects the second, so
            ' one of the two is always checked after a load.
            If drv.Item("縦の場合") = True Then rdo縦の場合_1.Checked = True Else rdo縦の場合_2.Checked = True

            mblnイベント停止 = False
        Catch ex As Exception
            ' Any failure shows the message and then End stops the whole application.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub
    '-------------------------------------------------------------------------------
    '　機能：データ書込
    '　引数：なし
    '　戻値：なし
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub データ書込()

        Dim Adapter As New OleDb.OleDbDataAdapter()
        Dim dv As New DataView
        Dim DS As New DataSet()
        Dim cb As New OleDb.OleDbCommandBuilder
        Dim drv As DataRowView

        Try
            ' Always updates row 1, even after btn初期化 has loaded row 0, so the reset values are
            ' saved only here.
            Adapter = New OleDb.OleDbDataAdapter("SELECT * FROM TM_面取り寸法 WHERE 作図番号 = 1;", Connection)
            Adapter.Fill(DS, "TM_面取り寸法")
            dv.Table = DS.Tables("TM_面取り寸法")
            drv = dv.Item(0)

            ' Combo choices are stored as indexes, in the same order as the items added in the
            ' Load handler.
            drv.Item("一括寸法") = cbo一括寸法.SelectedIndex
            drv.Item("使用点数") = cbo使用点数.SelectedIndex
            drv.Item("距離自動計算") = chk距離自動計算.Checked
            drv.Item("寸法方向") = cbo寸法方向.SelectedIndex
            ' The private fields are stored, not the box text, so only values accepted by テキスト更新
            ' are written.
            drv.Item("文字サイズ") = msng文字サイズ
            drv.Item("文字オフセット") = msng文字オフセット
            drv.Item("内容") = IIf(txt内容.Text = "", DBNull.Value, txt内容.Text)
            drv.Item("矢印種類") = cbo矢印種類.SelectedIndex
            drv.Item("矢印サイズ") = msng矢印サイズ
            drv.Item("横距離") = msng横距離
            drv.Item("縦距離") = msng縦距離
            drv.Item("縦の場合") = rdo縦の場合_1.Checked

            ' Attaching the command builder lets Update generate the UPDATE for the modified row
            ' from the SELECT.
            cb.DataAdapter = Adapter
            Adapter.Update(DS, "TM_面取り寸法")
        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    ''' <summary>
    ''' Handles Enter only: it commits a text box edit, then either selects all the text or moves
    ''' focus through タブ管理.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt内容.KeyPress, txt横距離.KeyPress, txt縦距離.KeyPress, txt文字サイズ.KeyPress, txt文字オフセット.KeyPress, txt矢印サイズ.KeyPress, cbo一括寸法.KeyPress, cbo使用点数.KeyPress, chk距離自動計算.KeyPress, cbo寸法方向.KeyPress, cbo矢印種類.KeyPress, rdo縦の場合_1.KeyPress, rdo縦の場合_2.KeyPress

        Dim KC As Short
        KC = Asc(e.KeyChar)

        Select Case KC
            Case 13
                If TypeOf sender Is TextBox Then
                    Dim cp As TextBox
                    cp = CType(sender, TextBox)
                    Call テキスト更新(sender)

                    ' The first Enter in a text box selects its whole text; an Enter while
                    ' everything is already selected moves to the next control.
                    If cp.SelectionLength <> Len(cp.Text) Then
                        cp.SelectionStart = 0
                        cp.SelectionLength = Len(cp.Text)
                    Else
                        Call タブ管理(sender)
                    End If
                Else
                    Call タブ管理(sender)
                End If
                ' Marks the key as handled so the Enter character is not passed on to the control.
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Selects all the text whenever a text box gains focus, so typing replaces the old value.
    ''' </summary>
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt横距離.Enter, txt縦距離.Enter, txt文字サイズ.Enter, txt文字オフセット.Enter, txt内容.Enter, txt矢印サイズ.Enter
        Dim objTextBox As TextBox
        objTextBox = CType(sender, TextBox)
        objTextBox.SelectAll()
    End Sub

    ''' <summary>
    ''' Selects all only on the first click into a box; later clicks in the same box keep the
    ''' default caret placement.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt横距離.MouseDown, txt縦距離.MouseDown, txt文字サイズ.MouseDown, txt文字オフセット.MouseDown, txt内容.MouseDown, txt矢印サイズ.MouseDown
        Dim txtBox As TextBox = CType(sender, TextBox)

        If mstrTarget <> txtBox.Name Then
            mstrTarget = txtBox.Name
            txtBox.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Clearing the target here makes the next click into this box select all again.
    ''' </summary>
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt横距離.Leave, txt縦距離.Leave, txt文字サイズ.Leave, txt文字オフセット.Leave, txt内容.Leave, txt矢印サイズ.Leave
        Dim txtBox As TextBox = CType(sender, TextBox)
        If mstrTarget = txtBox.Name Then
            mstrTarget = ""
        End If
    End Sub

    ''' <summary>
    ''' Marks that some text box was edited, so that テキスト更新 re-parses on the next Validating or
    ''' Enter.
    ''' </summary>
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt横距離.TextChanged, txt縦距離.TextChanged, txt文字サイズ.TextChanged, txt文字オフセット.TextChanged, txt内容.TextChanged, txt矢印サイズ.TextChanged
        mbln編集中 = True
    End Sub

    ''' <summary>
    ''' Commits the box's text when focus moves away.
    ''' </summary>
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt横距離.Validating, txt縦距離.Validating, txt文字サイズ.Validating, txt文字オフセット.Validating, txt内容.Validating, txt矢印サイズ.Validating
        Call テキスト更新(sender)
    End Sub

    ''' <summary>
    ''' Does nothing unless a TextChanged occurred since the last commit, and then dispatches on the
    ''' control Name.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)

        Dim objTextBox As TextBox
        Dim sngBuf As Single
        objTextBox = CType(sender, TextBox)
        If mbln編集中 Then
            Select Case objTextBox.Name
                Case "txt内容"
                    ' The text is cut to its first 10 characters before the distances are
                    ' recalculated.
                    objTextBox.Text = Strings.Left(objTextBox.Text, 10)
                    If cbo使用点数.SelectedIndex = 0 And chk距離自動計算.Checked Then
                        距離測定()
                    End If
                Case "txt文字サイズ", "txt矢印サイズ"
                    Select Case objTextBox.Name
                        Case "txt文字サイズ"
                            sngBuf = msng文字サイズ
                        Case Else
                            sngBuf = msng矢印サイズ
                    End Select
                    ' Sizes are clamped to 1–99: "150" becomes 99 and "0.5" becomes 1, while
                    ' non-numeric text keeps the previous stored value and is shown again.
                    If IsNumeric(objTextBox.Text) Then
                        If CDbl(objTextBox.Text) > 99 Then
                            sngBuf = 99
                        ElseIf CDbl(objTextBox.Text) < 1 Then
                            sngBuf = 1
                        Else
                            sngBuf = objTextBox.Text
                        End If
                    End If
                    ' Rewriting the box shows the clamped value in canonical form, such as "3.50"
                    ' as "3.5".
                    objTextBox.Text = sngBuf.ToString("0.####")
                    Select Case objTextBox.Name
                        Case "txt文字サイズ"
                            msng文字サイズ = sngBuf
                        Case Else
                            msng矢印サイズ = sngBuf
                    End Select
                    If cbo使用点数.SelectedIndex = 0 And chk距離自動計算.Checked Then
                        距離測定()
                    End If
                Case "txt文字オフセット"
                    ' The offset is clamped to 0–99.999; non-numeric text leaves msng文字オフセット
                    ' unchanged.
                    If IsNumeric(objTextBox.Text) Then
                        If CDbl(objTextBox.Text) > 99.999! Then
                            msng文字オフセット = 99.999!
                        ElseIf CDbl(objTextBox.Text) < 0 Then
                            msng文字オフセット = 0
                        Else
                            msng文字オフセット = objTextBox.Text
                        End If
                    End If
                    objTextBox.Text = msng文字オフセット.ToString("0.####")
                    If cbo使用点数.SelectedIndex = 0 And chk距離自動計算.Checked Then
                        距離測定()
                    End If
                Case Else
                    Select Case objTextBox.Name
                        Case "txt横距離"
                            sngBuf = msng横距離
                        Case Else
                            sngBuf = msng縦距離
                    End Select
                    ' Manual distances may be negative and are clamped to −99.999–99.999;
                    ' non-numeric text keeps the previous value.
                    If IsNumeric(objTextBox.Text) Then
                        If CDbl(objTextBox.Text) > 99.999! Then
                            sngBuf = 99.999!
                        ElseIf CDbl(objTextBox.Text) < -99.999! Then
                            sngBuf = -99.999!
                        Else
                            sngBuf = objTextBox.Text
                        End If
                    End If
                    objTextBox.Text = sngBuf.ToString("0.####")
                    Select Case objTextBox.Name
                        Case "txt横距離"
                            msng横距離 = sngBuf
                        Case Else
                            msng縦距離 = sngBuf
                    End Select
            End Select
            ' The Text rewrites above raise TextChanged and set the flag again, so it is cleared
            ' only after them.
            mbln編集中 = False
        End If
    End Sub
    ''' <summary>
    ''' Enter-key focus order: 一括寸法 → 使用点数 → 距離自動計算 → 寸法方向 → 文字サイズ → 文字オフセット → 内容 → 矢印種類 → 矢印サイズ →
    ''' 横距離 → 縦距離 → checked vertical option → 一括寸法, with CanFocus checks skipping disabled controls
    ''' at some steps.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)
        If sender Is cbo一括寸法 Then
            cbo使用点数.Focus()
        ElseIf sender Is cbo使用点数 Then
            chk距離自動計算.Focus()
        ElseIf sender Is chk距離自動計算 Then
            '「距離自動計算」チェックボックスがFALSEになっても
            'タブでフォーカスを当てることができてしまいます。
            If cbo寸法方向.CanFocus Then
                cbo寸法方向.Focus()
            ElseIf txt文字サイズ.CanFocus Then
                txt文字サイズ.Focus()
            Else
                txt内容.Focus()
            End If
        ElseIf sender Is cbo寸法方向 Then
            If txt文字サイズ.CanFocus Then
                txt文字サイズ.Focus()
            Else
                txt内容.Focus()
            End If
        ElseIf sender Is txt文字サイズ Then
            txt文字オフセット.Focus()
        ElseIf sender Is txt文字オフセット Then
            txt内容.Focus()
        ElseIf sender Is txt内容 Then
            If cbo矢印種類.CanFocus Then
                cbo矢印種類.Focus()
            Else
                txt横距離.Focus()
            End If
        ElseIf sender Is cbo矢印種類 Then
            txt矢印サイズ.Focus()
        ElseIf sender Is txt矢印サイズ Then
            If txt横距離.CanFocus Then
                txt横距離.Focus()
            ElseIf rdo縦の場合_1.Checked Then
                rdo縦の場合_1.Focus()
            Else
                rdo縦の場合_2.Focus()
            End If
        ElseIf sender Is txt横距離 Then
            txt縦距離.Focus()
        ElseIf sender Is txt縦距離 Then
            If rdo縦の場合_1.Checked Then
                rdo縦の場合_1.Focus()
            Else
                rdo縦の場合_2.Focus()
            End If
        ElseIf sender Is rdo縦の場合_1 Or sender Is rdo縦の場合_2 Then
            cbo一括寸法.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Shared by the combo boxes and the checkbox; unless loading is in progress, it repaints the
    ''' preview and recomputes the control states.
    ''' </summary>
    Private Sub 変更(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo一括寸法.SelectedIndexChanged, cbo使用点数.SelectedIndexChanged, cbo寸法方向.SelectedIndexChanged, chk距離自動計算.CheckedChanged

        ' Invalidate only queues a repaint, so 状態変更 runs before frmPaint.
        If mblnイベント停止 = False Then
            Me.Invalidate()
            状態変更()
        End If
    End Sub

    ''' <summary>
    ''' Draws the preview sketch with fixed pixel coordinates, except for the lines that start at
    ''' the two reference point buttons.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim G As System.Drawing.Graphics
        Dim penB As New System.Drawing.Pen(System.Drawing.Color.Black, 1)
        Dim penR As New System.Drawing.Pen(System.Drawing.Color.Red, 1)
        Dim brush As New System.Drawing.SolidBrush(System.Drawing.Color.Black)
        Dim fnt As System.Drawing.Font
        Dim sng1X As Single = 346
        Dim sng1Y As Single = 130
        Dim sng2X As Single = 291
        Dim sng2Y As Single = 177.5
        Dim sng3X As Single = 298.5
        Dim sng3Y As Single = 185.0#
        Dim sng4X As Single = 261
        Dim sng4Y As Single = 291.0#
        Dim sng5Y As Single = 185.0#
        Dim sng6Y As Single = 215.0#
        Dim sng7Y As Single
        Dim sng8X As Single
        Dim sng9Y As Single
        Dim sng10X As Single
        Dim sng11X As Single
        G = Me.CreateGraphics()

        ' Derived values: sng7Y = 83, sng9Y = 178, sng8X = 123, sng10X = 76, sng11X = 423, sng11aX
        ' = 353, sng4aY = 298, sng11bX = 430.
        sng7Y = sng1Y - 47
        sng9Y = sng5Y - 7
        sng8X = sng1Y - 7
        sng10X = sng7Y - 7
        sng11X = sng1X + 77
        Dim sng11aX As Single
        sng11aX = sng1X + 7
        Dim sng4aY As Single
        sng4aY = sng4Y + 7
        Dim sng11bX As Single
        sng11bX = sng11X + 7
        Dim sng基準点1X As Single
        Dim sng基準点1Y As Single
        Dim sng排除基準点1X As Single
        Dim sng排除基準点1Y As Single
        sng基準点1X = btn基準点1.Left
        sng基準点1Y = btn基準点1.Top
        sng排除基準点1X = 281.25
        sng排除基準点1Y = 207.0#
        Dim sng基準点2X As Single
        Dim sng基準点2Y As Single
        sng基準点2X = btn基準点2.Left
        sng基準点2Y = btn基準点2.Top + btn基準点2.Height
        Dim sng排除基準点2X As Single
        Dim sng排除基準点2Y As Single
        sng排除基準点2X = sng1X + 7
        sng排除基準点2Y = sng1Y - 7

        fnt = New System.Drawing.Font("MS P明朝", 30)

        ' The red pen draws dashes 10 pen widths long with gaps of 4.
        penR.DashPattern = New Single() {10, 4}

        G.DrawLine(penB, 276, 200, sng1X, sng1Y)
        G.DrawLine(penB, 276, 200, sng2X, sng2Y)
        G.DrawLine(penB, 276, 200, sng3X, sng3Y)
        G.DrawLine(penB, sng基準点1X, sng基準点1Y, sng排除基準点1X, sng排除基準点1Y)
        ' The line from the second button is drawn only when two points are used, since the button
        ' is hidden otherwise.
        If cbo使用点数.SelectedIndex > 0 Then
            G.DrawLine(penB, sng基準点2X, sng基準点2Y, sng排除基準点2X, sng排除基準点2Y)
        End If

        ' The distance sketch stays black only when the distance boxes are editable, that is one
        ' point with auto off; otherwise it is drawn gray.
        If cbo使用点数.SelectedIndex = 0 And Not chk距離自動計算.Checked Then
        Else
            penB.Color = System.Drawing.Color.Gray
        End If
        G.DrawLine(penB, 276, sng7Y, sng1X, sng7Y)

        G.DrawLine(penB, 276, sng9Y, 276, sng10X)
        G.DrawLine(penB, sng1X, sng8X, sng1X, sng10X)
        G.DrawLine(penB, sng11X, sng1Y, sng11X, 200)
        G.DrawLine(penB, sng11aX, sng1Y, sng11bX, sng1Y)
        G.DrawLine(penB, sng4aY, 200, sng11bX, 200)

        G.DrawLine(penR, sng4X, 200, sng4Y, 200)
        G.DrawLine(penR, 276, sng5Y, 276, sng6Y)

        ' Rotating by −45° before DrawString makes "C1" appear slanted; the position passed is in
        ' the rotated coordinates.
        G.RotateTransform(-45)
        G.DrawString("C1", fnt, System.Drawing.Brushes.Black, 98.0#, 293)

        fnt.Dispose()

        penR.Dispose()
        penB.Dispose()
        brush.Dispose()

        G.Dispose()
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：イベント　初期化ボタンクリック
    '　引数：なし
    '　戻値：なし
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click

        ' Answering No leaves the form unchanged.
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "初期化") Then Exit Sub

        データ読込((True))

        状態変更()
        ' Row 0 is now in the controls but is not saved until データ書込 runs from btn戻る or btn作図.
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Saves the form, resolves style values and geometry, then sends the leader and text commands;
    ''' each failed check stops the method with nothing drawn, although the row is already saved.
    ''' </summary>
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click

        Dim bln右上 As Boolean
        Dim byt矢印種類 As Byte
        Dim strBuf As String
        Dim str内容 As String
        Dim dbl傾き As Double
        Dim dbl垂直傾き As Double
        Dim dblY1 As Double
        Dim dblX1 As Double

        Dim lng命令ID As Long
        Dim bln戻り値 As Boolean
        Dim sng位置X1 As Single
        Dim sng位置Y1 As Single
        Dim sng文字位置X As Single
        Dim sng文字位置Y As Single
        Dim sng角度 As Single
        Dim sng文字サイズ As Single
        Dim sng文字オフセット As Single
        Dim sng矢印サイズ As Single
        Dim stru寸法 As 寸法

        '***** データ更新 *****
        データ書込()
        基準点書込()

        '***** 作図準備 *****
        If cbo一括寸法.SelectedIndex = 0 Then
            ' With "指定無し" the form's own values and arrow index are used; otherwise all four come
            ' from the selected preset.
            sng文字サイズ = msng文字サイズ
            sng文字オフセット = msng文字オフセット
            byt矢印種類 = cbo矢印種類.SelectedIndex
            sng矢印サイズ = msng矢印サイズ
        Else
            sng文字サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng面取り寸法_文字サイズ
            sng文字オフセット = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng面取り寸法_文字オフセット
            byt矢印種類 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).byt面取り寸法_矢印種類
            sng矢印サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng面取り寸法_矢印サイズ
        End If

        str内容 = txt内容.Text
        If str内容 = "" Then
            Result = MsgBox("内容がありません", MsgBoxStyle.Exclamation, "面取り寸法")
            Exit Sub
        End If

        ' One point: the end point is reference point 1 plus the stored distances. Two points: it
        ' is reference point 2.
        If cbo使用点数.SelectedIndex = 0 Then
            sng位置X1 = gsng基準点1X + msng横距離
            sng位置Y1 = gsng基準点1Y + msng縦距離
        Else
            sng位置X1 = gsng基準点2X
            sng位置Y1 = gsng基準点2Y
        End If
        'two point are same
        If Math.Abs(sng位置X1 - gsng基準点1X) < 0.00001 And _
        Math.Abs(sng位置Y1 - gsng基準点1Y) < 0.00001 Then
            Result = MsgBox("距離が０での面取り寸法作図は出来ません", MsgBoxStyle.Exclamation, "面取り寸法")
            Exit Sub
        End If

        '垂直チェック
        If Math.Abs(sng位置X1 - gsng基準点1X) < 0.00001 Then
            ' Vertical leader: the justification depends on whether the end point is above point 1
            ' and on which vertical option is checked; the first option gives 90° with the text
            ' moved left by the offset, the second −90° with it moved right.
            If sng位置Y1 > gsng基準点1Y Then
                If rdo縦の場合_1.Checked = True Then
                    bln右上 = True
                Else
                    bln右上 = False
                End If
            Else
                If rdo縦の場合_1.Checked = True Then
                    bln右上 = False
                Else
                    bln右上 = True
                End If
            End If
            If rdo縦の場合_1.Checked = True Then
                sng角度 = 90
                sng文字位置X = sng位置X1 - sng文字オフセット
            Else
                sng角度 = -90
                sng文字位置X = sng位置X1 + sng文字オフセット
            End If
            sng文字位置Y = sng位置Y1
        Else
            ' Horizontal leader: the angle is 0, the text is raised by the offset, and it is
            ' justified right when the end point lies right of point 1.
            If Math.Abs(sng位置Y1 - gsng基準点1Y) < 0.00001 Then
                If sng位置X1 > gsng基準点1X Then
                    bln右上 = True
                Else
                    bln右上 = False
                End If
                sng角度 = 0
                sng文字位置X = sng位置X1
                sng文字位置Y = sng位置Y1 + sng文字オフセット
            Else
                dbl傾き = (sng位置Y1 - gsng基準点1Y) / (sng位置X1 - gsng基準点1X)
                ' dy is at least 0.00001 in this branch, so the slope is never 0 and the division
                ' is defined.
                dbl垂直傾き = -1 / dbl傾き
                ' 180 / gconPi turns a radian value into degrees. When the end point lies right of
                ' reference point 1, the angle is turned by 180 degrees and the text is justified
                ' bottom right instead of bottom left.
                sng角度 = 角度算出(gsng基準点1Y, gsng基準点1X, sng位置Y1, sng位置X1) * (180 / gconPi)
                If sng位置X1 > gsng基準点1X Then
                    sng角度 = sng角度 - 180
                    bln右上 = True
                Else
                    bln右上 = False
                End If

                ' Moves the text by the offset along the perpendicular, with its Y part never
                ' negative. Example: slope 1 gives a perpendicular slope of −1; with offset 1,
                ' dblY1 = √0.5 ≈ 0.7071 and dblX1 ≈ −0.7071, a shift of length 1 up and left.
                dblY1 = Math.Sqrt(Math.Abs((Math.Pow(dbl垂直傾き, 2) * Math.Pow(sng文字オフセット, 2)) / (1 + Math.Pow(dbl垂直傾き, 2))))
                dblX1 = dblY1 / dbl垂直傾き
                sng文字位置X = (sng位置X1 + dblX1)
                sng文字位置Y = (sng位置Y1 + dblY1)
            End If
        End If

        ' An ID of 0 means no command channel is available, so nothing is drawn.
        lng命令ID = 命令準備()
        If lng命令ID = 0 Then Exit Sub

        ' The style flag is reset before the style commands are issued for this drawing.
        gstu現在スタイルデータ.bln出力済み = False
        With stru寸法
            .str名称 = ""
            .sng文字サイズ = sng文字サイズ
            .sng文字オフセット = sng文字オフセット
            .byt矢印種類 = byt矢印種類
            .sng矢印サイズ = sng矢印サイズ
        End With
        ' The text style and the dimension settings must both be set successfully before any
        ' geometry is sent.
        bln戻り値 = 文字スタイル設定(lng命令ID, gconスタイル_面取り寸法)
        If Not bln戻り値 Then Exit Sub

        bln戻り値 = 設定出力_寸法(lng命令ID, stru寸法, 設定出力寸法_面取り)
        If Not bln戻り値 Then Exit Sub

        'set leader
        strBuf = "_QLEADER" & vbCr _
                & gsng基準点1X.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr _
                & sng位置X1.ToString("0.####") & "," & sng位置Y1.ToString("0.####") & vbCr & Chr(27)
        ' The leader command string holds point 1 and the end point, each followed by CR, and ends
        ' with ESC (Chr 27).
        MSG送信(lng命令ID, strBuf)

        ' BR is used when the text should end at the anchor (end point right of point 1), BL
        ' otherwise.
        If bln右上 = True Then
            strBuf = "BR"
        Else
            strBuf = "BL"
        End If
        ' CR-separated answers: insertion point, J with the justification, R with the angle (in
        ' its default string form, not "0.####"), H with the height, a second corner equal to the
        ' insertion point, the content, and an empty line.
        strBuf = "-MTEXT" & vbCr & sng文字位置X.ToString("0.####") & "," & sng文字位置Y.ToString("0.####") & vbCr _
                 & "J" & vbCr & strBuf & vbCr _
                 & "R" & vbCr & sng角度 & vbCr _
                 & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr _
                 & sng文字位置X.ToString("0.####") & "," & sng文字位置Y.ToString("0.####") & vbCr _
                 & str内容 & vbCr & vbCr
        MSG送信(lng命令ID, strBuf)

    End Sub

    Private Sub btn基準点_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn基準点1.Click, btn基準点2.Click

        Dim bytNo As Byte
        ' The form is disabled while 基準点指定 runs, so no other control can be used until the
        ' reference point has been picked.
        Me.Enabled = False

        If sender Is btn基準点1 Then
            bytNo = 1
            基準点指定(Me, bytNo)
        Else
            bytNo = 2
            基準点指定(Me, bytNo)
        End If

        ' Re-enables the form after 基準点指定 returns, for either button.
        Me.Enabled = True
    End Sub

End Class
